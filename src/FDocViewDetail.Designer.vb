<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDocViewDetail
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TBMestoPostavki = New System.Windows.Forms.TextBox()
        Me.BShowMaps = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_Procedure = New System.Windows.Forms.TextBox()
        Me.LStart_Getting_Dist = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DTPStartDate = New System.Windows.Forms.DateTimePicker()
        Me.LEnd_Getting_Dist = New System.Windows.Forms.Label()
        Me.DTPEndDate = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(10, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 71
        Me.Label15.Text = "Место:"
        '
        'TBMestoPostavki
        '
        Me.TBMestoPostavki.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBMestoPostavki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBMestoPostavki.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TBMestoPostavki.Location = New System.Drawing.Point(78, 12)
        Me.TBMestoPostavki.Multiline = True
        Me.TBMestoPostavki.Name = "TBMestoPostavki"
        Me.TBMestoPostavki.ReadOnly = True
        Me.TBMestoPostavki.Size = New System.Drawing.Size(398, 20)
        Me.TBMestoPostavki.TabIndex = 72
        '
        'BShowMaps
        '
        Me.BShowMaps.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BShowMaps.Location = New System.Drawing.Point(482, 12)
        Me.BShowMaps.Name = "BShowMaps"
        Me.BShowMaps.Size = New System.Drawing.Size(26, 20)
        Me.BShowMaps.TabIndex = 74
        Me.BShowMaps.Text = ">"
        Me.BShowMaps.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "Процедура:"
        '
        'TB_Procedure
        '
        Me.TB_Procedure.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_Procedure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Procedure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_Procedure.Location = New System.Drawing.Point(78, 38)
        Me.TB_Procedure.Multiline = True
        Me.TB_Procedure.Name = "TB_Procedure"
        Me.TB_Procedure.ReadOnly = True
        Me.TB_Procedure.Size = New System.Drawing.Size(398, 20)
        Me.TB_Procedure.TabIndex = 76
        '
        'LStart_Getting_Dist
        '
        Me.LStart_Getting_Dist.Location = New System.Drawing.Point(211, 66)
        Me.LStart_Getting_Dist.Name = "LStart_Getting_Dist"
        Me.LStart_Getting_Dist.Size = New System.Drawing.Size(108, 18)
        Me.LStart_Getting_Dist.TabIndex = 82
        Me.LStart_Getting_Dist.Text = "-"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 77
        Me.Label7.Text = "Начало:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(10, 90)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 78
        Me.Label11.Text = "Окончание:"
        '
        'DTPStartDate
        '
        Me.DTPStartDate.CalendarMonthBackground = System.Drawing.Color.LightSteelBlue
        Me.DTPStartDate.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.DTPStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPStartDate.Location = New System.Drawing.Point(78, 64)
        Me.DTPStartDate.Name = "DTPStartDate"
        Me.DTPStartDate.ShowUpDown = True
        Me.DTPStartDate.Size = New System.Drawing.Size(127, 20)
        Me.DTPStartDate.TabIndex = 80
        '
        'LEnd_Getting_Dist
        '
        Me.LEnd_Getting_Dist.Location = New System.Drawing.Point(211, 85)
        Me.LEnd_Getting_Dist.Name = "LEnd_Getting_Dist"
        Me.LEnd_Getting_Dist.Size = New System.Drawing.Size(108, 18)
        Me.LEnd_Getting_Dist.TabIndex = 79
        Me.LEnd_Getting_Dist.Text = "-"
        '
        'DTPEndDate
        '
        Me.DTPEndDate.CalendarMonthBackground = System.Drawing.Color.LightSteelBlue
        Me.DTPEndDate.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.DTPEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPEndDate.Location = New System.Drawing.Point(78, 85)
        Me.DTPEndDate.Name = "DTPEndDate"
        Me.DTPEndDate.ShowUpDown = True
        Me.DTPEndDate.Size = New System.Drawing.Size(127, 20)
        Me.DTPEndDate.TabIndex = 81
        '
        'FDocViewDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(520, 139)
        Me.Controls.Add(Me.LStart_Getting_Dist)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.DTPStartDate)
        Me.Controls.Add(Me.LEnd_Getting_Dist)
        Me.Controls.Add(Me.DTPEndDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TB_Procedure)
        Me.Controls.Add(Me.BShowMaps)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TBMestoPostavki)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FDocViewDetail"
        Me.Text = "Ознакомление с документацией"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TBMestoPostavki As System.Windows.Forms.TextBox
    Friend WithEvents BShowMaps As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB_Procedure As System.Windows.Forms.TextBox
    Friend WithEvents LStart_Getting_Dist As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DTPStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents LEnd_Getting_Dist As System.Windows.Forms.Label
    Friend WithEvents DTPEndDate As System.Windows.Forms.DateTimePicker
End Class
