<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSendZapros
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBEmail = New System.Windows.Forms.TextBox
        Me.TBSubject = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TBMessage = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.LBFiles = New System.Windows.Forms.ListBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Button3 = New System.Windows.Forms.Button
        Me.TBEmail2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TB_SelfEmail = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Email:"
        '
        'TBEmail
        '
        Me.TBEmail.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBEmail.Location = New System.Drawing.Point(74, 6)
        Me.TBEmail.Name = "TBEmail"
        Me.TBEmail.Size = New System.Drawing.Size(283, 20)
        Me.TBEmail.TabIndex = 1
        '
        'TBSubject
        '
        Me.TBSubject.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBSubject.Location = New System.Drawing.Point(74, 48)
        Me.TBSubject.Name = "TBSubject"
        Me.TBSubject.Size = New System.Drawing.Size(283, 20)
        Me.TBSubject.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Тема:"
        '
        'TBMessage
        '
        Me.TBMessage.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBMessage.Location = New System.Drawing.Point(74, 69)
        Me.TBMessage.Multiline = True
        Me.TBMessage.Name = "TBMessage"
        Me.TBMessage.Size = New System.Drawing.Size(283, 117)
        Me.TBMessage.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(2, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 42)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Текст сообщения:"
        '
        'LBFiles
        '
        Me.LBFiles.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LBFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBFiles.FormattingEnabled = True
        Me.LBFiles.Location = New System.Drawing.Point(74, 212)
        Me.LBFiles.Name = "LBFiles"
        Me.LBFiles.Size = New System.Drawing.Size(283, 80)
        Me.LBFiles.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(2, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Вложения:"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(47, 244)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "+"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(47, 268)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 23)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "-"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(261, 298)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 36)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Отправить"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TBEmail2
        '
        Me.TBEmail2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBEmail2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBEmail2.Location = New System.Drawing.Point(74, 27)
        Me.TBEmail2.Name = "TBEmail2"
        Me.TBEmail2.Size = New System.Drawing.Size(283, 20)
        Me.TBEmail2.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Email(copy):"
        '
        'TB_SelfEmail
        '
        Me.TB_SelfEmail.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_SelfEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_SelfEmail.Location = New System.Drawing.Point(74, 188)
        Me.TB_SelfEmail.Name = "TB_SelfEmail"
        Me.TB_SelfEmail.Size = New System.Drawing.Size(283, 20)
        Me.TB_SelfEmail.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 191)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Ваш Email:"
        '
        'FSendZapros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(363, 336)
        Me.Controls.Add(Me.TB_SelfEmail)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TBEmail2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LBFiles)
        Me.Controls.Add(Me.TBMessage)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBSubject)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TBEmail)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FSendZapros"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Отправить запрос"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBEmail As System.Windows.Forms.TextBox
    Friend WithEvents TBSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LBFiles As System.Windows.Forms.ListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TBEmail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TB_SelfEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
