<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FLoadPrices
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FLoadPrices))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer_WaitToShow = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Move = New System.Windows.Forms.Timer(Me.components)
        Me.B_Back = New System.Windows.Forms.Button()
        Me.B_Forward = New System.Windows.Forms.Button()
        Me.B_Exit = New System.Windows.Forms.Button()
        Me.L_Theme = New System.Windows.Forms.Label()
        Me.TB_Info = New System.Windows.Forms.TextBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(535, 308)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'Timer_WaitToShow
        '
        Me.Timer_WaitToShow.Interval = 1000
        '
        'Timer_Move
        '
        Me.Timer_Move.Interval = 10
        '
        'B_Back
        '
        Me.B_Back.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_Back.Location = New System.Drawing.Point(5, 279)
        Me.B_Back.Name = "B_Back"
        Me.B_Back.Size = New System.Drawing.Size(38, 23)
        Me.B_Back.TabIndex = 11
        Me.B_Back.Text = "<<"
        Me.B_Back.UseVisualStyleBackColor = True
        Me.B_Back.Visible = False
        '
        'B_Forward
        '
        Me.B_Forward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_Forward.Location = New System.Drawing.Point(49, 279)
        Me.B_Forward.Name = "B_Forward"
        Me.B_Forward.Size = New System.Drawing.Size(38, 23)
        Me.B_Forward.TabIndex = 12
        Me.B_Forward.Text = ">>"
        Me.B_Forward.UseVisualStyleBackColor = True
        Me.B_Forward.Visible = False
        '
        'B_Exit
        '
        Me.B_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_Exit.Location = New System.Drawing.Point(446, 279)
        Me.B_Exit.Name = "B_Exit"
        Me.B_Exit.Size = New System.Drawing.Size(84, 23)
        Me.B_Exit.TabIndex = 13
        Me.B_Exit.Text = "Выйти"
        Me.B_Exit.UseVisualStyleBackColor = True
        '
        'L_Theme
        '
        Me.L_Theme.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.L_Theme.Location = New System.Drawing.Point(5, -2)
        Me.L_Theme.Name = "L_Theme"
        Me.L_Theme.Size = New System.Drawing.Size(290, 39)
        Me.L_Theme.TabIndex = 14
        Me.L_Theme.Text = "Первый запуск"
        Me.L_Theme.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.L_Theme.Visible = False
        '
        'TB_Info
        '
        Me.TB_Info.BackColor = System.Drawing.SystemColors.Info
        Me.TB_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_Info.Location = New System.Drawing.Point(5, 40)
        Me.TB_Info.Multiline = True
        Me.TB_Info.Name = "TB_Info"
        Me.TB_Info.ReadOnly = True
        Me.TB_Info.Size = New System.Drawing.Size(290, 233)
        Me.TB_Info.TabIndex = 15
        Me.TB_Info.Text = resources.GetString("TB_Info.Text")
        Me.TB_Info.Visible = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.LightYellow
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox1.Location = New System.Drawing.Point(5, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.Size = New System.Drawing.Size(525, 273)
        Me.RichTextBox1.TabIndex = 16
        Me.RichTextBox1.Text = ""
        '
        'FLoadPrices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ClientSize = New System.Drawing.Size(535, 308)
        Me.Controls.Add(Me.B_Exit)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.TB_Info)
        Me.Controls.Add(Me.L_Theme)
        Me.Controls.Add(Me.B_Forward)
        Me.Controls.Add(Me.B_Back)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(-400, -400)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FLoadPrices"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Секунды рекламы"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Timer_WaitToShow As Timer
    Friend WithEvents Timer_Move As Timer
    Friend WithEvents B_Back As Button
    Friend WithEvents B_Forward As Button
    Friend WithEvents B_Exit As Button
    Friend WithEvents L_Theme As Label
    Friend WithEvents TB_Info As TextBox
    Friend WithEvents RichTextBox1 As RichTextBox
End Class
