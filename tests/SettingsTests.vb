Imports TenderManClient.My

''' <summary>
''' Settings, themes, user data, About and tips (the "Настройки" and "О программе" menus).
''' </summary>
<Collection("UI")>
Public Class SettingsTests
    ''' <summary>
    ''' Read in code page 1251, the same encoding FreshUser writes with.
    ''' </summary>
    Private Shared Function Cfg() As String
        Return File.ReadAllText(UserDir & "TenderMan.cfg", Text.Encoding.GetEncoding(1251))
    End Function

    <Fact>
    Public Sub ParamsResetRestoresDefaultColoursAndApplySavesThem()
        ' Colours are stored as A;R;G;B. Here 255;0;128;0 shows as green, and Reset changes it to
        ' pink, saved as 255;255;192;203.
        FreshUser("[Appearance]" & vbCr & "Status_2_ForeColor=255;0;128;0;" & vbCr)
        WithDialogs(Sub() MyProject.Forms.FParams.ShowDialog(),
            Sub(f)
                Dim p = CType(f, FParams)
                Assert.Equal(Drawing.Color.Green.ToArgb, p.TB_223_2.ForeColor.ToArgb)
                p.TabConrol1.SelectedTab = p.TabPage2
                p.B_Reset.PerformClick()
                Assert.Equal(Drawing.Color.Pink.ToArgb, p.TB_223_2.ForeColor.ToArgb)
                Assert.Equal(Drawing.Color.Red.ToArgb, p.TB_223_3.ForeColor.ToArgb)
                p.NUDMaxKonkurses.Value = 300
                p.EnableTestConnect(False)
                p.B_Accept.PerformClick()
            End Sub)
        Assert.Contains("MaxCountSendedKonkurses=300", Cfg())
        Assert.Contains("Status_2_ForeColor=255;255;192;203;", Cfg())
        ' Accepting the dialog also asks the grid to redraw.
        Assert.True(MDrawInGrid.GreedNeedToUpdate)
    End Sub

    <Fact>
    Public Sub ParamsConnectionTestReportsAndSavesTheAddress()
        FreshUser()
        ' The answer server replies "OK" to a single connection. Port 1 must fail, then its port
        ' must succeed and enable Accept.
        Dim port = AnswerServer("OK")
        MPublicVars.StartAction = False
        MParams.LoadThemes()
        MyProject.Forms.FParams.EnableTestConnect(True)
        WithDialogs(Sub() MyProject.Forms.FParams.ShowDialog(),
            Sub(f)
                If TypeOf f Is FParams Then
                    Dim p = CType(f, FParams)
                    p.TabConrol1.SelectedTab = p.TabPage1
                    p.TBServerIP.Text = "localhost" : p.TBServerPort.Text = "1"
                    p.B_TestConnectToServer.PerformClick()
                    Assert.False(p.ConnectResult)
                    p.TBServerPort.Text = port.ToString
                    p.B_TestConnectToServer.PerformClick()
                    Assert.True(p.ConnectResult)
                    Assert.True(p.B_Accept.Enabled)
                    p.Close()
                Else
                    f.Close()
                End If
            End Sub)
        ' The tested port is in the config even though the dialog was closed without pressing
        ' Accept.
        Assert.Contains("ServerPort=" & port, Cfg())
    End Sub

    <Fact>
    Public Sub ThemeEditorAddsEditsAndDeletesThemes()
        FreshUser()
        MPublicVars.Regions_Common = {"", "Moskva", "Tatarstan_Resp"}
        MPublicVars.Konkurses = Nothing
        MParams.LoadThemes()
        MPublicVars.CurrenThemeID = 0
        WithDialogs(Sub() MyProject.Forms.FThemes.ShowDialog(),
            Sub(f)
                ' Confirmation dialogs get "Yes". Press closes the dialog when no such button
                ' exists.
                If Not TypeOf f Is FThemes Then Press(f, "Yes") : Return
                Dim t = CType(f, FThemes)
                ' Delete starts out disabled while the default theme is selected.
                Assert.False(t.BDelThemes.Enabled)
                For Each name In {"Кровля", "Лишняя"}
                    t.TBName.Text = name
                    t.BNewThemes.PerformClick()
                Next
                ' After two additions, index 2 is the spare theme, which is deleted, and index 1
                ' is the one that gets edited.
                t.LBThemes.SelectedIndex = 2
                t.BDelThemes.PerformClick()
                t.LBThemes.SelectedIndex = 1
                t.TBNewItem.Text = "ремонт кровли"
                t.BAdd.PerformClick()
                t.clbWords.SetItemChecked(0, True)
                ' The region list leaves out the blank entry, so item 1 is Tatarstan_Resp, which
                ' has index 2 in Regions_Common.
                t.CLBRegions.SetItemChecked(1, True)
                t.LBThemes.SelectedIndex = 0
                ' Selecting another theme and coming back must keep the word just added.
                t.LBThemes.SelectedIndex = 1
                Assert.Equal("ремонт кровли", t.clbWords.Items(0))
                t.Close()
            End Sub)
        Dim themes = File.ReadAllText(UserDir & "Themes.cfg", Text.Encoding.GetEncoding(1251))
        Assert.Contains("[Кровля]" & vbCr & "KeyWords=ремонт кровли:True;" & vbCr & "Regions=Tatarstan_Resp:True;", themes)
        Assert.DoesNotContain("Лишняя", themes)
        Assert.Equal({0, 2}, MPublicVars.Konkurses(1).RegIds)
        ' Only menu items that are visible or available count, and the first two must be the
        ' default theme and the new one.
        Assert.Equal({"По умолчанию", "Кровля"}, MyProject.Forms.FMain.MThemes.DropDownItems.Cast(Of ToolStripItem).Where(Function(i) i.Visible OrElse i.Available).Select(Function(i) i.Text).Take(2))
    End Sub

    <Fact>
    Public Sub DeletingTheActiveThemeFallsBackToTheDefault()
        FreshUser()
        MPublicVars.Konkurses = Nothing
        MParams.LoadThemes()
        ReDim Preserve MPublicVars.Konkurses(1)
        MPublicVars.Konkurses(1) = New ThemesRec With {.name = "Кровля", .enable = True, .keys = {New AtomRec}, .Regions = {New AtomRec}}
        ' The theme to be deleted is the active one. After the deletion the current theme must be
        ' 0.
        MPublicVars.CurrenThemeID = 1
        WithDialogs(Sub() MyProject.Forms.FThemes.ShowDialog(),
            Sub(f)
                If Not TypeOf f Is FThemes Then Press(f, "Yes") : Return
                Dim t = CType(f, FThemes)
                t.LBThemes.SelectedIndex = 1
                t.BDelThemes.PerformClick()
                t.Close()
            End Sub)
        Assert.Equal(0, MPublicVars.CurrenThemeID)
    End Sub

    <Fact>
    Public Sub UserDataDialogKeepsTheUserAndSavesEdits()
        FreshUser()
        MPublicVars.curUser = New MPublicVars.UserRec With {.Login = "ivanov", .Fam = "Иванов", .Nam = "Иван", .Post = "инженер", .EMail = "ivanov@example.org", .ORGName = "ООО Ромашка", .SOPD = True,
                                                 .UserID = MSecurity.Md5_("ИвановИванivanov@example.org")}
        Dim id = MPublicVars.curUser.UserID
        WithDialogs(Sub() MyProject.Forms.FMain.ToolStripMenuItem8.PerformClick(),
            Sub(f)
                Dim u = CType(f, FEditUser)
                Assert.Equal("Иван", u.TBNam.Text)
                ' Passwords that differ keep OK disabled.
                u.TBPass.Text = "abcd" : u.TBPass1.Text = "abce"
                Assert.False(u.BOK.Enabled)
                u.TBPass1.Text = "abcd" : u.TBPhone.Text = "(495) 123-45-67"
                u.BOK.PerformClick()
            End Sub)
        Assert.Equal(id, MPublicVars.curUser.UserID)
        Assert.Contains("UserPhone=(495) 123-45-67", Cfg())
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionAndTipsOpenFromTheWorkFolder()
        FreshUser()
        Dim about = ""
        WithDialogs(Sub() MyProject.Forms.FMain.ОПрограммеToolStripMenuItem3.PerformClick(),
            Sub(f)
                about = String.Join("|", f.Controls.OfType(Of Label).Select(Function(l) l.Text))
                f.Close()
            End Sub)
        ' My.Application.Info describes the program that runs: here the test runner.
        Dim info = New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(Reflection.Assembly.GetEntryAssembly())
        Assert.Contains(info.Title, about)
        Assert.Contains("Версия " & info.Version.ToString, about)
    End Sub

    <Fact>
    Public Sub HelpAndTipsOpenAndTheirLinksGoToTheBrowser()
        Dim fm = ListTests.StartWithServer()
        Dim log = "/tmp/tenderman-shell.log"
        ' The log's length is taken first so that only entries added by this test are checked.
        Dim before = If(File.Exists(log), File.ReadAllText(log).Length, 0)
        fm.MHelp.PerformClick()
        Dim tips = ""
        WithDialogs(Sub() fm.M_TIP.PerformClick(),
            Sub(f)
                Dim p = CType(f, FLoadPrices)
                tips = p.RichTextBox1.Text
                ' The exit button and the text box must lie inside the form's client area.
                Assert.InRange(p.B_Exit.Bottom, 0, p.ClientSize.Height)
                Assert.InRange(p.RichTextBox1.Right, 0, p.ClientSize.Width)
                ' The tips item stays disabled while the tips form is open and becomes enabled
                ' again after it closes.
                Assert.False(fm.M_TIP.Enabled)
                ' The private link handler is invoked directly. Both the help menu and the link
                ' must add a "browser", tab, address line to the shell log.
                p.GetType().GetMethod("RichTextBox1_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Invoke(p, {p, New LinkClickedEventArgs("http://elladex.example/index.php/ru/razrabotki/tenderman/instruktsiya")})
                p.Close()
            End Sub)
        ' The pause lets the launched command write its log line.
        Threading.Thread.Sleep(300)
        Assert.StartsWith("Краткое описание TenderManClient", tips)
        Assert.True(fm.M_TIP.Enabled)
        Dim opened = File.ReadAllText(log).Substring(before)
        Assert.Contains("browser" & vbTab & "http://vendor.example/index.php/ru/razrabotki/tenderman/instruktsiya", opened)
        Assert.Contains("browser" & vbTab & "http://elladex.example/index.php/ru/razrabotki/tenderman/instruktsiya", opened)
    End Sub

    <Fact>
    Public Sub BannerShowsAPictureAndOtherwiseClosesForGood()
        Dim fm = ListTests.StartWithServer()
        Using b As New Drawing.Bitmap(40, 20)
            b.Save(UserDir & "Banners/offer[banners.example].png", Drawing.Imaging.ImageFormat.Png)
        End Using
        ' FreshUser turned this timer off. It is turned back on here, and Tmr is set to 1800
        ' inside the loop.
        fm.Timer1.Enabled = True
        For Each withPicture In {True, False}
            ' Clearing the default instance makes the next access create a new form, so each pass
            ' gets a fresh banner and its own Shown handler.
            MyProject.Forms.FLoadPrices = Nothing
            Dim banner = MyProject.Forms.FLoadPrices
            Dim shows As New List(Of Boolean)
            AddHandler banner.Shown, Sub() shows.Add(banner.PictureBox1.Image IsNot Nothing)
            If Not withPicture Then File.Delete(UserDir & "Banners/offer[banners.example].png")
            MPublicVars.Tmr = 1800
            WithDialogs(Sub() Pump(3), Sub(f)
                                           Pump(1)
                                           Assert.True(f.Visible)
                                           f.Close()
                                       End Sub)
            ' The banner must be shown exactly once per pass, with an image only when the picture
            ' file exists.
            Assert.Equal({withPicture}, shows)
            If Not withPicture Then
                ' Without a picture, the banner is hidden and its move timer stopped within two
                ' seconds.
                Pump(2)
                Assert.False(banner.Visible)
                Assert.False(banner.Timer_Move.Enabled)
            End If
        Next
    End Sub
End Class
