Imports System.Reflection
Imports TenderManClient.My

''' <summary>
''' The main window's tender list from the tender server stand-in (started by test.sh on port 2410):
''' the filters sent to the server, the local status filters, themes, statuses, customer lists and
''' the tray.
''' </summary>
<Collection("UI")>
Public Class ListTests
    ''' <summary>Starts the program for a known user against the stand-in and waits for the list.</summary>
    Friend Shared Function StartWithServer(Optional extraCfg As String = "") As FMain
        ' Config lines are separated by vbCr only. extraCfg goes in before [UserData], so it must
        ' end with vbCr and may add whole sections, as the customer-list test does with
        ' [FilterData].
        FreshUser("[Common]" & vbCr & "ServerIP=localhost" & vbCr & "ServerPort=2410" & vbCr & extraCfg &
                  "[UserData]" & vbCr & "Fam=Иванов" & vbCr & "Nam=Иван" & vbCr & "UserEMail=ivanov@example.org" & vbCr & "UserID=u1" & vbCr)
        File.WriteAllLines(UserDir & "Regions.info", {"Moskva", "Moskovskaja_obl", "Sankt-Peterburg", "Tatarstan_Resp", "Sverdlovskaja_obl"})
        ' Shared module state is reset here because the same process runs every test.
        ' AdditionalFilterType 0 drops any customer or participant filter left by an earlier test.
        MPublicVars.Konkurses = Nothing
        MPublicVars.AnaliticsArrayIndexToShow = 0
        MDrawInGrid.AdditionalFilterType = 0
        Dim fm = MyProject.Forms.FMain
        ' The window is reused between tests: its filters go back to the designer's state.
        MPublicVars.StartAction = True
        For Each cb In {fm.CBLogic0, fm.CBLogic1, fm.CBLogic2, fm.CBLogic3, fm.CBLogic_m1, fm.CB_FZ44, fm.CB_FZ223}
            cb.Checked = True
        Next
        fm.CBAllTime.Checked = False : fm.CB_Only_White.Checked = False : fm.CB_Ignore_Black.Checked = False
        fm.TBFindText.Text = ""
        ' The first showing starts the program from Shown; a window left by an earlier test starts
        ' it again directly.
        Dim started = fm.IsHandleCreated
        fm.Show()
        If started Then MAction.action_start()
        WaitForList(fm)
        Return fm
    End Function

    ''' <summary>Runs a change (none: the start) and waits until the grid shows its result.</summary>
    Friend Shared Sub WaitForList(fm As FMain, Optional change As Action = Nothing)
        If change IsNot Nothing Then change()
        ' Waits up to 15 seconds for four things: the request buffer has loaded, both redraw flags
        ' are cleared and PictureBox1 is hidden. A timeout does not fail here, so the caller's
        ' assertions are what catch a slow load.
        Pump(15, Function() MClientSide.RequestBuffer.Loaded AndAlso Not MDrawInGrid.GreedNeedToUpdate AndAlso Not MDrawInGrid.RenewGreedStatus AndAlso Not fm.PictureBox1.Visible)
    End Sub

    Friend Shared Function Shown(fm As FMain) As List(Of KonkursRec)
        ' Cell 0 of each row holds the record's index in Konkursi of the data set being shown. The
        ' result therefore follows the grid's row order.
        Return fm.DGVKonkursi.Rows.Cast(Of DataGridViewRow).Select(Function(r) MAnalitics.Analitics_Arrays(MPublicVars.AnaliticsArrayIndexToShow).Konkursi(CInt(r.Cells(0).Value))).ToList()
    End Function

    Friend Shared Function RowOf(fm As FMain, rn As String) As Integer
        ' FindIndex gives -1 for a number that is not shown, and Rows(-1) then throws, so callers
        ' must pass a number that is in the grid.
        Dim i = Shown(fm).FindIndex(Function(k) k.ReestrNum = rn)
        ' Setting curRow, selecting the row and refreshing the menu state together copy what a
        ' user's click leaves behind, so menu actions that follow work on this row.
        fm.curRow = i
        fm.DGVKonkursi.ClearSelection()
        fm.DGVKonkursi.Rows(i).Selected = True
        fm.Set_menu_enabled_Item()
        Return i
    End Function

    Private Shared Sub Handler(fm As FMain, name As String, e As EventArgs)
        ' Calls a private instance handler of FMain by name, with the form as sender. The handler
        ' must take exactly (sender, e).
        GetType(FMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fm, {fm, e})
    End Sub

    <Fact>
    Public Sub AfterStartTheThemesTendersFillTheGrid()
        Dim fm = StartWithServer()
        ' The default theme yields 7 rows. The counts in the other tests are measured against this
        ' starting point.
        Assert.Equal(7, fm.DGVKonkursi.Rows.Count)
        ' The title follows on the next tick of the one-second timer.
        Pump(1.5)
        Assert.EndsWith("[Тема: По умолчанию]  отобрано:  7", fm.Text)
        Dim rows = fm.DGVKonkursi.Rows.Cast(Of DataGridViewRow).ToList()
        ' Maps a registry number to its row's back colour. This relies on Shown listing records in
        ' the same order as the grid rows.
        Dim colour = Function(rn As String) rows(Shown(fm).FindIndex(Function(k) k.ReestrNum = rn)).DefaultCellStyle.BackColor
        Assert.Equal(MPublicVars.GridBackColors(1), colour("0373100000126000012"))
        Assert.Equal(MPublicVars.GridBackColors(2), colour("32612345678"))
        Assert.Equal(MPublicVars.GridBackColors(0), colour("0373100000126000013"))
        Assert.Equal("Поставка компьютеров и оргтехники (2 лота)", rows(0).Cells(3).Value)
    End Sub

    <Fact>
    Public Sub ServerFiltersChangeTheRows()
        Dim fm = StartWithServer()
        ' With 223 unticked, 4 rows remain, all ZakazType 1. Ticking it again restores the 7-row
        ' baseline before the next filter is tried.
        WaitForList(fm, Sub() fm.CB_FZ223.Checked = False)
        Assert.Equal(4, fm.DGVKonkursi.Rows.Count)
        Assert.All(Shown(fm), Sub(k) Assert.Equal(1, k.ZakazType))
        WaitForList(fm, Sub() fm.CB_FZ223.Checked = True)
        WaitForList(fm, Sub() fm.CBAllTime.Checked = True)
        ' Widening to all time adds 2 rows to the 7. Going back and moving the start date to ten
        ' days ago leaves 8.
        Assert.Equal(9, fm.DGVKonkursi.Rows.Count)
        WaitForList(fm, Sub() fm.CBAllTime.Checked = False)
        WaitForList(fm, Sub() fm.DTPFilterFrom.Value = Now.Date.AddDays(-10))
        Assert.Equal(8, fm.DGVKonkursi.Rows.Count)
        fm.TBFindText.Text = "кровли"
        ' The search is sent only when Enter (character 13) reaches the key-press handler. Setting
        ' the text alone changes nothing.
        WaitForList(fm, Sub() Handler(fm, "TBFindText_KeyPress", New KeyPressEventArgs(ChrW(13))))
        Assert.Equal(1, fm.DGVKonkursi.Rows.Count)
        Assert.Contains("кровли", Shown(fm)(0).purchaseObjectInfo)
        fm.TBFindText.Text = ""
        ' WAB keeps a blank entry 0. Each later entry pairs an INN with "True" or "False".
        ' Only-white keeps the "True" customer, and ignore-black drops the "False" one.
        MPublicVars.WAB = {New AtomRec, New AtomRec With {.Name = "7701990016", .Code = "True"}, New AtomRec With {.Name = "7712990025", .Code = "False"}}
        WaitForList(fm, Sub() fm.CB_Only_White.Checked = True)
        Assert.All(Shown(fm), Sub(k) Assert.Equal("7701990016", k.customer.inn))
        WaitForList(fm, Sub() fm.CB_Only_White.Checked = False)
        WaitForList(fm, Sub() fm.CB_Ignore_Black.Checked = True)
        Assert.DoesNotContain(Shown(fm), Function(k) k.customer.inn = "7712990025")
    End Sub

    <Fact>
    Public Sub StatusesAreSavedShownFilteredAndKeptAcrossAReload()
        Dim fm = StartWithServer()
        RowOf(fm, "0373100000126000012")
        ' This menu item gives the first tender ManualStatus 2, and Delete gives the second -1.
        WaitForList(fm, Sub() fm.ИзбранноеToolStripMenuItem.PerformClick())
        RowOf(fm, "32612345678")
        WaitForList(fm, Sub() Handler(fm, "DGVKonkursi_KeyDown", New KeyEventArgs(Keys.Delete)))
        ' Each status is stored in konkurs.info inside a folder named after the registry number.
        Assert.Contains("ManualStatus=2", File.ReadAllText(UserDir & "0373100000126000012/konkurs.info"))
        Assert.Equal(MPublicVars.GridForeColors(0), fm.DGVKonkursi.Rows(RowOf(fm, "32612345678")).DefaultCellStyle.ForeColor)
        WaitForList(fm, Sub() fm.CBLogic0.Checked = False)
        ' With CBLogic0 off, only the two tenders with manual statuses remain. Their statuses are
        ' sorted so the comparison does not depend on row order.
        Assert.Equal({2, -1}, Shown(fm).Select(Function(k) k.ManualStatus).OrderByDescending(Function(s) s))
        WaitForList(fm, Sub() fm.M_Refresh.PerformClick())
        ' After a full refresh the same two rows come back, so the statuses and the status filter
        ' survive the reload. Status 2 is then drawn in fore colour 3, while status -1 got colour
        ' 0.
        Assert.Equal(2, fm.DGVKonkursi.Rows.Count)
        Assert.Equal(MPublicVars.GridForeColors(3), fm.DGVKonkursi.Rows(RowOf(fm, "0373100000126000012")).DefaultCellStyle.ForeColor)
    End Sub

    <Fact>
    Public Sub CustomerListsAndTheCustomerAndWinnerFilters()
        ' The extra [FilterData] section makes sure CBLogic0 starts ticked in this test.
        Dim fm = StartWithServer("[FilterData]" & vbCr & "Logic_0_Checked=True" & vbCr)
        RowOf(fm, "0373100000126000012")
        fm.M_WAB_ToWhite.PerformClick()
        fm.M_Wrong.PerformClick()
        ' Each list file holds one line per customer: the INN, a tab, then the flag. The white
        ' list stores "True", and the other list written here stores "False".
        Assert.Equal("7701990016" & vbTab & "True", File.ReadAllText(UserDir & "WB.info").Trim())
        Assert.Equal("7701990016" & vbTab & "False", File.ReadAllText(UserDir & "RW.info").Trim())
        RowOf(fm, "0373100000126000012")
        Assert.True(fm.M_WAB_ToWhite.Checked)
        ' A second click on an already checked white-list item removes the customer again, which
        ' leaves WB.info empty.
        fm.M_WAB_ToWhite.PerformClick()
        Assert.Equal("", File.ReadAllText(UserDir & "WB.info").Trim())
        ' Building a selection from the loaded tenders opens the customer group box and keeps only
        ' that customer's tenders. Rows of the customer on the other list are drawn struck out.
        WaitForList(fm, Sub() fm.СоздатьВыборкуИзЗагруженныхToolStripMenuItem.PerformClick())
        Assert.True(fm.GB4.Visible)
        Assert.Equal("ЗАКАЗЧИК", fm.GB4.Text)
        Assert.All(Shown(fm), Sub(k) Assert.Equal("7701990016", k.customer.inn))
        Assert.True(fm.DGVKonkursi.Rows(0).DefaultCellStyle.Font.Strikeout)
        ' Button1 clears the extra filter, which brings back all 7 rows.
        WaitForList(fm, Sub() fm.Button1.PerformClick())
        Assert.Equal(7, fm.DGVKonkursi.Rows.Count)
        RowOf(fm, "0373100000126000013")
        WaitForList(fm, Sub() fm.M_SuppliersForAll_Loaded.PerformClick())
        Assert.Equal("УЧАСТНИК", fm.GB4.Text)
        Assert.Equal({"0373100000126000013"}, Shown(fm).Select(Function(k) k.ReestrNum))
    End Sub

    <Fact>
    Public Sub TendersAddedByNumberOneRightAfterTheOtherBothArrive()
        StartWithServer()
        ' Into a data set of their own, as "Добавить по реестровому номеру" adds to the one shown.
        Dim lid = UBound(MAnalitics.Analitics_Arrays) + 1
        ReDim Preserve MAnalitics.Analitics_Arrays(lid)
        ReDim MAnalitics.Analitics_Arrays(lid).Konkursi(10)
        ReDim MAnalitics.Analitics_Arrays(lid).RNs_k(10)
        ' Both additions start back to back into the same set. The test waits for the counter to
        ' reach 2 and sorts the numbers, because the finishing order is not fixed.
        MThread.THREAD_ADD_NEW_KONKURS_ASYNC(New KonkursRec With {.ReestrNum = "32600000001"}, lid)
        MThread.THREAD_ADD_NEW_KONKURS_ASYNC(New KonkursRec With {.ReestrNum = "32600000002"}, lid)
        Dim added = Function() MAnalitics.Analitics_Arrays(lid).Konkursi.Skip(1).Take(MAnalitics.Analitics_Arrays(lid).konkursCounter).Select(Function(k) k.ReestrNum).OrderBy(Function(n) n).ToArray()
        Pump(10, Function() MAnalitics.Analitics_Arrays(lid).konkursCounter = 2)
        Dim got = added()
        ' The extra data set is removed before the assertion, so a failure does not leave it
        ' behind for later tests.
        ReDim Preserve MAnalitics.Analitics_Arrays(lid - 1)
        Assert.Equal({"32600000001", "32600000002"}, got)
    End Sub

    <Fact>
    Public Sub ThemeMenuSwitchesTheThemeAndTheTrayHidesAndShowsTheWindow()
        Dim fm = StartWithServer()
        ReDim Preserve MPublicVars.Konkurses(1)
        ' The new theme follows the stored layout: keys begin with a blank entry, and every region
        ' from Regions_Common is ticked.
        MPublicVars.Konkurses(1) = New ThemesRec With {.name = "Кровля", .enable = True,
            .keys = {New AtomRec, New AtomRec With {.Name = "ремонт кровли", .Code = "True"}},
            .Regions = MPublicVars.Regions_Common.Select(Function(r) New AtomRec With {.Name = r, .Code = "True"}).ToArray()}
        ' Rebuilding the theme menu makes drop-down item 1 the theme that was just added.
        MOtherFunct.CreateThemeMenu(0)
        WaitForList(fm, Sub() fm.MThemes.DropDownItems(1).PerformClick())
        Assert.Equal(1, MPublicVars.CurrenThemeID)
        Assert.All(Shown(fm), Sub(k) Assert.Contains("кровл", k.purchaseObjectInfo.ToLower))
        Assert.Contains("[Тема: Кровля]", fm.Text)
        ' Closing the main window only hides it and shows the tray icon. The tray menu brings it
        ' back.
        fm.Close()
        Assert.False(fm.Visible)
        Assert.True(fm.NotifyIcon1.Visible)
        fm.ПоказатьОкноToolStripMenuItem.PerformClick()
        Assert.True(fm.Visible)
    End Sub

    <Fact>
    Public Sub ARowActionWhileTheListsReloadDoesNothing()
        Dim fm = StartWithServer()
        RowOf(fm, "0373100000126000013")
        ' While the reload is still busy, the participant filter click must leave
        ' AdditionalFilterType at 0. Waiting for the load afterwards keeps the next test from
        ' starting mid-reload.
        WithDialogs(Sub() fm.MRefreshInfo.PerformClick(), Sub(f) Return)
        fm.M_SuppliersForAll_Loaded.PerformClick()
        Assert.Equal(0, MDrawInGrid.AdditionalFilterType)
        DownloadTests.WaitForLoad(fm)
    End Sub

    <Fact>
    Public Sub AWaitCountdownOfZeroClosesAndStopsItsTimer()
        ' Mode 2 with a wait time of 0 must hide the form and stop its timer within half a second.
        Dim w As New FWait With {.Mode = 2, .WaitTime = 0}
        w.Show()
        Pump(0.5)
        Assert.False(w.Visible)
        Assert.False(w.Timer1.Enabled)
    End Sub
End Class
