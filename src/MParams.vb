''' <summary>
''' Keeps the application's state in INI-style files under WorkDir and restores it: global settings
''' and the current user in TenderMan.cfg, search themes in Themes.cfg, per-tender records in a
''' konkurs.info inside each tender folder, competitor organisations in Orgs.info, analytics options
''' in Analitics.info, and an export sheet for a tender. Every routine follows one pattern: it loads
''' or clears a buffer identified by a LogNum, reads or writes keys by section, then calls
''' SaveIniFile with that same LogNum and file name. Loaders return defaults for absent keys, and
''' paired Save/Load routines must use identical section and key spellings. Themes load into the
''' Konkurses array, which also drives the theme menu and holds each theme's competitor list.
''' </summary>
Module MParams

    Function generateExternalData(ByVal fname As String, ByRef kr As KonkursRec) As Boolean
        generateExternalData = False
        Dim SectionName$ = "Section1"
        Dim LogNum% = 3
        ' Val parses the leading number of the text box with '.' as the decimal point, so "1500.50
        ' rub" gives 1500.5 and text that does not start with a digit gives 0, which then flows
        ' into both sums below.
        kr.OUR_PRICE = Val(FDetails.TBOurPrice.Text)
        WriteString(LogNum, fname, SectionName, "Реестровый номер", kr.ReestrNum)
        WriteString(LogNum, fname, SectionName, "Наименование", kr.purchaseObjectInfo)
        WriteString(LogNum, fname, SectionName, "Адрес поставки", kr.MestoPostavki)
        WriteString(LogNum, fname, SectionName, "Сумма наша", kr.OUR_PRICE + " " + SummaString(kr.OUR_PRICE))
        ' Extracts the 18% VAT already included in a gross price (gross = net × 1.18, so VAT =
        ' gross × 18 / 118), rounded to two decimals through CLng on the value times 100. For
        ' example, 11800 gives 1800 and 1000 gives 152.54. CLng rounds a half to the nearest even
        ' integer.
        Dim ndsSum$ = CLng(100 * ((CDbl(kr.OUR_PRICE) / 118) * 18)) / 100
        ' ndsSum is a string, so the VAT figure is written exactly as the rounded division
        ' produced it, for example "152.54", followed by its spelled-out form.
        WriteString(LogNum, fname, SectionName, "Сумма НДС", " в том числе НДС 18%: " + ndsSum + " " + SummaString(ndsSum))
        ' The folder path here is WorkDir plus the registry number with no trailing separator,
        ' unlike the directory SaveKonkursInfo builds.
        WriteString(LogNum, fname, SectionName, "_KonkursPath", WorkDir + kr.ReestrNum)
        ' All keys above sit in the buffer until this single save; there is no Try, so any
        ' exception from the form, a write or the save reaches the caller and True is never
        ' returned.
        SaveIniFile(LogNum, fname, False)
        generateExternalData = True
    End Function

    Function SaveKonkursInfo(ByVal cr As KonkursRec) As Boolean
        SaveKonkursInfo = False
        Dim LogNum% = 1

        ' An empty registry number would make the folder WorkDir itself, so the function returns
        ' False before touching the disk.
        If cr.ReestrNum = "" Then Exit Function
        Dim dname$ = WorkDir & cr.ReestrNum & "\"
        Dim fname$ = dname & "konkurs.info"

        ' Directory creation sits outside the Try, so a failure here propagates instead of going
        ' to TakeError.
        If Not My.Computer.FileSystem.DirectoryExists(dname) Then _
            My.Computer.FileSystem.CreateDirectory(dname)
        Try

            Dim SectionName$ = "Info"
            WriteInteger(LogNum, fname, SectionName, "ZakazType", cr.ZakazType)
            WriteString(LogNum, fname, SectionName, "NotificationID", cr.NID)
            WriteString(LogNum, fname, SectionName, "ReestrNum", cr.ReestrNum)
            WriteString(LogNum, fname, SectionName, "Comment", cr.Comment)
            ' The author is taken from the logged-in user at save time, not from the record's own
            ' Comment_autor field that LoadKonkursInfo fills.
            WriteString(LogNum, fname, SectionName, "Comment_Author", curUser.Fam + " " + curUser.Nam)
            WriteString(LogNum, fname, SectionName, "Result", cr.Result)
            WriteString(LogNum, fname, SectionName, "OUR_PRICE", cr.OUR_PRICE)
            ' The key is spelled "DataEnd..." while the field is "DateEnd..."; LoadKonkursInfo
            ' reads the same key, so both must change together.
            WriteString(LogNum, fname, SectionName, "DataEndPodachiZayavok", cr.DateEndPodachiZayavok)

            SectionName = "Status"
            WriteInteger(LogNum, fname, SectionName, "ManualStatus", cr.ManualStatus)
            WriteBoolean(LogNum, fname, SectionName, "UserWasSawTheResult", cr.UserWasSawTheResult)

            ' True is set only after the file is written; any exception in the Try goes to
            ' TakeError and leaves the result False.
            SaveIniFile(LogNum, fname, False)
            SaveKonkursInfo = True
        Catch ex As Exception
            TakeError(ex, False)
        End Try
    End Function

    Function LoadKonkursInfo(ByRef cr As KonkursRec, ByVal path$, ByVal LoadFileInformation As Boolean, Optional ByVal loadOnlyFirstPart As Boolean = False) As Boolean
        Try
            LoadKonkursInfo = False

            ' path is joined directly to the file name, so it must end with a separator, as the
            ' folder built in SaveKonkursInfo does.
            Dim fname$ = path & "konkurs.info"
            Dim LogNum%, SectionName$
            If My.Computer.FileSystem.FileExists(fname) Then
                LogNum = 1
                LoadIniFile(LogNum, fname, False)
                SectionName = "Info"
                ' Most reads pass the record's current value as default, so a missing key leaves
                ' that field unchanged; ZakazType, Comment_autor, ManualStatus and
                ' UserWasSawTheResult are instead reset to 1, "", -1 and False.
                cr.ZakazType = ReadInteger(LogNum, fname, SectionName, "ZakazType", 1)
                cr.ReestrNum = ReadString(LogNum, fname, SectionName, "ReestrNum", cr.ReestrNum)
                cr.NID = ReadString(LogNum, fname, SectionName, "NotificationID", cr.NID)
                cr.Comment = ReadString(LogNum, fname, SectionName, "Comment", cr.Comment)
                cr.Comment_autor = ReadString(LogNum, fname, SectionName, "Comment_Author", "")
                cr.Result = ReadString(LogNum, fname, SectionName, "Result", cr.Result)
                cr.OUR_PRICE = ReadString(LogNum, fname, SectionName, "OUR_PRICE", cr.OUR_PRICE)
                cr.DateEndPodachiZayavok = ReadString(LogNum, fname, SectionName, "DataEndPodachiZayavok", cr.DateEndPodachiZayavok)


                SectionName = "Status"
                cr.ManualStatus = ReadInteger(LogNum, fname, SectionName, "ManualStatus", -1)
                cr.UserWasSawTheResult = ReadBoolean(LogNum, fname, SectionName, "UserWasSawTheResult", False)

            End If

            ' With loadOnlyFirstPart the function returns True even when konkurs.info did not
            ' exist, so True does not mean any field was read.
            If loadOnlyFirstPart Then
                LoadKonkursInfo = True
                Exit Function
            End If


            fname = path & "Notification.info"
            If My.Computer.FileSystem.FileExists(fname) Then GetNotifiCationInfo(cr, fname, "", False)

            If LoadFileInformation Then
                ' The attachment list is cut back to a single slot before GetLocalFileInformation
                ' refills it, so entries from an earlier load do not remain.
                ReDim cr.attachments(0)
                GetLocalFileInformation(cr)
            End If

            ' Any exception skips this line and the function returns False, with cr possibly
            ' filled only up to the failing read.
            LoadKonkursInfo = True
        Catch ex As Exception

        End Try
    End Function

    Function SaveParams()
        Dim LogNum = 2
        Dim fname$ = WorkDir + "TenderMan.cfg"
        Dim SectionName$
        SectionName = "Common"
        ' Each write below that throws is skipped and the rest still run; error handling is
        ' restored before the save so a failure to write the file does propagate.
        On Error Resume Next
        WriteInteger(LogNum, fname, SectionName, "lastThemeId", lastThemeId)
        WriteInteger(LogNum, fname, SectionName, "MaxCountSendedKonkurses", MaxCountSendedKonkurses)
        WriteBoolean(LogNum, fname, SectionName, "ShowNotIntresting", FParams.CBShowNotInterest.Checked)
        WriteString(LogNum, fname, SectionName, "ServerIP", ServerIP)
        WriteString(LogNum, fname, SectionName, "ServerPort", ServerPort)
        WriteString(LogNum, fname, SectionName, "CompLockedStatus", CompLockedStatus)

        SectionName = "UserData"
        ' The login is stored under both UserLogin and UserName; LoadParams reads both into
        ' curUser.Login, and the UserName value wins.
        WriteString(LogNum, fname, SectionName, "UserLogin", curUser.Login)

        WriteString(LogNum, fname, SectionName, "Fam", curUser.Fam)
        WriteString(LogNum, fname, SectionName, "Nam", curUser.Nam)
        WriteString(LogNum, fname, SectionName, "UserName", curUser.Login)
        WriteString(LogNum, fname, SectionName, "UserORGName", curUser.ORGName)
        WriteString(LogNum, fname, SectionName, "UserPhone", curUser.Phone)
        WriteString(LogNum, fname, SectionName, "UserEMail", curUser.EMail)
        WriteString(LogNum, fname, SectionName, "UserPost", curUser.Post)
        WriteString(LogNum, fname, SectionName, "UserPass", curUser.Pass)
        WriteBoolean(LogNum, fname, SectionName, "SOPD", curUser.SOPD)
        WriteString(LogNum, fname, SectionName, "UserID", curUser.UserID)

        SectionName = "FilterData"
        ' Key names do not follow the control names (Logic_0 is CBLogic1, Logic_New is CBLogic0);
        ' LoadParams uses the same pairing, so both lists must change together.
        WriteBoolean(LogNum, fname, SectionName, "Logic_0_Checked", FMain.CBLogic1.Checked)
        WriteBoolean(LogNum, fname, SectionName, "Logic_1_Checked", FMain.CBLogic_m1.Checked)
        WriteBoolean(LogNum, fname, SectionName, "Logic_2_Checked", FMain.CBLogic2.Checked)
        WriteBoolean(LogNum, fname, SectionName, "Logic_3_Checked", FMain.CBLogic3.Checked)
        WriteBoolean(LogNum, fname, SectionName, "Logic_New_Checked", FMain.CBLogic0.Checked)
        WriteBoolean(LogNum, fname, SectionName, "Logic_OnlyWhite_Checked", FMain.CB_Only_White.Checked)
        WriteBoolean(LogNum, fname, SectionName, "Logic_IgnoreBlack_Checked", FMain.CB_Ignore_Black.Checked)
        WriteBoolean(LogNum, fname, SectionName, "FZ44_Checked", FMain.CB_FZ44.Checked)
        WriteBoolean(LogNum, fname, SectionName, "FZ223_Checked", FMain.CB_FZ223.Checked)

        SectionName = "Appearance"

        ' Colour keys are offset from the array: index 0 holds status m1, index 1 status 0, and so
        ' on up to index 5 for NB; LoadParams relies on the same mapping.
        WriteColor(LogNum, fname, SectionName, "Status_m1_ForeColor", GridForeColors(0))
        WriteColor(LogNum, fname, SectionName, "Status_0_ForeColor", GridForeColors(1))
        WriteColor(LogNum, fname, SectionName, "Status_1_ForeColor", GridForeColors(2))
        WriteColor(LogNum, fname, SectionName, "Status_2_ForeColor", GridForeColors(3))
        WriteColor(LogNum, fname, SectionName, "Status_3_ForeColor", GridForeColors(4))
        WriteColor(LogNum, fname, SectionName, "Status_NB_ForeColor", GridForeColors(5))

        WriteColor(LogNum, fname, SectionName, "Status_Late_BackColor", GridBackColors(0))
        WriteColor(LogNum, fname, SectionName, "Status_FZ44_BackColor", GridBackColors(1))
        WriteColor(LogNum, fname, SectionName, "Status_FZ223_BackColor", GridBackColors(2))

        On Error GoTo 0
        SaveIniFile(LogNum, fname, False)

    End Function
    Function LoadParams() As Boolean
        Dim LogNum = 2
        Dim fname$ = WorkDir + "TenderMan.cfg"
        Dim SectionName$
        Try
            ' Reads stop at the first exception, so settings after that point keep their previous
            ' values and the function returns False.
            LoadIniFile(LogNum, fname, False)
            SectionName = "Common"
            lastThemeId = ReadInteger(LogNum, fname, SectionName, "lastThemeId", 0)
            MaxCountSendedKonkurses = ReadInteger(LogNum, fname, SectionName, "MaxCountSendedKonkurses", 1000)
            FParams.CBShowNotInterest.Checked = ReadBoolean(LogNum, fname, SectionName, "ShowNotIntresting", True)
            CompLockedStatus = ReadString(LogNum, fname, SectionName, "CompLockedStatus", CompLockedStatus)
            ServerIP = ReadString(LogNum, fname, SectionName, "ServerIP", "127.0.0.1")
            ServerPort = ReadString(LogNum, fname, SectionName, "ServerPort", "2410")

            SectionName = "UserData"
            curUser.Login = ReadString(LogNum, fname, SectionName, "UserLogin", curUser.Login)

            curUser.Fam = ReadString(LogNum, fname, SectionName, "Fam", curUser.Fam)
            curUser.Nam = ReadString(LogNum, fname, SectionName, "Nam", curUser.Nam)
            curUser.Login = ReadString(LogNum, fname, SectionName, "UserName", curUser.Login)
            curUser.ORGName = ReadString(LogNum, fname, SectionName, "UserORGName", curUser.ORGName)
            curUser.Phone = ReadString(LogNum, fname, SectionName, "UserPhone", curUser.Phone)
            curUser.EMail = ReadString(LogNum, fname, SectionName, "UserEMail", curUser.EMail)
            curUser.Post = ReadString(LogNum, fname, SectionName, "UserPost", curUser.Post)
            curUser.Pass = ReadString(LogNum, fname, SectionName, "UserPass", curUser.Pass)
            curUser.SOPD = ReadBoolean(LogNum, fname, SectionName, "SOPD", False)
            curUser.UserID = ReadString(LogNum, fname, SectionName, "UserID", "")

            ' SaveParams writes no MyMail key, so the text box only changes when the file already
            ' holds one; otherwise its current text is kept.
            FSendZapros.TBEmail2.Text = ReadString(LogNum, fname, SectionName, "MyMail", FSendZapros.TBEmail2.Text)

            SectionName = "FilterData"
            FMain.CBLogic1.Checked = ReadBoolean(LogNum, fname, SectionName, "Logic_0_Checked", FMain.CBLogic1.Checked)
            FMain.CBLogic_m1.Checked = ReadBoolean(LogNum, fname, SectionName, "Logic_1_Checked", FMain.CBLogic_m1.Checked)
            FMain.CBLogic2.Checked = ReadBoolean(LogNum, fname, SectionName, "Logic_2_Checked", FMain.CBLogic2.Checked)
            FMain.CBLogic3.Checked = ReadBoolean(LogNum, fname, SectionName, "Logic_3_Checked", FMain.CBLogic3.Checked)
            FMain.CBLogic0.Checked = ReadBoolean(LogNum, fname, SectionName, "Logic_New_Checked", FMain.CBLogic0.Checked)

            FMain.CB_Only_White.Checked = ReadBoolean(LogNum, fname, SectionName, "Logic_OnlyWhite_Checked", False)
            FMain.CB_Ignore_Black.Checked = ReadBoolean(LogNum, fname, SectionName, "Logic_IgnoreBlack_Checked", False)
            FMain.CB_FZ44.Checked = ReadBoolean(LogNum, fname, SectionName, "FZ44_Checked", True)
            FMain.CB_FZ223.Checked = ReadBoolean(LogNum, fname, SectionName, "FZ223_Checked", True)

            SectionName = "Appearance"

            ' These defaults apply only per missing key; a colour present in the file replaces the
            ' default for that status.
            GridForeColors(0) = ReadColor(LogNum, fname, SectionName, "Status_m1_ForeColor", Color.LightGray)
            GridForeColors(1) = ReadColor(LogNum, fname, SectionName, "Status_0_ForeColor", Color.DeepSkyBlue)
            GridForeColors(2) = ReadColor(LogNum, fname, SectionName, "Status_1_ForeColor", Color.Black)
            GridForeColors(3) = ReadColor(LogNum, fname, SectionName, "Status_2_ForeColor", Color.Pink)
            GridForeColors(4) = ReadColor(LogNum, fname, SectionName, "Status_3_ForeColor", Color.Red)
            GridForeColors(5) = ReadColor(LogNum, fname, SectionName, "Status_NB_ForeColor", Color.Yellow)

            GridBackColors(0) = ReadColor(LogNum, fname, SectionName, "Status_Late_BackColor", Color.Gray)
            GridBackColors(1) = ReadColor(LogNum, fname, SectionName, "Status_FZ44_BackColor", Color.LightGreen)
            GridBackColors(2) = ReadColor(LogNum, fname, SectionName, "Status_FZ223_BackColor", Color.LightCyan)
            LoadParams = True
        Catch ex As Exception

        End Try

    End Function

    Function LoadOrgData(ByVal themeid) As Boolean
        LoadOrgData = False
        Dim LogNum = 4
        Dim fname$ = WorkDir + "Orgs.info"
        LoadIniFile(LogNum, fname, False)
        ' The loop skips index 0 of the section list; LoadThemes skips it as well.
        Dim sections$() = ReadSections(LogNum)
        Dim num%

        Dim sec$
        ' The competitor list is rebuilt from scratch with slot 0 left empty, and grows by one per
        ' section, so sections 1 to 3 become Konkurents(1) to Konkurents(3), each holding only the
        ' section name as inn.
        ReDim Konkurses(themeid).Konkurents(0)
        For i = 1 To UBound(sections)
            sec = sections(i)
            num = UBound(Konkurses(themeid).Konkurents) + 1
            ReDim Preserve Konkurses(themeid).Konkurents(num)
            Konkurses(themeid).Konkurents(num).inn = sec


        Next

        LoadOrgData = True
    End Function

    Function SaveOrgData(ByVal themeid As Integer) As Boolean
        SaveOrgData = False
        Dim LogNum = 4
        Dim fname$ = WorkDir + "Orgs.info"

        Dim sec$
        ' When the theme has no competitor list nothing is saved, yet the function still returns
        ' True.
        If Not IsNothing(Konkurses(themeid).Konkurents) Then
            For i = 1 To UBound(Konkurses(themeid).Konkurents)
                sec = Trim(Konkurses(themeid).Konkurents(i).inn)
                On Error Resume Next
                On Error GoTo 0
            Next
            SaveIniFile(LogNum, fname, False)
        End If

        SaveOrgData = True
    End Function

    Function SetKonkurentsData(ByVal themeid As Integer, ByVal Org As OrgRec) As Integer
        SetKonkurentsData = -1
        ' Slot 0 is a placeholder that lookups skip, so a fresh list starts as a single empty
        ' element.
        If IsNothing(Konkurses(themeid).Konkurents) Then ReDim Konkurses(themeid).Konkurents(0)
        Dim num%
        For i = 1 To UBound(Konkurses(themeid).Konkurents)
            ' Matching ignores case and surrounding spaces, so an existing "abc ltd " is replaced
            ' by an incoming "ABC Ltd" and its index returned.
            If Trim(UCase(Konkurses(themeid).Konkurents(i).ShortName)) = Trim(UCase(Org.ShortName)) Then
                SetKonkurentsData = i
                Konkurses(themeid).Konkurents(i) = Org
                Exit Function
            End If
        Next
        ' No match: the array grows by one and the new index is returned, so with entries 1 and 2
        ' present the organisation lands at 3.
        num = UBound(Konkurses(themeid).Konkurents) + 1
        ReDim Preserve Konkurses(themeid).Konkurents(num)
        Konkurses(themeid).Konkurents(num) = Org
        SetKonkurentsData = num
    End Function

    Function GetKonkurentsID(ByVal inn As String) As Integer


    End Function

    Function LoadThemes() As Boolean
        LoadThemes = False
        Dim LogNum = 5
        Dim fname$ = WorkDir + "Themes.cfg"
        ' If the file is missing, Konkurses is left as it was, which may be Nothing or an earlier
        ' list.
        If My.Computer.FileSystem.FileExists(fname) Then
            LoadIniFile(LogNum, fname, False)
            Dim sections$() = ReadSections(LogNum)

            Dim sec$

            ' Section i of the file goes to Konkurses(i - 1). With no sections the bound is -1,
            ' giving an empty array whose Length 0 triggers the default theme below.
            ReDim Konkurses(UBound(sections) - 1)
            For i = 1 To UBound(sections)
                sec = sections(i)
                Konkurses(i - 1).name = sec
                Konkurses(i - 1).enable = True
                Konkurses(i - 1).keys = ReadAtoms(LogNum, fname, sec, "KeyWords")
                Konkurses(i - 1).regions = ReadAtoms(LogNum, fname, sec, "Regions")
                ' getRegionIds runs after regions are read for the same index.
                Konkurses(i - 1).RegIds = getRegionIds(i - 1)
            Next
        End If
        Dim useDefaultTheme As Boolean

        If IsNothing(Konkurses) Then
            ReDim Konkurses(0)
            useDefaultTheme = True
        End If
        If Konkurses.Length = 0 Then useDefaultTheme = True
        ' The fallback is a single enabled theme with one empty keyword slot and one region in
        ' slot 1.
        If useDefaultTheme Then
            ReDim Konkurses(0)
            ReDim Konkurses(0).keys(0)
            ReDim Konkurses(0).regions(1)
            Konkurses(0).name = "По умолчанию"
            Konkurses(0).regions(1).Name = "Moskva"
            Konkurses(0).regions(1).Code = "True"
            Konkurses(0).RegIds = getRegionIds(0)
            Konkurses(0).enable = True
        End If
        ' The menu is rebuilt and the file rewritten after every load, so Themes.cfg always
        ' reflects the array, including a newly made default theme.
        CreateThemeMenu(-1)
        SaveThemes()
        LoadThemes = True


    End Function

    Function SaveThemes() As Boolean
        SaveThemes = False
        Dim LogNum = 5
        Dim fname$ = WorkDir + "Themes.cfg"
        Dim sec$
        On Error Resume Next
        ' The buffer is cleared first, so themes deleted or disabled in memory vanish from the
        ' file instead of surviving as old sections.
        clearIni(LogNum)
        For i = 0 To UBound(Konkurses)

            ' Only enabled themes are written, and each theme name becomes its section name.
            If Konkurses(i).enable = True Then
                sec = Konkurses(i).name
                WriteAtoms(LogNum, fname, sec, "KeyWords", Konkurses(i).keys)
                WriteAtoms(LogNum, fname, sec, "Regions", Konkurses(i).regions)
            End If

        Next
        ' Write errors in the loop are ignored, but a failure of the final save propagates to the
        ' caller.
        On Error GoTo 0
        SaveIniFile(LogNum, fname, False)
        SaveThemes = True
    End Function

    Function SetCurrentTheme(ByVal id As Integer) As Boolean
        Try
            SetCurrentTheme = False
            ' The new id is stored and saved before the menu is touched, so it is kept even if the
            ' menu loop fails.
            lastThemeId = id
            SaveParams()
            Dim i%
            Dim mi As ToolStripMenuItem
            ' The menu item at position i is checked only when i equals the theme id, so menu
            ' order must match Konkurses order. A drop-down item that is not a ToolStripMenuItem
            ' makes DirectCast throw, which goes to TakeError and returns False.
            For i = 0 To FMain.MThemes.DropDownItems.Count - 1
                mi = DirectCast((FMain.MThemes.DropDownItems(i)), ToolStripMenuItem)
                mi.Checked = (i = id)
            Next
            If CurrenThemeID <> id Then
                CurrenThemeID = id
            End If
            SetCurrentTheme = True

        Catch ex As Exception
            TakeError(ex, False)
        End Try

    End Function
    Function SaveAnaliticsArrayInfo(ByRef ar As AnalitRec, ByVal Dir$) As Boolean
        SaveAnaliticsArrayInfo = False
        Dim LogNum = 6
        ' Dir is given without a trailing separator, since the separator is added here.
        Dim fname$ = Dir & "\Analitics.info"
        Dim SectionName$

        On Error Resume Next
        ' Clearing first leaves only the options section in the file, dropping any other sections
        ' the buffer held.
        clearIni(LogNum)
        SectionName = "Analitics_Rec_Options"
        WriteInteger(LogNum, fname, SectionName, "Mode", ar.mode)
        WriteDate(LogNum, fname, SectionName, "FirstDate", ar.FirstDate)
        WriteString(LogNum, fname, SectionName, "OrgName", ar.OrgName)
        WriteString(LogNum, fname, SectionName, "OrgINN", ar.OrgInn)
        WriteString(LogNum, fname, SectionName, "RN", ar.ReestrNum)


        On Error GoTo 0
        ' The result is whatever SaveIniFile reports; earlier write errors are ignored by Resume
        ' Next.
        SaveAnaliticsArrayInfo = SaveIniFile(LogNum, fname, False)
        Exit Function
    End Function
    Function LoadAnaliticsArrayInfo(ByVal Dir$) As AnalitRec
        Dim LogNum = 6
        Dim fname$ = Dir & "\Analitics.info"
        Dim SectionName$
        ' When the file is missing, the returned record keeps its default field values.
        If My.Computer.FileSystem.FileExists(fname) Then

            LoadIniFile(LogNum, fname, False)

            SectionName = "Analitics_Rec_Options"
            ' Absent keys give mode 0, Date.MinValue, and for the three text fields their own key
            ' names as text, for example "OrgINN".
            LoadAnaliticsArrayInfo.mode = ReadInteger(LogNum, fname, SectionName, "Mode", 0)
            LoadAnaliticsArrayInfo.FirstDate = ReadDate(LogNum, fname, SectionName, "FirstDate", Date.MinValue)
            LoadAnaliticsArrayInfo.OrgName = ReadString(LogNum, fname, SectionName, "OrgName", "OrgName")
            LoadAnaliticsArrayInfo.OrgInn = ReadString(LogNum, fname, SectionName, "OrgINN", "OrgINN")
            LoadAnaliticsArrayInfo.ReestrNum = ReadString(LogNum, fname, SectionName, "RN", "RN")
        End If
    End Function




End Module
