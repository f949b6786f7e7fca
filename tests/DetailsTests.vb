Imports System.Reflection
Imports TenderManClient.My

''' <summary>
''' The tender details dialog (FDetails) opened from the main grid, and the dialogs it opens; what
''' the shell stand-ins (browser, explorer, mailto) and the site stand-in recorded.
''' </summary>
<Collection("UI")>
Public Class DetailsTests
    ''' <summary>
    ''' The shell actions are appended here as "kind&lt;TAB&gt;argument" lines, and Recorded reads
    ''' them.
    ''' </summary>
    Private Const ShellLog As String = "/tmp/tenderman-shell.log"

    ''' <summary>Opens a tender's details as a double-click does; answer gets each dialog.</summary>
    Private Shared Sub OpenDetails(fm As FMain, rn As String, answer As Action(Of Form))
        Dim row = ListTests.RowOf(fm, rn)
        ' Cell 0 of the row is the tender's index into Analitics_Arrays(0).Konkursi, which
        ' show_details takes.
        WithDialogs(Sub() fm.show_details(CInt(fm.DGVKonkursi.Rows(row).Cells(0).Value)), answer)
    End Sub

    Private Shared Sub Click(f As Form, handler As String)
        ' Link handlers need not be public, so the lookup includes NonPublic. A wrong handler name
        ' leaves m as Nothing and fails at Invoke. The event args carry no link, so the handler
        ' must work without one.
        Dim m = f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public)
        m.Invoke(f, {f, New LinkLabelLinkClickedEventArgs(Nothing)})
    End Sub

    Private Shared Function Recorded(action As Action) As String
        ' Only the text added after the action is returned. Without a log, before is 0 and the
        ' whole file counts. The 300 ms sleep gives the action time to append its line before the
        ' file is read.
        Dim before = If(File.Exists(ShellLog), File.ReadAllText(ShellLog).Length, 0)
        action()
        Threading.Thread.Sleep(300)
        Return File.ReadAllText(ShellLog).Substring(before)
    End Function

    <Fact>
    Public Sub DetailsShowTheTenderMarkItViewedAndKeepWhatIsTyped()
        ' As the first start leaves it; the settings dialog reads the file again.
        Dim fm = ListTests.StartWithServer("CompLockedStatus=-1" & vbCr)
        WithDialogs(Sub() fm.ПараметрыToolStripMenuItem1.PerformClick(), Sub(f) f.Close())
        OpenDetails(fm, "0373100000126000013",
            Sub(f)
                Dim d = CType(f, FDetails)
                Assert.True(d.Panel1.Enabled)
                ' Both controls must lie inside the client area before and after "show more" is
                ' clicked, so the enlarged layout still fits.
                Assert.InRange(d.B_ShowMore.Bottom, 0, d.ClientSize.Height)
                d.B_ShowMore.PerformClick()
                Assert.InRange(d.TBComment.Bottom, 0, d.ClientSize.Height)
                ' Opening the tender marks it viewed, which the info file later records as
                ' ManualStatus=1.
                Assert.Equal("Сведения о заказе [Статус: Просмотрено]", d.Text)
                Assert.Contains("Р/Н: 0373100000126000013", d.TBSposobRazm.Text)
                ' Prices are shown with space-separated thousands and two decimals: 1250000 gives
                ' "1 250 000.00".
                Assert.Equal("1 250 000.00", d.TBMaxPrice.Text)
                Assert.Equal("Участники (3)", d.BUchastniki.Text)
                ' A result of 0 gives no drop ("--") and a pink box. Our price of 1000000 against
                ' 1250000 gives (1250000 − 1000000) / 1250000 = 20 percent.
                d.TBResult.Text = "0"
                Assert.Equal("--", d.TBDown.Text)
                Assert.Equal(Drawing.Color.LightPink, d.TBResult.BackColor)
                d.TBOurPrice.Text = "1000000"
                Assert.Equal("20", d.TBOurDown.Text)
                d.TBComment.Text = "Готовим заявку"
                d.Close()
            End Sub)
        ' The file is read as code page 1251 because the comment is Cyrillic.
        Dim info = File.ReadAllText(UserDir & "0373100000126000013/konkurs.info", Text.Encoding.GetEncoding(1251))
        Assert.Contains("ManualStatus=1", info)
        Assert.Contains("Comment=Готовим заявку", info)
        ' Reopening shows the saved comment and price. BSetIzbrano then raises ManualStatus to 2,
        ' plain ASCII that reads the same without 1251.
        OpenDetails(fm, "0373100000126000013",
            Sub(f)
                Dim d = CType(f, FDetails)
                Assert.Equal("Готовим заявку", d.TBComment.Text)
                Assert.Equal("1000000", d.TBOurPrice.Text)
                d.BSetIzbrano.PerformClick()
            End Sub)
        Assert.Contains("ManualStatus=2", File.ReadAllText(UserDir & "0373100000126000013/konkurs.info"))
    End Sub

    <Fact>
    Public Sub LinksAndMailReachTheStandIns()
        Dim fm = ListTests.StartWithServer()
        OpenDetails(fm, "32612345678",
            Sub(f)
                Dim d = CType(f, FDetails)
                ' The link opens the purchase page with regNumber set to the tender's registry
                ' number.
                Assert.Contains("browser" & vbTab & "https://zakupki.gov.ru/223/purchase/public/purchase/info/common-info.html?regNumber=32612345678",
                                Recorded(Sub() Click(d, "LinkLabel1_LinkClicked")))
                Assert.Contains("explorer" & vbTab, Recorded(Sub() d.MOpenFolder.PerformClick()))
                d.TBContactMAIL.Text = "zakupki@customer.example"
                Assert.Contains("shellexecute" & vbTab & "mailto:zakupki@customer.example", Recorded(Sub() d.BsendMessage.PerformClick()))
                d.Close()
            End Sub)
        ' A quotation request that came without attachments.
        MAnalitics.Analitics_Arrays(0).Konkursi(CInt(fm.DGVKonkursi.Rows(ListTests.RowOf(fm, "0373100000126000013")).Cells(0).Value)).attachments = Nothing
        OpenDetails(fm, "0373100000126000013",
            Sub(f)
                Dim d = CType(f, FDetails)
                Assert.Contains("shellexecute" & vbTab & "mailto:zakupki@vektor-test.example", Recorded(Sub() d.BSendKotirovka.PerformClick()))
                d.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ParticipantsCustomerRequirementsAndLotsOpen()
        Dim fm = ListTests.StartWithServer()
        Dim seen As New List(Of String)
        OpenDetails(fm, "0373100000126000013",
            Sub(f)
                ' Names are recorded in opening order. The three buttons are clicked in turn, and
                ' each dialog is closed in its own answer, which gives the order asserted below.
                seen.Add(f.Name)
                Select Case f.Name
                    Case "FDetails"
                        Dim d = CType(f, FDetails)
                        d.BUchastniki.PerformClick()
                        d.BShowZakazchik.PerformClick()
                        d.BRecvirenments.PerformClick()
                        d.Close()
                    Case "FOrgs"
                        Dim o = CType(f, FOrgs)
                        ' Three rows match the "Участники (3)" caption checked in the first test.
                        Assert.Equal(3, o.DGV_Orgs.Rows.Count)
                        o.Close()
                    Case "Frecvirenments"
                        Dim rows = CType(f, Frecvirenments).DGV_Add_Requi.Rows
                        Assert.Equal("Требования к участникам:", rows(1).Cells(0).Value)
                        Assert.StartsWith("Закупка у субъектов малого предпринимательства", CStr(rows(1).Cells(1).Value))
                        f.Close()
                    Case "FOrgInfo"
                        ' The INN may sit in a nested control, so the texts of the top controls
                        ' and their direct children are joined and searched.
                        Assert.Contains("7701990016", String.Join("|", f.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control).Append(c)).Select(Function(c) c.Text)))
                        f.Close()
                    Case Else
                        f.Close()
                End Select
            End Sub)
        Assert.Equal({"FDetails", "FOrgs", "FOrgInfo", "Frecvirenments"}, seen)
        OpenDetails(fm, "0373100000126000012",
            Sub(f)
                seen.Add(f.Name)
                If TypeOf f Is FDetails Then
                    Dim d = CType(f, FDetails)
                    ' The button caption carries the lot count, and clicking it must open
                    ' FLotView.
                    Assert.Equal("Показать лоты (1)", d.BShowLotsForm.Text)
                    d.BShowLotsForm.PerformClick()
                    d.Close()
                Else
                    f.Close()
                End If
            End Sub)
        Assert.Contains("FLotView", seen)
    End Sub

    <Fact>
    Public Sub AttachmentsDownloadAndTheQuotationWizardStartsWord()
        ' Deleting the file first proves that this run's wizard wrote the one read at the end.
        File.Delete("/tmp/tenderman-kotirovka/External.dat")
        Dim fm = ListTests.StartWithServer()
        OpenDetails(fm, "0373100000126000012",
            Sub(f)
                Dim d = CType(f, FDetails)
                ' Later checks in External.dat follow from this price: it is written as
                ' "212199999,5", and VAT at 18% included is 212199999.5 × 18 / 118 = 32369491.45.
                d.TBOurPrice.Text = "212199999.50"
                d.MDownLoadFilesFromInet.PerformClick()
                ' The download counts as done once the folder holds any file other than the .info.
                Pump(10, Function() Directory.GetFiles(UserDir & "0373100000126000012").Any(Function(p) Not p.EndsWith(".info")))
                d.MStartMasterKotirovka.PerformClick()
                d.MStartFastTer.PerformClick()
                File.WriteAllText(UserDir & "0373100000126000012/заметки.txt", "мои заметки")
                ' The grid picks up the new file itself. The cell click on column 2 selects that
                ' row, so MDeleteFile removes that file.
                Pump(3, Function() d.DataGridView1.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(2).Value) = "заметки.txt"))
                Dim row = d.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(2).Value) = "заметки.txt").Index
                d.GetType().GetMethod("DataGridView1_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, {d, New DataGridViewCellEventArgs(2, row)})
                d.MDeleteFile.PerformClick()
                Assert.False(File.Exists(UserDir & "0373100000126000012/заметки.txt"))
                d.Close()
            End Sub)
        Assert.NotEmpty(Directory.GetFiles(UserDir & "0373100000126000012").Where(Function(p) Not p.EndsWith(".info")))
        ' Two tenders' files asked for one right after the other both arrive.
        Dim two = {"0373100000126000013", "32612345678"}
        ' The indices are looked up by registry number in the base set, and the folders exist
        ' before both downloads start.
        Dim kids = two.Select(Function(rn) Array.FindIndex(MAnalitics.Analitics_Arrays(0).Konkursi, Function(k) k.ReestrNum = rn)).ToArray()
        Array.ForEach(two, Sub(rn) Directory.CreateDirectory(UserDir & rn))
        MThread.Thread_downLoadDocFromKonkurs(kids(0), 0)
        MThread.Thread_downLoadDocFromKonkurs(kids(1), 0)
        Pump(10, Function() two.All(Function(rn) Directory.GetFiles(UserDir & rn).Any()))
        Assert.All(two, Sub(rn) Assert.NotEmpty(Directory.GetFiles(UserDir & rn)))
        Dim ext = File.ReadAllText("/tmp/tenderman-kotirovka/External.dat", Text.Encoding.GetEncoding(1251))
        Assert.Contains("Реестровый номер=0373100000126000012", ext)
        Assert.Contains("Сумма наша=212199999,5 (двести двенадцать миллионов сто девяносто девять тысяч девятьсот девяносто девять ) рублей  50 копеек", ext)
        Assert.Contains("Сумма НДС= в том числе НДС 18%: 32369491,45 (тридцать два миллиона триста шестьдесят девять тысяч четыреста девяносто один ) рубль  45 копеек", ext)
        ' Both the quotation wizard and the second action must leave a visible application.
        Assert.True(MOfficeFunction.WordApp.Visible)
        Assert.True(MOfficeFunction.CurApp.Visible)
    End Sub

    <Fact>
    Public Sub MissedContestShowsItsReasonAndA223NoticeIdIsLookedUp()
        Dim fm = ListTests.StartWithServer()
        Dim said As New List(Of String)
        OpenDetails(fm, "0373200001426000032",
            Sub(f)
                If TypeOf f Is FDetails Then
                    Dim d = CType(f, FDetails)
                    ' Clicking the "not held" link shows one message box, whose caption is
                    ' collected. The "show more" button then reads "Меньше..".
                    Assert.Equal("КОНКУРС НЕ СОСТОЯЛСЯ", d.LL_Konkurs_NOT.Text)
                    Click(d, "LL_Konkurs_NOT_LinkClicked")
                    d.B_ShowMore.PerformClick()
                    Assert.Equal("Меньше..", d.B_ShowMore.Text)
                    d.Close()
                Else
                    said.Add(f.Text)
                    f.Close()
                End If
            End Sub)
        Assert.Equal({"TenderManClient"}, said)
        Dim kid = CInt(fm.DGVKonkursi.Rows(ListTests.RowOf(fm, "32612345678")).Cells(0).Value)
        ' With NID cleared, opening the details looks it up, and the procedure link is enabled
        ' once it arrives. The NID is "9" followed by the registry number, as in 932612345678.
        MAnalitics.Analitics_Arrays(0).Konkursi(kid).NID = ""
        OpenDetails(fm, "32612345678",
            Sub(f)
                Dim d = CType(f, FDetails)
                Pump(10, Function() d.LL_Procedure_Url.Enabled)
                Assert.True(d.LL_Procedure_Url.Enabled)
                d.Close()
            End Sub)
        Assert.Equal("932612345678", MAnalitics.Analitics_Arrays(0).Konkursi(kid).NID)
        ' Two lookups started one right after the other each reach their own tender.
        Dim kid2 = Array.FindIndex(MAnalitics.Analitics_Arrays(0).Konkursi, Function(k) k.ReestrNum = "32612345690")
        MAnalitics.Analitics_Arrays(0).Konkursi(kid).NID = ""
        MAnalitics.Analitics_Arrays(0).Konkursi(kid2).NID = ""
        ' Two lookups run back to back. Each must store its own tender's value, not the other's.
        MThread.Thread_Get_NID(kid, 0, "32612345678")
        MThread.Thread_Get_NID(kid2, 0, "32612345690")
        Pump(10, Function() MAnalitics.Analitics_Arrays(0).Konkursi(kid).NID <> "" AndAlso MAnalitics.Analitics_Arrays(0).Konkursi(kid2).NID <> "")
        Assert.Equal("932612345678", MAnalitics.Analitics_Arrays(0).Konkursi(kid).NID)
        Assert.Equal("932612345690", MAnalitics.Analitics_Arrays(0).Konkursi(kid2).NID)
    End Sub

    <Fact>
    Public Sub SitePagesAndFilesArriveWholeOrFail()
        Dim html = ""
        ' A missing page must report failure rather than return a partial page.
        Assert.False(MNetFunction.TryToGetHTML("http://zakupki.gov.ru/epz/no-such-page.html", html, False))
        ' With no file name given, the download takes the one the site names.
        Dim named = MNetFunction.GetHTTPPage("http://zakupki.gov.ru/223/purchase/public/download/download.html?id=77")
        ' The file is deleted before the assertion, so a failing name check still leaves nothing
        ' behind.
        File.Delete(named)
        Assert.Equal("doc223_77.txt", Path.GetFileName(named))
        ' An answer without a length ends with its last byte.
        Dim port = AnswerServer("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: application/download" & vbCrLf & vbCrLf & "файл без длины")
        Dim target = Path.GetTempFileName()
        ' The reply has no length, so the read ends when the connection closes. Running it as a
        ' task with a 5000 ms wait turns a hang into a failure.
        Dim load = Threading.Tasks.Task.Run(Function() MNetFunction.GetHTTPPage("http://localhost:" & port & "/file", target))
        Assert.True(load.Wait(5000))
        Assert.Equal("файл без длины", File.ReadAllText(target))
        File.Delete(target)
    End Sub
End Class
