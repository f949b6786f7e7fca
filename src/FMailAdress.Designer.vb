<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMailAdress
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
        Me.CLBAdress = New System.Windows.Forms.CheckedListBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TBNewEmail = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'CLBAdress
        '
        Me.CLBAdress.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CLBAdress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CLBAdress.CheckOnClick = True
        Me.CLBAdress.FormattingEnabled = True
        Me.CLBAdress.Location = New System.Drawing.Point(7, 3)
        Me.CLBAdress.Name = "CLBAdress"
        Me.CLBAdress.Size = New System.Drawing.Size(288, 272)
        Me.CLBAdress.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(38, 309)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 23)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "-"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(7, 309)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "+"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(199, 281)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 51)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "Отправить"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TBNewEmail
        '
        Me.TBNewEmail.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBNewEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBNewEmail.Location = New System.Drawing.Point(7, 283)
        Me.TBNewEmail.Name = "TBNewEmail"
        Me.TBNewEmail.Size = New System.Drawing.Size(186, 20)
        Me.TBNewEmail.TabIndex = 14
        '
        'FMailAdress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(297, 334)
        Me.Controls.Add(Me.TBNewEmail)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CLBAdress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FMailAdress"
        Me.Text = "Адреса рассылки"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CLBAdress As CheckedListBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents TBNewEmail As TextBox
End Class
