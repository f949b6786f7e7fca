<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMain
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMain))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MThemes = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Customer = New System.Windows.Forms.ToolStripMenuItem()
        Me.КонкурToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СоздатьВыборкуИзЗагруженныхToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ЗаВесьДоступныйПериодToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.M_WAB_ToWhite = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_WAB_ToBlack = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.M_Right = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Wrong = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Suppliers = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Winner = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_SuppliersForAll_Loaded = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.M_SuppliersForAll_Period = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Analize = New System.Windows.Forms.ToolStripMenuItem()
        Me.MFindCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MFindSupplies = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.M_SetStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ИзбранноеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.УчаствуемToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.НеИнтересноеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.СброситьСтатусToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.MSendMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ВыходToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КонкурсыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПоказатьИзбранныеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОбновитьСписокToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПараметрыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СвойстваПоискаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.НастройкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОПрограммеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DGVKonkursi = New System.Windows.Forms.DataGridView()
        Me.Vibor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sposob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameZakaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameLot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriseStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valuta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OKDP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.zakazchik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataPublik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataLastChange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Etap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Osobennost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataStartPriem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataStopPriem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cuchastniki = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPadenie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CWinner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ПоказатьОкноToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ВыходToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.НастройкаПоискаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОПрограммеToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.НастройкаПоискаToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.M_Main_Konkursi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДобавитьПоРеестровомуНомеруToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПоискНаZakupkigovruToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNewKonkurs = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Download_Dif = New System.Windows.Forms.ToolStripMenuItem()
        Me.MRefreshInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ВыходToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Main_Nastroy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПараметрыToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.РедакторТемToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОПрограммеToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОПрограммеToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MRegPc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЗапросВТехподдержкуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.M_TIP = New System.Windows.Forms.ToolStripMenuItem()
        Me.НастройкаПоискаToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog()
        Me.CBLogic0 = New System.Windows.Forms.CheckBox()
        Me.CBLogic1 = New System.Windows.Forms.CheckBox()
        Me.CBLogic2 = New System.Windows.Forms.CheckBox()
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.CB_FZ223 = New System.Windows.Forms.CheckBox()
        Me.CB_FZ44 = New System.Windows.Forms.CheckBox()
        Me.CBLogic3 = New System.Windows.Forms.CheckBox()
        Me.CBLogic_m1 = New System.Windows.Forms.CheckBox()
        Me.CBAllTime = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DTPFilterTO = New System.Windows.Forms.DateTimePicker()
        Me.DTPFilterFrom = New System.Windows.Forms.DateTimePicker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TBFindText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GB2 = New System.Windows.Forms.GroupBox()
        Me.CB_Only_White = New System.Windows.Forms.CheckBox()
        Me.CB_Ignore_Black = New System.Windows.Forms.CheckBox()
        Me.GB3 = New System.Windows.Forms.GroupBox()
        Me.GB4 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.L_addInfoNaim = New System.Windows.Forms.Label()
        Me.GB_Analize = New System.Windows.Forms.GroupBox()
        Me.PB_Analize = New System.Windows.Forms.ProgressBar()
        Me.B_Analitics_Need_terminate = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DGVKonkursi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GB1.SuspendLayout()
        Me.GB2.SuspendLayout()
        Me.GB3.SuspendLayout()
        Me.GB4.SuspendLayout()
        Me.GB_Analize.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MList, Me.MThemes, Me.M_Customer, Me.M_Suppliers, Me.M_Analize, Me.ToolStripMenuItem5, Me.M_SetStatus, Me.M_Refresh, Me.MSendMail})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(174, 186)
        '
        'MList
        '
        Me.MList.Enabled = False
        Me.MList.Name = "MList"
        Me.MList.Size = New System.Drawing.Size(173, 22)
        Me.MList.Text = "Набор данных"
        '
        'MThemes
        '
        Me.MThemes.Name = "MThemes"
        Me.MThemes.Size = New System.Drawing.Size(173, 22)
        Me.MThemes.Text = "Темы"
        '
        'M_Customer
        '
        Me.M_Customer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КонкурToolStripMenuItem, Me.ToolStripMenuItem10, Me.M_WAB_ToWhite, Me.M_WAB_ToBlack, Me.ToolStripMenuItem2, Me.M_Right, Me.M_Wrong})
        Me.M_Customer.Name = "M_Customer"
        Me.M_Customer.Size = New System.Drawing.Size(173, 22)
        Me.M_Customer.Text = "Заказчик"
        '
        'КонкурToolStripMenuItem
        '
        Me.КонкурToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СоздатьВыборкуИзЗагруженныхToolStripMenuItem, Me.ToolStripMenuItem6, Me.ЗаВесьДоступныйПериодToolStripMenuItem})
        Me.КонкурToolStripMenuItem.Name = "КонкурToolStripMenuItem"
        Me.КонкурToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.КонкурToolStripMenuItem.Text = "Конкурсы этого заказчика"
        '
        'СоздатьВыборкуИзЗагруженныхToolStripMenuItem
        '
        Me.СоздатьВыборкуИзЗагруженныхToolStripMenuItem.Name = "СоздатьВыборкуИзЗагруженныхToolStripMenuItem"
        Me.СоздатьВыборкуИзЗагруженныхToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.СоздатьВыборкуИзЗагруженныхToolStripMenuItem.Text = "Создать выборку из загруженных"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(312, 6)
        '
        'ЗаВесьДоступныйПериодToolStripMenuItem
        '
        Me.ЗаВесьДоступныйПериодToolStripMenuItem.Name = "ЗаВесьДоступныйПериодToolStripMenuItem"
        Me.ЗаВесьДоступныйПериодToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.ЗаВесьДоступныйПериодToolStripMenuItem.Text = "Создать выборку за весь доступный период"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(216, 6)
        '
        'M_WAB_ToWhite
        '
        Me.M_WAB_ToWhite.Name = "M_WAB_ToWhite"
        Me.M_WAB_ToWhite.Size = New System.Drawing.Size(219, 22)
        Me.M_WAB_ToWhite.Text = "В избранные"
        '
        'M_WAB_ToBlack
        '
        Me.M_WAB_ToBlack.Name = "M_WAB_ToBlack"
        Me.M_WAB_ToBlack.Size = New System.Drawing.Size(219, 22)
        Me.M_WAB_ToBlack.Text = "В черный список"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(216, 6)
        '
        'M_Right
        '
        Me.M_Right.Name = "M_Right"
        Me.M_Right.Size = New System.Drawing.Size(219, 22)
        Me.M_Right.Text = "В честные заказчики"
        '
        'M_Wrong
        '
        Me.M_Wrong.Name = "M_Wrong"
        Me.M_Wrong.Size = New System.Drawing.Size(219, 22)
        Me.M_Wrong.Text = "В сомнительные заказчик"
        '
        'M_Suppliers
        '
        Me.M_Suppliers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M_Winner})
        Me.M_Suppliers.Name = "M_Suppliers"
        Me.M_Suppliers.Size = New System.Drawing.Size(173, 22)
        Me.M_Suppliers.Text = "Участники"
        '
        'M_Winner
        '
        Me.M_Winner.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M_SuppliersForAll_Loaded, Me.ToolStripMenuItem7, Me.M_SuppliersForAll_Period})
        Me.M_Winner.Name = "M_Winner"
        Me.M_Winner.Size = New System.Drawing.Size(140, 22)
        Me.M_Winner.Text = "Победитель"
        '
        'M_SuppliersForAll_Loaded
        '
        Me.M_SuppliersForAll_Loaded.Name = "M_SuppliersForAll_Loaded"
        Me.M_SuppliersForAll_Loaded.Size = New System.Drawing.Size(315, 22)
        Me.M_SuppliersForAll_Loaded.Text = "Создать выборку из загруженных"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(312, 6)
        '
        'M_SuppliersForAll_Period
        '
        Me.M_SuppliersForAll_Period.Name = "M_SuppliersForAll_Period"
        Me.M_SuppliersForAll_Period.Size = New System.Drawing.Size(315, 22)
        Me.M_SuppliersForAll_Period.Text = "Создать выборку за весь доступный период"
        '
        'M_Analize
        '
        Me.M_Analize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MFindCustomer, Me.MFindSupplies})
        Me.M_Analize.Name = "M_Analize"
        Me.M_Analize.Size = New System.Drawing.Size(173, 22)
        Me.M_Analize.Text = "Поиск по ИНН"
        '
        'MFindCustomer
        '
        Me.MFindCustomer.Name = "MFindCustomer"
        Me.MFindCustomer.Size = New System.Drawing.Size(284, 22)
        Me.MFindCustomer.Text = "Выбрать конкурсы по ИНН заказчика"
        '
        'MFindSupplies
        '
        Me.MFindSupplies.Name = "MFindSupplies"
        Me.MFindSupplies.Size = New System.Drawing.Size(284, 22)
        Me.MFindSupplies.Text = "Выбрать конкурсы по ИНН участника"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(170, 6)
        '
        'M_SetStatus
        '
        Me.M_SetStatus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ИзбранноеToolStripMenuItem, Me.УчаствуемToolStripMenuItem, Me.НеИнтересноеToolStripMenuItem, Me.ToolStripMenuItem1, Me.СброситьСтатусToolStripMenuItem})
        Me.M_SetStatus.Name = "M_SetStatus"
        Me.M_SetStatus.Size = New System.Drawing.Size(173, 22)
        Me.M_SetStatus.Text = "Установить статус"
        '
        'ИзбранноеToolStripMenuItem
        '
        Me.ИзбранноеToolStripMenuItem.Name = "ИзбранноеToolStripMenuItem"
        Me.ИзбранноеToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ИзбранноеToolStripMenuItem.Text = "Избранное"
        '
        'УчаствуемToolStripMenuItem
        '
        Me.УчаствуемToolStripMenuItem.Name = "УчаствуемToolStripMenuItem"
        Me.УчаствуемToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.УчаствуемToolStripMenuItem.Text = "Участвуем"
        '
        'НеИнтересноеToolStripMenuItem
        '
        Me.НеИнтересноеToolStripMenuItem.Name = "НеИнтересноеToolStripMenuItem"
        Me.НеИнтересноеToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.НеИнтересноеToolStripMenuItem.Text = "Не интересное"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(161, 6)
        '
        'СброситьСтатусToolStripMenuItem
        '
        Me.СброситьСтатусToolStripMenuItem.Name = "СброситьСтатусToolStripMenuItem"
        Me.СброситьСтатусToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.СброситьСтатусToolStripMenuItem.Text = "Сбросить статус"
        '
        'M_Refresh
        '
        Me.M_Refresh.Name = "M_Refresh"
        Me.M_Refresh.Size = New System.Drawing.Size(173, 22)
        Me.M_Refresh.Text = "Обновить список"
        '
        'MSendMail
        '
        Me.MSendMail.Name = "MSendMail"
        Me.MSendMail.Size = New System.Drawing.Size(173, 22)
        Me.MSendMail.Text = "Поделиться"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ВыходToolStripMenuItem})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'ВыходToolStripMenuItem
        '
        Me.ВыходToolStripMenuItem.Name = "ВыходToolStripMenuItem"
        Me.ВыходToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.ВыходToolStripMenuItem.Text = "Выход"
        '
        'КонкурсыToolStripMenuItem
        '
        Me.КонкурсыToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПоказатьИзбранныеToolStripMenuItem, Me.ОбновитьСписокToolStripMenuItem})
        Me.КонкурсыToolStripMenuItem.Name = "КонкурсыToolStripMenuItem"
        Me.КонкурсыToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.КонкурсыToolStripMenuItem.Text = "Конкурсы"
        '
        'ПоказатьИзбранныеToolStripMenuItem
        '
        Me.ПоказатьИзбранныеToolStripMenuItem.Name = "ПоказатьИзбранныеToolStripMenuItem"
        Me.ПоказатьИзбранныеToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ПоказатьИзбранныеToolStripMenuItem.Text = "Показать избранные"
        '
        'ОбновитьСписокToolStripMenuItem
        '
        Me.ОбновитьСписокToolStripMenuItem.Name = "ОбновитьСписокToolStripMenuItem"
        Me.ОбновитьСписокToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ОбновитьСписокToolStripMenuItem.Text = "Получить данные поиска"
        '
        'ПараметрыToolStripMenuItem
        '
        Me.ПараметрыToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СвойстваПоискаToolStripMenuItem, Me.НастройкиToolStripMenuItem})
        Me.ПараметрыToolStripMenuItem.Name = "ПараметрыToolStripMenuItem"
        Me.ПараметрыToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.ПараметрыToolStripMenuItem.Text = "Параметры"
        '
        'СвойстваПоискаToolStripMenuItem
        '
        Me.СвойстваПоискаToolStripMenuItem.Name = "СвойстваПоискаToolStripMenuItem"
        Me.СвойстваПоискаToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.СвойстваПоискаToolStripMenuItem.Text = "Свойства поиска"
        '
        'НастройкиToolStripMenuItem
        '
        Me.НастройкиToolStripMenuItem.Name = "НастройкиToolStripMenuItem"
        Me.НастройкиToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.НастройкиToolStripMenuItem.Text = "Настройки"
        '
        'ОПрограммеToolStripMenuItem
        '
        Me.ОПрограммеToolStripMenuItem.Name = "ОПрограммеToolStripMenuItem"
        Me.ОПрограммеToolStripMenuItem.Size = New System.Drawing.Size(94, 20)
        Me.ОПрограммеToolStripMenuItem.Text = "О программе"
        '
        'DGVKonkursi
        '
        Me.DGVKonkursi.AllowUserToAddRows = False
        Me.DGVKonkursi.AllowUserToDeleteRows = False
        Me.DGVKonkursi.AllowUserToResizeRows = False
        Me.DGVKonkursi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVKonkursi.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.DGVKonkursi.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVKonkursi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVKonkursi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVKonkursi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Vibor, Me.Num, Me.sposob, Me.NameZakaz, Me.id, Me.NameLot, Me.PriseStart, Me.Valuta, Me.OKDP, Me.zakazchik, Me.DataPublik, Me.DataLastChange, Me.Etap, Me.Osobennost, Me.DataStartPriem, Me.DataStopPriem, Me.Cuchastniki, Me.CPadenie, Me.CWinner})
        Me.DGVKonkursi.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVKonkursi.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVKonkursi.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVKonkursi.EnableHeadersVisualStyles = False
        Me.DGVKonkursi.Location = New System.Drawing.Point(0, 27)
        Me.DGVKonkursi.Name = "DGVKonkursi"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVKonkursi.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVKonkursi.RowHeadersVisible = False
        Me.DGVKonkursi.RowHeadersWidth = 10
        Me.DGVKonkursi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVKonkursi.ShowEditingIcon = False
        Me.DGVKonkursi.Size = New System.Drawing.Size(1275, 318)
        Me.DGVKonkursi.TabIndex = 0
        '
        'Vibor
        '
        Me.Vibor.HeaderText = ""
        Me.Vibor.Name = "Vibor"
        Me.Vibor.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Vibor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Vibor.Visible = False
        Me.Vibor.Width = 20
        '
        'Num
        '
        Me.Num.HeaderText = "Реестровый номер заказа"
        Me.Num.Name = "Num"
        Me.Num.Visible = False
        '
        'sposob
        '
        Me.sposob.HeaderText = "Способ разм."
        Me.sposob.Name = "sposob"
        Me.sposob.ReadOnly = True
        Me.sposob.Width = 120
        '
        'NameZakaz
        '
        Me.NameZakaz.HeaderText = "Наименование заказа"
        Me.NameZakaz.Name = "NameZakaz"
        Me.NameZakaz.ReadOnly = True
        Me.NameZakaz.Width = 400
        '
        'id
        '
        Me.id.HeaderText = "Номер лота"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'NameLot
        '
        Me.NameLot.HeaderText = "Наименование лота"
        Me.NameLot.Name = "NameLot"
        Me.NameLot.ReadOnly = True
        Me.NameLot.Visible = False
        '
        'PriseStart
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.PriseStart.DefaultCellStyle = DataGridViewCellStyle4
        Me.PriseStart.HeaderText = "Макс. цена"
        Me.PriseStart.Name = "PriseStart"
        Me.PriseStart.ReadOnly = True
        '
        'Valuta
        '
        Me.Valuta.HeaderText = "Валюта"
        Me.Valuta.Name = "Valuta"
        Me.Valuta.ReadOnly = True
        Me.Valuta.Visible = False
        Me.Valuta.Width = 40
        '
        'OKDP
        '
        Me.OKDP.HeaderText = "ОКДП"
        Me.OKDP.Name = "OKDP"
        Me.OKDP.ReadOnly = True
        Me.OKDP.Visible = False
        '
        'zakazchik
        '
        Me.zakazchik.HeaderText = "Организация, размещающая заказ"
        Me.zakazchik.Name = "zakazchik"
        Me.zakazchik.ReadOnly = True
        Me.zakazchik.Width = 250
        '
        'DataPublik
        '
        Me.DataPublik.HeaderText = "Дата публикации"
        Me.DataPublik.Name = "DataPublik"
        Me.DataPublik.ReadOnly = True
        Me.DataPublik.Visible = False
        '
        'DataLastChange
        '
        Me.DataLastChange.HeaderText = "Дата последнего события"
        Me.DataLastChange.Name = "DataLastChange"
        Me.DataLastChange.ReadOnly = True
        Me.DataLastChange.Visible = False
        '
        'Etap
        '
        Me.Etap.HeaderText = "Этап размещения заказа"
        Me.Etap.Name = "Etap"
        Me.Etap.ReadOnly = True
        Me.Etap.Visible = False
        '
        'Osobennost
        '
        Me.Osobennost.HeaderText = "Особенности размещения заказа"
        Me.Osobennost.Name = "Osobennost"
        Me.Osobennost.ReadOnly = True
        Me.Osobennost.Visible = False
        '
        'DataStartPriem
        '
        Me.DataStartPriem.HeaderText = "Дата начала подачи заявок"
        Me.DataStartPriem.Name = "DataStartPriem"
        Me.DataStartPriem.ReadOnly = True
        '
        'DataStopPriem
        '
        Me.DataStopPriem.HeaderText = "Дата оконч. подачи заявок"
        Me.DataStopPriem.Name = "DataStopPriem"
        Me.DataStopPriem.ReadOnly = True
        '
        'Cuchastniki
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.Cuchastniki.DefaultCellStyle = DataGridViewCellStyle9
        Me.Cuchastniki.HeaderText = "Участн."
        Me.Cuchastniki.Name = "Cuchastniki"
        Me.Cuchastniki.Width = 50
        '
        'CPadenie
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.CPadenie.DefaultCellStyle = DataGridViewCellStyle10
        Me.CPadenie.HeaderText = "Сниж."
        Me.CPadenie.Name = "CPadenie"
        Me.CPadenie.Width = 50
        '
        'CWinner
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CWinner.DefaultCellStyle = DataGridViewCellStyle11
        Me.CWinner.HeaderText = "Итог"
        Me.CWinner.Name = "CWinner"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Инициализация.."
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПоказатьОкноToolStripMenuItem, Me.ВыходToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(177, 48)
        '
        'ПоказатьОкноToolStripMenuItem
        '
        Me.ПоказатьОкноToolStripMenuItem.Name = "ПоказатьОкноToolStripMenuItem"
        Me.ПоказатьОкноToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ПоказатьОкноToolStripMenuItem.Text = "Показать окно"
        '
        'ВыходToolStripMenuItem1
        '
        Me.ВыходToolStripMenuItem1.Name = "ВыходToolStripMenuItem1"
        Me.ВыходToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.ВыходToolStripMenuItem1.Text = "Завершить работу"
        '
        'НастройкаПоискаToolStripMenuItem
        '
        Me.НастройкаПоискаToolStripMenuItem.Name = "НастройкаПоискаToolStripMenuItem"
        Me.НастройкаПоискаToolStripMenuItem.Size = New System.Drawing.Size(120, 20)
        Me.НастройкаПоискаToolStripMenuItem.Text = "Настройка поиска"
        '
        'ОПрограммеToolStripMenuItem1
        '
        Me.ОПрограммеToolStripMenuItem1.Name = "ОПрограммеToolStripMenuItem1"
        Me.ОПрограммеToolStripMenuItem1.Size = New System.Drawing.Size(94, 20)
        Me.ОПрограммеToolStripMenuItem1.Text = "О программе"
        '
        'НастройкаПоискаToolStripMenuItem1
        '
        Me.НастройкаПоискаToolStripMenuItem1.Name = "НастройкаПоискаToolStripMenuItem1"
        Me.НастройкаПоискаToolStripMenuItem1.Size = New System.Drawing.Size(120, 20)
        Me.НастройкаПоискаToolStripMenuItem1.Text = "Настройка поиска"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M_Main_Konkursi, Me.M_Main_Nastroy, Me.ОПрограммеToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1274, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'M_Main_Konkursi
        '
        Me.M_Main_Konkursi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ДобавитьПоРеестровомуНомеруToolStripMenuItem, Me.ПоискНаZakupkigovruToolStripMenuItem, Me.MNewKonkurs, Me.M_Download_Dif, Me.MRefreshInfo, Me.ToolStripMenuItem4, Me.ВыходToolStripMenuItem2})
        Me.M_Main_Konkursi.Enabled = False
        Me.M_Main_Konkursi.Name = "M_Main_Konkursi"
        Me.M_Main_Konkursi.Size = New System.Drawing.Size(74, 20)
        Me.M_Main_Konkursi.Text = "Конкурсы"
        '
        'ДобавитьПоРеестровомуНомеруToolStripMenuItem
        '
        Me.ДобавитьПоРеестровомуНомеруToolStripMenuItem.Name = "ДобавитьПоРеестровомуНомеруToolStripMenuItem"
        Me.ДобавитьПоРеестровомуНомеруToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ДобавитьПоРеестровомуНомеруToolStripMenuItem.Text = "Добавить по реестровому номеру"
        Me.ДобавитьПоРеестровомуНомеруToolStripMenuItem.Visible = False
        '
        'ПоискНаZakupkigovruToolStripMenuItem
        '
        Me.ПоискНаZakupkigovruToolStripMenuItem.Name = "ПоискНаZakupkigovruToolStripMenuItem"
        Me.ПоискНаZakupkigovruToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ПоискНаZakupkigovruToolStripMenuItem.Text = "Поиск на Zakupki.gov.ru"
        Me.ПоискНаZakupkigovruToolStripMenuItem.Visible = False
        '
        'MNewKonkurs
        '
        Me.MNewKonkurs.Enabled = False
        Me.MNewKonkurs.Name = "MNewKonkurs"
        Me.MNewKonkurs.Size = New System.Drawing.Size(263, 22)
        Me.MNewKonkurs.Text = "Создать новый конкурс"
        '
        'M_Download_Dif
        '
        Me.M_Download_Dif.Name = "M_Download_Dif"
        Me.M_Download_Dif.Size = New System.Drawing.Size(263, 22)
        Me.M_Download_Dif.Text = "Скачать данные с сервера"
        '
        'MRefreshInfo
        '
        Me.MRefreshInfo.Name = "MRefreshInfo"
        Me.MRefreshInfo.Size = New System.Drawing.Size(263, 22)
        Me.MRefreshInfo.Text = "Перезагрузить списки конкурсов"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(260, 6)
        '
        'ВыходToolStripMenuItem2
        '
        Me.ВыходToolStripMenuItem2.Name = "ВыходToolStripMenuItem2"
        Me.ВыходToolStripMenuItem2.Size = New System.Drawing.Size(263, 22)
        Me.ВыходToolStripMenuItem2.Text = "Выход"
        '
        'M_Main_Nastroy
        '
        Me.M_Main_Nastroy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПараметрыToolStripMenuItem1, Me.РедакторТемToolStripMenuItem, Me.ToolStripMenuItem8})
        Me.M_Main_Nastroy.Name = "M_Main_Nastroy"
        Me.M_Main_Nastroy.Size = New System.Drawing.Size(79, 20)
        Me.M_Main_Nastroy.Text = "Настройки"
        '
        'ПараметрыToolStripMenuItem1
        '
        Me.ПараметрыToolStripMenuItem1.Name = "ПараметрыToolStripMenuItem1"
        Me.ПараметрыToolStripMenuItem1.Size = New System.Drawing.Size(195, 22)
        Me.ПараметрыToolStripMenuItem1.Text = "Параметры"
        '
        'РедакторТемToolStripMenuItem
        '
        Me.РедакторТемToolStripMenuItem.Name = "РедакторТемToolStripMenuItem"
        Me.РедакторТемToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.РедакторТемToolStripMenuItem.Text = "Редактор тем"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(195, 22)
        Me.ToolStripMenuItem8.Text = "Данные пользователя"
        '
        'ОПрограммеToolStripMenuItem2
        '
        Me.ОПрограммеToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ОПрограммеToolStripMenuItem3, Me.MHelp, Me.MRegPc, Me.ЗапросВТехподдержкуToolStripMenuItem, Me.ToolStripMenuItem9, Me.M_TIP})
        Me.ОПрограммеToolStripMenuItem2.Name = "ОПрограммеToolStripMenuItem2"
        Me.ОПрограммеToolStripMenuItem2.Size = New System.Drawing.Size(94, 20)
        Me.ОПрограммеToolStripMenuItem2.Text = "О программе"
        '
        'ОПрограммеToolStripMenuItem3
        '
        Me.ОПрограммеToolStripMenuItem3.Name = "ОПрограммеToolStripMenuItem3"
        Me.ОПрограммеToolStripMenuItem3.Size = New System.Drawing.Size(208, 22)
        Me.ОПрограммеToolStripMenuItem3.Text = "О программе"
        '
        'MHelp
        '
        Me.MHelp.Name = "MHelp"
        Me.MHelp.Size = New System.Drawing.Size(208, 22)
        Me.MHelp.Text = "Справка"
        '
        'MRegPc
        '
        Me.MRegPc.Name = "MRegPc"
        Me.MRegPc.Size = New System.Drawing.Size(208, 22)
        Me.MRegPc.Text = "Регистрация"
        Me.MRegPc.Visible = False
        '
        'ЗапросВТехподдержкуToolStripMenuItem
        '
        Me.ЗапросВТехподдержкуToolStripMenuItem.Name = "ЗапросВТехподдержкуToolStripMenuItem"
        Me.ЗапросВТехподдержкуToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ЗапросВТехподдержкуToolStripMenuItem.Text = "Написать в техподдежку"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(205, 6)
        '
        'M_TIP
        '
        Me.M_TIP.Name = "M_TIP"
        Me.M_TIP.Size = New System.Drawing.Size(208, 22)
        Me.M_TIP.Text = "Краткое описание"
        '
        'НастройкаПоискаToolStripMenuItem2
        '
        Me.НастройкаПоискаToolStripMenuItem2.Name = "НастройкаПоискаToolStripMenuItem2"
        Me.НастройкаПоискаToolStripMenuItem2.Size = New System.Drawing.Size(120, 20)
        Me.НастройкаПоискаToolStripMenuItem2.Text = "Настройка поиска"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem3.Text = "1"
        '
        'CBLogic0
        '
        Me.CBLogic0.AutoSize = True
        Me.CBLogic0.Checked = True
        Me.CBLogic0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBLogic0.Location = New System.Drawing.Point(8, 17)
        Me.CBLogic0.Name = "CBLogic0"
        Me.CBLogic0.Size = New System.Drawing.Size(112, 17)
        Me.CBLogic0.TabIndex = 6
        Me.CBLogic0.Text = "Новые конкурсы"
        Me.CBLogic0.UseVisualStyleBackColor = True
        '
        'CBLogic1
        '
        Me.CBLogic1.AutoSize = True
        Me.CBLogic1.Checked = True
        Me.CBLogic1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBLogic1.Location = New System.Drawing.Point(8, 37)
        Me.CBLogic1.Name = "CBLogic1"
        Me.CBLogic1.Size = New System.Drawing.Size(109, 17)
        Me.CBLogic1.TabIndex = 7
        Me.CBLogic1.Text = "Просмотренные"
        Me.CBLogic1.UseVisualStyleBackColor = True
        '
        'CBLogic2
        '
        Me.CBLogic2.AutoSize = True
        Me.CBLogic2.Checked = True
        Me.CBLogic2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBLogic2.Location = New System.Drawing.Point(126, 17)
        Me.CBLogic2.Name = "CBLogic2"
        Me.CBLogic2.Size = New System.Drawing.Size(84, 17)
        Me.CBLogic2.TabIndex = 8
        Me.CBLogic2.Text = "Избранные"
        Me.CBLogic2.UseVisualStyleBackColor = True
        '
        'GB1
        '
        Me.GB1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GB1.Controls.Add(Me.CB_FZ223)
        Me.GB1.Controls.Add(Me.CB_FZ44)
        Me.GB1.Controls.Add(Me.CBLogic3)
        Me.GB1.Controls.Add(Me.CBLogic_m1)
        Me.GB1.Controls.Add(Me.CBLogic2)
        Me.GB1.Controls.Add(Me.CBLogic1)
        Me.GB1.Controls.Add(Me.CBLogic0)
        Me.GB1.Location = New System.Drawing.Point(0, 351)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(234, 106)
        Me.GB1.TabIndex = 9
        Me.GB1.TabStop = False
        Me.GB1.Text = "Статус процедуры"
        '
        'CB_FZ223
        '
        Me.CB_FZ223.AutoSize = True
        Me.CB_FZ223.Checked = True
        Me.CB_FZ223.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_FZ223.Location = New System.Drawing.Point(8, 82)
        Me.CB_FZ223.Name = "CB_FZ223"
        Me.CB_FZ223.Size = New System.Drawing.Size(65, 17)
        Me.CB_FZ223.TabIndex = 13
        Me.CB_FZ223.Text = "ФЗ-223"
        Me.CB_FZ223.UseVisualStyleBackColor = True
        '
        'CB_FZ44
        '
        Me.CB_FZ44.AutoSize = True
        Me.CB_FZ44.Checked = True
        Me.CB_FZ44.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_FZ44.Location = New System.Drawing.Point(8, 65)
        Me.CB_FZ44.Name = "CB_FZ44"
        Me.CB_FZ44.Size = New System.Drawing.Size(59, 17)
        Me.CB_FZ44.TabIndex = 12
        Me.CB_FZ44.Text = "ФЗ-44"
        Me.CB_FZ44.UseVisualStyleBackColor = True
        '
        'CBLogic3
        '
        Me.CBLogic3.AutoSize = True
        Me.CBLogic3.Checked = True
        Me.CBLogic3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBLogic3.Location = New System.Drawing.Point(126, 37)
        Me.CBLogic3.Name = "CBLogic3"
        Me.CBLogic3.Size = New System.Drawing.Size(81, 17)
        Me.CBLogic3.TabIndex = 11
        Me.CBLogic3.Text = "Участвуем"
        Me.CBLogic3.UseVisualStyleBackColor = True
        '
        'CBLogic_m1
        '
        Me.CBLogic_m1.AutoSize = True
        Me.CBLogic_m1.Checked = True
        Me.CBLogic_m1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBLogic_m1.Location = New System.Drawing.Point(126, 57)
        Me.CBLogic_m1.Name = "CBLogic_m1"
        Me.CBLogic_m1.Size = New System.Drawing.Size(102, 17)
        Me.CBLogic_m1.TabIndex = 10
        Me.CBLogic_m1.Text = "Не интересное"
        Me.CBLogic_m1.UseVisualStyleBackColor = True
        '
        'CBAllTime
        '
        Me.CBAllTime.AutoSize = True
        Me.CBAllTime.Location = New System.Drawing.Point(39, 81)
        Me.CBAllTime.Name = "CBAllTime"
        Me.CBAllTime.Size = New System.Drawing.Size(95, 17)
        Me.CBAllTime.TabIndex = 4
        Me.CBAllTime.Text = "За все время"
        Me.CBAllTime.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ПО"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "С"
        '
        'DTPFilterTO
        '
        Me.DTPFilterTO.Location = New System.Drawing.Point(39, 51)
        Me.DTPFilterTO.Name = "DTPFilterTO"
        Me.DTPFilterTO.Size = New System.Drawing.Size(132, 20)
        Me.DTPFilterTO.TabIndex = 1
        '
        'DTPFilterFrom
        '
        Me.DTPFilterFrom.Location = New System.Drawing.Point(39, 25)
        Me.DTPFilterFrom.Name = "DTPFilterFrom"
        Me.DTPFilterFrom.Size = New System.Drawing.Size(132, 20)
        Me.DTPFilterFrom.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'TBFindText
        '
        Me.TBFindText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TBFindText.Location = New System.Drawing.Point(9, 32)
        Me.TBFindText.Name = "TBFindText"
        Me.TBFindText.Size = New System.Drawing.Size(245, 20)
        Me.TBFindText.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Строка поиска:"
        '
        'GB2
        '
        Me.GB2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GB2.Controls.Add(Me.DTPFilterFrom)
        Me.GB2.Controls.Add(Me.CBAllTime)
        Me.GB2.Controls.Add(Me.DTPFilterTO)
        Me.GB2.Controls.Add(Me.Label1)
        Me.GB2.Controls.Add(Me.Label2)
        Me.GB2.Location = New System.Drawing.Point(240, 351)
        Me.GB2.Name = "GB2"
        Me.GB2.Size = New System.Drawing.Size(246, 106)
        Me.GB2.TabIndex = 14
        Me.GB2.TabStop = False
        Me.GB2.Text = "Окончание подачи заявки"
        '
        'CB_Only_White
        '
        Me.CB_Only_White.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_Only_White.AutoSize = True
        Me.CB_Only_White.Location = New System.Drawing.Point(9, 61)
        Me.CB_Only_White.Name = "CB_Only_White"
        Me.CB_Only_White.Size = New System.Drawing.Size(233, 17)
        Me.CB_Only_White.TabIndex = 15
        Me.CB_Only_White.Text = "Показать только избранных заказчиков"
        Me.CB_Only_White.UseVisualStyleBackColor = True
        '
        'CB_Ignore_Black
        '
        Me.CB_Ignore_Black.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_Ignore_Black.AutoSize = True
        Me.CB_Ignore_Black.Location = New System.Drawing.Point(9, 81)
        Me.CB_Ignore_Black.Name = "CB_Ignore_Black"
        Me.CB_Ignore_Black.Size = New System.Drawing.Size(267, 17)
        Me.CB_Ignore_Black.TabIndex = 16
        Me.CB_Ignore_Black.Text = "Игнорировать заказчиков из ""черного списка"""
        Me.CB_Ignore_Black.UseVisualStyleBackColor = True
        '
        'GB3
        '
        Me.GB3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GB3.Controls.Add(Me.Label3)
        Me.GB3.Controls.Add(Me.CB_Ignore_Black)
        Me.GB3.Controls.Add(Me.TBFindText)
        Me.GB3.Controls.Add(Me.CB_Only_White)
        Me.GB3.Location = New System.Drawing.Point(492, 351)
        Me.GB3.Name = "GB3"
        Me.GB3.Size = New System.Drawing.Size(287, 106)
        Me.GB3.TabIndex = 17
        Me.GB3.TabStop = False
        '
        'GB4
        '
        Me.GB4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GB4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GB4.Controls.Add(Me.Button1)
        Me.GB4.Controls.Add(Me.L_addInfoNaim)
        Me.GB4.Location = New System.Drawing.Point(785, 351)
        Me.GB4.Name = "GB4"
        Me.GB4.Size = New System.Drawing.Size(374, 42)
        Me.GB4.TabIndex = 19
        Me.GB4.TabStop = False
        Me.GB4.Text = "ЗАКАЗЧИК"
        Me.GB4.Visible = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.Red
        Me.Button1.Location = New System.Drawing.Point(348, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "x"
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'L_addInfoNaim
        '
        Me.L_addInfoNaim.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.L_addInfoNaim.Location = New System.Drawing.Point(6, 13)
        Me.L_addInfoNaim.Name = "L_addInfoNaim"
        Me.L_addInfoNaim.Size = New System.Drawing.Size(328, 23)
        Me.L_addInfoNaim.TabIndex = 14
        Me.L_addInfoNaim.Text = "Наименование"
        Me.L_addInfoNaim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GB_Analize
        '
        Me.GB_Analize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GB_Analize.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GB_Analize.Controls.Add(Me.PB_Analize)
        Me.GB_Analize.Controls.Add(Me.B_Analitics_Need_terminate)
        Me.GB_Analize.Location = New System.Drawing.Point(785, 415)
        Me.GB_Analize.Name = "GB_Analize"
        Me.GB_Analize.Size = New System.Drawing.Size(478, 42)
        Me.GB_Analize.TabIndex = 20
        Me.GB_Analize.TabStop = False
        Me.GB_Analize.Text = "Анализ процедуры"
        Me.GB_Analize.Visible = False
        '
        'PB_Analize
        '
        Me.PB_Analize.Location = New System.Drawing.Point(9, 15)
        Me.PB_Analize.Name = "PB_Analize"
        Me.PB_Analize.Size = New System.Drawing.Size(437, 19)
        Me.PB_Analize.Step = 1
        Me.PB_Analize.TabIndex = 16
        '
        'B_Analitics_Need_terminate
        '
        Me.B_Analitics_Need_terminate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_Analitics_Need_terminate.ForeColor = System.Drawing.Color.Red
        Me.B_Analitics_Need_terminate.Location = New System.Drawing.Point(452, 13)
        Me.B_Analitics_Need_terminate.Name = "B_Analitics_Need_terminate"
        Me.B_Analitics_Need_terminate.Size = New System.Drawing.Size(20, 20)
        Me.B_Analitics_Need_terminate.TabIndex = 15
        Me.B_Analitics_Need_terminate.Text = "x"
        Me.B_Analitics_Need_terminate.UseCompatibleTextRendering = True
        Me.B_Analitics_Need_terminate.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = My.Resources.Resources.cargando
        Me.PictureBox1.Location = New System.Drawing.Point(1224, 357)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 39)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'FMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1274, 462)
        Me.Controls.Add(Me.GB_Analize)
        Me.Controls.Add(Me.GB4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GB3)
        Me.Controls.Add(Me.GB2)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.DGVKonkursi)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(200, 200)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1290, 500)
        Me.Name = "FMain"
        Me.ShowInTaskbar = False
        Me.Text = "Конкурсы"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DGVKonkursi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.GB2.ResumeLayout(False)
        Me.GB2.PerformLayout()
        Me.GB3.ResumeLayout(False)
        Me.GB3.PerformLayout()
        Me.GB4.ResumeLayout(False)
        Me.GB_Analize.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВыходToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПараметрыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СвойстваПоискаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_SetStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КонкурсыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПоказатьИзбранныеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОбновитьСписокToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НастройкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОПрограммеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ИзбранноеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НеИнтересноеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents СброситьСтатусToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ПоказатьОкноToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВыходToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НастройкаПоискаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОПрограммеToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НастройкаПоискаToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents НастройкаПоискаToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОПрограммеToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Main_Konkursi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ДобавитьПоРеестровомуНомеруToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПоискНаZakupkigovruToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Main_Nastroy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog2 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents DGVKonkursi As System.Windows.Forms.DataGridView
    Friend WithEvents CBLogic0 As System.Windows.Forms.CheckBox
    Friend WithEvents CBLogic1 As System.Windows.Forms.CheckBox
    Friend WithEvents CBLogic2 As System.Windows.Forms.CheckBox
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents CBLogic_m1 As System.Windows.Forms.CheckBox
    Friend WithEvents CBLogic3 As System.Windows.Forms.CheckBox
    Friend WithEvents CBAllTime As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTPFilterTO As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPFilterFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents УчаствуемToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MRegPc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОПрограммеToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TBFindText As System.Windows.Forms.TextBox
    Friend WithEvents MThemes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПараметрыToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents РедакторТемToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNewKonkurs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Download_Dif As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GB2 As System.Windows.Forms.GroupBox
    Friend WithEvents MRefreshInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CB_Only_White As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Ignore_Black As System.Windows.Forms.CheckBox
    Friend WithEvents GB3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents M_Customer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КонкурToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GB4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents L_addInfoNaim As System.Windows.Forms.Label
    Friend WithEvents M_WAB_ToWhite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_WAB_ToBlack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Suppliers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЗапросВТехподдержкуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ВыходToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents M_Refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Analize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MFindSupplies As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GB_Analize As System.Windows.Forms.GroupBox
    Friend WithEvents PB_Analize As System.Windows.Forms.ProgressBar
    Friend WithEvents B_Analitics_Need_terminate As System.Windows.Forms.Button
    Friend WithEvents MList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЗаВесьДоступныйПериодToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СоздатьВыборкуИзЗагруженныхToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents M_Winner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_SuppliersForAll_Loaded As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents M_SuppliersForAll_Period As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Vibor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sposob As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameZakaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameLot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriseStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Valuta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OKDP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents zakazchik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataPublik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataLastChange As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Etap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Osobennost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataStartPriem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataStopPriem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cuchastniki As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CPadenie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CWinner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CB_FZ223 As System.Windows.Forms.CheckBox
    Friend WithEvents CB_FZ44 As System.Windows.Forms.CheckBox
    Friend WithEvents MFindCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents M_TIP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents M_Right As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Wrong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MSendMail As System.Windows.Forms.ToolStripMenuItem

End Class
