<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FEditUser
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
        Me.BOK = New System.Windows.Forms.Button()
        Me.Bcancel = New System.Windows.Forms.Button()
        Me.TBLogin = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBPass = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TBFam = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TBPhone = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TBEMail = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TBOrg = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TBPass1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TBDoljnost = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TBNam = New System.Windows.Forms.TextBox()
        Me.CB_SOPD = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'BOK
        '
        Me.BOK.Enabled = False
        Me.BOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BOK.Location = New System.Drawing.Point(215, 6)
        Me.BOK.Name = "BOK"
        Me.BOK.Size = New System.Drawing.Size(75, 23)
        Me.BOK.TabIndex = 10
        Me.BOK.Text = "ОК"
        Me.BOK.UseVisualStyleBackColor = True
        '
        'Bcancel
        '
        Me.Bcancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Bcancel.Location = New System.Drawing.Point(215, 30)
        Me.Bcancel.Name = "Bcancel"
        Me.Bcancel.Size = New System.Drawing.Size(75, 23)
        Me.Bcancel.TabIndex = 11
        Me.Bcancel.Text = "Отмена"
        Me.Bcancel.UseVisualStyleBackColor = True
        '
        'TBLogin
        '
        Me.TBLogin.BackColor = System.Drawing.Color.Pink
        Me.TBLogin.Enabled = False
        Me.TBLogin.Location = New System.Drawing.Point(89, 6)
        Me.TBLogin.Name = "TBLogin"
        Me.TBLogin.Size = New System.Drawing.Size(120, 20)
        Me.TBLogin.TabIndex = 1
        Me.TBLogin.Tag = "Ваш логин для входа в систему"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Логин*:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Пароль*:"
        '
        'TBPass
        '
        Me.TBPass.BackColor = System.Drawing.Color.Pink
        Me.TBPass.Location = New System.Drawing.Point(89, 26)
        Me.TBPass.Name = "TBPass"
        Me.TBPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBPass.Size = New System.Drawing.Size(120, 20)
        Me.TBPass.TabIndex = 2
        Me.TBPass.Tag = "Не менее 4 символов"
        Me.TBPass.Text = "1111"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Фамилия*:"
        '
        'TBFam
        '
        Me.TBFam.BackColor = System.Drawing.Color.Pink
        Me.TBFam.Location = New System.Drawing.Point(89, 74)
        Me.TBFam.Name = "TBFam"
        Me.TBFam.Size = New System.Drawing.Size(120, 20)
        Me.TBFam.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Телефон:"
        '
        'TBPhone
        '
        Me.TBPhone.BackColor = System.Drawing.Color.Pink
        Me.TBPhone.Location = New System.Drawing.Point(89, 159)
        Me.TBPhone.Name = "TBPhone"
        Me.TBPhone.Size = New System.Drawing.Size(120, 20)
        Me.TBPhone.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Email*:"
        '
        'TBEMail
        '
        Me.TBEMail.BackColor = System.Drawing.Color.Pink
        Me.TBEMail.Location = New System.Drawing.Point(89, 139)
        Me.TBEMail.Name = "TBEMail"
        Me.TBEMail.Size = New System.Drawing.Size(120, 20)
        Me.TBEMail.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 182)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Организация*:"
        '
        'TBOrg
        '
        Me.TBOrg.BackColor = System.Drawing.Color.Pink
        Me.TBOrg.Location = New System.Drawing.Point(89, 179)
        Me.TBOrg.Name = "TBOrg"
        Me.TBOrg.Size = New System.Drawing.Size(120, 20)
        Me.TBOrg.TabIndex = 9
        Me.TBOrg.Tag = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "и еще раз*:"
        '
        'TBPass1
        '
        Me.TBPass1.BackColor = System.Drawing.Color.Pink
        Me.TBPass1.Location = New System.Drawing.Point(89, 46)
        Me.TBPass1.Name = "TBPass1"
        Me.TBPass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBPass1.Size = New System.Drawing.Size(120, 20)
        Me.TBPass1.TabIndex = 3
        Me.TBPass1.Text = "1111"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Должность:"
        '
        'TBDoljnost
        '
        Me.TBDoljnost.BackColor = System.Drawing.Color.Pink
        Me.TBDoljnost.Location = New System.Drawing.Point(89, 119)
        Me.TBDoljnost.Name = "TBDoljnost"
        Me.TBDoljnost.Size = New System.Drawing.Size(120, 20)
        Me.TBDoljnost.TabIndex = 21
        Me.TBDoljnost.Text = "сотрудник"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Имя*:"
        '
        'TBNam
        '
        Me.TBNam.BackColor = System.Drawing.Color.Pink
        Me.TBNam.Location = New System.Drawing.Point(89, 94)
        Me.TBNam.Name = "TBNam"
        Me.TBNam.Size = New System.Drawing.Size(120, 20)
        Me.TBNam.TabIndex = 23
        '
        'CB_SOPD
        '
        Me.CB_SOPD.AutoSize = True
        Me.CB_SOPD.Location = New System.Drawing.Point(9, 219)
        Me.CB_SOPD.Name = "CB_SOPD"
        Me.CB_SOPD.Size = New System.Drawing.Size(15, 14)
        Me.CB_SOPD.TabIndex = 25
        Me.CB_SOPD.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(29, 208)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(261, 44)
        Me.TextBox1.TabIndex = 28
        Me.TextBox1.Text = "Нажимая на кнопку, я даю свое согласие на обработку персональных данных и соглаша" &
    "юсь с условиями политики конфиденциальности"
        '
        'FEditUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(295, 260)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CB_SOPD)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TBNam)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TBDoljnost)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TBPass1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TBOrg)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TBPhone)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TBEMail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBFam)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TBPass)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TBLogin)
        Me.Controls.Add(Me.Bcancel)
        Me.Controls.Add(Me.BOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FEditUser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Новый пользователь"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BOK As Button
    Friend WithEvents Bcancel As Button
    Friend WithEvents TBLogin As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TBPass As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TBFam As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TBPhone As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TBEMail As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TBOrg As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TBPass1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TBDoljnost As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TBNam As TextBox
    Friend WithEvents CB_SOPD As CheckBox
    Friend WithEvents TextBox1 As TextBox
End Class
