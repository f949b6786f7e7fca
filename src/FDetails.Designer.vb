<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDetails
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LL_Procedure_Url = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TBMaxPrice = New System.Windows.Forms.TextBox()
        Me.BSetNoInterest = New System.Windows.Forms.Button()
        Me.BSetIzbrano = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TBObespZayavki = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TBObespVipoln = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LEnd_Getting_Dist = New System.Windows.Forms.Label()
        Me.TBResult = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TBComment = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.CID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CFileType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MDownLoadFilesFromInet = New System.Windows.Forms.ToolStripMenuItem()
        Me.MOpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MCopyFilesTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MAddFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.MDeleteFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ИнструментыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MStartFastTer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MStartMasterKotirovka = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LL_Konkurs_NOT = New System.Windows.Forms.LinkLabel()
        Me.LLProtFile = New System.Windows.Forms.LinkLabel()
        Me.llProtocol_Url = New System.Windows.Forms.LinkLabel()
        Me.BUchastniki = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TBDown = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BShowIntellect = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TBStatistic = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TBOurDown = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TBOurPrice = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TBSposobRazm = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TBMestoPostavki = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TBZakazchik = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TBNaim = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GBContacts = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TBContactOTC = New System.Windows.Forms.TextBox()
        Me.TBContactNAM = New System.Windows.Forms.TextBox()
        Me.BsendMessage = New System.Windows.Forms.Button()
        Me.TBContactMAIL = New System.Windows.Forms.TextBox()
        Me.BSendKotirovka = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TBContactPHONE = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TBContactFAM = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LL_ETP_Link = New System.Windows.Forms.LinkLabel()
        Me.TB_ETP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LLNotyfiFile = New System.Windows.Forms.LinkLabel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LDate_Publish_Dist = New System.Windows.Forms.Label()
        Me.LLast_Cange_Dist = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.DTP_Date_Publication = New System.Windows.Forms.DateTimePicker()
        Me.DTP_Date_LastChange = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LTorgi_Dist = New System.Windows.Forms.Label()
        Me.DTPTorgiDate = New System.Windows.Forms.DateTimePicker()
        Me.LStart_Getting_Dist = New System.Windows.Forms.Label()
        Me.DTPStartDate = New System.Windows.Forms.DateTimePicker()
        Me.DTPEndDate = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.BRecvirenments = New System.Windows.Forms.Button()
        Me.BShowLotsForm = New System.Windows.Forms.Button()
        Me.BShowZakazchik = New System.Windows.Forms.Button()
        Me.BSetUchastie = New System.Windows.Forms.Button()
        Me.BShowMaps = New System.Windows.Forms.Button()
        Me.BDocView_Detail = New System.Windows.Forms.Button()
        Me.B_ShowMore = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GBContacts.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'LL_Procedure_Url
        '
        Me.LL_Procedure_Url.AutoSize = True
        Me.LL_Procedure_Url.Location = New System.Drawing.Point(8, 82)
        Me.LL_Procedure_Url.Name = "LL_Procedure_Url"
        Me.LL_Procedure_Url.Size = New System.Drawing.Size(52, 13)
        Me.LL_Procedure_Url.TabIndex = 4
        Me.LL_Procedure_Url.TabStop = True
        Me.LL_Procedure_Url.Text = "Ссылка.."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(109, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "НАЧАЛЬНАЯ ЦЕНА:"
        '
        'TBMaxPrice
        '
        Me.TBMaxPrice.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBMaxPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBMaxPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TBMaxPrice.Location = New System.Drawing.Point(237, 101)
        Me.TBMaxPrice.Name = "TBMaxPrice"
        Me.TBMaxPrice.ReadOnly = True
        Me.TBMaxPrice.Size = New System.Drawing.Size(150, 23)
        Me.TBMaxPrice.TabIndex = 10
        Me.TBMaxPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BSetNoInterest
        '
        Me.BSetNoInterest.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BSetNoInterest.Location = New System.Drawing.Point(572, 474)
        Me.BSetNoInterest.Name = "BSetNoInterest"
        Me.BSetNoInterest.Size = New System.Drawing.Size(126, 23)
        Me.BSetNoInterest.TabIndex = 11
        Me.BSetNoInterest.Text = "Не интересно"
        Me.BSetNoInterest.UseVisualStyleBackColor = True
        '
        'BSetIzbrano
        '
        Me.BSetIzbrano.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BSetIzbrano.Location = New System.Drawing.Point(572, 430)
        Me.BSetIzbrano.Name = "BSetIzbrano"
        Me.BSetIzbrano.Size = New System.Drawing.Size(126, 23)
        Me.BSetIzbrano.TabIndex = 12
        Me.BSetIzbrano.Text = "В избранное"
        Me.BSetIzbrano.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Начало:"
        '
        'TBObespZayavki
        '
        Me.TBObespZayavki.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBObespZayavki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBObespZayavki.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TBObespZayavki.Location = New System.Drawing.Point(184, 25)
        Me.TBObespZayavki.Name = "TBObespZayavki"
        Me.TBObespZayavki.ReadOnly = True
        Me.TBObespZayavki.Size = New System.Drawing.Size(106, 20)
        Me.TBObespZayavki.TabIndex = 16
        Me.TBObespZayavki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "ОБЕСПЕЧЕНИЕ ЗАЯВКИ:"
        '
        'TBObespVipoln
        '
        Me.TBObespVipoln.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBObespVipoln.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBObespVipoln.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TBObespVipoln.Location = New System.Drawing.Point(184, 46)
        Me.TBObespVipoln.Name = "TBObespVipoln"
        Me.TBObespVipoln.ReadOnly = True
        Me.TBObespVipoln.Size = New System.Drawing.Size(106, 20)
        Me.TBObespVipoln.TabIndex = 18
        Me.TBObespVipoln.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(175, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "ОБЕСПЕЧЕНИЕ ВЫПОЛНЕНИЯ:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Окончание:"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'LEnd_Getting_Dist
        '
        Me.LEnd_Getting_Dist.Location = New System.Drawing.Point(221, 38)
        Me.LEnd_Getting_Dist.Name = "LEnd_Getting_Dist"
        Me.LEnd_Getting_Dist.Size = New System.Drawing.Size(108, 18)
        Me.LEnd_Getting_Dist.TabIndex = 28
        Me.LEnd_Getting_Dist.Text = "-"
        '
        'TBResult
        '
        Me.TBResult.BackColor = System.Drawing.Color.LightBlue
        Me.TBResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBResult.Location = New System.Drawing.Point(90, 21)
        Me.TBResult.Name = "TBResult"
        Me.TBResult.Size = New System.Drawing.Size(103, 20)
        Me.TBResult.TabIndex = 29
        Me.TBResult.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 15)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "ЦЕНА:"
        '
        'TBComment
        '
        Me.TBComment.BackColor = System.Drawing.Color.LightBlue
        Me.TBComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBComment.Location = New System.Drawing.Point(111, 512)
        Me.TBComment.Multiline = True
        Me.TBComment.Name = "TBComment"
        Me.TBComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBComment.Size = New System.Drawing.Size(599, 87)
        Me.TBComment.TabIndex = 34
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 15)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Падение: "
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CID, Me.CFileType, Me.fileName})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(719, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DataGridView1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.LightBlue
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(298, 229)
        Me.DataGridView1.TabIndex = 26
        '
        'CID
        '
        Me.CID.HeaderText = "ID"
        Me.CID.Name = "CID"
        Me.CID.ReadOnly = True
        Me.CID.Visible = False
        '
        'CFileType
        '
        Me.CFileType.HeaderText = "Type"
        Me.CFileType.Name = "CFileType"
        Me.CFileType.ReadOnly = True
        Me.CFileType.Visible = False
        '
        'fileName
        '
        Me.fileName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.fileName.HeaderText = "Файл"
        Me.fileName.Name = "fileName"
        Me.fileName.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MDownLoadFilesFromInet, Me.MOpenFolder, Me.MCopyFilesTo, Me.MAddFiles, Me.MDeleteFile, Me.ИнструментыToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(224, 136)
        '
        'MDownLoadFilesFromInet
        '
        Me.MDownLoadFilesFromInet.Name = "MDownLoadFilesFromInet"
        Me.MDownLoadFilesFromInet.Size = New System.Drawing.Size(223, 22)
        Me.MDownLoadFilesFromInet.Text = "Загрузить файлы"
        '
        'MOpenFolder
        '
        Me.MOpenFolder.Name = "MOpenFolder"
        Me.MOpenFolder.Size = New System.Drawing.Size(223, 22)
        Me.MOpenFolder.Text = "Открыть папку"
        '
        'MCopyFilesTo
        '
        Me.MCopyFilesTo.Name = "MCopyFilesTo"
        Me.MCopyFilesTo.Size = New System.Drawing.Size(223, 22)
        Me.MCopyFilesTo.Text = "Копировать все файлы в .."
        Me.MCopyFilesTo.Visible = False
        '
        'MAddFiles
        '
        Me.MAddFiles.Name = "MAddFiles"
        Me.MAddFiles.Size = New System.Drawing.Size(223, 22)
        Me.MAddFiles.Text = "Добавить файл(ы)"
        '
        'MDeleteFile
        '
        Me.MDeleteFile.Name = "MDeleteFile"
        Me.MDeleteFile.Size = New System.Drawing.Size(223, 22)
        Me.MDeleteFile.Text = "Удалить выделенный файл"
        '
        'ИнструментыToolStripMenuItem
        '
        Me.ИнструментыToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MStartFastTer, Me.MStartMasterKotirovka})
        Me.ИнструментыToolStripMenuItem.Name = "ИнструментыToolStripMenuItem"
        Me.ИнструментыToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.ИнструментыToolStripMenuItem.Text = "Инструменты"
        '
        'MStartFastTer
        '
        Me.MStartFastTer.Name = "MStartFastTer"
        Me.MStartFastTer.Size = New System.Drawing.Size(176, 22)
        Me.MStartFastTer.Text = "Быстрый ТЭР"
        '
        'MStartMasterKotirovka
        '
        Me.MStartMasterKotirovka.Name = "MStartMasterKotirovka"
        Me.MStartMasterKotirovka.Size = New System.Drawing.Size(176, 22)
        Me.MStartMasterKotirovka.Text = "Мастер котировок"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LL_Konkurs_NOT)
        Me.GroupBox2.Controls.Add(Me.LLProtFile)
        Me.GroupBox2.Controls.Add(Me.llProtocol_Url)
        Me.GroupBox2.Controls.Add(Me.BUchastniki)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.TBDown)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TBResult)
        Me.GroupBox2.Location = New System.Drawing.Point(719, 276)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(298, 130)
        Me.GroupBox2.TabIndex = 45
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "РЕЗУЛЬТАТ"
        '
        'LL_Konkurs_NOT
        '
        Me.LL_Konkurs_NOT.LinkColor = System.Drawing.Color.Red
        Me.LL_Konkurs_NOT.Location = New System.Drawing.Point(6, 71)
        Me.LL_Konkurs_NOT.Name = "LL_Konkurs_NOT"
        Me.LL_Konkurs_NOT.Size = New System.Drawing.Size(279, 20)
        Me.LL_Konkurs_NOT.TabIndex = 68
        Me.LL_Konkurs_NOT.TabStop = True
        Me.LL_Konkurs_NOT.Text = "----"
        Me.LL_Konkurs_NOT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LL_Konkurs_NOT.VisitedLinkColor = System.Drawing.Color.Red
        '
        'LLProtFile
        '
        Me.LLProtFile.AutoSize = True
        Me.LLProtFile.Location = New System.Drawing.Point(243, 110)
        Me.LLProtFile.Name = "LLProtFile"
        Me.LLProtFile.Size = New System.Drawing.Size(42, 13)
        Me.LLProtFile.TabIndex = 66
        Me.LLProtFile.TabStop = True
        Me.LLProtFile.Text = "Файл.."
        '
        'llProtocol_Url
        '
        Me.llProtocol_Url.AutoSize = True
        Me.llProtocol_Url.Location = New System.Drawing.Point(6, 110)
        Me.llProtocol_Url.Name = "llProtocol_Url"
        Me.llProtocol_Url.Size = New System.Drawing.Size(186, 13)
        Me.llProtocol_Url.TabIndex = 46
        Me.llProtocol_Url.TabStop = True
        Me.llProtocol_Url.Text = "Ссылка на страницу с  протоколом"
        '
        'BUchastniki
        '
        Me.BUchastniki.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BUchastniki.Location = New System.Drawing.Point(199, 21)
        Me.BUchastniki.Name = "BUchastniki"
        Me.BUchastniki.Size = New System.Drawing.Size(93, 41)
        Me.BUchastniki.TabIndex = 44
        Me.BUchastniki.Text = "Участники"
        Me.BUchastniki.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.Location = New System.Drawing.Point(163, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(18, 15)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "%"
        '
        'TBDown
        '
        Me.TBDown.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBDown.Location = New System.Drawing.Point(90, 42)
        Me.TBDown.Name = "TBDown"
        Me.TBDown.Size = New System.Drawing.Size(67, 20)
        Me.TBDown.TabIndex = 39
        Me.TBDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BShowIntellect)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.TBStatistic)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.TBOurDown)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.TBOurPrice)
        Me.GroupBox3.Location = New System.Drawing.Point(719, 514)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(298, 85)
        Me.GroupBox3.TabIndex = 46
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "НАШ РАСЧЕТ"
        '
        'BShowIntellect
        '
        Me.BShowIntellect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BShowIntellect.Location = New System.Drawing.Point(167, 58)
        Me.BShowIntellect.Name = "BShowIntellect"
        Me.BShowIntellect.Size = New System.Drawing.Size(30, 20)
        Me.BShowIntellect.TabIndex = 43
        Me.BShowIntellect.Text = "<-"
        Me.BShowIntellect.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BShowIntellect.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label21.Location = New System.Drawing.Point(143, 60)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(18, 15)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "%"
        '
        'TBStatistic
        '
        Me.TBStatistic.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBStatistic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBStatistic.Enabled = False
        Me.TBStatistic.Location = New System.Drawing.Point(92, 57)
        Me.TBStatistic.Name = "TBStatistic"
        Me.TBStatistic.Size = New System.Drawing.Size(45, 20)
        Me.TBStatistic.TabIndex = 42
        Me.TBStatistic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label24.Location = New System.Drawing.Point(6, 58)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 15)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "Вер-сть: "
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.Location = New System.Drawing.Point(143, 37)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(18, 15)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "%"
        '
        'TBOurDown
        '
        Me.TBOurDown.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBOurDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBOurDown.Location = New System.Drawing.Point(92, 36)
        Me.TBOurDown.Name = "TBOurDown"
        Me.TBOurDown.Size = New System.Drawing.Size(45, 20)
        Me.TBOurDown.TabIndex = 39
        Me.TBOurDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 15)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "ЦЕНА:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 36)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 15)
        Me.Label23.TabIndex = 37
        Me.Label23.Text = "Падение: "
        '
        'TBOurPrice
        '
        Me.TBOurPrice.BackColor = System.Drawing.Color.LightBlue
        Me.TBOurPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBOurPrice.Location = New System.Drawing.Point(92, 15)
        Me.TBOurPrice.Name = "TBOurPrice"
        Me.TBOurPrice.Size = New System.Drawing.Size(105, 20)
        Me.TBOurPrice.TabIndex = 29
        Me.TBOurPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TBSposobRazm
        '
        Me.TBSposobRazm.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBSposobRazm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBSposobRazm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TBSposobRazm.Location = New System.Drawing.Point(101, 175)
        Me.TBSposobRazm.Name = "TBSposobRazm"
        Me.TBSposobRazm.ReadOnly = True
        Me.TBSposobRazm.Size = New System.Drawing.Size(558, 20)
        Me.TBSposobRazm.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 178)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "СПОСОБ РАЗМ. :"
        '
        'TBMestoPostavki
        '
        Me.TBMestoPostavki.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBMestoPostavki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBMestoPostavki.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TBMestoPostavki.Location = New System.Drawing.Point(101, 156)
        Me.TBMestoPostavki.Multiline = True
        Me.TBMestoPostavki.Name = "TBMestoPostavki"
        Me.TBMestoPostavki.ReadOnly = True
        Me.TBMestoPostavki.Size = New System.Drawing.Size(558, 20)
        Me.TBMestoPostavki.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 159)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "МЕСТО ПОСТ.:"
        '
        'TBZakazchik
        '
        Me.TBZakazchik.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBZakazchik.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBZakazchik.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TBZakazchik.Location = New System.Drawing.Point(101, 137)
        Me.TBZakazchik.Multiline = True
        Me.TBZakazchik.Name = "TBZakazchik"
        Me.TBZakazchik.ReadOnly = True
        Me.TBZakazchik.Size = New System.Drawing.Size(558, 20)
        Me.TBZakazchik.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "ЗАКАЗЧИК:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "НАИМЕНОВАНИЕ"
        '
        'TBNaim
        '
        Me.TBNaim.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBNaim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBNaim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TBNaim.Location = New System.Drawing.Point(105, 7)
        Me.TBNaim.Multiline = True
        Me.TBNaim.Name = "TBNaim"
        Me.TBNaim.ReadOnly = True
        Me.TBNaim.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBNaim.Size = New System.Drawing.Size(593, 88)
        Me.TBNaim.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(3, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 13)
        Me.Label19.TabIndex = 49
        Me.Label19.Text = "ЗАКАЗА:"
        '
        'GBContacts
        '
        Me.GBContacts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GBContacts.Controls.Add(Me.Label26)
        Me.GBContacts.Controls.Add(Me.Label25)
        Me.GBContacts.Controls.Add(Me.TBContactOTC)
        Me.GBContacts.Controls.Add(Me.TBContactNAM)
        Me.GBContacts.Controls.Add(Me.BsendMessage)
        Me.GBContacts.Controls.Add(Me.TBContactMAIL)
        Me.GBContacts.Controls.Add(Me.BSendKotirovka)
        Me.GBContacts.Controls.Add(Me.Label27)
        Me.GBContacts.Controls.Add(Me.TBContactPHONE)
        Me.GBContacts.Controls.Add(Me.Label28)
        Me.GBContacts.Controls.Add(Me.TBContactFAM)
        Me.GBContacts.Controls.Add(Me.Label18)
        Me.GBContacts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GBContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GBContacts.Location = New System.Drawing.Point(11, 220)
        Me.GBContacts.Name = "GBContacts"
        Me.GBContacts.Size = New System.Drawing.Size(688, 86)
        Me.GBContacts.TabIndex = 50
        Me.GBContacts.TabStop = False
        Me.GBContacts.Text = "Контакты"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26.Location = New System.Drawing.Point(30, 58)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 13)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "Отчество:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label25.Location = New System.Drawing.Point(30, 39)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "Имя:"
        '
        'TBContactOTC
        '
        Me.TBContactOTC.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactOTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactOTC.Location = New System.Drawing.Point(95, 56)
        Me.TBContactOTC.Name = "TBContactOTC"
        Me.TBContactOTC.Size = New System.Drawing.Size(185, 20)
        Me.TBContactOTC.TabIndex = 15
        '
        'TBContactNAM
        '
        Me.TBContactNAM.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactNAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactNAM.Location = New System.Drawing.Point(95, 37)
        Me.TBContactNAM.Name = "TBContactNAM"
        Me.TBContactNAM.Size = New System.Drawing.Size(185, 20)
        Me.TBContactNAM.TabIndex = 14
        '
        'BsendMessage
        '
        Me.BsendMessage.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BsendMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BsendMessage.Location = New System.Drawing.Point(559, 18)
        Me.BsendMessage.Name = "BsendMessage"
        Me.BsendMessage.Size = New System.Drawing.Size(115, 21)
        Me.BsendMessage.TabIndex = 12
        Me.BsendMessage.Text = "Отправить запрос"
        Me.BsendMessage.UseVisualStyleBackColor = True
        '
        'TBContactMAIL
        '
        Me.TBContactMAIL.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactMAIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactMAIL.Location = New System.Drawing.Point(368, 38)
        Me.TBContactMAIL.Name = "TBContactMAIL"
        Me.TBContactMAIL.Size = New System.Drawing.Size(185, 20)
        Me.TBContactMAIL.TabIndex = 11
        '
        'BSendKotirovka
        '
        Me.BSendKotirovka.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BSendKotirovka.Location = New System.Drawing.Point(559, 42)
        Me.BSendKotirovka.Name = "BSendKotirovka"
        Me.BSendKotirovka.Size = New System.Drawing.Size(115, 34)
        Me.BSendKotirovka.TabIndex = 13
        Me.BSendKotirovka.Text = "Отправить котировку"
        Me.BSendKotirovka.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(323, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 13)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "E-Mail:"
        '
        'TBContactPHONE
        '
        Me.TBContactPHONE.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactPHONE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactPHONE.Location = New System.Drawing.Point(368, 19)
        Me.TBContactPHONE.Name = "TBContactPHONE"
        Me.TBContactPHONE.Size = New System.Drawing.Size(185, 20)
        Me.TBContactPHONE.TabIndex = 9
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(307, 21)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 13)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "Телефон:"
        '
        'TBContactFAM
        '
        Me.TBContactFAM.BackColor = System.Drawing.Color.LightBlue
        Me.TBContactFAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBContactFAM.Location = New System.Drawing.Point(95, 18)
        Me.TBContactFAM.Name = "TBContactFAM"
        Me.TBContactFAM.Size = New System.Drawing.Size(185, 20)
        Me.TBContactFAM.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.Location = New System.Drawing.Point(30, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Фамилия:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LL_ETP_Link)
        Me.Panel1.Controls.Add(Me.TB_ETP)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LLNotyfiFile)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.BShowLotsForm)
        Me.Panel1.Controls.Add(Me.BShowZakazchik)
        Me.Panel1.Controls.Add(Me.BSetUchastie)
        Me.Panel1.Controls.Add(Me.BShowMaps)
        Me.Panel1.Controls.Add(Me.GBContacts)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.TBNaim)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TBZakazchik)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.BSetNoInterest)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TBMestoPostavki)
        Me.Panel1.Controls.Add(Me.BSetIzbrano)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TBSposobRazm)
        Me.Panel1.Controls.Add(Me.LL_Procedure_Url)
        Me.Panel1.Controls.Add(Me.TBMaxPrice)
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(706, 502)
        Me.Panel1.TabIndex = 49
        '
        'LL_ETP_Link
        '
        Me.LL_ETP_Link.AutoSize = True
        Me.LL_ETP_Link.Location = New System.Drawing.Point(375, 199)
        Me.LL_ETP_Link.Name = "LL_ETP_Link"
        Me.LL_ETP_Link.Size = New System.Drawing.Size(56, 13)
        Me.LL_ETP_Link.TabIndex = 68
        Me.LL_ETP_Link.TabStop = True
        Me.LL_ETP_Link.Text = "Перейти.."
        '
        'TB_ETP
        '
        Me.TB_ETP.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_ETP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_ETP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TB_ETP.Location = New System.Drawing.Point(101, 197)
        Me.TB_ETP.Name = "TB_ETP"
        Me.TB_ETP.ReadOnly = True
        Me.TB_ETP.Size = New System.Drawing.Size(268, 20)
        Me.TB_ETP.TabIndex = 67
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 199)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "ТОРГ. ПЛОЩ.  :"
        '
        'LLNotyfiFile
        '
        Me.LLNotyfiFile.AutoSize = True
        Me.LLNotyfiFile.Location = New System.Drawing.Point(8, 98)
        Me.LLNotyfiFile.Name = "LLNotyfiFile"
        Me.LLNotyfiFile.Size = New System.Drawing.Size(42, 13)
        Me.LLNotyfiFile.TabIndex = 65
        Me.LLNotyfiFile.TabStop = True
        Me.LLNotyfiFile.Text = "Файл.."
        '
        'GroupBox4
        '
        Me.GroupBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox4.Controls.Add(Me.LDate_Publish_Dist)
        Me.GroupBox4.Controls.Add(Me.LLast_Cange_Dist)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.DTP_Date_Publication)
        Me.GroupBox4.Controls.Add(Me.DTP_Date_LastChange)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(11, 312)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(342, 89)
        Me.GroupBox4.TabIndex = 63
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Даты извещения"
        '
        'LDate_Publish_Dist
        '
        Me.LDate_Publish_Dist.Location = New System.Drawing.Point(223, 21)
        Me.LDate_Publish_Dist.Name = "LDate_Publish_Dist"
        Me.LDate_Publish_Dist.Size = New System.Drawing.Size(113, 18)
        Me.LDate_Publish_Dist.TabIndex = 64
        Me.LDate_Publish_Dist.Text = "-"
        '
        'LLast_Cange_Dist
        '
        Me.LLast_Cange_Dist.Location = New System.Drawing.Point(223, 40)
        Me.LLast_Cange_Dist.Name = "LLast_Cange_Dist"
        Me.LLast_Cange_Dist.Size = New System.Drawing.Size(113, 18)
        Me.LLast_Cange_Dist.TabIndex = 63
        Me.LLast_Cange_Dist.Text = "-"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label32.Location = New System.Drawing.Point(8, 21)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 13)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "Размещение:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label33.Location = New System.Drawing.Point(8, 40)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(68, 13)
        Me.Label33.TabIndex = 23
        Me.Label33.Text = "Изменение:"
        '
        'DTP_Date_Publication
        '
        Me.DTP_Date_Publication.CalendarMonthBackground = System.Drawing.Color.LightSteelBlue
        Me.DTP_Date_Publication.Checked = False
        Me.DTP_Date_Publication.CustomFormat = "dd.MM.yyyy"
        Me.DTP_Date_Publication.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Date_Publication.Location = New System.Drawing.Point(90, 19)
        Me.DTP_Date_Publication.Name = "DTP_Date_Publication"
        Me.DTP_Date_Publication.Size = New System.Drawing.Size(127, 20)
        Me.DTP_Date_Publication.TabIndex = 60
        '
        'DTP_Date_LastChange
        '
        Me.DTP_Date_LastChange.CalendarMonthBackground = System.Drawing.Color.LightSteelBlue
        Me.DTP_Date_LastChange.Checked = False
        Me.DTP_Date_LastChange.CustomFormat = "dd.MM.yyyy"
        Me.DTP_Date_LastChange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Date_LastChange.Location = New System.Drawing.Point(90, 40)
        Me.DTP_Date_LastChange.Name = "DTP_Date_LastChange"
        Me.DTP_Date_LastChange.Size = New System.Drawing.Size(127, 20)
        Me.DTP_Date_LastChange.TabIndex = 61
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.LTorgi_Dist)
        Me.GroupBox1.Controls.Add(Me.DTPTorgiDate)
        Me.GroupBox1.Controls.Add(Me.LStart_Getting_Dist)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.DTPStartDate)
        Me.GroupBox1.Controls.Add(Me.LEnd_Getting_Dist)
        Me.GroupBox1.Controls.Add(Me.DTPEndDate)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(364, 312)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(335, 90)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Даты прием заявок/подведения итогов"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 60)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 13)
        Me.Label15.TabIndex = 63
        Me.Label15.Text = "Час икс:"
        '
        'LTorgi_Dist
        '
        Me.LTorgi_Dist.Location = New System.Drawing.Point(221, 57)
        Me.LTorgi_Dist.Name = "LTorgi_Dist"
        Me.LTorgi_Dist.Size = New System.Drawing.Size(108, 18)
        Me.LTorgi_Dist.TabIndex = 64
        Me.LTorgi_Dist.Text = "-"
        '
        'DTPTorgiDate
        '
        Me.DTPTorgiDate.CalendarMonthBackground = System.Drawing.Color.LightSteelBlue
        Me.DTPTorgiDate.Checked = False
        Me.DTPTorgiDate.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.DTPTorgiDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPTorgiDate.Location = New System.Drawing.Point(88, 58)
        Me.DTPTorgiDate.Name = "DTPTorgiDate"
        Me.DTPTorgiDate.Size = New System.Drawing.Size(127, 20)
        Me.DTPTorgiDate.TabIndex = 65
        '
        'LStart_Getting_Dist
        '
        Me.LStart_Getting_Dist.Location = New System.Drawing.Point(221, 19)
        Me.LStart_Getting_Dist.Name = "LStart_Getting_Dist"
        Me.LStart_Getting_Dist.Size = New System.Drawing.Size(108, 18)
        Me.LStart_Getting_Dist.TabIndex = 62
        Me.LStart_Getting_Dist.Text = "-"
        '
        'DTPStartDate
        '
        Me.DTPStartDate.CalendarMonthBackground = System.Drawing.Color.LightSteelBlue
        Me.DTPStartDate.Checked = False
        Me.DTPStartDate.CustomFormat = "dd.MM.yyyy"
        Me.DTPStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPStartDate.Location = New System.Drawing.Point(88, 17)
        Me.DTPStartDate.Name = "DTPStartDate"
        Me.DTPStartDate.Size = New System.Drawing.Size(127, 20)
        Me.DTPStartDate.TabIndex = 60
        '
        'DTPEndDate
        '
        Me.DTPEndDate.CalendarMonthBackground = System.Drawing.Color.LightSteelBlue
        Me.DTPEndDate.Checked = False
        Me.DTPEndDate.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.DTPEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPEndDate.Location = New System.Drawing.Point(88, 38)
        Me.DTPEndDate.Name = "DTPEndDate"
        Me.DTPEndDate.Size = New System.Drawing.Size(127, 20)
        Me.DTPEndDate.TabIndex = 61
        '
        'GroupBox5
        '
        Me.GroupBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.BRecvirenments)
        Me.GroupBox5.Controls.Add(Me.TBObespZayavki)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.TBObespVipoln)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(10, 407)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(487, 77)
        Me.GroupBox5.TabIndex = 64
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Требования к участнику"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(296, 28)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(46, 18)
        Me.Label35.TabIndex = 66
        Me.Label35.Text = "-"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(296, 48)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(46, 18)
        Me.Label36.TabIndex = 65
        Me.Label36.Text = "-"
        '
        'BRecvirenments
        '
        Me.BRecvirenments.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BRecvirenments.Location = New System.Drawing.Point(353, 25)
        Me.BRecvirenments.Name = "BRecvirenments"
        Me.BRecvirenments.Size = New System.Drawing.Size(115, 40)
        Me.BRecvirenments.TabIndex = 58
        Me.BRecvirenments.Tag = ""
        Me.BRecvirenments.Text = "Дополнительные требования"
        Me.BRecvirenments.UseVisualStyleBackColor = True
        '
        'BShowLotsForm
        '
        Me.BShowLotsForm.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BShowLotsForm.Location = New System.Drawing.Point(583, 101)
        Me.BShowLotsForm.Name = "BShowLotsForm"
        Me.BShowLotsForm.Size = New System.Drawing.Size(115, 32)
        Me.BShowLotsForm.TabIndex = 57
        Me.BShowLotsForm.Text = "Показать лоты"
        Me.BShowLotsForm.UseVisualStyleBackColor = True
        '
        'BShowZakazchik
        '
        Me.BShowZakazchik.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BShowZakazchik.Location = New System.Drawing.Point(669, 139)
        Me.BShowZakazchik.Name = "BShowZakazchik"
        Me.BShowZakazchik.Size = New System.Drawing.Size(30, 20)
        Me.BShowZakazchik.TabIndex = 56
        Me.BShowZakazchik.Text = "..."
        Me.BShowZakazchik.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BShowZakazchik.UseVisualStyleBackColor = True
        '
        'BSetUchastie
        '
        Me.BSetUchastie.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BSetUchastie.Location = New System.Drawing.Point(572, 452)
        Me.BSetUchastie.Name = "BSetUchastie"
        Me.BSetUchastie.Size = New System.Drawing.Size(126, 23)
        Me.BSetUchastie.TabIndex = 59
        Me.BSetUchastie.Text = "Участвуем"
        Me.BSetUchastie.UseVisualStyleBackColor = True
        '
        'BShowMaps
        '
        Me.BShowMaps.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BShowMaps.Location = New System.Drawing.Point(669, 158)
        Me.BShowMaps.Name = "BShowMaps"
        Me.BShowMaps.Size = New System.Drawing.Size(30, 20)
        Me.BShowMaps.TabIndex = 51
        Me.BShowMaps.Text = ">"
        Me.BShowMaps.UseCompatibleTextRendering = True
        Me.BShowMaps.UseVisualStyleBackColor = True
        '
        'BDocView_Detail
        '
        Me.BDocView_Detail.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BDocView_Detail.Location = New System.Drawing.Point(719, 237)
        Me.BDocView_Detail.Name = "BDocView_Detail"
        Me.BDocView_Detail.Size = New System.Drawing.Size(298, 33)
        Me.BDocView_Detail.TabIndex = 64
        Me.BDocView_Detail.Text = "Подробнее о способе ознакомления"
        Me.BDocView_Detail.UseVisualStyleBackColor = True
        '
        'B_ShowMore
        '
        Me.B_ShowMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_ShowMore.Location = New System.Drawing.Point(924, 479)
        Me.B_ShowMore.Name = "B_ShowMore"
        Me.B_ShowMore.Size = New System.Drawing.Size(93, 23)
        Me.B_ShowMore.TabIndex = 65
        Me.B_ShowMore.Text = "Больше.."
        Me.B_ShowMore.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 514)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 66
        Me.Label12.Text = "Комментарий:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 532)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "Label13"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(728, 479)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 23)
        Me.Button1.TabIndex = 68
        Me.Button1.Text = "Поделиться.."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1027, 596)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.B_ShowMore)
        Me.Controls.Add(Me.BDocView_Detail)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TBComment)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "FDetails"
        Me.ShowInTaskbar = False
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GBContacts.ResumeLayout(False)
        Me.GBContacts.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LL_Procedure_Url As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TBMaxPrice As System.Windows.Forms.TextBox
    Friend WithEvents BSetNoInterest As System.Windows.Forms.Button
    Friend WithEvents BSetIzbrano As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TBObespZayavki As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TBObespVipoln As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LEnd_Getting_Dist As System.Windows.Forms.Label
    Friend WithEvents TBResult As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TBComment As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MDownLoadFilesFromInet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MCopyFilesTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MAddFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MDeleteFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ИнструментыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MStartFastTer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MStartMasterKotirovka As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TBDown As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TBOurDown As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TBOurPrice As System.Windows.Forms.TextBox
    Friend WithEvents BShowIntellect As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TBStatistic As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents BUchastniki As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TBSposobRazm As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBMestoPostavki As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TBZakazchik As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBNaim As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GBContacts As System.Windows.Forms.GroupBox
    Friend WithEvents BsendMessage As System.Windows.Forms.Button
    Friend WithEvents TBContactMAIL As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TBContactPHONE As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TBContactFAM As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BShowMaps As System.Windows.Forms.Button
    Friend WithEvents llProtocol_Url As System.Windows.Forms.LinkLabel
    Friend WithEvents BSetUchastie As System.Windows.Forms.Button
    Friend WithEvents BSendKotirovka As System.Windows.Forms.Button
    Friend WithEvents DTPStartDate As DateTimePicker
    Friend WithEvents DTPEndDate As DateTimePicker
    Friend WithEvents BShowLotsForm As System.Windows.Forms.Button
    Friend WithEvents BShowZakazchik As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TBContactOTC As System.Windows.Forms.TextBox
    Friend WithEvents TBContactNAM As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BDocView_Detail As System.Windows.Forms.Button
    Friend WithEvents LStart_Getting_Dist As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LTorgi_Dist As System.Windows.Forms.Label
    Friend WithEvents DTPTorgiDate As DateTimePicker
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents DTP_Date_LastChange As DateTimePicker
    Friend WithEvents LDate_Publish_Dist As Label
    Friend WithEvents LLast_Cange_Dist As Label
    Friend WithEvents BRecvirenments As Button
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents LLNotyfiFile As LinkLabel
    Friend WithEvents LLProtFile As LinkLabel
    Friend WithEvents LL_Konkurs_NOT As LinkLabel
    Friend WithEvents LL_ETP_Link As LinkLabel
    Friend WithEvents TB_ETP As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CID As DataGridViewTextBoxColumn
    Friend WithEvents CFileType As DataGridViewTextBoxColumn
    Friend WithEvents fileName As DataGridViewTextBoxColumn
    Private WithEvents DTP_Date_Publication As DateTimePicker
    Friend WithEvents B_ShowMore As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Button1 As Button
End Class
