Imports TenderManClient.My

''' <summary>
''' Analytics data sets built from the downloaded archive (the FTP stand-in's sample notices and
''' protocols): by customer, by winner, by INN; the "Набор данных" menu, saving, reloading and
''' deleting a set.
''' </summary>
<Collection("UI")>
Public Class AnalyticsTests
    ''' <summary>Starts against the stand-ins and loads the theme regions' archive into the list.</summary>
    Private Shared Function StartWithArchive() As FMain
        ' The refresh is clicked with a dialog answer that does nothing, and WaitForLoad then
        ' holds the test until the loaded archive fills the grid, so every caller starts from the
        ' same list.
        Dim fm = ListTests.StartWithServer()
        WithDialogs(Sub() fm.MRefreshInfo.PerformClick(), Sub(f) Return)
        DownloadTests.WaitForLoad(fm)
        Return fm
    End Function

    ''' <summary>Waits until the queued set is built and the menu lists it; returns its index.</summary>
    Private Shared Function WaitForSet(fm As FMain) As Integer
        ' Pump returns once three things hold together: the build queue is back to its lone slot
        ' 0, the progress timer has stopped, and the menu holds an item named after the last set's
        ' index. For example, with Analitics_Arrays up to index 1, it waits for "MAnalitics1".
        Pump(20, Function() UBound(MAnalitics.Analitics_Buffer) = 0 AndAlso Not MAnalitics.Analitics_In_Progress.Enabled AndAlso
                            fm.MList.DropDownItems.ContainsKey("MAnalitics" & UBound(MAnalitics.Analitics_Arrays)))
        ' The new set is always the last slot, so its index is read only after the wait; clicking
        ' its menu item inside WaitForList shows that set, which Numbers and Shown then read.
        Dim k = UBound(MAnalitics.Analitics_Arrays)
        ListTests.WaitForList(fm, Sub() fm.MList.DropDownItems("MAnalitics" & k).PerformClick())
        Return k
    End Function

    ''' <summary>
    ''' Registry numbers are sorted so the assertions do not depend on grid order; "0173…" sorts
    ''' before "325…".
    ''' </summary>
    Private Shared Function Numbers(fm As FMain) As String()
        Return ListTests.Shown(fm).Select(Function(k) k.ReestrNum).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub CustomerSetIsBuiltShownSavedReloadedAndDeleted()
        Dim fm = StartWithArchive()
        ListTests.RowOf(fm, "0173200001425000012")
        ' The set is built from the tender chosen just above, over the whole available period.
        fm.ЗаВесьДоступныйПериодToolStripMenuItem.PerformClick()
        Dim k = WaitForSet(fm)
        ' A customer set's name starts with "Заказчик: ", and the test name treats it as a
        ' customer set.
        Assert.StartsWith("Заказчик: ", MAnalitics.Analitics_Arrays(k).Options.name)
        ListTests.RowOf(fm, "0173200001425000012")
        Assert.True(fm.MList.Available)
        ' All four tenders of that customer come back, under both shapes of registry number.
        Assert.Equal({"0173200001425000011", "0173200001425000012", "32514700101", "32514700115"}, Numbers(fm))
        Dim won = ListTests.Shown(fm).First(Function(t) t.ReestrNum = "32514700101")
        ' The winner of 32514700101 is found from that tender's result inside set k. Its INN
        ' differs from the customer's OrgINN, which the saved set records below.
        Assert.Equal("0077296135", MGetInfoFromFile.GetWinnerOrg(won, MGetInfoFromFile.GetResult(MAnalitics.Analitics_Arrays(k), won), False).inn)
        Dim opened = ""
        Dim row = ListTests.RowOf(fm, "32514700101")
        ' Cell 0 holds the tender's index, which show_details takes. The dialog's text is copied
        ' and the dialog closed inside the answer.
        WithDialogs(Sub() fm.show_details(CInt(fm.DGVKonkursi.Rows(row).Cells(0).Value)),
                    Sub(f)
                        opened = CType(f, FDetails).TBSposobRazm.Text
                        f.Close()
                    End Sub)
        Assert.Contains("Р/Н: 32514700101", opened)

        ' Saving makes one folder under Sel with a 14-digit name. Single() also fails if an
        ' earlier set was left there.
        fm.MList.DropDownItems("MAnalitics_Save").PerformClick()
        Dim saved = Directory.GetDirectories(UserDir & "Sel").Single()
        Assert.Matches("^\d{14}$", Path.GetFileName(saved))
        Assert.Contains("OrgINN=0077124016", File.ReadAllText(Path.Combine(saved, "Analitics.info")))
        Assert.Equal(6, Directory.GetFiles(saved, "*.xml").Length)

        ' A second refresh reloads the saved set as a new slot, which is marked Loaded and holds
        ' the same four tenders.
        WithDialogs(Sub() fm.MRefreshInfo.PerformClick(), Sub(f) Return)
        DownloadTests.WaitForLoad(fm)
        Dim loaded = WaitForSet(fm)
        Assert.True(MAnalitics.Analitics_Arrays(loaded).Options.Loaded)
        Assert.Equal({"0173200001425000011", "0173200001425000012", "32514700101", "32514700115"}, Numbers(fm))
        ' Clearing disables the set, removes its folder and sets the shown index back to 0, the
        ' base list.
        ListTests.WaitForList(fm, Sub() fm.MList.DropDownItems("MAnalitics_Clear").PerformClick())
        Assert.False(MAnalitics.Analitics_Arrays(loaded).Options.Enabled)
        Assert.False(Directory.Exists(saved))
        Assert.Equal(0, MPublicVars.AnaliticsArrayIndexToShow)
    End Sub

    <Fact>
    Public Sub WinnerAndInnSetsHoldThatOrganisationsTenders()
        Dim fm = StartWithArchive()
        ' A tender without a protocol has no winner to build a set for.
        ListTests.RowOf(fm, "0173200001425000012")
        ' That tender has no protocol, so nothing is queued and the buffer keeps only slot 0.
        fm.M_SuppliersForAll_Period.PerformClick()
        Assert.Equal(0, UBound(MAnalitics.Analitics_Buffer))
        ' Without a flag the lowest positive price wins, also for a lone bid.
        Dim bids As New ResultRec With {.Zayavki = {Nothing, New ApplicationRec With {.Price = 500}, Nothing}}
        ' The Nothing at slot 2 shows that empty bid slots are skipped. ReDim Preserve to 1 leaves
        ' {Nothing, bid}, the lone-bid case.
        Assert.Equal(1, MGetInfoFromFile.GetWinnerOrgIndex(bids, False, False))
        ReDim Preserve bids.Zayavki(1)
        Assert.Equal(1, MGetInfoFromFile.GetWinnerOrgIndex(bids, False, False))

        ListTests.RowOf(fm, "32514700101")
        fm.M_SuppliersForAll_Period.PerformClick()
        Dim k = WaitForSet(fm)
        ' Each of the two tenders has the winner's INN 0077296135 among its bids after slot 0.
        Assert.StartsWith("Участник: ООО «ТоргСнабКомплект»", MAnalitics.Analitics_Arrays(k).Options.name)
        Assert.Equal({"0173200001425000011", "32514700101"}, Numbers(fm))
        Assert.All(ListTests.Shown(fm), Sub(t) Assert.Contains(MGetInfoFromFile.GetResult(MAnalitics.Analitics_Arrays(k), t).Zayavki.Skip(1), Function(a) a.org.inn = "0077296135"))

        ' The base list is shown again before the customer is searched for.
        ListTests.WaitForList(fm, Sub() fm.MList.DropDownItems("MAnalitics0").PerformClick())
        ListTests.RowOf(fm, "0173200001425000012")
        Dim said As New List(Of String)
        WithDialogs(Sub() fm.MFindCustomer.PerformClick(),
            Sub(f)
                ' The name "ГСЭ" leaves the search dialog open. The INN 0077124016 is then
                ' accepted, and any other dialog's caption is collected and the dialog closed.
                If TypeOf f Is Flabel Then
                    Dim l = CType(f, Flabel)
                    l.TB_Text.Text = "ГСЭ"
                    l.Button1.PerformClick()
                    Assert.True(l.Visible)
                    l.TB_Text.Text = "0077124016"
                    l.Button1.PerformClick()
                Else
                    said.Add(f.Text)
                    f.Close()
                End If
            End Sub)
        Assert.Equal({"TenderManClient"}, said)
        ' That INN is the customer's from the first test, so the set holds the same four tenders.
        WaitForSet(fm)
        Assert.Equal({"0173200001425000011", "0173200001425000012", "32514700101", "32514700115"}, Numbers(fm))
    End Sub

    <Fact>
    Public Sub ANoticeReadAgainUnderAnEarlierNameIsKeptOnce()
        FreshUser()
        Dim loads As MAnalitics.Analitics_Data
        MAnalitics.InitAnaliticsArraysKonkursi(loads)
        For Each name In {"b.xml", "a.xml"}
            Dim kr As New KonkursRec With {.ReestrNum = "0173200001425000011", .TmpNotifyFileFullName = UserDir & name}
            ' Both notices land in slot 1, and the first file name read, b.xml, is kept.
            Assert.Equal(1, MGetInfoFromFile.add_new_konkurs(loads, kr, True, False, False, False))
        Next
        Assert.EndsWith("b.xml", loads.Konkursi(1).TmpNotifyFileFullName)
    End Sub

    <Fact>
    Public Sub ReportLineGivesExcelOleColoursAndMovesToTheNextRow()
        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim ws = CType(app.Workbooks.Add().Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
        Dim row = 1
        ' row is moved from 1 to 2. Colours are compared as OLE integers boxed to Object, since
        ' the cells return Object.
        MOfficeFunction.Add_Line_To_Excel(ws, row, {MOfficeFunction.ConvStrToExcel("|Электронный аукцион| ремонт", FontColor_:=Drawing.Color.Red, BackColor_:=Drawing.Color.LightGreen)})
        Assert.Equal(2, row)
        Assert.Equal(Of Object)(Drawing.ColorTranslator.ToOle(Drawing.Color.LightGreen), ws.Cells(1, 1).Interior.Color)
        Assert.Equal(Of Object)(Drawing.ColorTranslator.ToOle(Drawing.Color.Red), ws.Cells(1, 1).Font.Color)
    End Sub
End Class
