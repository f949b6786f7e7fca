<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FFindProp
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
        Me.CLBWord = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BAdd = New System.Windows.Forms.Button()
        Me.BDel = New System.Windows.Forms.Button()
        Me.TBNewItem = New System.Windows.Forms.TextBox()
        Me.DTPEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBREgion = New System.Windows.Forms.ComboBox()
        Me.DTPStart = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CLBWord
        '
        Me.CLBWord.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CLBWord.CheckOnClick = True
        Me.CLBWord.Enabled = False
        Me.CLBWord.FormatString = "dd.MM.yyyy"
        Me.CLBWord.FormattingEnabled = True
        Me.CLBWord.Location = New System.Drawing.Point(12, 25)
        Me.CLBWord.Name = "CLBWord"
        Me.CLBWord.Size = New System.Drawing.Size(297, 154)
        Me.CLBWord.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ключевые слова поиска"
        '
        'BAdd
        '
        Me.BAdd.Enabled = False
        Me.BAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BAdd.Location = New System.Drawing.Point(155, 183)
        Me.BAdd.Name = "BAdd"
        Me.BAdd.Size = New System.Drawing.Size(75, 23)
        Me.BAdd.TabIndex = 2
        Me.BAdd.Text = "Добавить"
        Me.BAdd.UseVisualStyleBackColor = True
        '
        'BDel
        '
        Me.BDel.Enabled = False
        Me.BDel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BDel.Location = New System.Drawing.Point(234, 183)
        Me.BDel.Name = "BDel"
        Me.BDel.Size = New System.Drawing.Size(75, 23)
        Me.BDel.TabIndex = 3
        Me.BDel.Text = "Удалить"
        Me.BDel.UseVisualStyleBackColor = True
        '
        'TBNewItem
        '
        Me.TBNewItem.BackColor = System.Drawing.Color.LightBlue
        Me.TBNewItem.Enabled = False
        Me.TBNewItem.Location = New System.Drawing.Point(12, 185)
        Me.TBNewItem.Name = "TBNewItem"
        Me.TBNewItem.Size = New System.Drawing.Size(137, 20)
        Me.TBNewItem.TabIndex = 4
        '
        'DTPEnd
        '
        Me.DTPEnd.CustomFormat = "dd.MM.yyyy"
        Me.DTPEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPEnd.Location = New System.Drawing.Point(112, 238)
        Me.DTPEnd.Name = "DTPEnd"
        Me.DTPEnd.Size = New System.Drawing.Size(200, 20)
        Me.DTPEnd.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.Location = New System.Drawing.Point(12, 218)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Начальная дата"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(12, 244)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Конечная дата"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Location = New System.Drawing.Point(12, 269)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Регион"
        '
        'CBREgion
        '
        Me.CBREgion.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CBREgion.Enabled = False
        Me.CBREgion.FormattingEnabled = True
        Me.CBREgion.Items.AddRange(New Object() {"Москва"})
        Me.CBREgion.Location = New System.Drawing.Point(112, 266)
        Me.CBREgion.Name = "CBREgion"
        Me.CBREgion.Size = New System.Drawing.Size(200, 21)
        Me.CBREgion.TabIndex = 13
        '
        'DTPStart
        '
        Me.DTPStart.CustomFormat = "dd.MM.yyyy"
        Me.DTPStart.Enabled = False
        Me.DTPStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPStart.Location = New System.Drawing.Point(112, 214)
        Me.DTPStart.Name = "DTPStart"
        Me.DTPStart.Size = New System.Drawing.Size(200, 20)
        Me.DTPStart.TabIndex = 14
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(237, 293)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Поиск"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FFindProp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(326, 328)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DTPStart)
        Me.Controls.Add(Me.CBREgion)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DTPEnd)
        Me.Controls.Add(Me.TBNewItem)
        Me.Controls.Add(Me.BDel)
        Me.Controls.Add(Me.BAdd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CLBWord)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FFindProp"
        Me.ShowInTaskbar = False
        Me.Text = "Параметры поиска"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CLBWord As CheckedListBox
	Friend WithEvents Label1 As Label
	Friend WithEvents BAdd As Button
	Friend WithEvents BDel As Button
	Friend WithEvents TBNewItem As TextBox
    Friend WithEvents DTPEnd As DateTimePicker
    Friend WithEvents Label3 As Label
	Friend WithEvents Label4 As Label
	Friend WithEvents Label5 As Label
	Friend WithEvents CBREgion As ComboBox
	Friend WithEvents DTPStart As DateTimePicker
	Friend WithEvents Button1 As Button
End Class
