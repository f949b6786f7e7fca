<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FParams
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.B_Accept = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.NUDMaxKonkurses = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.B_TestConnectToServer = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBServerPort = New System.Windows.Forms.TextBox()
        Me.TBServerIP = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TBWorkPath = New System.Windows.Forms.TextBox()
        Me.BWorkPAthSelect = New System.Windows.Forms.Button()
        Me.CBShowNotInterest = New System.Windows.Forms.CheckBox()
        Me.TabConrol1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.B_Reset = New System.Windows.Forms.Button()
        Me.TB_223 = New System.Windows.Forms.TextBox()
        Me.B_223 = New System.Windows.Forms.Button()
        Me.TB_44 = New System.Windows.Forms.TextBox()
        Me.B_44 = New System.Windows.Forms.Button()
        Me.TB_Late = New System.Windows.Forms.TextBox()
        Me.B_late = New System.Windows.Forms.Button()
        Me.B_223_3 = New System.Windows.Forms.Button()
        Me.B_223_2 = New System.Windows.Forms.Button()
        Me.TB_223_0 = New System.Windows.Forms.TextBox()
        Me.B_223_1 = New System.Windows.Forms.Button()
        Me.TB_223_NotBeen = New System.Windows.Forms.TextBox()
        Me.B_223_notbeen = New System.Windows.Forms.Button()
        Me.TB_223_2 = New System.Windows.Forms.TextBox()
        Me.B_223_m1 = New System.Windows.Forms.Button()
        Me.TB_223_m1 = New System.Windows.Forms.TextBox()
        Me.B_223_0 = New System.Windows.Forms.Button()
        Me.TB_223_3 = New System.Windows.Forms.TextBox()
        Me.TB_223_1 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BRedactUserList = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_Supplies = New System.Windows.Forms.NumericUpDown()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.CLBRegion = New System.Windows.Forms.CheckedListBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TabPage1.SuspendLayout()
        CType(Me.NUDMaxKonkurses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabConrol1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.NUD_Supplies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'B_Accept
        '
        Me.B_Accept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.B_Accept.Location = New System.Drawing.Point(381, 176)
        Me.B_Accept.Name = "B_Accept"
        Me.B_Accept.Size = New System.Drawing.Size(90, 26)
        Me.B_Accept.TabIndex = 4
        Me.B_Accept.Text = "Применить"
        Me.B_Accept.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.NUDMaxKonkurses)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.B_TestConnectToServer)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TBServerPort)
        Me.TabPage1.Controls.Add(Me.TBServerIP)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.TBWorkPath)
        Me.TabPage1.Controls.Add(Me.BWorkPAthSelect)
        Me.TabPage1.Controls.Add(Me.CBShowNotInterest)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(469, 144)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Основные"
        '
        'NUDMaxKonkurses
        '
        Me.NUDMaxKonkurses.BackColor = System.Drawing.Color.LightSteelBlue
        Me.NUDMaxKonkurses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDMaxKonkurses.Location = New System.Drawing.Point(322, 86)
        Me.NUDMaxKonkurses.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUDMaxKonkurses.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NUDMaxKonkurses.Name = "NUDMaxKonkurses"
        Me.NUDMaxKonkurses.Size = New System.Drawing.Size(135, 20)
        Me.NUDMaxKonkurses.TabIndex = 59
        Me.NUDMaxKonkurses.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(303, 13)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "Максимальное количество конкурсов по одному запросу:"
        '
        'B_TestConnectToServer
        '
        Me.B_TestConnectToServer.Enabled = False
        Me.B_TestConnectToServer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.B_TestConnectToServer.Location = New System.Drawing.Point(396, 54)
        Me.B_TestConnectToServer.Name = "B_TestConnectToServer"
        Me.B_TestConnectToServer.Size = New System.Drawing.Size(61, 21)
        Me.B_TestConnectToServer.TabIndex = 57
        Me.B_TestConnectToServer.Text = "Тест"
        Me.B_TestConnectToServer.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(283, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "порт:"
        '
        'TBServerPort
        '
        Me.TBServerPort.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBServerPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBServerPort.Enabled = False
        Me.TBServerPort.Location = New System.Drawing.Point(322, 55)
        Me.TBServerPort.Name = "TBServerPort"
        Me.TBServerPort.Size = New System.Drawing.Size(68, 20)
        Me.TBServerPort.TabIndex = 55
        '
        'TBServerIP
        '
        Me.TBServerIP.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBServerIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBServerIP.Enabled = False
        Me.TBServerIP.Location = New System.Drawing.Point(124, 55)
        Me.TBServerIP.Name = "TBServerIP"
        Me.TBServerIP.Size = New System.Drawing.Size(143, 20)
        Me.TBServerIP.TabIndex = 54
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "IP адрес сервера:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 13)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "Папка для работы:"
        '
        'TBWorkPath
        '
        Me.TBWorkPath.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBWorkPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBWorkPath.Enabled = False
        Me.TBWorkPath.Location = New System.Drawing.Point(124, 29)
        Me.TBWorkPath.Name = "TBWorkPath"
        Me.TBWorkPath.ReadOnly = True
        Me.TBWorkPath.Size = New System.Drawing.Size(301, 20)
        Me.TBWorkPath.TabIndex = 50
        '
        'BWorkPAthSelect
        '
        Me.BWorkPAthSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BWorkPAthSelect.Location = New System.Drawing.Point(431, 29)
        Me.BWorkPAthSelect.Name = "BWorkPAthSelect"
        Me.BWorkPAthSelect.Size = New System.Drawing.Size(26, 20)
        Me.BWorkPAthSelect.TabIndex = 52
        Me.BWorkPAthSelect.Text = "..."
        Me.BWorkPAthSelect.UseVisualStyleBackColor = True
        '
        'CBShowNotInterest
        '
        Me.CBShowNotInterest.AutoSize = True
        Me.CBShowNotInterest.Checked = True
        Me.CBShowNotInterest.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBShowNotInterest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBShowNotInterest.Location = New System.Drawing.Point(7, 6)
        Me.CBShowNotInterest.Name = "CBShowNotInterest"
        Me.CBShowNotInterest.Size = New System.Drawing.Size(161, 17)
        Me.CBShowNotInterest.TabIndex = 3
        Me.CBShowNotInterest.Text = "Отображать неинтересные"
        Me.CBShowNotInterest.UseVisualStyleBackColor = True
        '
        'TabConrol1
        '
        Me.TabConrol1.Controls.Add(Me.TabPage1)
        Me.TabConrol1.Controls.Add(Me.TabPage2)
        Me.TabConrol1.Controls.Add(Me.TabPage4)
        Me.TabConrol1.Controls.Add(Me.TabPage5)
        Me.TabConrol1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabConrol1.Location = New System.Drawing.Point(0, 0)
        Me.TabConrol1.Name = "TabConrol1"
        Me.TabConrol1.SelectedIndex = 0
        Me.TabConrol1.Size = New System.Drawing.Size(477, 170)
        Me.TabConrol1.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage2.Controls.Add(Me.B_Reset)
        Me.TabPage2.Controls.Add(Me.TB_223)
        Me.TabPage2.Controls.Add(Me.B_223)
        Me.TabPage2.Controls.Add(Me.TB_44)
        Me.TabPage2.Controls.Add(Me.B_44)
        Me.TabPage2.Controls.Add(Me.TB_Late)
        Me.TabPage2.Controls.Add(Me.B_late)
        Me.TabPage2.Controls.Add(Me.B_223_3)
        Me.TabPage2.Controls.Add(Me.B_223_2)
        Me.TabPage2.Controls.Add(Me.TB_223_0)
        Me.TabPage2.Controls.Add(Me.B_223_1)
        Me.TabPage2.Controls.Add(Me.TB_223_NotBeen)
        Me.TabPage2.Controls.Add(Me.B_223_notbeen)
        Me.TabPage2.Controls.Add(Me.TB_223_2)
        Me.TabPage2.Controls.Add(Me.B_223_m1)
        Me.TabPage2.Controls.Add(Me.TB_223_m1)
        Me.TabPage2.Controls.Add(Me.B_223_0)
        Me.TabPage2.Controls.Add(Me.TB_223_3)
        Me.TabPage2.Controls.Add(Me.TB_223_1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(469, 144)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Оформление"
        '
        'B_Reset
        '
        Me.B_Reset.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.B_Reset.Location = New System.Drawing.Point(312, 89)
        Me.B_Reset.Name = "B_Reset"
        Me.B_Reset.Size = New System.Drawing.Size(90, 26)
        Me.B_Reset.TabIndex = 18
        Me.B_Reset.Text = "Сброс"
        Me.B_Reset.UseVisualStyleBackColor = True
        '
        'TB_223
        '
        Me.TB_223.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_223.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_223.Location = New System.Drawing.Point(217, 54)
        Me.TB_223.Name = "TB_223"
        Me.TB_223.ReadOnly = True
        Me.TB_223.Size = New System.Drawing.Size(154, 20)
        Me.TB_223.TabIndex = 16
        Me.TB_223.Text = "Конкурсы по ФЗ 223"
        '
        'B_223
        '
        Me.B_223.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_223.Location = New System.Drawing.Point(372, 54)
        Me.B_223.Name = "B_223"
        Me.B_223.Size = New System.Drawing.Size(30, 20)
        Me.B_223.TabIndex = 17
        Me.B_223.Text = "..."
        Me.B_223.UseCompatibleTextRendering = True
        Me.B_223.UseVisualStyleBackColor = True
        '
        'TB_44
        '
        Me.TB_44.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_44.Location = New System.Drawing.Point(217, 35)
        Me.TB_44.Name = "TB_44"
        Me.TB_44.ReadOnly = True
        Me.TB_44.Size = New System.Drawing.Size(154, 20)
        Me.TB_44.TabIndex = 14
        Me.TB_44.Text = "Конкурсы по ФЗ 44"
        '
        'B_44
        '
        Me.B_44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_44.Location = New System.Drawing.Point(372, 35)
        Me.B_44.Name = "B_44"
        Me.B_44.Size = New System.Drawing.Size(30, 20)
        Me.B_44.TabIndex = 15
        Me.B_44.Text = "..."
        Me.B_44.UseCompatibleTextRendering = True
        Me.B_44.UseVisualStyleBackColor = True
        '
        'TB_Late
        '
        Me.TB_Late.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_Late.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Late.Location = New System.Drawing.Point(217, 16)
        Me.TB_Late.Name = "TB_Late"
        Me.TB_Late.ReadOnly = True
        Me.TB_Late.Size = New System.Drawing.Size(154, 20)
        Me.TB_Late.TabIndex = 12
        Me.TB_Late.Text = "Прошедшие конкурсы"
        '
        'B_late
        '
        Me.B_late.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_late.Location = New System.Drawing.Point(372, 16)
        Me.B_late.Name = "B_late"
        Me.B_late.Size = New System.Drawing.Size(30, 20)
        Me.B_late.TabIndex = 13
        Me.B_late.Text = "..."
        Me.B_late.UseCompatibleTextRendering = True
        Me.B_late.UseVisualStyleBackColor = True
        '
        'B_223_3
        '
        Me.B_223_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_223_3.Location = New System.Drawing.Point(172, 111)
        Me.B_223_3.Name = "B_223_3"
        Me.B_223_3.Size = New System.Drawing.Size(30, 20)
        Me.B_223_3.TabIndex = 11
        Me.B_223_3.Text = "..."
        Me.B_223_3.UseCompatibleTextRendering = True
        Me.B_223_3.UseVisualStyleBackColor = True
        '
        'B_223_2
        '
        Me.B_223_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_223_2.Location = New System.Drawing.Point(172, 92)
        Me.B_223_2.Name = "B_223_2"
        Me.B_223_2.Size = New System.Drawing.Size(30, 20)
        Me.B_223_2.TabIndex = 10
        Me.B_223_2.Text = "..."
        Me.B_223_2.UseCompatibleTextRendering = True
        Me.B_223_2.UseVisualStyleBackColor = True
        '
        'TB_223_0
        '
        Me.TB_223_0.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_223_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_223_0.Location = New System.Drawing.Point(17, 16)
        Me.TB_223_0.Name = "TB_223_0"
        Me.TB_223_0.ReadOnly = True
        Me.TB_223_0.Size = New System.Drawing.Size(154, 20)
        Me.TB_223_0.TabIndex = 0
        Me.TB_223_0.Text = "Статус: Новый"
        '
        'B_223_1
        '
        Me.B_223_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_223_1.Location = New System.Drawing.Point(172, 73)
        Me.B_223_1.Name = "B_223_1"
        Me.B_223_1.Size = New System.Drawing.Size(30, 20)
        Me.B_223_1.TabIndex = 9
        Me.B_223_1.Text = "..."
        Me.B_223_1.UseCompatibleTextRendering = True
        Me.B_223_1.UseVisualStyleBackColor = True
        '
        'TB_223_NotBeen
        '
        Me.TB_223_NotBeen.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_223_NotBeen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_223_NotBeen.Location = New System.Drawing.Point(17, 54)
        Me.TB_223_NotBeen.Name = "TB_223_NotBeen"
        Me.TB_223_NotBeen.ReadOnly = True
        Me.TB_223_NotBeen.Size = New System.Drawing.Size(154, 20)
        Me.TB_223_NotBeen.TabIndex = 2
        Me.TB_223_NotBeen.Text = "Статус: Не состоялся"
        '
        'B_223_notbeen
        '
        Me.B_223_notbeen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_223_notbeen.Location = New System.Drawing.Point(172, 54)
        Me.B_223_notbeen.Name = "B_223_notbeen"
        Me.B_223_notbeen.Size = New System.Drawing.Size(30, 20)
        Me.B_223_notbeen.TabIndex = 8
        Me.B_223_notbeen.Text = "..."
        Me.B_223_notbeen.UseCompatibleTextRendering = True
        Me.B_223_notbeen.UseVisualStyleBackColor = True
        '
        'TB_223_2
        '
        Me.TB_223_2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_223_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_223_2.Location = New System.Drawing.Point(17, 92)
        Me.TB_223_2.Name = "TB_223_2"
        Me.TB_223_2.ReadOnly = True
        Me.TB_223_2.Size = New System.Drawing.Size(154, 20)
        Me.TB_223_2.TabIndex = 3
        Me.TB_223_2.Text = "Статус: Избранный"
        '
        'B_223_m1
        '
        Me.B_223_m1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_223_m1.Location = New System.Drawing.Point(172, 35)
        Me.B_223_m1.Name = "B_223_m1"
        Me.B_223_m1.Size = New System.Drawing.Size(30, 20)
        Me.B_223_m1.TabIndex = 7
        Me.B_223_m1.Text = "..."
        Me.B_223_m1.UseCompatibleTextRendering = True
        Me.B_223_m1.UseVisualStyleBackColor = True
        '
        'TB_223_m1
        '
        Me.TB_223_m1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_223_m1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_223_m1.Location = New System.Drawing.Point(17, 35)
        Me.TB_223_m1.Name = "TB_223_m1"
        Me.TB_223_m1.ReadOnly = True
        Me.TB_223_m1.Size = New System.Drawing.Size(154, 20)
        Me.TB_223_m1.TabIndex = 1
        Me.TB_223_m1.Text = "Статус: Не интересно"
        '
        'B_223_0
        '
        Me.B_223_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_223_0.Location = New System.Drawing.Point(172, 16)
        Me.B_223_0.Name = "B_223_0"
        Me.B_223_0.Size = New System.Drawing.Size(30, 20)
        Me.B_223_0.TabIndex = 6
        Me.B_223_0.Text = "..."
        Me.B_223_0.UseCompatibleTextRendering = True
        Me.B_223_0.UseVisualStyleBackColor = True
        '
        'TB_223_3
        '
        Me.TB_223_3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_223_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_223_3.Location = New System.Drawing.Point(17, 111)
        Me.TB_223_3.Name = "TB_223_3"
        Me.TB_223_3.ReadOnly = True
        Me.TB_223_3.Size = New System.Drawing.Size(154, 20)
        Me.TB_223_3.TabIndex = 4
        Me.TB_223_3.Text = "Статус: Участвуем"
        '
        'TB_223_1
        '
        Me.TB_223_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TB_223_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_223_1.Location = New System.Drawing.Point(17, 73)
        Me.TB_223_1.Name = "TB_223_1"
        Me.TB_223_1.ReadOnly = True
        Me.TB_223_1.Size = New System.Drawing.Size(154, 20)
        Me.TB_223_1.TabIndex = 5
        Me.TB_223_1.Text = "Статус: Просмотрено"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage4.Controls.Add(Me.BRedactUserList)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.NUD_Supplies)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(469, 144)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "Отчеты"
        '
        'BRedactUserList
        '
        Me.BRedactUserList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BRedactUserList.Location = New System.Drawing.Point(11, 45)
        Me.BRedactUserList.Name = "BRedactUserList"
        Me.BRedactUserList.Size = New System.Drawing.Size(279, 23)
        Me.BRedactUserList.TabIndex = 66
        Me.BRedactUserList.Text = "Редактировать список адресов для рассылки"
        Me.BRedactUserList.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(204, 13)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "Анализировать подрядчиков, не более"
        '
        'NUD_Supplies
        '
        Me.NUD_Supplies.BackColor = System.Drawing.Color.LightSteelBlue
        Me.NUD_Supplies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Supplies.Location = New System.Drawing.Point(218, 19)
        Me.NUD_Supplies.Name = "NUD_Supplies"
        Me.NUD_Supplies.Size = New System.Drawing.Size(72, 20)
        Me.NUD_Supplies.TabIndex = 63
        Me.NUD_Supplies.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage5.Controls.Add(Me.CLBRegion)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(469, 144)
        Me.TabPage5.TabIndex = 6
        Me.TabPage5.Text = "Уведомления"
        '
        'CLBRegion
        '
        Me.CLBRegion.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CLBRegion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CLBRegion.CheckOnClick = True
        Me.CLBRegion.FormattingEnabled = True
        Me.CLBRegion.Location = New System.Drawing.Point(8, 6)
        Me.CLBRegion.Name = "CLBRegion"
        Me.CLBRegion.Size = New System.Drawing.Size(232, 122)
        Me.CLBRegion.TabIndex = 1
        '
        'FParams
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(477, 208)
        Me.Controls.Add(Me.TabConrol1)
        Me.Controls.Add(Me.B_Accept)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FParams"
        Me.ShowInTaskbar = False
        Me.Text = "Параметры"
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.NUDMaxKonkurses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabConrol1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.NUD_Supplies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents B_Accept As Button
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents CBShowNotInterest As CheckBox
    Friend WithEvents TabConrol1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TB_223_3 As TextBox
    Friend WithEvents TB_223_2 As TextBox
    Friend WithEvents TB_223_NotBeen As TextBox
    Friend WithEvents TB_223_m1 As TextBox
    Friend WithEvents TB_223_0 As TextBox
    Friend WithEvents TB_223_1 As TextBox
    Friend WithEvents B_223_3 As Button
    Friend WithEvents B_223_2 As Button
    Friend WithEvents B_223_1 As Button
    Friend WithEvents B_223_notbeen As Button
    Friend WithEvents B_223_m1 As Button
    Friend WithEvents B_223_0 As Button
    Friend WithEvents TB_223 As TextBox
    Friend WithEvents B_223 As Button
    Friend WithEvents TB_44 As TextBox
    Friend WithEvents B_44 As Button
    Friend WithEvents TB_Late As TextBox
    Friend WithEvents B_late As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents B_Reset As Button
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Label4 As Label
    Friend WithEvents NUD_Supplies As NumericUpDown
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents CLBRegion As CheckedListBox
    Friend WithEvents BRedactUserList As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents TBWorkPath As TextBox
    Friend WithEvents BWorkPAthSelect As Button
    Friend WithEvents TBServerIP As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents B_TestConnectToServer As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents TBServerPort As TextBox
    Friend WithEvents NUDMaxKonkurses As NumericUpDown
    Friend WithEvents Label3 As Label
End Class
