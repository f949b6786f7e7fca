<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frecvirenments
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TB_AG_amount = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TB_AG_bik = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TB_AG_procedureInfo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_AG_part = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TB_CG_bik = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TB_CG_procedureInfo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TB_CG_part = New System.Windows.Forms.TextBox()
        Me.TB_CG_amount = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TBMestoPostavki = New System.Windows.Forms.TextBox()
        Me.BShowMaps = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DGV_Add_Requi = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGV_Add_Requi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Сумма:"
        '
        'TB_AG_amount
        '
        Me.TB_AG_amount.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_AG_amount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_AG_amount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_AG_amount.Location = New System.Drawing.Point(62, 19)
        Me.TB_AG_amount.Name = "TB_AG_amount"
        Me.TB_AG_amount.ReadOnly = True
        Me.TB_AG_amount.Size = New System.Drawing.Size(171, 20)
        Me.TB_AG_amount.TabIndex = 16
        Me.TB_AG_amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox4
        '
        Me.GroupBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.TB_AG_bik)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.TB_AG_procedureInfo)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.TB_AG_part)
        Me.GroupBox4.Controls.Add(Me.TB_AG_amount)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(335, 143)
        Me.GroupBox4.TabIndex = 67
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Обеспечение заявки"
        '
        'TB_AG_bik
        '
        Me.TB_AG_bik.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_AG_bik.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_AG_bik.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_AG_bik.Location = New System.Drawing.Point(62, 117)
        Me.TB_AG_bik.Name = "TB_AG_bik"
        Me.TB_AG_bik.ReadOnly = True
        Me.TB_AG_bik.Size = New System.Drawing.Size(266, 20)
        Me.TB_AG_bik.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "БИК"
        '
        'TB_AG_procedureInfo
        '
        Me.TB_AG_procedureInfo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_AG_procedureInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_AG_procedureInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_AG_procedureInfo.Location = New System.Drawing.Point(62, 45)
        Me.TB_AG_procedureInfo.Multiline = True
        Me.TB_AG_procedureInfo.Name = "TB_AG_procedureInfo"
        Me.TB_AG_procedureInfo.ReadOnly = True
        Me.TB_AG_procedureInfo.Size = New System.Drawing.Size(266, 66)
        Me.TB_AG_procedureInfo.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Информ.:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(239, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "руб."
        '
        'TB_AG_part
        '
        Me.TB_AG_part.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_AG_part.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_AG_part.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_AG_part.Location = New System.Drawing.Point(272, 19)
        Me.TB_AG_part.Name = "TB_AG_part"
        Me.TB_AG_part.ReadOnly = True
        Me.TB_AG_part.Size = New System.Drawing.Size(40, 20)
        Me.TB_AG_part.TabIndex = 18
        Me.TB_AG_part.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TB_CG_bik)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TB_CG_procedureInfo)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.TB_CG_part)
        Me.GroupBox1.Controls.Add(Me.TB_CG_amount)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(344, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(335, 143)
        Me.GroupBox1.TabIndex = 68
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Обеспечение исполнения"
        '
        'TB_CG_bik
        '
        Me.TB_CG_bik.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_CG_bik.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_CG_bik.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_CG_bik.Location = New System.Drawing.Point(62, 117)
        Me.TB_CG_bik.Name = "TB_CG_bik"
        Me.TB_CG_bik.ReadOnly = True
        Me.TB_CG_bik.Size = New System.Drawing.Size(266, 20)
        Me.TB_CG_bik.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "БИК"
        '
        'TB_CG_procedureInfo
        '
        Me.TB_CG_procedureInfo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_CG_procedureInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_CG_procedureInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_CG_procedureInfo.Location = New System.Drawing.Point(62, 45)
        Me.TB_CG_procedureInfo.Multiline = True
        Me.TB_CG_procedureInfo.Name = "TB_CG_procedureInfo"
        Me.TB_CG_procedureInfo.ReadOnly = True
        Me.TB_CG_procedureInfo.Size = New System.Drawing.Size(266, 66)
        Me.TB_CG_procedureInfo.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Информ.:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(239, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "руб."
        '
        'TB_CG_part
        '
        Me.TB_CG_part.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_CG_part.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_CG_part.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_CG_part.Location = New System.Drawing.Point(272, 19)
        Me.TB_CG_part.Name = "TB_CG_part"
        Me.TB_CG_part.ReadOnly = True
        Me.TB_CG_part.Size = New System.Drawing.Size(38, 20)
        Me.TB_CG_part.TabIndex = 18
        Me.TB_CG_part.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_CG_amount
        '
        Me.TB_CG_amount.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_CG_amount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_CG_amount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_CG_amount.Location = New System.Drawing.Point(62, 19)
        Me.TB_CG_amount.Name = "TB_CG_amount"
        Me.TB_CG_amount.ReadOnly = True
        Me.TB_CG_amount.Size = New System.Drawing.Size(171, 20)
        Me.TB_CG_amount.TabIndex = 16
        Me.TB_CG_amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Сумма:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(9, 506)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(113, 13)
        Me.Label15.TabIndex = 69
        Me.Label15.Text = "МЕСТО ПОСТАВКИ.:"
        '
        'TBMestoPostavki
        '
        Me.TBMestoPostavki.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBMestoPostavki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBMestoPostavki.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TBMestoPostavki.Location = New System.Drawing.Point(123, 502)
        Me.TBMestoPostavki.Multiline = True
        Me.TBMestoPostavki.Name = "TBMestoPostavki"
        Me.TBMestoPostavki.ReadOnly = True
        Me.TBMestoPostavki.Size = New System.Drawing.Size(517, 20)
        Me.TBMestoPostavki.TabIndex = 70
        '
        'BShowMaps
        '
        Me.BShowMaps.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BShowMaps.Location = New System.Drawing.Point(646, 502)
        Me.BShowMaps.Name = "BShowMaps"
        Me.BShowMaps.Size = New System.Drawing.Size(26, 20)
        Me.BShowMaps.TabIndex = 73
        Me.BShowMaps.Text = ">"
        Me.BShowMaps.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(313, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 13)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "%"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(315, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 13)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "%"
        '
        'DGV_Add_Requi
        '
        Me.DGV_Add_Requi.AllowUserToAddRows = False
        Me.DGV_Add_Requi.AllowUserToDeleteRows = False
        Me.DGV_Add_Requi.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_Add_Requi.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.DGV_Add_Requi.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Add_Requi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Add_Requi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Add_Requi.ColumnHeadersVisible = False
        Me.DGV_Add_Requi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Add_Requi.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Add_Requi.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Add_Requi.EnableHeadersVisualStyles = False
        Me.DGV_Add_Requi.Location = New System.Drawing.Point(3, 152)
        Me.DGV_Add_Requi.MultiSelect = False
        Me.DGV_Add_Requi.Name = "DGV_Add_Requi"
        Me.DGV_Add_Requi.ReadOnly = True
        Me.DGV_Add_Requi.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Add_Requi.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Add_Requi.RowHeadersVisible = False
        Me.DGV_Add_Requi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Add_Requi.Size = New System.Drawing.Size(676, 342)
        Me.DGV_Add_Requi.TabIndex = 75
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn5.HeaderText = ""
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 500
        '
        'Frecvirenments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(684, 526)
        Me.Controls.Add(Me.DGV_Add_Requi)
        Me.Controls.Add(Me.BShowMaps)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TBMestoPostavki)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frecvirenments"
        Me.Text = "Установленные требования"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DGV_Add_Requi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TB_AG_amount As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TB_AG_bik As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TB_AG_procedureInfo As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TB_AG_part As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TB_CG_bik As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TB_CG_procedureInfo As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents TB_CG_part As TextBox
    Friend WithEvents TB_CG_amount As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents TBMestoPostavki As TextBox
    Friend WithEvents BShowMaps As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents DGV_Add_Requi As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
End Class
