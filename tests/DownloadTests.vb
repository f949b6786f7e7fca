Imports TenderManClient.My

''' <summary>
''' Notices from the procurement FTP stand-in (started by test.sh): "Конкурсы → Скачать данные с
''' сервера" and "Перезагрузить списки конкурсов" fill DownLoadDir and show those tenders.
''' </summary>
<Collection("UI")>
Public Class DownloadTests
    ''' <summary>
    ''' Two conditions must both hold before this returns: the download-folder loader no longer
    ''' reports itself busy, and data set 0 holds a known 44 tender. Otherwise it gives up after 20
    ''' seconds without failing. It then also waits for the grid to settle, so callers can read the
    ''' shown rows straight away.
    ''' </summary>
    Friend Shared Sub WaitForLoad(fm As FMain)
        Pump(20, Function() Not MFTP.LoadNotificationsFromDownloadDir_ISBUSY AndAlso MAnalitics.Analitics_Arrays(0).Konkursi IsNot Nothing AndAlso
                            MAnalitics.Analitics_Arrays(0).Konkursi.Any(Function(k) k.ReestrNum = "0173200001425000012"))
        ListTests.WaitForList(fm)
    End Sub

    <Fact>
    Public Sub DownloadingChosenRegionsShowsTheirNoticesWithResults()
        Dim fm = ListTests.StartWithServer()
        WithDialogs(Sub() fm.M_Download_Dif.PerformClick(),
            Sub(f)
                ' Wait forms are left to close by themselves. Any other modal form is cast to the
                ' region picker, so an unexpected dialog fails the cast, and WithDialogs rethrows
                ' that failure after the body.
                If TypeOf f Is FWait Then Return
                Dim r = CType(f, Fregion)
                ' The first region written to Regions.info by StartWithServer must come up already
                ' ticked.
                Assert.True(r.CLBRegion.GetItemChecked(0))
                r.DTP_Date_Deep.Value = Now.Date.AddDays(-10)
                r.CB_fz44.Checked = True : r.CB_fz223.Checked = True
                r.B_OK.PerformClick()
            End Sub)
        WaitForLoad(fm)
        ' 44 notices arrive as XML files anywhere below 44/Moskva. 223 notices stay as zip
        ' archives in DLDZIP.
        Assert.True(Directory.GetFiles(MPublicVars.DownLoadDir & "44/Moskva", "*.xml", SearchOption.AllDirectories).Length > 0)
        Assert.True(Directory.GetFiles(MPublicVars.DownLoadDir & "223/Moskva/DLDZIP", "*.zip").Length > 0)
        Dim shown = ListTests.Shown(fm)
        Assert.Contains(shown, Function(k) k.ReestrNum = "0173200001425000012")
        Assert.Contains(shown, Function(k) k.ReestrNum = "32514700115")
        Assert.DoesNotContain(shown, Function(k) k.ReestrNum = "0811300012325000031")
        Dim won = shown.First(Function(k) k.ReestrNum = "32514700101")
        ' Zayavki with an upper bound of 3 holds four entries, since UBound gives the last index
        ' of a zero-based array.
        Dim result = MGetInfoFromFile.GetResult(MAnalitics.Analitics_Arrays(0), won)
        Assert.Equal(3, UBound(result.Zayavki))
        Assert.Equal("0077296135", MGetInfoFromFile.GetWinnerOrg(won, result, False).inn)
        ' A 44 tender and a 223 tender both resolve to the same winning INN, so winner lookup is
        ' checked for both kinds.
        Dim won44 = shown.First(Function(k) k.ReestrNum = "0173200001425000011")
        Assert.Equal("0077296135", MGetInfoFromFile.GetWinnerOrg(won44, MGetInfoFromFile.GetResult(MAnalitics.Analitics_Arrays(0), won44), False).inn)
    End Sub

    <Fact>
    Public Sub ReloadingTheListsFetchesTheThemeRegions()
        Dim fm = ListTests.StartWithServer()
        ' Every dialog opened by the reload is left unanswered, because the answer returns at
        ' once.
        WithDialogs(Sub() fm.MRefreshInfo.PerformClick(), Sub(f) Return)
        WaitForLoad(fm)
        Dim shown = ListTests.Shown(fm)
        Assert.Contains(shown, Function(k) k.ReestrNum = "0173200001425000012")
        ' Rows with ZakazType 1 must have numbers starting with "0", and every other row must have
        ' one starting with "3".
        Assert.All(shown, Sub(k) Assert.StartsWith(If(k.ZakazType = 1, "0", "3"), k.ReestrNum))
        Assert.DoesNotContain(shown, Function(k) k.ReestrNum = "0811300012325000032")
    End Sub
End Class
