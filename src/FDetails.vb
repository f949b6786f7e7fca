' Shows and edits one tender record held in Analitics_Arrays(LID).Konkursi(KID), and every handler
' reads that shared entry afresh rather than keeping a copy. When the form is shown, OnShow fills
' the fields from the record, marks an unseen record as viewed, creates its folder under WorkDir
' and starts Timer1. Each timer tick rebuilds the file grid and re-enables the web links, so files
' added or removed on disk appear without reopening the form. The status buttons call
' SetManualStatus and close the form. Closing waits for GridIsDrawing to clear, copies the edited
' fields back through onclose and saves them with SaveKonkursInfo. The other buttons pass KID and
' LID to child dialogs or hand data to mail, browser, Explorer and Office helpers.
Imports TenderManClient.MPublicVars
Imports TenderManClient.MDrawInGrid
Imports TenderManClient.MParams
Imports TenderManClient.MAnalitics
Imports TenderManClient.MOfficeFunction
Imports TenderManClient.MGetInfoFromFile
Imports TenderManClient.MNetFunction
Imports TenderManClient.MOtherFunct
Imports TenderManClient.MThread

Public Class FDetails
#Region "Подстановочные переменные"
    ''' <summary>
    ''' KID and LID together pick the record: every handler reaches it as
    ''' Analitics_Arrays(LID).Konkursi(KID), so both must be set before the form is shown.
    ''' </summary>
    Public KID As Integer
    Public LID As Integer
    Public Downloaded As Boolean = False
    ''' <summary>
    ''' Last folder picked in MCopyFilesTo_Click, offered again as the starting folder the next
    ''' time.
    ''' </summary>
    Public inPath As String = ""
    ''' <summary>
    ''' Grid row chosen by the last cell click, or -1 for none; OnShow resets it, FillFilesGrid
    ''' restores the selection from it, and MDeleteFile_Click reads it.
    ''' </summary>
    Public sel As Integer
    ''' <summary>
    ''' Reset to False every time the form is shown.
    ''' </summary>
    Public accept As Boolean = False
#End Region
#Region "Lock-переменные"
    ''' <summary>
    ''' Text that the LL_Konkurs_NOT link shows; OnShow fills it only when the result is marked as
    ''' missed or cancelled.
    ''' </summary>
    Private Canc_reason As String
    ''' <summary>
    ''' Tracks whether the form is expanded; Shown always starts it compact and B_ShowMore toggles
    ''' it.
    ''' </summary>
    Private BigFormSize As Boolean
#End Region
#Region "Загрузка формы и обработка событий"
    ''' <summary>
    ''' Yields the thread until GridIsDrawing clears. onclose must run before SaveKonkursInfo so
    ''' that the saved record contains the edits still held in the text boxes.
    ''' </summary>
    Private Sub FDetails_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        While GridIsDrawing
            Threading.Thread.Sleep(0)
        End While
        onclose()
        SaveKonkursInfo(Analitics_Arrays(LID).Konkursi(KID))
    End Sub
    ''' <summary>
    ''' Runs OnShow first and only then sets Enabled on each top-level control. With
    ''' CompLockedStatus of 1 or less the whole form is disabled and can only be closed.
    ''' </summary>
    Private Sub Form3_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        accept = False
        BigFormSize = False
        SetFormSize(BigFormSize)
        OnShow()
        For Each obj In Controls
            obj.enabled = CompLockedStatus > 1
        Next
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LL_Procedure_Url.LinkClicked
        Dim URL As String = getHyperLink(LID, KID)
        RunBrowser(URL, AppWinStyle.NormalFocus)
    End Sub
    Private Sub TBNaim_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBNaim.KeyPress, TBMaxPrice.KeyPress, TBMestoPostavki.KeyPress, TBZakazchik.KeyPress, TBSposobRazm.KeyPress, TBObespVipoln.KeyPress, TBObespZayavki.KeyPress
    End Sub
    ''' <summary>
    ''' Status codes sent by the buttons are 2 here, -1 for "no interest" and 3 for "participating";
    ''' they match the captions OnShow maps. Closing afterwards goes through FormClosing, so edits
    ''' are saved too.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BSetIzbrano.Click
        SetManualStatus(KID, LID, 2)
        Me.Close()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BSetNoInterest.Click
        SetManualStatus(KID, LID, -1)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs repeatedly while the form is open, so the grid and the link states follow the record
    ''' and the disk as they change. Both links need a non-blank NID.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        FillFilesGrid()
        LL_Procedure_Url.Enabled = (Trim(Analitics_Arrays(LID).Konkursi(KID).NID) <> "")
        ' An unset date equals Nothing (the default Date), so DateEndPodachiZayavok is used in its
        ' place. The protocol link is enabled only once that date is in the past.
        Dim curDate As Date = Analitics_Arrays(LID).Konkursi(KID).DateX
        If curDate = Nothing Then
            curDate = Analitics_Arrays(LID).Konkursi(KID).DateEndPodachiZayavok
        End If
        llProtocol_Url.Enabled = (Trim(Analitics_Arrays(LID).Konkursi(KID).NID) <> "") And curDate < Now
        ' For ZakazType 1 the procedure link depends only on urloos being non-empty, and this
        ' overrides the NID check above.
        If Analitics_Arrays(LID).Konkursi(KID).ZakazType = 1 Then
            LL_Procedure_Url.Enabled = Analitics_Arrays(LID).Konkursi(KID).urloos <> ""
        End If
    End Sub
    ''' <summary>
    ''' Shows how far the entered result lies below the maximum price, as a whole percent. Val reads
    ''' the leading number, so text after it is ignored. Example: max 1000, result 850 gives
    ''' (1000-850)/1000*100 = 15, shown as "15". A result of 0 or one above the maximum turns the
    ''' box pink and shows "--". Any exception leaves the previous values as they are.
    ''' </summary>
    Private Sub TBResult_TextChanged(sender As Object, e As EventArgs) Handles TBResult.TextChanged

        Dim res As Single = 0
        Dim max_ As Single = 0
        Dim downText As String = "--"
        Try
            res = Val(Trim(TBResult.Text))
            max_ = Val(Trim(TBMaxPrice.Text))
            TBResult.BackColor = Color.LightBlue
            If res > max_ Or res = 0 Then
                TBResult.BackColor = Color.LightPink
            Else
                ' CInt rounds to the nearest whole number, with halves going to the even
                ' neighbour: 12.5% becomes 12.
                downText = CInt((max_ - res) / max_ * 100)
            End If
            TBDown.Text = downText
        Catch ex As Exception

        End Try

    End Sub
    Private Sub MOpenFolder_Click(sender As Object, e As EventArgs) Handles MOpenFolder.Click
        Dim konkursDir As String = WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum + "\"
        Shell("explorer.exe " & konkursDir, 1)
    End Sub
    ''' <summary>
    ''' On OK the chosen folder is remembered in inPath before CopyKonkursInfo copies the record's
    ''' files there. Cancel does nothing.
    ''' </summary>
    Private Sub MCopyFilesTo_Click(sender As Object, e As EventArgs) Handles MCopyFilesTo.Click
        FolderBrowserDialog1.SelectedPath = inPath
        Dim res As DialogResult = FolderBrowserDialog1.ShowDialog()
        If res = DialogResult.OK Then
            inPath = FolderBrowserDialog1.SelectedPath
            CopyKonkursInfo(inPath, KID, LID)
        Else
            Exit Sub
        End If
    End Sub
    Private Sub MStartMasterKotirovka_Click(sender As Object, e As EventArgs) Handles MStartMasterKotirovka.Click
        StartWORD(Analitics_Arrays(LID).Konkursi(KID))
    End Sub
    Private Sub MStartFastTer_Click(sender As Object, e As EventArgs) Handles MStartFastTer.Click
        StartExcel()
    End Sub
    Private Sub MUpdateFilesFromInet_Click(sender As Object, e As EventArgs) Handles MDownLoadFilesFromInet.Click
        Thread_downLoadDocFromKonkurs(KID, LID)
    End Sub
    ''' <summary>
    ''' Replacing the key with Chr(0) swallows typing, so the percent boxes change only through the
    ''' TextChanged handlers.
    ''' </summary>
    Private Sub TBDown_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBDown.KeyPress
        e.KeyChar = Chr(0)
    End Sub
    Private Sub TBOurDown_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBOurDown.KeyPress
        e.KeyChar = Chr(0)
    End Sub
    ''' <summary>
    ''' Same calculation as TBResult_TextChanged, applied to our price. Example: max 2000, our price
    ''' 1900 gives CInt(5) = 5 in TBOurDown.
    ''' </summary>
    Private Sub TBOurPrice_TextChanged(sender As Object, e As EventArgs) Handles TBOurPrice.TextChanged
        Dim res As Single = 0
        Dim max_ As Single = 0
        Dim downText As String = "--"
        Try
            res = Val(Trim(TBOurPrice.Text))
            max_ = Val(Trim(TBMaxPrice.Text))
            TBOurPrice.BackColor = Color.LightBlue
            If res > max_ Or res = 0 Then
                TBOurPrice.BackColor = Color.LightPink
            Else
                downText = CInt((max_ - res) / max_ * 100)
            End If
            TBOurDown.Text = downText
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The body contains only a greeting built from the contact's first and middle names; the user
    ''' writes the rest in the default mail client.
    ''' </summary>
    Private Sub BsendMessage_Click(sender As Object, e As EventArgs) Handles BsendMessage.Click
        Dim subj As String = "Запрос к торговой процедуре Р/Н " & Analitics_Arrays(LID).Konkursi(KID).ReestrNum
        Dim text As String = "Уважаемый(ая) " + Analitics_Arrays(LID).Konkursi(KID).Contact.FirstName + " " + Analitics_Arrays(LID).Konkursi(KID).Contact.MiddleName + ", "
        SendMailByDefClient(TBContactMAIL.Text, subj, text, "")
    End Sub
    ''' <summary>
    ''' Each selected file is copied into the record's folder, replacing a file with the same name,
    ''' and a file that fails to copy is skipped silently. Copied files show in the grid on the next
    ''' timer tick.
    ''' </summary>
    Private Sub MAddFiles_Click(sender As Object, e As EventArgs) Handles MAddFiles.Click
        With OpenFileDialog1
            LoadParams()
            .FileName = ""
            .Filter = "Все файлы|*.*"
            .Multiselect = True
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim fname As String
                For Each FILE In .FileNames
                    fname = My.Computer.FileSystem.GetName(FILE)
                    Try
                        My.Computer.FileSystem.CopyFile(FILE, WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & "\" & fname, True)
                    Catch ex As Exception

                    End Try
                Next
            Else
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Relies on sel from the last cell click. With no selection (-1) the row lookup throws and
    ''' nothing happens. The file is removed permanently. The grid is cleared only when a file was
    ''' actually deleted, and the next tick rebuilds it from the record and the folder.
    ''' </summary>
    Private Sub MDeleteFile_Click(sender As Object, e As EventArgs) Handles MDeleteFile.Click
        Dim FileName As String
        Dim FullFileName As String
        Try
            FileName = DataGridView1.Rows(sel).Cells(2).Value
            FullFileName = WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & "\" & FileName
            If My.Computer.FileSystem.FileExists(FullFileName) Then
                My.Computer.FileSystem.DeleteFile(FullFileName)
                DataGridView1.Rows.Clear()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' After the modal FOrgs dialog returns, a non-zero AdditionalFilterType hides this form
    ''' instead of closing it, so FormClosing does not run.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles BUchastniki.Click
        FOrgs.kid = KID
        FOrgs.lid = LID
        FOrgs.ShowDialog()
        If AdditionalFilterType <> 0 Then
            Me.Hide()
        End If
    End Sub
    Private Sub BShowMaps_Click(sender As Object, e As EventArgs) Handles BShowMaps.Click
        ShowPlaceByYandexMaps(TBMestoPostavki.Text)
    End Sub
    ''' <summary>
    ''' A URL is built from NID only for ZakazType 2; for any other type an empty string is passed
    ''' to RunBrowser.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llProtocol_Url.LinkClicked
        Dim URL As String
        If Analitics_Arrays(LID).Konkursi(KID).ZakazType = 2 Then
            URL = "http://zakupki.gov.ru/223/purchase/public/purchase/info/protocols.html?noticeId=" & Analitics_Arrays(LID).Konkursi(KID).NID
        Else
            URL = ""
        End If
        RunBrowser(URL, AppWinStyle.NormalFocus)

    End Sub
    Private Sub Button3_Click_1(sender As Object, e As EventArgs)
        Dim URL As String = Analitics_Arrays(LID).Konkursi(KID).ETP.URL
        RunBrowser(URL, AppWinStyle.NormalFocus)
    End Sub
    Private Sub Button3_Click_2(sender As Object, e As EventArgs) Handles BSetUchastie.Click
        SetManualStatus(KID, LID, 3)
        Me.Close()
    End Sub
    ''' <summary>
    ''' The attachments array is read from index 1. Only files whose upper-cased name contains
    ''' "КОТИРОВ" are listed on FSendZapros, each as a full path inside the record's folder. The
    ''' message itself goes out through the default mail client.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles BSendKotirovka.Click
        FSendZapros.TBSubject.Text = "Котировочная заявка к запросу Р/Н " & Analitics_Arrays(LID).Konkursi(KID).ReestrNum
        FSendZapros.LBFiles.Items.Clear()
        Dim tmpPath As String
        If Not IsNothing(Analitics_Arrays(LID).Konkursi(KID).attachments) Then
            For i = 1 To UBound(Analitics_Arrays(LID).Konkursi(KID).attachments)
                tmpPath = WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & "\" & Analitics_Arrays(LID).Konkursi(KID).attachments(i).FName
                If InStr(UCase(Analitics_Arrays(LID).Konkursi(KID).attachments(i).FName), "КОТИРОВ") > 0 Then
                    FSendZapros.LBFiles.Items.Add(tmpPath)
                End If

            Next
        End If
        Dim Subj As String = "Котировочная заявка к запросу Р/Н " & Analitics_Arrays(LID).Konkursi(KID).ReestrNum
        Dim Text As String = "Уважаемый(ая) " + Analitics_Arrays(LID).Konkursi(KID).Contact.FirstName + " " + Analitics_Arrays(LID).Konkursi(KID).Contact.MiddleName + ", " +
        " направляем Вам на рассмотрение котровочную заявку по конкурсу с Р/Н " & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & ", удостоверенную с помощью ЭЦП" + "'"
        SendMailByDefClient(TBContactMAIL.Text, Subj, Text, "")
    End Sub
    Private Sub BSave_Click(sender As Object, e As EventArgs)
        If Trim(TBNaim.Text) = "" Or Trim(TBZakazchik.Text) = "" Or Trim(TBSposobRazm.Text) = "" Or Trim(TBMestoPostavki.Text) = "" Then
            MsgBox("Не все данные заполнены!!", MsgBoxStyle.Exclamation, "TenderManClient")
        Else
            accept = True
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Fills every field from the record and prepares the timer and the folder that the grid relies
    ''' on. It is called from Shown, and the Shown handler then overrides Enabled on top-level
    ''' controls.
    ''' </summary>
    Public Sub OnShow()
        sel = -1
        Dim tmpKon As KonkursRec = Analitics_Arrays(LID).Konkursi(KID)
        Dim tmpResult As ResultRec = GetResult(Analitics_Arrays(LID), Analitics_Arrays(LID).Konkursi(KID))
        ' A record never opened before (status 0) becomes "viewed" (1). The local tmpKon is also
        ' updated, so the caption below and the save at the end both see status 1.
        If tmpKon.ManualStatus = 0 Then
            SetManualStatus(KID, LID, 1)
            tmpKon.ManualStatus = 1
        End If
        LLProtFile.Visible = (curUser.Login = "demo_admin")
        LLNotyfiFile.Visible = (curUser.Login = "demo_admin")
        LLProtFile.Enabled = (tmpResult.TmpProtFileFullName <> "")
        LLNotyfiFile.Enabled = (tmpKon.TmpNotifyFileFullName <> "")
        Dim RezimText As String = ""
        ' Only statuses -1, 1, 2 and 3 have captions; any other value leaves the status in the
        ' title empty.
        Select Case tmpKon.ManualStatus
            Case -1
                RezimText = "Не интересно"
            Case 1
                RezimText = "Просмотрено"
            Case 2
                RezimText = "Избранное"
            Case 3
                RezimText = "Участвуем"
        End Select
        Me.Text = "Сведения о заказе [Статус: " & RezimText & "]"
        ' Both links start disabled and the grid starts empty. The first timer tick sets the links
        ' and fills the grid.
        LL_Procedure_Url.Enabled = False
        llProtocol_Url.Enabled = False
        DataGridView1.Rows.Clear()
        Timer1.Enabled = True
        ' Lots are read from index 1, so UBound is the lot count. For example, an array with
        ' UBound 3 enables the button as "Показать лоты (3)".
        If IsNothing(tmpKon.Lots) Then
            BShowLotsForm.Enabled = False
            BShowLotsForm.Text = "Показать лоты"
        Else
            BShowLotsForm.Enabled = (UBound(tmpKon.Lots, 1) > 0)
            BShowLotsForm.Text = "Показать лоты (" & CStr(UBound(tmpKon.Lots, 1)) & ")"
        End If

        TBNaim.Text = Trim(tmpKon.purchaseObjectInfo)
        TBSposobRazm.Text = "|" & tmpKon.PlacingWay.Code & "| " & tmpKon.PlacingWay.Name & " Р/Н: " & tmpKon.ReestrNum
        ' The quotation button is enabled only when the method text contains both "КОТИРОВ" and
        ' "ЗАПРОС", after upper-casing; the text also includes the code and the registry number.
        BSendKotirovka.Enabled = (InStr(UCase(TBSposobRazm.Text), "КОТИРОВ") > 0) And (InStr(UCase(TBSposobRazm.Text), "ЗАПРОС") > 0)
        TBMestoPostavki.Text = tmpKon.customerRequirement.deliveryPlace
        ' When the requirement has no delivery place, the addresses of lots 1..UBound are joined
        ' with no separator.
        If TBMestoPostavki.Text = "" Then
            If Not IsNothing(tmpKon.Lots) Then
                If UBound(tmpKon.Lots, 1) > 0 Then
                    For i = 1 To UBound(tmpKon.Lots, 1)
                        TBMestoPostavki.Text = TBMestoPostavki.Text & tmpKon.Lots(i).deliveryPlace.address
                    Next
                End If
            End If
        End If
        BShowMaps.Enabled = (TBMestoPostavki.Text <> "")
        TBZakazchik.Text = tmpKon.customer.ShortName
        BShowZakazchik.Enabled = (TBZakazchik.Text <> "")
        TBMaxPrice.Text = NumbWithRazryad(tmpKon.maxPrice, 2, ".")
        TBObespZayavki.Text = NumbWithRazryad(tmpKon.customerRequirement.applicationGuarantee.amount, 2, ".")
        TBObespVipoln.Text = NumbWithRazryad(tmpKon.customerRequirement.contractGuarantee.amount, 2, ".")
        Dim ss As String = tmpKon.customerRequirement.customerFullName & tmpKon.customerRequirement.deliveryTerm & tmpKon.customerRequirement.deliveryPlace
        BRecvirenments.Enabled = (ss <> "")
        TBContactFAM.Text = tmpKon.Contact.SecondName
        TBContactNAM.Text = tmpKon.Contact.FirstName
        TBContactOTC.Text = tmpKon.Contact.MiddleName
        TBContactPHONE.Text = tmpKon.Contact.Phone
        TBContactMAIL.Text = tmpKon.Contact.Email
        BsendMessage.Enabled = isgoodEmail(TBContactMAIL.Text)
        TBResult.Text = NumbWithRazryad(CSng_(tmpKon.Result), 2, ".")
        TBOurPrice.Text = tmpKon.OUR_PRICE
        tmpKon.UserWasSawTheResult = tmpKon.UserWasSawTheResult Or (tmpResult.GUIDE <> "")
        BUchastniki.Enabled = False
        BUchastniki.Text = "Участники"
        ' Applications, like lots, start at index 1, so the count shown is UBound.
        If Not IsNothing(tmpResult.Zayavki) Then
            If UBound(tmpResult.Zayavki, 1) > 0 Then
                BUchastniki.Enabled = True
                BUchastniki.Text = "Участники (" & UBound(tmpResult.Zayavki, 1) & ")"
            End If
        End If
        LL_Konkurs_NOT.Visible = False
        ' Cancellation is checked after "did not take place", so when both flags are set the
        ' cancelled text and its reason win.
        If tmpResult.missedContest Then
            LL_Konkurs_NOT.Text = "КОНКУРС НЕ СОСТОЯЛСЯ"
            LL_Konkurs_NOT.Visible = True
            Canc_reason = tmpResult.missedReason
            If tmpResult.missedReason <> "" Then
                Canc_reason = "Причина:" & Chr(13) & tmpResult.missedReason
            Else
                Canc_reason = "Причина не установлена"
            End If
        End If
        If tmpResult.Canceled Then
            LL_Konkurs_NOT.Text = "КОНКУРС ОТМЕНЕН"
            LL_Konkurs_NOT.Visible = True
            If tmpResult.сancellationReason <> "" Then
                Canc_reason = "Причина:" & Chr(13) & tmpResult.сancellationReason
            Else
                Canc_reason = "Причина не установлена"
            End If
        End If

        TB_ETP.Text = tmpKon.ETP.name
        LL_ETP_Link.Visible = (tmpKon.ETP.URL <> "")
        ' For ZakazType 2 with no NID yet, a background lookup by registry number is started; the
        ' timer enables the links once NID arrives.
        If tmpKon.ZakazType = 2 Then
            If tmpKon.NID = "" Then
                Thread_Get_NID(KID, LID, tmpKon.ReestrNum)
            End If
        End If
        TBComment.Text = tmpKon.Comment
        Label13.Text = ""
        If Trim(tmpKon.Comment) <> "" Then Label13.Text = ("Автор: " & tmpKon.Comment_autor)
        setColorCaptionLeftTime()
        ' The folder must exist before FillFilesGrid lists it on each tick. SaveKonkursInfo then
        ' stores the status and the result flag set above.
        Dim konkursDir As String = WorkDir & tmpKon.ReestrNum + "\"
        If Not My.Computer.FileSystem.DirectoryExists(konkursDir) Then
            My.Computer.FileSystem.CreateDirectory(konkursDir)
        End If
        SaveKonkursInfo(tmpKon)
        Dim FullFileName As String
        Dim arhivFileName As String
        ' Only for this login: the notice file and each protocol with a positive index in
        ' ResultIndexes are copied into the folder once, and a failed copy is ignored.
        If curUser.Login = "demo_admin" Then
            FullFileName = tmpKon.TmpNotifyFileFullName
            arhivFileName = konkursDir & My.Computer.FileSystem.GetName(FullFileName)
            If Not My.Computer.FileSystem.FileExists(arhivFileName) Then
                Try
                    My.Computer.FileSystem.CopyFile(FullFileName, arhivFileName, True)
                Catch ex As Exception

                End Try
            End If
            For i = 0 To UBound(tmpKon.ResultIndexes)
                If tmpKon.ResultIndexes(i) > 0 Then
                    FullFileName = Analitics_Arrays(LID).Protocols(tmpKon.ResultIndexes(i)).TmpProtFileFullName
                    arhivFileName = konkursDir & My.Computer.FileSystem.GetName(FullFileName)
                    If Not My.Computer.FileSystem.FileExists(arhivFileName) Then
                        Try
                            My.Computer.FileSystem.CopyFile(FullFileName, arhivFileName, True)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Passes each date with its own label and picker to getColorAndTextIndicatorsToDate. The flag
    ''' is True for publication, last change and start of applications, and False for end of
    ''' applications and DateX.
    ''' </summary>
    Public Sub setColorCaptionLeftTime()
        getColorAndTextIndicatorsToDate(CDate_(Analitics_Arrays(LID).Konkursi(KID).DatePublication), LDate_Publish_Dist, True, DTP_Date_Publication)
        getColorAndTextIndicatorsToDate(CDate_(Analitics_Arrays(LID).Konkursi(KID).DateLastChange), LLast_Cange_Dist, True, DTP_Date_LastChange)
        getColorAndTextIndicatorsToDate(CDate_(Analitics_Arrays(LID).Konkursi(KID).DateStartPodachiZayavok), LStart_Getting_Dist, True, DTPStartDate)
        getColorAndTextIndicatorsToDate(CDate_(Analitics_Arrays(LID).Konkursi(KID).DateEndPodachiZayavok), LEnd_Getting_Dist, False, DTPEndDate)

        getColorAndTextIndicatorsToDate(CDate_(Analitics_Arrays(LID).Konkursi(KID).DateX), LTorgi_Dist, False, DTPTorgiDate)

    End Sub
    ''' <summary>
    ''' Stops the timer first so no tick runs while the form closes. It then writes the editable
    ''' text boxes back into the shared record; FormClosing saves it right after.
    ''' </summary>
    Public Sub onclose()
        Timer1.Enabled = False
        Analitics_Arrays(LID).Konkursi(KID).Contact.FirstName = TBContactNAM.Text
        Analitics_Arrays(LID).Konkursi(KID).Contact.SecondName = TBContactFAM.Text
        Analitics_Arrays(LID).Konkursi(KID).Contact.MiddleName = TBContactOTC.Text
        Analitics_Arrays(LID).Konkursi(KID).Contact.Phone = TBContactPHONE.Text
        Analitics_Arrays(LID).Konkursi(KID).Contact.Email = TBContactMAIL.Text
        Analitics_Arrays(LID).Konkursi(KID).Result = TBResult.Text
        Analitics_Arrays(LID).Konkursi(KID).OUR_PRICE = TBOurPrice.Text
        Analitics_Arrays(LID).Konkursi(KID).Comment = TBComment.Text
    End Sub
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        sel = e.RowIndex

    End Sub
    ''' <summary>
    ''' Header clicks give row -1 and are ignored. Passing the quoted path to Explorer opens the
    ''' file with its associated program, and a file missing from the folder gets a warning instead.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim rowindex As Integer = e.RowIndex
        If rowindex < 0 Then
            Return
        End If
        Dim fname As String = DataGridView1.Rows(rowindex).Cells(2).Value
        Dim konkursDir As String = WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum + "\"
        If Not My.Computer.FileSystem.DirectoryExists(konkursDir) Then
            My.Computer.FileSystem.CreateDirectory(konkursDir)
        End If
        Try
            If My.Computer.FileSystem.FileExists(konkursDir & fname) Then
                Shell("explorer.exe """ & konkursDir & fname & """", 1)
            Else
                MsgBox("Файл отсутствует!!", MsgBoxStyle.Exclamation, "TenderManClient")
            End If

        Catch ex As Exception
            MsgBox("Не удалось открыть выбранный файл!!", MsgBoxStyle.Critical, "TenderManClient")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from three sources, each row holding id, source type and name in cells 0
    ''' to 2: record attachments (type 1), result attachments (type 2) and other files found in the
    ''' folder (type 3, id 0). Add_DGW_Files matches existing rows, so repeated ticks update colours
    ''' instead of adding duplicates. It returns True once the two attachment lists are done, even
    ''' if the folder scan later fails.
    ''' </summary>
    Function FillFilesGrid() As Boolean
        Dim res As Boolean
        Dim LocalName As String = ""
        Try
            res = False
            ' птички по файлам из ЭТП
            If Not IsNothing(Analitics_Arrays(LID).Konkursi(KID).attachments) Then
                Dim i As Integer
                For i = 1 To UBound(Analitics_Arrays(LID).Konkursi(KID).attachments)
                    Dim FileIsLoaded As Boolean = False
                    FileIsLoaded = My.Computer.FileSystem.FileExists(WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & "\" & Analitics_Arrays(LID).Konkursi(KID).attachments(i).FName)
                    Add_DGW_Files(i, Analitics_Arrays(LID).Konkursi(KID).attachments(i).FName, 1, FileIsLoaded)
                Next
            End If
            ' птички по файлам из результатов
            Dim tmpResult As ResultRec = GetResult(Analitics_Arrays(LID), Analitics_Arrays(LID).Konkursi(KID))
            If Not IsNothing(tmpResult.attachments) Then
                Dim i As Integer
                For i = 1 To UBound(tmpResult.attachments)
                    Dim FileIsLoaded As Boolean = False
                    FileIsLoaded = My.Computer.FileSystem.FileExists(WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & "\" & tmpResult.attachments(i).FName)
                    Add_DGW_Files(i, tmpResult.attachments(i).FName, 2, FileIsLoaded)
                Next
            End If
            ' sel outlives Rows.Clear in MDeleteFile_Click, so it is checked against the current
            ' row count before use.
            If sel > -1 And sel <= DataGridView1.Rows.Count - 1 Then
                DataGridView1.Rows(sel).Selected = True
            End If
            res = True
            '*****************Локальные файлы************************
            Dim strs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            strs = My.Computer.FileSystem.GetFiles(WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & "\", FileIO.SearchOption.SearchTopLevelOnly,
            "*.*")
            Dim fi, fn As String
            ' A folder file is added only when no row of any type has its name and its path
            ' contains none of ".info", ".xml" (case-sensitive) or "~$". For example, "Смета.xlsx"
            ' is added in blue, while "~$Смета.xlsx" is skipped.
            For Each fi In strs
                Dim alreadyInGrid As Boolean = False
                fn = My.Computer.FileSystem.GetName(fi)
                For j = 0 To DataGridView1.RowCount - 1
                    If DataGridView1.Rows(j).Cells(2).Value = fn Then
                        alreadyInGrid = True
                        Exit For
                    End If
                Next
                If Not alreadyInGrid Then
                    If InStr(fi, ".info", CompareMethod.Binary) <= 0 And InStr(fi, ".xml", CompareMethod.Binary) <= 0 And InStr(fi, "~$") <= 0 Then
                        Add_DGW_Files(0, fn, 3, False, True)
                    End If
                End If
            Next
            '*****************удаляем со стороны несуществующие**********

            For j = 0 To DataGridView1.RowCount - 1
                If DataGridView1.Rows(j).Cells(1).Value = 3 Then
                    If Not My.Computer.FileSystem.FileExists(WorkDir + Analitics_Arrays(LID).Konkursi(KID).ReestrNum + "\" + DataGridView1.Rows(j).Cells(2).Value) Then
                        DataGridView1.Rows.RemoveAt(j)
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception

        End Try
        Return res
    End Function
    ''' <summary>
    ''' Looks for a row with the same name, type and id; if several match, the last one is used, and
    ''' if none match a new row is added. The colour is black when the file exists locally and grey
    ''' when it does not, and blue for folder-only files, which overrides both.
    ''' </summary>
    Public Sub Add_DGW_Files(id As Integer, fname As String, FilePlaceType As Integer, IsLoadadToLocalPlace As Boolean, Optional IsLocalFile As Boolean = False)
        Dim iRow As Integer = -1
        For i = 0 To DataGridView1.RowCount - 1
            If ((DataGridView1.Rows(i).Cells(2).Value = fname And
                                    DataGridView1.Rows(i).Cells(1).Value = CStr(FilePlaceType) And
                                    DataGridView1.Rows(i).Cells(0).Value = CStr(id))) Then
                iRow = i
            End If
        Next
        If iRow = -1 Then
            iRow = DataGridView1.Rows.Add()
            DataGridView1.Rows(iRow).Cells(2).Value = fname
            DataGridView1.Rows(iRow).Cells(1).Value = CStr(FilePlaceType)
            DataGridView1.Rows(iRow).Cells(0).Value = CStr(id)
        End If
        If IsLoadadToLocalPlace Then
            DataGridView1.Rows(iRow).DefaultCellStyle.ForeColor = Color.Black
        Else
            DataGridView1.Rows(iRow).DefaultCellStyle.ForeColor = Color.Gray
        End If
        If IsLocalFile Then
            DataGridView1.Rows(iRow).DefaultCellStyle.ForeColor = Color.Blue
        End If
        ' Copying the colour to SelectionForeColor keeps the downloaded, missing or local cue
        ' visible on the selected row.
        DataGridView1.Rows(iRow).DefaultCellStyle.SelectionForeColor = DataGridView1.Rows(iRow).DefaultCellStyle.ForeColor
    End Sub
    Private Sub LLProtFile_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LLProtFile.LinkClicked
        Dim tmpResult As ResultRec = GetResult(Analitics_Arrays(LID), Analitics_Arrays(LID).Konkursi(KID))
        Dim fn As String = tmpResult.TmpProtFileFullName
        Shell("explorer.exe """ & fn & """", 1)
    End Sub
    Private Sub LLNotyfiFile_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LLNotyfiFile.LinkClicked
        Dim fn As String = Analitics_Arrays(LID).Konkursi(KID).TmpNotifyFileFullName
        Shell("explorer.exe """ & fn & """", 1)
    End Sub
    Private Sub BShowLotsForm_Click(sender As Object, e As EventArgs) Handles BShowLotsForm.Click
        FLotView.KID = KID
        FLotView.LID = LID
        FLotView.ShowDialog()
    End Sub
    Private Sub LL_Konkurs_NOT_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LL_Konkurs_NOT.LinkClicked
        MsgBox_(Canc_reason, MsgBoxStyle.Information, "TenderManClient")
    End Sub
    ''' <summary>
    ''' Passes the customer record through TMP_ORG_INFO before the modal dialog. As with
    ''' BUchastniki, a non-zero AdditionalFilterType afterwards hides this form.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles BShowZakazchik.Click
        TMP_ORG_INFO = Analitics_Arrays(LID).Konkursi(KID).customer
        FOrgInfo.ShowDialog()
        If AdditionalFilterType <> 0 Then
            Me.Hide()
        End If
    End Sub
    Private Sub Button3_Click_3(sender As Object, e As EventArgs) Handles BRecvirenments.Click
        Frecvirenments.KID = KID
        Frecvirenments.lid = LID
        Frecvirenments.ShowDialog()

    End Sub
    Private Sub TBContactMAIL_TextChanged(sender As Object, e As EventArgs) Handles TBContactMAIL.TextChanged
        BsendMessage.Enabled = isgoodEmail(TBContactMAIL.Text)
    End Sub
    Private Sub BDocView_Detail_Click(sender As Object, e As EventArgs) Handles BDocView_Detail.Click
        FDocViewDetail.kid = KID
        FDocViewDetail.lid = LID
        FDocViewDetail.ShowDialog()
    End Sub
    ''' <summary>
    ''' Double quotes are removed from the built URL before it is wrapped in quotes, so the argument
    ''' passed to Explorer stays a single quoted value.
    ''' </summary>
    Private Sub LL_ETP_Link_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LL_ETP_Link.LinkClicked
        Dim URL As String = createFindStringForETP(Analitics_Arrays(LID).Konkursi(KID))
        Shell("explorer.exe """ & Replace(URL, """", "") & """", 1)
    End Sub
    Private Sub Button1_Click_2(sender As Object, e As EventArgs) Handles B_ShowMore.Click
        BigFormSize = Not BigFormSize
        SetFormSize(BigFormSize)
    End Sub
    ''' <summary>
    ''' Heights are 645 (expanded) and 545 (compact), scaled as the form was for its font (designed
    ''' for 6 x 13). The Больше/Меньше button label follows the state.
    ''' </summary>
    Public Sub SetFormSize(big As Boolean)
        If BigFormSize Then
            Me.Height = 645 * CurrentAutoScaleDimensions.Height / 13
            B_ShowMore.Text = "Меньше.."
        Else
            Me.Height = 545 * CurrentAutoScaleDimensions.Height / 13
            B_ShowMore.Text = "Больше.."
        End If
    End Sub
    Private Sub Button1_Click_3(sender As Object, e As EventArgs) Handles Button1.Click
        FMain.Share()
    End Sub
#End Region
End Class
