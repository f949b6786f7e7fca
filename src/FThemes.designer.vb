<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FThemes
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
        Me.LBThemes = New System.Windows.Forms.ListBox()
        Me.BDelThemes = New System.Windows.Forms.Button()
        Me.BNewThemes = New System.Windows.Forms.Button()
        Me.BAdd = New System.Windows.Forms.Button()
        Me.BDel = New System.Windows.Forms.Button()
        Me.TBNewItem = New System.Windows.Forms.TextBox()
        Me.TBName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CLBRegions = New System.Windows.Forms.CheckedListBox()
        Me.BSelectAll = New System.Windows.Forms.Button()
        Me.BUnselectAll = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.clbWords = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBThemes
        '
        Me.LBThemes.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LBThemes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBThemes.FormattingEnabled = True
        Me.LBThemes.Location = New System.Drawing.Point(12, 43)
        Me.LBThemes.Name = "LBThemes"
        Me.LBThemes.Size = New System.Drawing.Size(241, 223)
        Me.LBThemes.TabIndex = 38
        '
        'BDelThemes
        '
        Me.BDelThemes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BDelThemes.Location = New System.Drawing.Point(139, 270)
        Me.BDelThemes.Name = "BDelThemes"
        Me.BDelThemes.Size = New System.Drawing.Size(114, 24)
        Me.BDelThemes.TabIndex = 40
        Me.BDelThemes.Text = "Удалить"
        Me.BDelThemes.UseVisualStyleBackColor = True
        '
        'BNewThemes
        '
        Me.BNewThemes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BNewThemes.Location = New System.Drawing.Point(12, 270)
        Me.BNewThemes.Name = "BNewThemes"
        Me.BNewThemes.Size = New System.Drawing.Size(121, 24)
        Me.BNewThemes.TabIndex = 39
        Me.BNewThemes.Text = "Добавить"
        Me.BNewThemes.UseVisualStyleBackColor = True
        '
        'BAdd
        '
        Me.BAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BAdd.Location = New System.Drawing.Point(215, 274)
        Me.BAdd.Name = "BAdd"
        Me.BAdd.Size = New System.Drawing.Size(28, 20)
        Me.BAdd.TabIndex = 26
        Me.BAdd.Text = "+"
        Me.BAdd.UseVisualStyleBackColor = True
        '
        'BDel
        '
        Me.BDel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BDel.Location = New System.Drawing.Point(186, 274)
        Me.BDel.Name = "BDel"
        Me.BDel.Size = New System.Drawing.Size(28, 20)
        Me.BDel.TabIndex = 27
        Me.BDel.Text = "-"
        Me.BDel.UseVisualStyleBackColor = True
        '
        'TBNewItem
        '
        Me.TBNewItem.BackColor = System.Drawing.Color.LightBlue
        Me.TBNewItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBNewItem.Location = New System.Drawing.Point(6, 274)
        Me.TBNewItem.Name = "TBNewItem"
        Me.TBNewItem.Size = New System.Drawing.Size(174, 20)
        Me.TBNewItem.TabIndex = 28
        '
        'TBName
        '
        Me.TBName.BackColor = System.Drawing.Color.LightBlue
        Me.TBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBName.Location = New System.Drawing.Point(75, 17)
        Me.TBName.Name = "TBName"
        Me.TBName.Size = New System.Drawing.Size(178, 20)
        Me.TBName.TabIndex = 43
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Название:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BNewThemes)
        Me.GroupBox1.Controls.Add(Me.BDelThemes)
        Me.GroupBox1.Controls.Add(Me.LBThemes)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TBName)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(269, 301)
        Me.GroupBox1.TabIndex = 48
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Свойства темы"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CLBRegions)
        Me.GroupBox3.Controls.Add(Me.BSelectAll)
        Me.GroupBox3.Controls.Add(Me.BUnselectAll)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox3.Location = New System.Drawing.Point(287, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(249, 300)
        Me.GroupBox3.TabIndex = 50
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Регионы"
        '
        'CLBRegions
        '
        Me.CLBRegions.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CLBRegions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CLBRegions.CheckOnClick = True
        Me.CLBRegions.FormattingEnabled = True
        Me.CLBRegions.Location = New System.Drawing.Point(6, 19)
        Me.CLBRegions.Name = "CLBRegions"
        Me.CLBRegions.Size = New System.Drawing.Size(237, 242)
        Me.CLBRegions.TabIndex = 54
        '
        'BSelectAll
        '
        Me.BSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BSelectAll.Location = New System.Drawing.Point(138, 267)
        Me.BSelectAll.Name = "BSelectAll"
        Me.BSelectAll.Size = New System.Drawing.Size(105, 26)
        Me.BSelectAll.TabIndex = 39
        Me.BSelectAll.Text = "Выделить все"
        Me.BSelectAll.UseVisualStyleBackColor = True
        '
        'BUnselectAll
        '
        Me.BUnselectAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BUnselectAll.Location = New System.Drawing.Point(6, 267)
        Me.BUnselectAll.Name = "BUnselectAll"
        Me.BUnselectAll.Size = New System.Drawing.Size(126, 26)
        Me.BUnselectAll.TabIndex = 40
        Me.BUnselectAll.Text = "Отменить все"
        Me.BUnselectAll.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.clbWords)
        Me.GroupBox4.Controls.Add(Me.TBNewItem)
        Me.GroupBox4.Controls.Add(Me.BAdd)
        Me.GroupBox4.Controls.Add(Me.BDel)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox4.Location = New System.Drawing.Point(542, 13)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(249, 300)
        Me.GroupBox4.TabIndex = 51
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ключевые слова"
        '
        'clbWords
        '
        Me.clbWords.BackColor = System.Drawing.Color.LightSteelBlue
        Me.clbWords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.clbWords.CheckOnClick = True
        Me.clbWords.FormattingEnabled = True
        Me.clbWords.Location = New System.Drawing.Point(6, 19)
        Me.clbWords.Name = "clbWords"
        Me.clbWords.Size = New System.Drawing.Size(237, 242)
        Me.clbWords.TabIndex = 55
        '
        'FThemes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(806, 325)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FThemes"
        Me.ShowInTaskbar = False
        Me.Text = "Редактор тем"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBThemes As System.Windows.Forms.ListBox
    Friend WithEvents BDelThemes As System.Windows.Forms.Button
    Friend WithEvents BNewThemes As System.Windows.Forms.Button
    Friend WithEvents BAdd As System.Windows.Forms.Button
    Friend WithEvents BDel As System.Windows.Forms.Button
    Friend WithEvents TBNewItem As System.Windows.Forms.TextBox
    Friend WithEvents TBName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents BSelectAll As System.Windows.Forms.Button
    Friend WithEvents BUnselectAll As System.Windows.Forms.Button
    Friend WithEvents CLBRegions As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbWords As System.Windows.Forms.CheckedListBox
End Class
