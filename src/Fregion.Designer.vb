<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fregion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CLBRegion = New System.Windows.Forms.CheckedListBox()
        Me.B_OK = New System.Windows.Forms.Button()
        Me.B_Cancel = New System.Windows.Forms.Button()
        Me.CBRefreshFiles = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.DTP_Date_Deep = New System.Windows.Forms.DateTimePicker()
        Me.CB_fz44 = New System.Windows.Forms.CheckBox()
        Me.CB_fz223 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'CLBRegion
        '
        Me.CLBRegion.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CLBRegion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CLBRegion.CheckOnClick = True
        Me.CLBRegion.FormattingEnabled = True
        Me.CLBRegion.Location = New System.Drawing.Point(3, 2)
        Me.CLBRegion.Name = "CLBRegion"
        Me.CLBRegion.Size = New System.Drawing.Size(278, 272)
        Me.CLBRegion.TabIndex = 0
        '
        'B_OK
        '
        Me.B_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_OK.Location = New System.Drawing.Point(200, 321)
        Me.B_OK.Name = "B_OK"
        Me.B_OK.Size = New System.Drawing.Size(77, 38)
        Me.B_OK.TabIndex = 1
        Me.B_OK.Text = "ОК"
        Me.B_OK.UseVisualStyleBackColor = True
        '
        'B_Cancel
        '
        Me.B_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_Cancel.Location = New System.Drawing.Point(200, 289)
        Me.B_Cancel.Name = "B_Cancel"
        Me.B_Cancel.Size = New System.Drawing.Size(77, 26)
        Me.B_Cancel.TabIndex = 2
        Me.B_Cancel.Text = "Отмена"
        Me.B_Cancel.UseVisualStyleBackColor = True
        '
        'CBRefreshFiles
        '
        Me.CBRefreshFiles.AutoSize = True
        Me.CBRefreshFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBRefreshFiles.Location = New System.Drawing.Point(15, 342)
        Me.CBRefreshFiles.Name = "CBRefreshFiles"
        Me.CBRefreshFiles.Size = New System.Drawing.Size(176, 17)
        Me.CBRefreshFiles.TabIndex = 3
        Me.CBRefreshFiles.Text = "Перезаписать существующие"
        Me.CBRefreshFiles.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label32.Location = New System.Drawing.Point(12, 289)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(62, 13)
        Me.Label32.TabIndex = 61
        Me.Label32.Text = "Начиная с:"
        '
        'DTP_Date_Deep
        '
        Me.DTP_Date_Deep.CalendarMonthBackground = System.Drawing.Color.LightSteelBlue
        Me.DTP_Date_Deep.CustomFormat = "dd.MM.yyyy"
        Me.DTP_Date_Deep.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_Date_Deep.Location = New System.Drawing.Point(80, 289)
        Me.DTP_Date_Deep.Name = "DTP_Date_Deep"
        Me.DTP_Date_Deep.Size = New System.Drawing.Size(105, 20)
        Me.DTP_Date_Deep.TabIndex = 62
        '
        'CB_fz44
        '
        Me.CB_fz44.AutoSize = True
        Me.CB_fz44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_fz44.Location = New System.Drawing.Point(15, 319)
        Me.CB_fz44.Name = "CB_fz44"
        Me.CB_fz44.Size = New System.Drawing.Size(56, 17)
        Me.CB_fz44.TabIndex = 63
        Me.CB_fz44.Text = "ФЗ 44"
        Me.CB_fz44.UseVisualStyleBackColor = True
        '
        'CB_fz223
        '
        Me.CB_fz223.AutoSize = True
        Me.CB_fz223.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_fz223.Location = New System.Drawing.Point(80, 319)
        Me.CB_fz223.Name = "CB_fz223"
        Me.CB_fz223.Size = New System.Drawing.Size(62, 17)
        Me.CB_fz223.TabIndex = 64
        Me.CB_fz223.Text = "ФЗ 223"
        Me.CB_fz223.UseVisualStyleBackColor = True
        '
        'Fregion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(286, 365)
        Me.Controls.Add(Me.CB_fz223)
        Me.Controls.Add(Me.CB_fz44)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.DTP_Date_Deep)
        Me.Controls.Add(Me.CBRefreshFiles)
        Me.Controls.Add(Me.B_Cancel)
        Me.Controls.Add(Me.B_OK)
        Me.Controls.Add(Me.CLBRegion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fregion"
        Me.Text = "Выбор региона"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CLBRegion As System.Windows.Forms.CheckedListBox
    Friend WithEvents B_OK As System.Windows.Forms.Button
    Friend WithEvents B_Cancel As System.Windows.Forms.Button
    Friend WithEvents CBRefreshFiles As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents DTP_Date_Deep As System.Windows.Forms.DateTimePicker
    Friend WithEvents CB_fz44 As System.Windows.Forms.CheckBox
    Friend WithEvents CB_fz223 As System.Windows.Forms.CheckBox
End Class
