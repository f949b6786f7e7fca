<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FLotView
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DGV_LOTS = New System.Windows.Forms.DataGridView()
        Me.C_Index = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_Enabled = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.C_MaxPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_Currency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_Subject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_FinSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_Place = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_Quan_Undef = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.C_SmollOrMiddle = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.C_subcontractors = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Lot_Detail = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_okved = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSumPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_LOTS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Lot_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV_LOTS
        '
        Me.DGV_LOTS.AllowUserToAddRows = False
        Me.DGV_LOTS.AllowUserToDeleteRows = False
        Me.DGV_LOTS.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.DGV_LOTS.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_LOTS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_LOTS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_LOTS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.C_Index, Me.C_Enabled, Me.C_MaxPrice, Me.C_Currency, Me.C_Subject, Me.C_FinSource, Me.C_Place, Me.C_Quan_Undef, Me.C_SmollOrMiddle, Me.C_subcontractors})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_LOTS.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_LOTS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_LOTS.EnableHeadersVisualStyles = False
        Me.DGV_LOTS.Location = New System.Drawing.Point(2, 2)
        Me.DGV_LOTS.MultiSelect = False
        Me.DGV_LOTS.Name = "DGV_LOTS"
        Me.DGV_LOTS.ReadOnly = True
        Me.DGV_LOTS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_LOTS.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_LOTS.RowHeadersVisible = False
        Me.DGV_LOTS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_LOTS.ShowCellErrors = False
        Me.DGV_LOTS.ShowEditingIcon = False
        Me.DGV_LOTS.ShowRowErrors = False
        Me.DGV_LOTS.Size = New System.Drawing.Size(970, 149)
        Me.DGV_LOTS.TabIndex = 0
        '
        'C_Index
        '
        Me.C_Index.HeaderText = "ID"
        Me.C_Index.Name = "C_Index"
        Me.C_Index.ReadOnly = True
        Me.C_Index.Visible = False
        '
        'C_Enabled
        '
        Me.C_Enabled.HeaderText = "Активный"
        Me.C_Enabled.Name = "C_Enabled"
        Me.C_Enabled.ReadOnly = True
        Me.C_Enabled.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C_Enabled.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.C_Enabled.Visible = False
        '
        'C_MaxPrice
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.C_MaxPrice.DefaultCellStyle = DataGridViewCellStyle4
        Me.C_MaxPrice.HeaderText = "Нач. цена"
        Me.C_MaxPrice.Name = "C_MaxPrice"
        Me.C_MaxPrice.ReadOnly = True
        '
        'C_Currency
        '
        Me.C_Currency.HeaderText = "Валюта"
        Me.C_Currency.Name = "C_Currency"
        Me.C_Currency.ReadOnly = True
        Me.C_Currency.Visible = False
        Me.C_Currency.Width = 30
        '
        'C_Subject
        '
        Me.C_Subject.HeaderText = "Описание"
        Me.C_Subject.Name = "C_Subject"
        Me.C_Subject.ReadOnly = True
        Me.C_Subject.Width = 300
        '
        'C_FinSource
        '
        Me.C_FinSource.HeaderText = "Источник финансирования"
        Me.C_FinSource.Name = "C_FinSource"
        Me.C_FinSource.ReadOnly = True
        '
        'C_Place
        '
        Me.C_Place.HeaderText = "Мето поставки"
        Me.C_Place.Name = "C_Place"
        Me.C_Place.ReadOnly = True
        Me.C_Place.Width = 200
        '
        'C_Quan_Undef
        '
        Me.C_Quan_Undef.HeaderText = "Кол-во не определено"
        Me.C_Quan_Undef.Name = "C_Quan_Undef"
        Me.C_Quan_Undef.ReadOnly = True
        Me.C_Quan_Undef.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C_Quan_Undef.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.C_Quan_Undef.Width = 80
        '
        'C_SmollOrMiddle
        '
        Me.C_SmollOrMiddle.HeaderText = "Для малого бизнеса"
        Me.C_SmollOrMiddle.Name = "C_SmollOrMiddle"
        Me.C_SmollOrMiddle.ReadOnly = True
        Me.C_SmollOrMiddle.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C_SmollOrMiddle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C_subcontractors
        '
        Me.C_subcontractors.HeaderText = "Субподряд"
        Me.C_subcontractors.Name = "C_subcontractors"
        Me.C_subcontractors.ReadOnly = True
        Me.C_subcontractors.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C_subcontractors.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.C_subcontractors.Width = 80
        '
        'DGV_Lot_Detail
        '
        Me.DGV_Lot_Detail.AllowUserToAddRows = False
        Me.DGV_Lot_Detail.AllowUserToDeleteRows = False
        Me.DGV_Lot_Detail.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_Lot_Detail.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.DGV_Lot_Detail.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Lot_Detail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Lot_Detail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Lot_Detail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.C_okved, Me.DataGridViewTextBoxColumn3, Me.CName, Me.CPrice, Me.DataGridViewTextBoxColumn5, Me.CSumPrice, Me.DataGridViewTextBoxColumn4})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Lot_Detail.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Lot_Detail.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Lot_Detail.EnableHeadersVisualStyles = False
        Me.DGV_Lot_Detail.Location = New System.Drawing.Point(2, 157)
        Me.DGV_Lot_Detail.MultiSelect = False
        Me.DGV_Lot_Detail.Name = "DGV_Lot_Detail"
        Me.DGV_Lot_Detail.ReadOnly = True
        Me.DGV_Lot_Detail.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Lot_Detail.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_Lot_Detail.RowHeadersVisible = False
        Me.DGV_Lot_Detail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Lot_Detail.ShowCellErrors = False
        Me.DGV_Lot_Detail.ShowEditingIcon = False
        Me.DGV_Lot_Detail.ShowRowErrors = False
        Me.DGV_Lot_Detail.Size = New System.Drawing.Size(970, 149)
        Me.DGV_Lot_Detail.TabIndex = 2
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn2.HeaderText = "По ОКПД 2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'C_okved
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.C_okved.DefaultCellStyle = DataGridViewCellStyle9
        Me.C_okved.HeaderText = "По ОКВЭД"
        Me.C_okved.Name = "C_okved"
        Me.C_okved.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn3.HeaderText = "По ОКЕИ"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'CName
        '
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CName.DefaultCellStyle = DataGridViewCellStyle11
        Me.CName.HeaderText = "Название"
        Me.CName.Name = "CName"
        Me.CName.ReadOnly = True
        Me.CName.Width = 200
        '
        'CPrice
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CPrice.DefaultCellStyle = DataGridViewCellStyle12
        Me.CPrice.HeaderText = "Цена"
        Me.CPrice.Name = "CPrice"
        Me.CPrice.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn5.HeaderText = "Кол-во"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'CSumPrice
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CSumPrice.DefaultCellStyle = DataGridViewCellStyle14
        Me.CSumPrice.HeaderText = "Стоимость"
        Me.CSumPrice.Name = "CSumPrice"
        Me.CSumPrice.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Описание"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 150
        '
        'FLotView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(976, 313)
        Me.Controls.Add(Me.DGV_Lot_Detail)
        Me.Controls.Add(Me.DGV_LOTS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FLotView"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Информация по лотам"
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_LOTS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Lot_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents DGV_LOTS As DataGridView
    Friend WithEvents C_Index As DataGridViewTextBoxColumn
    Friend WithEvents C_Enabled As DataGridViewCheckBoxColumn
    Friend WithEvents C_MaxPrice As DataGridViewTextBoxColumn
    Friend WithEvents C_Currency As DataGridViewTextBoxColumn
    Friend WithEvents C_Subject As DataGridViewTextBoxColumn
    Friend WithEvents C_FinSource As DataGridViewTextBoxColumn
    Friend WithEvents C_Place As DataGridViewTextBoxColumn
    Friend WithEvents C_Quan_Undef As DataGridViewCheckBoxColumn
    Friend WithEvents C_SmollOrMiddle As DataGridViewCheckBoxColumn
    Friend WithEvents C_subcontractors As DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Lot_Detail As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents C_okved As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents CName As DataGridViewTextBoxColumn
    Friend WithEvents CPrice As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents CSumPrice As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
End Class
