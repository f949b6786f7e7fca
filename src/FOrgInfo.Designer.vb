<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FOrgInfo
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
        Me.BPostAddres = New System.Windows.Forms.Button()
        Me.BFactAddres = New System.Windows.Forms.Button()
        Me.TBKpp = New System.Windows.Forms.TextBox()
        Me.TBInn = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TBPostAddres = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TBFactAddres = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_Naim = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GBContacts = New System.Windows.Forms.GroupBox()
        Me.BsendMessage = New System.Windows.Forms.Button()
        Me.TBContactMAIL = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TBContactPHONE = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TBContactDOLJ = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TBContactOTC = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TBContactNAM = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TBContactFAM = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TBOGRN = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TBIKO = New System.Windows.Forms.TextBox()
        Me.TBOKPO = New System.Windows.Forms.TextBox()
        Me.TBOKATO = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CBIsZakazchik = New System.Windows.Forms.CheckBox()
        Me.B_AddFilter = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GBContacts.SuspendLayout()
        Me.SuspendLayout()
        '
        'BPostAddres
        '
        Me.BPostAddres.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BPostAddres.Location = New System.Drawing.Point(392, 168)
        Me.BPostAddres.Name = "BPostAddres"
        Me.BPostAddres.Size = New System.Drawing.Size(27, 21)
        Me.BPostAddres.TabIndex = 81
        Me.BPostAddres.Text = ">"
        Me.BPostAddres.UseVisualStyleBackColor = True
        '
        'BFactAddres
        '
        Me.BFactAddres.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BFactAddres.Location = New System.Drawing.Point(392, 147)
        Me.BFactAddres.Name = "BFactAddres"
        Me.BFactAddres.Size = New System.Drawing.Size(27, 20)
        Me.BFactAddres.TabIndex = 80
        Me.BFactAddres.Text = ">"
        Me.BFactAddres.UseVisualStyleBackColor = True
        '
        'TBKpp
        '
        Me.TBKpp.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBKpp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBKpp.Location = New System.Drawing.Point(265, 38)
        Me.TBKpp.Name = "TBKpp"
        Me.TBKpp.ReadOnly = True
        Me.TBKpp.Size = New System.Drawing.Size(154, 20)
        Me.TBKpp.TabIndex = 79
        '
        'TBInn
        '
        Me.TBInn.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBInn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBInn.Location = New System.Drawing.Point(118, 38)
        Me.TBInn.Name = "TBInn"
        Me.TBInn.ReadOnly = True
        Me.TBInn.Size = New System.Drawing.Size(141, 20)
        Me.TBInn.TabIndex = 78
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 77
        Me.Label7.Text = "ИНН/КПП:"
        '
        'TBPostAddres
        '
        Me.TBPostAddres.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBPostAddres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBPostAddres.Location = New System.Drawing.Point(118, 168)
        Me.TBPostAddres.Name = "TBPostAddres"
        Me.TBPostAddres.ReadOnly = True
        Me.TBPostAddres.Size = New System.Drawing.Size(272, 20)
        Me.TBPostAddres.TabIndex = 76
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "Почтовый адрес:"
        '
        'TBFactAddres
        '
        Me.TBFactAddres.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBFactAddres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBFactAddres.Location = New System.Drawing.Point(118, 147)
        Me.TBFactAddres.Name = "TBFactAddres"
        Me.TBFactAddres.ReadOnly = True
        Me.TBFactAddres.Size = New System.Drawing.Size(272, 20)
        Me.TBFactAddres.TabIndex = 74
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Фактический адрес:"
        '
        'TB_Naim
        '
        Me.TB_Naim.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_Naim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Naim.Location = New System.Drawing.Point(118, 6)
        Me.TB_Naim.Name = "TB_Naim"
        Me.TB_Naim.ReadOnly = True
        Me.TB_Naim.Size = New System.Drawing.Size(301, 20)
        Me.TB_Naim.TabIndex = 83
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Наименование:"
        '
        'GBContacts
        '
        Me.GBContacts.Controls.Add(Me.BsendMessage)
        Me.GBContacts.Controls.Add(Me.TBContactMAIL)
        Me.GBContacts.Controls.Add(Me.Label27)
        Me.GBContacts.Controls.Add(Me.TBContactPHONE)
        Me.GBContacts.Controls.Add(Me.Label28)
        Me.GBContacts.Controls.Add(Me.TBContactDOLJ)
        Me.GBContacts.Controls.Add(Me.Label29)
        Me.GBContacts.Controls.Add(Me.TBContactOTC)
        Me.GBContacts.Controls.Add(Me.Label26)
        Me.GBContacts.Controls.Add(Me.TBContactNAM)
        Me.GBContacts.Controls.Add(Me.Label25)
        Me.GBContacts.Controls.Add(Me.TBContactFAM)
        Me.GBContacts.Controls.Add(Me.Label18)
        Me.GBContacts.Location = New System.Drawing.Point(6, 193)
        Me.GBContacts.Name = "GBContacts"
        Me.GBContacts.Size = New System.Drawing.Size(413, 150)
        Me.GBContacts.TabIndex = 85
        Me.GBContacts.TabStop = False
        Me.GBContacts.Text = "Контакты"
        '
        'BsendMessage
        '
        Me.BsendMessage.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BsendMessage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BsendMessage.Location = New System.Drawing.Point(337, 123)
        Me.BsendMessage.Name = "BsendMessage"
        Me.BsendMessage.Size = New System.Drawing.Size(70, 21)
        Me.BsendMessage.TabIndex = 12
        Me.BsendMessage.Text = "Письмо"
        Me.BsendMessage.UseCompatibleTextRendering = True
        Me.BsendMessage.UseVisualStyleBackColor = False
        '
        'TBContactMAIL
        '
        Me.TBContactMAIL.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactMAIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactMAIL.Location = New System.Drawing.Point(111, 123)
        Me.TBContactMAIL.Name = "TBContactMAIL"
        Me.TBContactMAIL.Size = New System.Drawing.Size(220, 20)
        Me.TBContactMAIL.TabIndex = 11
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(30, 127)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 13)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "E-Mail:"
        '
        'TBContactPHONE
        '
        Me.TBContactPHONE.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactPHONE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactPHONE.Location = New System.Drawing.Point(111, 102)
        Me.TBContactPHONE.Name = "TBContactPHONE"
        Me.TBContactPHONE.Size = New System.Drawing.Size(220, 20)
        Me.TBContactPHONE.TabIndex = 9
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(30, 104)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 13)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "Телефон:"
        '
        'TBContactDOLJ
        '
        Me.TBContactDOLJ.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactDOLJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactDOLJ.Location = New System.Drawing.Point(111, 81)
        Me.TBContactDOLJ.Name = "TBContactDOLJ"
        Me.TBContactDOLJ.Size = New System.Drawing.Size(220, 20)
        Me.TBContactDOLJ.TabIndex = 7
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(30, 83)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(68, 13)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "Должность:"
        '
        'TBContactOTC
        '
        Me.TBContactOTC.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactOTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactOTC.Location = New System.Drawing.Point(111, 55)
        Me.TBContactOTC.Name = "TBContactOTC"
        Me.TBContactOTC.Size = New System.Drawing.Size(220, 20)
        Me.TBContactOTC.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(30, 57)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Отчество:"
        '
        'TBContactNAM
        '
        Me.TBContactNAM.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactNAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactNAM.Location = New System.Drawing.Point(111, 34)
        Me.TBContactNAM.Name = "TBContactNAM"
        Me.TBContactNAM.Size = New System.Drawing.Size(220, 20)
        Me.TBContactNAM.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(30, 36)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Имя:"
        '
        'TBContactFAM
        '
        Me.TBContactFAM.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactFAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactFAM.Location = New System.Drawing.Point(111, 13)
        Me.TBContactFAM.Name = "TBContactFAM"
        Me.TBContactFAM.Size = New System.Drawing.Size(220, 20)
        Me.TBContactFAM.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(30, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Фамилия:"
        '
        'TBOGRN
        '
        Me.TBOGRN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBOGRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBOGRN.Location = New System.Drawing.Point(118, 59)
        Me.TBOGRN.Name = "TBOGRN"
        Me.TBOGRN.ReadOnly = True
        Me.TBOGRN.Size = New System.Drawing.Size(141, 20)
        Me.TBOGRN.TabIndex = 86
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 87
        Me.Label4.Text = "ОГРН:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(2, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 89
        Me.Label5.Text = "ИКО:"
        '
        'TBIKO
        '
        Me.TBIKO.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBIKO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBIKO.Location = New System.Drawing.Point(118, 80)
        Me.TBIKO.Name = "TBIKO"
        Me.TBIKO.ReadOnly = True
        Me.TBIKO.Size = New System.Drawing.Size(141, 20)
        Me.TBIKO.TabIndex = 88
        '
        'TBOKPO
        '
        Me.TBOKPO.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBOKPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBOKPO.Location = New System.Drawing.Point(265, 101)
        Me.TBOKPO.Name = "TBOKPO"
        Me.TBOKPO.ReadOnly = True
        Me.TBOKPO.Size = New System.Drawing.Size(154, 20)
        Me.TBOKPO.TabIndex = 92
        '
        'TBOKATO
        '
        Me.TBOKATO.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBOKATO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBOKATO.Location = New System.Drawing.Point(118, 101)
        Me.TBOKATO.Name = "TBOKATO"
        Me.TBOKATO.ReadOnly = True
        Me.TBOKATO.Size = New System.Drawing.Size(141, 20)
        Me.TBOKATO.TabIndex = 91
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "ОКАТО/ОКПО:"
        '
        'CBIsZakazchik
        '
        Me.CBIsZakazchik.AutoSize = True
        Me.CBIsZakazchik.Enabled = False
        Me.CBIsZakazchik.Location = New System.Drawing.Point(118, 124)
        Me.CBIsZakazchik.Name = "CBIsZakazchik"
        Me.CBIsZakazchik.Size = New System.Drawing.Size(137, 17)
        Me.CBIsZakazchik.TabIndex = 93
        Me.CBIsZakazchik.Text = "является заказчиком"
        Me.CBIsZakazchik.UseVisualStyleBackColor = True
        '
        'B_AddFilter
        '
        Me.B_AddFilter.BackColor = System.Drawing.Color.LightSteelBlue
        Me.B_AddFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_AddFilter.Location = New System.Drawing.Point(6, 349)
        Me.B_AddFilter.Name = "B_AddFilter"
        Me.B_AddFilter.Size = New System.Drawing.Size(407, 25)
        Me.B_AddFilter.TabIndex = 95
        Me.B_AddFilter.Text = "Конкурсы с участием"
        Me.B_AddFilter.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(265, 61)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(154, 36)
        Me.Button1.TabIndex = 96
        Me.Button1.Text = "Информация в Интернет"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'FOrgInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(426, 382)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.B_AddFilter)
        Me.Controls.Add(Me.CBIsZakazchik)
        Me.Controls.Add(Me.TBOKPO)
        Me.Controls.Add(Me.TBOKATO)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TBIKO)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TBOGRN)
        Me.Controls.Add(Me.GBContacts)
        Me.Controls.Add(Me.TB_Naim)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BPostAddres)
        Me.Controls.Add(Me.BFactAddres)
        Me.Controls.Add(Me.TBKpp)
        Me.Controls.Add(Me.TBInn)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TBPostAddres)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBFactAddres)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FOrgInfo"
        Me.Text = "Данные по организации"
        Me.GBContacts.ResumeLayout(False)
        Me.GBContacts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BPostAddres As Button
    Friend WithEvents BFactAddres As Button
    Friend WithEvents TBKpp As TextBox
    Friend WithEvents TBInn As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TBPostAddres As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TBFactAddres As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TB_Naim As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GBContacts As GroupBox
    Friend WithEvents BsendMessage As Button
    Friend WithEvents TBContactMAIL As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TBContactPHONE As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TBContactDOLJ As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents TBContactOTC As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TBContactNAM As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TBContactFAM As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TBOGRN As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TBIKO As TextBox
    Friend WithEvents TBOKPO As TextBox
    Friend WithEvents TBOKATO As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents CBIsZakazchik As CheckBox
    Friend WithEvents B_AddFilter As Button
    Friend WithEvents Button1 As Button
End Class
