<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FAnalitycs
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
        Me.CB_Customer_Procedures = New System.Windows.Forms.CheckBox
        Me.CB_Supplies_Analize = New System.Windows.Forms.CheckBox
        Me.CB_Docs_Analiz = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.TB_analiz = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'CB_Customer_Procedures
        '
        Me.CB_Customer_Procedures.AutoSize = True
        Me.CB_Customer_Procedures.Location = New System.Drawing.Point(12, 12)
        Me.CB_Customer_Procedures.Name = "CB_Customer_Procedures"
        Me.CB_Customer_Procedures.Size = New System.Drawing.Size(245, 17)
        Me.CB_Customer_Procedures.TabIndex = 0
        Me.CB_Customer_Procedures.Text = "Отчет по конкурсам указанного заказчика"
        Me.CB_Customer_Procedures.UseVisualStyleBackColor = True
        '
        'CB_Supplies_Analize
        '
        Me.CB_Supplies_Analize.AutoSize = True
        Me.CB_Supplies_Analize.Location = New System.Drawing.Point(12, 35)
        Me.CB_Supplies_Analize.Name = "CB_Supplies_Analize"
        Me.CB_Supplies_Analize.Size = New System.Drawing.Size(459, 17)
        Me.CB_Supplies_Analize.TabIndex = 1
        Me.CB_Supplies_Analize.Text = "Отчет по подрядчикам и участникам процедур, объявленных указанным заказчиком"
        Me.CB_Supplies_Analize.UseVisualStyleBackColor = True
        '
        'CB_Docs_Analiz
        '
        Me.CB_Docs_Analiz.AutoSize = True
        Me.CB_Docs_Analiz.Location = New System.Drawing.Point(12, 58)
        Me.CB_Docs_Analiz.Name = "CB_Docs_Analiz"
        Me.CB_Docs_Analiz.Size = New System.Drawing.Size(200, 17)
        Me.CB_Docs_Analiz.TabIndex = 2
        Me.CB_Docs_Analiz.Text = "Анализ конкурсной документации"
        Me.CB_Docs_Analiz.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(477, 276)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 34)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Запустить"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TB_analiz
        '
        Me.TB_analiz.Location = New System.Drawing.Point(10, 81)
        Me.TB_analiz.Multiline = True
        Me.TB_analiz.Name = "TB_analiz"
        Me.TB_analiz.Size = New System.Drawing.Size(542, 189)
        Me.TB_analiz.TabIndex = 4
        '
        'FAnalitycs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(556, 313)
        Me.Controls.Add(Me.TB_analiz)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CB_Docs_Analiz)
        Me.Controls.Add(Me.CB_Supplies_Analize)
        Me.Controls.Add(Me.CB_Customer_Procedures)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FAnalitycs"
        Me.ShowInTaskbar = False
        Me.Text = "Расшииренный анализ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CB_Customer_Procedures As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Supplies_Analize As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Docs_Analiz As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TB_analiz As System.Windows.Forms.TextBox
End Class
