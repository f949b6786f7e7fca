' Code behind the main window. It fills a grid of Konkursi records whose first cell holds the
' record's index in Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi, and its menu handlers
' act on that record. Most handlers do not redraw the grid themselves. They set the shared flags
' GreedNeedToUpdate or RenewGreedStatus, or call SendRequest, and Timer1_Tick later rebuilds the
' grid through KonkursiToGrid unless StartAction is set. curRow holds the active row, and -1 means
' none; it must be reset whenever the grid is cleared. The timer also shows balloon statistics,
' tracks analytics progress, rebuilds the list menu and pumps RequestBuffer.
Imports System.Threading

Public Partial Class FMain
    ''' <summary>
    ''' Grid index of the row last clicked or selected through SetSelectedRow, with -1 for none.
    ''' Every row command checks it before reading Cells(0), and each handler that clears the grid
    ''' resets it to -1 first, so no handler reads a row index that no longer exists.
    ''' </summary>
    Public curRow As Integer = -1
    Public inn As String = ""
    Public OrgName As String = ""
    ''' <summary>
    ''' Set to False in Shown. While it stays False, a user close only hides the window.
    ''' </summary>
    Public enableClose As Boolean
    ''' <summary>
    ''' Handlers set this to 1 before opening a search dialog or sending a filter request.
    ''' </summary>
    Public DrawMode As Integer = 1
    Private Sub Form2_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Action_HideMainForm runs even when closing is allowed. Only a user's close is blocked, so
        ' a Windows shutdown or logoff still ends the program.
        e.Cancel = Not enableClose And e.CloseReason = CloseReason.UserClosing ' Блокируем закрытие процесса по кнопке ХХХ
        MAction.Action_HideMainForm()
    End Sub
    ''' <summary>
    ''' Puts the form into its no-selection state: closing is blocked, no row is active, and the row
    ''' menu items are disabled by Set_menu_enabled_Item.
    ''' </summary>
    Private Sub Form2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        enableClose = False
        curRow = -1
        AddHandler Application.Idle, AddressOf EnableFormsLeftByDialogs
        Set_menu_enabled_Item()
        ' Started once Shown has returned: action_start hides and shows this window, which inside its
        ' own Shown leaves the main menu unpainted and dead under Mono.
        BeginInvoke(New MethodInvoker(AddressOf MAction.action_start))
    End Sub

    ''' <summary>
    ''' A double click on the header row gives RowIndex -1 and is ignored. Cells(0) holds the
    ''' record's position in the shown Konkursi array, not the grid row number.
    ''' </summary>
    Private Sub DGVKonkursi_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVKonkursi.CellDoubleClick
        Dim kid_rowIndex As Integer = e.RowIndex ' Текущий индекс строки
        If kid_rowIndex < 0 Then Exit Sub
        Dim cid As Integer = DGVKonkursi.Rows(kid_rowIndex).Cells(0).Value ' Номер конкурса в массиве

        Call show_details(cid)
        ' show_details has just set RenewGreedStatus. With an additional filter active, that flag
        ' is cleared and SendRequest(-2) refreshes the grid instead, so the change is not applied
        ' twice.
        If AdditionalFilterType <> 0 Then
            RenewGreedStatus = False ' Т.к. все необходимые изменения в сетке произведены
            SendRequest(-2)
        End If
    End Sub

    ''' <summary>
    ''' Opens the details dialog modally for one record and resets the highlighted fields to their
    ''' base colour first. kid -1 comes from MNewKonkurs. Because ShowDialog blocks,
    ''' GreedUpdateItemIndex and RenewGreedStatus are set only after the dialog closes, and the next
    ''' timer tick redraws that item.
    ''' </summary>
    Sub show_details(ByVal kid As Integer)
        FDetails.TBNaim.BackColor = Color.LightSteelBlue
        FDetails.TBZakazchik.BackColor = Color.LightSteelBlue
        FDetails.TBMestoPostavki.BackColor = Color.LightSteelBlue
        FDetails.TBSposobRazm.BackColor = Color.LightSteelBlue
        FDetails.TBMaxPrice.BackColor = Color.LightSteelBlue
        FDetails.TBObespVipoln.BackColor = Color.LightSteelBlue
        FDetails.TBObespZayavki.BackColor = Color.LightSteelBlue

        FDetails.KID = kid
        FDetails.LID = AnaliticsArrayIndexToShow
        FDetails.ShowDialog()
        GreedUpdateItemIndex = kid ' Это индекс конкурса, который обновим
        RenewGreedStatus = True ' Выставляем необходимость обновления в списке
    End Sub
    Private Sub ВыходToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ВыходToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The status menu items all use Set_Manual_Status_To_All_Selected: this one passes 2,
    ''' НеИнтересное -1, СброситьСтатус 0 and Участвуем 3.
    ''' </summary>
    Private Sub ИзбранноеToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ИзбранноеToolStripMenuItem.Click
        Set_Manual_Status_To_All_Selected(2)
    End Sub

    ''' <summary>
    ''' curRow takes the raw RowIndex, so a header click stores -1 and Set_menu_enabled_Item then
    ''' disables the row commands.
    ''' </summary>
    Private Sub DGVKonkursi_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVKonkursi.CellClick
        curRow = e.RowIndex ' строка
        Set_menu_enabled_Item()
    End Sub
    ''' <summary>
    ''' Status can apply to several selected rows, so M_SetStatus needs only an active row. The
    ''' customer, supplier and analysis items need exactly one selected row.
    ''' </summary>
    Sub Set_menu_enabled_Item()
        M_SetStatus.Enabled = curRow > -1
        M_Customer.Enabled = curRow > -1 And DGVKonkursi.SelectedRows.Count = 1
        M_Suppliers.Enabled = curRow > -1 And DGVKonkursi.SelectedRows.Count = 1
        M_Analize.Enabled = curRow > -1 And DGVKonkursi.SelectedRows.Count = 1
        If curRow > -1 Then
            Dim cID As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
            ' The grid can still hold indexes from an older or larger array. This bound check
            ' keeps GetResult and the customer lookup inside Konkursi.
            If (UBound(Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi) >= cID) Then
                Dim K As ResultRec = GetResult(Analitics_Arrays(AnaliticsArrayIndexToShow), Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(cID))
                ' Suppliers are offered only when the result has an entry above slot 0. For
                ' example, Zayavki dimensioned (0) hides the item and Zayavki dimensioned (2)
                ' shows it.
                M_Suppliers.Visible = UBound(K.Zayavki) > 0
                Dim CustomerTemp As OrgRec = Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(cID).customer
                Set_Customer_Status(CustomerTemp)
            End If
        Else
            M_Suppliers.Visible = False
        End If
        ' The list menu appears only when at least one analytics set beyond the base list is
        ' enabled.
        MList.Visible = AA_EnabledCount() > 0
    End Sub
    ''' <summary>
    ''' Counting starts at 1, so slot 0 (the base list shown when AnaliticsArrayIndexToShow is 0) is
    ''' never counted. For example, sets 0 to 3 with sets 1 and 3 enabled return 2.
    ''' </summary>
    Function AA_EnabledCount() As Integer
        Dim enabledCount = 0
        For i = 1 To UBound(Analitics_Arrays)
            If Analitics_Arrays(i).Options.Enabled = True Then
                enabledCount = enabledCount + 1
            End If
        Next
        Return enabledCount
    End Function
    Private Sub НеИнтересноеToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles НеИнтересноеToolStripMenuItem.Click
        Set_Manual_Status_To_All_Selected(-1)
    End Sub
    Private Sub СброситьСтатусToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СброситьСтатусToolStripMenuItem.Click
        Set_Manual_Status_To_All_Selected(0)
    End Sub
    Private Sub ВыходToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ВыходToolStripMenuItem1.Click
        MAction.action_logout()
    End Sub
    Private Sub ПоказатьОкноToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПоказатьОкноToolStripMenuItem.Click
        MAction.show_main_Window()
    End Sub
    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        MAction.show_main_Window()
    End Sub
    ''' <summary>
    ''' Flabel is a shared prompt dialog. Its label is set before it is shown, and its accept flag
    ''' is read after it closes.
    ''' </summary>
    Private Sub ДобавитьПоРеестровомуНомеруToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ДобавитьПоРеестровомуНомеруToolStripMenuItem.Click
        DrawMode = 1
        Flabel.Label1.Text = "Номер:"
        Flabel.ShowDialog()
        If Flabel.accept Then MOtherFunct.addreestrNum()
    End Sub
    Private Sub ПоискНаZakupkigovruToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПоискНаZakupkigovruToolStripMenuItem.Click
        DrawMode = 1
        FFindProp.ShowDialog()
        If FFindProp.accept = True Then
            'Подготавливаем фоновый поиск по сайту http://zakupki.gov.ru/
            ReDim ss(FFindProp.CLBWord.CheckedItems.Count)
            For cnt = 0 To FFindProp.CLBWord.CheckedItems.Count - 1
                ss(cnt + 1) = createFindString(FFindProp.CLBWord.CheckedItems.Item(cnt), FFindProp.CBREgion.Text, FFindProp.DTPStart.Value, FFindProp.DTPEnd.Value, False)
            Next
            Call Thread_FindKonkurses()
        End If
    End Sub
    Private Sub УчаствуемToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles УчаствуемToolStripMenuItem.Click
        Set_Manual_Status_To_All_Selected(3)
    End Sub
    ''' <summary>
    ''' All five logic checkboxes share this handler. Changes made while StartAction is set are
    ''' ignored. Otherwise it only flags a redraw for the next timer tick and shows PictureBox1
    ''' meanwhile.
    ''' </summary>
    Private Sub CBLogicNew_CheckedChanged(sender As Object, e As EventArgs) Handles CBLogic3.CheckedChanged, CBLogic2.CheckedChanged, CBLogic1.CheckedChanged, CBLogic0.CheckedChanged, CBLogic_m1.CheckedChanged
        If StartAction Then Exit Sub
        DrawMode = 1
        GreedNeedToUpdate = True
        PictureBox1.Visible = True
    End Sub
    Private Sub CBAllTime_CheckedChanged(sender As Object, e As EventArgs) Handles CBAllTime.CheckedChanged
        ' The date pickers follow the checkbox before the StartAction check, so their enabled
        ' state stays correct even during start.
        DTPFilterFrom.Enabled = Not CBAllTime.Checked
        DTPFilterTO.Enabled = Not CBAllTime.Checked
        If StartAction Then Exit Sub
        DrawMode = 1
        SendRequest(-1)
    End Sub
    Private Sub DTPFilterFrom_ValueChanged(sender As Object, e As EventArgs) Handles DTPFilterFrom.ValueChanged, DTPFilterTO.ValueChanged
        If StartAction Then Exit Sub
        DrawMode = 1
        SendRequest(-1)
    End Sub
    Private Sub RBLOgicAND_CheckedChanged_1(sender As Object, e As EventArgs)
        If StartAction Then Exit Sub
        GreedNeedToUpdate = True
        PictureBox1.Visible = True
    End Sub
    '-------------------------------------------------------------------------
    Private Sub MRegPc_Click(sender As Object, e As EventArgs) Handles MRegPc.Click
        ' On success the registration item is hidden, so it is not offered again in this session.
        If RegPC() Then
            msg("", False, "")
            MRegPc.Visible = False
            MsgBox("Регистрация прошла успешно!", MsgBoxStyle.Information, "TenderManClient")
        Else
            MsgBox("Ошибка в процессе регистрации программы!" & vbCr &
                   vbCr &
                   "Возможные причины:" & vbCr &
                   vbCr &
                   " - брандмауэром закрыт доступ по протокулу FTP" & vbCr &
                   " - нет соединения с Интернетом" & vbCr &
                   vbCr &
                   "Пожалуйста, проконсультируйтесь с системным администратором и повторите процесс регистрации позже.", MsgBoxStyle.Information, "TenderManClient")
        End If
    End Sub
    '-------------------------------------------------------------------------
    Private Sub ОПрограммеToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ОПрограммеToolStripMenuItem3.Click
        FAbout.ShowDialog()
    End Sub
    Private Sub TBFindText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBFindText.KeyPress
        ' Chr(13) is Enter, so pressing Enter in the search box sends the filtered request.
        If e.KeyChar = Chr(13) Then
            DrawMode = 1
            SendRequest(-1)
        End If
    End Sub
    Private Sub NotifyIcon1_BalloonTipClicked(sender As Object, e As EventArgs) Handles NotifyIcon1.BalloonTipClicked
        ' Exceptions from showing the window are swallowed, so a failed balloon click cannot
        ' surface an error.
        Try
            MAction.show_main_Window()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ПараметрыToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ПараметрыToolStripMenuItem1.Click
        FParams.ShowDialog()
        ' When the settings require a reload, the grid is cleared and curRow reset together.
        ' WF_Progress is set to 100 in Finally, so it is set even if clearing throws.
        If FParams.Need_Notify_Reload Then
            Try
                curRow = -1
                DGVKonkursi.Rows.Clear()
                Me.Refresh()
            Catch ex As Exception
            Finally
                WF_Progress = 100
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Region lists are taken before and after the theme editor. A reload runs only when some
    ''' region in the new list is absent from the old one.
    ''' </summary>
    Private Sub РедакторТемToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles РедакторТемToolStripMenuItem.Click
        Dim AT_Old As String() = GetRegionForAllTheme()
        FThemes.ShowDialog()
        Dim AT_New As String() = GetRegionForAllTheme()
        ' Need_New_Region ends True when the region was already in the old list. For example, old
        ' {A,B} and new {A,C}: A is found, C is not, so one download runs and Exit For stops the
        ' search. If regions are only removed, nothing is reloaded.
        For i = 1 To UBound(AT_New)
            Dim Need_New_Region = False
            For j = 1 To UBound(AT_Old)
                If AT_Old(j) = AT_New(i) Then Need_New_Region = True
            Next
            If Not Need_New_Region Then
                Try
                    curRow = -1
                    DGVKonkursi.Rows.Clear() ' Очищаем сетку
                    Me.Refresh()
                    MsgBox_Wait("Сейчас проиcходит загрузка списка конкурсов!" & vbCrLf &
                                "Это может занять несколько минут.",
                                3, 5, True, "TenderManClient")
                    DLD_NotificationToAllThemeRegions(False, True)
                Catch ex As Exception
                Finally
                    WF_Progress = 100
                End Try
                Exit For
            End If
        Next
    End Sub
    Private Sub MThemes_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MThemes.DropDownItemClicked
        ' A theme's position in the drop-down is used as its theme ID. The theme is switched only
        ' when it differs from CurrenThemeID, but the clicked item always sends a new request.
        For iCounter = 0 To MThemes.DropDownItems.Count - 1
            Dim TII As ToolStripMenuItem
            TII = MThemes.DropDownItems.Item(iCounter)
            If TII.Name = e.ClickedItem.Name Then
                If iCounter <> CurrenThemeID Then
                    SetCurrentTheme(iCounter)
                End If
                SendRequest(-1)
            End If
        Next
    End Sub
    Private Sub MNewKonkurs_Click(sender As Object, e As EventArgs) Handles MNewKonkurs.Click
        ' -1 tells show_details to open the dialog without an existing record.
        show_details(-1)
    End Sub
    Private Sub MRegion_Click(sender As Object, e As EventArgs) Handles M_Download_Dif.Click
        Fregion.ShowDialog()
        If Fregion.NeedReload Then
            Try
                curRow = -1
                DGVKonkursi.Rows.Clear() ' Очищаем сетку
                Me.Refresh()
                MsgBox_Wait("Сейчас проиcходит загрузка списка конкурсов!" & vbCrLf &
                            "Это может занять несколько минут.",
                            3, 5, True, "TenderManClient")
                ' The download covers the range from the chosen depth date to today.
                Dim minDate As Date = Fregion.DTP_Date_Deep.Value.Date
                Dim checkedRegions As AtomRec() = CheckedListToAtom(Fregion.CLBRegion, True)
                Dim regionNames As String() = getEnabledStringsFromAtom(checkedRegions)
                ' With no region checked, regionNames holds only slot 0 and the handler returns.
                ' Finally still sets WF_Progress.
                If UBound(regionNames) = 0 Then Exit Sub
                LoadAllNewNoticeFromZakupkiGovRu(Fregion.CB_fz44.Checked, Fregion.CB_fz223.Checked, regionNames, minDate, Now.Date, Fregion.CBRefreshFiles.Checked)
                Thread_LoadNotificationsFromDownloadDir(regionNames, Fregion.CB_fz44.Checked, Fregion.CB_fz223.Checked, minDate)
                ' The handler returns only after the background load clears
                ' LoadNotificationsFromDownloadDir_ISBUSY. Sleep(0) only yields the time slice
                ' while waiting.
                While LoadNotificationsFromDownloadDir_ISBUSY
                    Thread.Sleep(0)
                End While
            Catch ex As Exception
            Finally
                WF_Progress = 100
            End Try
        End If
    End Sub
    Private Sub MRefreshInfo_Click(sender As Object, e As EventArgs) Handles MRefreshInfo.Click
        Try
            curRow = -1
            DGVKonkursi.Rows.Clear() ' Очищаем сетку
            Me.Refresh()
            MsgBox_Wait("Сейчас проиcходит загрузка списка конкурсов!" & vbCrLf &
                        "Это может занять несколько минут.",
                        3, 5, True, "TenderManClient")
            ' ReDim without Preserve leaves a single default element, so every analytics set is
            ' dropped before the menu and the shown index go back to the base list.
            ReDim Analitics_Arrays(0)
            CreateAnaliticsMenu(0) ' Перереисовываем меню, чтобы удалить несуществующие
            AnaliticsArrayIndexToShow = 0 ' И выставляем наш родной список на показ.
            DLD_NotificationToAllThemeRegions(False, True)
        Catch ex As Exception
        Finally
            WF_Progress = 100
        End Try
    End Sub
    Private Sub CB_Only_White_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Only_White.CheckedChanged
        SendRequest(-1)
    End Sub
    Private Sub CB_Ignore_Black_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Ignore_Black.CheckedChanged
        SendRequest(-1)
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Filter type 0 removes any customer or supplier filter. The redraw waits for the next
        ' timer tick.
        set_additionalFilter(0, Nothing)
        GreedNeedToUpdate = True
        PictureBox1.Visible = True
        Button1.Enabled = False ' Блокируем кнопку до очередного показа какого-нибудь заказчика
    End Sub
    Private Sub M_WAB_ToWhite_Click(sender As Object, e As EventArgs) Handles M_WAB_ToWhite.Click
        ' Toggles the record's customer on the white side of WAB. When LIST_CustomerInLIST returns
        ' 1 the customer is removed; otherwise it is added with True. The list is saved after
        ' every change.
        If curRow < 0 Then Exit Sub
        Dim kID As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
        Dim CustomerTemp As OrgRec = Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(kID).customer
        If LIST_CustomerInLIST(CustomerTemp, WAB) = 1 Then
            LIST_DelCustomer(CustomerTemp, WAB)
        Else
            LIST_AddCustomer(CustomerTemp, WAB, True)
        End If
        Save_AtomRecToFile(WAB, WorkDir, "WB.info")
        GreedNeedToUpdate = True
    End Sub
    Private Sub M_WAB_ToBlack_Click(sender As Object, e As EventArgs) Handles M_WAB_ToBlack.Click
        ' Mirror of M_WAB_ToWhite_Click for the black side: -1 from LIST_CustomerInLIST means the
        ' customer is listed, so it is removed; otherwise it is added with False.
        If curRow < 0 Then Exit Sub
        Dim kID As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
        Dim CustomerTemp As OrgRec = Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(kID).customer
        If LIST_CustomerInLIST(CustomerTemp, WAB) = -1 Then
            LIST_DelCustomer(CustomerTemp, WAB)
        Else
            LIST_AddCustomer(CustomerTemp, WAB, False)
        End If
        Save_AtomRecToFile(WAB, WorkDir, "WB.info")
        GreedNeedToUpdate = True
    End Sub
    Private Sub M_Suppliers_Click(sender As Object, e As EventArgs) Handles M_Suppliers.Click
        If curRow < 0 Then Exit Sub
        FOrgs.kid = DGVKonkursi.Rows(curRow).Cells(0).Value
        FOrgs.lid = AnaliticsArrayIndexToShow
        FOrgs.ShowDialog()
        ' After the suppliers dialog, an active additional filter is refreshed through
        ' SendRequest(-3).
        If AdditionalFilterType <> 0 Then
            SendRequest(-3)
        End If
    End Sub
    ''' <summary>
    ''' Every selected row is mapped to its record through Cells(0) and given status st.
    ''' RenewGreedStatus then requests one redraw on the next tick, rather than one per row. With an
    ''' empty selection nothing changes, but the flag is still set.
    ''' </summary>
    Sub Set_Manual_Status_To_All_Selected(st As Integer)
        Dim rowIndex As Integer
        Dim cIndex As Integer
        For i = 0 To DGVKonkursi.SelectedRows.Count - 1
            rowIndex = DGVKonkursi.SelectedRows.Item(i).Index
            cIndex = DGVKonkursi.Rows(rowIndex).Cells(0).Value
            SetManualStatus(cIndex, AnaliticsArrayIndexToShow, st)
        Next
        RenewGreedStatus = True
    End Sub
    Private Sub MHelp_Click(sender As Object, e As EventArgs) Handles MHelp.Click
        RunBrowser("http://vendor.example/index.php/ru/razrabotki/tenderman/instruktsiya", AppWinStyle.NormalFocus)
    End Sub
    Private Sub ЗапросВТехподдержкуToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗапросВТехподдержкуToolStripMenuItem.Click
        ' The signature is built from the current user's profile. The support address is fixed and
        ' its box disabled, so the request always goes to that address.
        Dim signature As String = vbCrLf &
                               "--------------------" & vbCrLf &
                               "С уважением" & vbCrLf &
                               curUser.Fam & " " & curUser.Nam & vbCrLf &
                               curUser.Phone & vbCrLf &
                               curUser.EMail & vbCrLf &
                               "--------------------"
        FSendZapros.TBEmail.Text = "support@vendor.example"
        FSendZapros.TBEmail.Enabled = False
        FSendZapros.TBSubject.Text = "Запрос в техподдержку"
        FSendZapros.TB_SelfEmail.Text = curUser.EMail
        FSendZapros.TBMessage.Text = "Добрый день! " & vbCrLf &
                                     "Есть предложение по улучшению работы программы:" & vbCrLf &
                                     signature
        FSendZapros.ShowDialog()
    End Sub
    Private Sub ВыходToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ВыходToolStripMenuItem2.Click
        MAction.action_logout()
    End Sub
    Private Sub DGVKonkursi_SelectionChanged(sender As Object, e As EventArgs) Handles DGVKonkursi.SelectionChanged
        ' This only updates M_Customer. curRow is left unchanged, so the other row commands still
        ' follow the last clicked row.
        M_Customer.Enabled = DGVKonkursi.SelectedRows.Count = 1
    End Sub
    Private Sub M_Refresh_Click(sender As Object, e As EventArgs) Handles M_Refresh.Click
        SendRequest(-1)
    End Sub
    Private Sub M_Extended_Analize_Click(sender As Object, e As EventArgs) Handles MFindSupplies.Click
        ' Asks for a participant's INN and, when a row is active, queues an analytics item of kind
        ' 2 with the trimmed text.
        Dim K As KonkursRec
        Dim ID As Integer
        DrawMode = 1
        Flabel.Label1.Text = "ИНН участника:"
        Flabel.ShowDialog()
        If Flabel.accept = True Then
            If curRow > -1 Then
                ID = DGVKonkursi.Rows(curRow).Cells(0).Value
                Add_analitics_buffer_Item(K, AnaliticsArrayIndexToShow, 2, Trim(Flabel.TB_Text.Text))
            End If
        End If
    End Sub
    Private Sub B_Analitics_Need_terminate_Click(sender As Object, e As EventArgs) Handles B_Analitics_Need_terminate.Click
        ' The flag asks the running analytics to stop. The button stays disabled until Timer1_Tick
        ' starts the next buffered item and enables it again.
        Analitics_Need_terminate = True
        B_Analitics_Need_terminate.Enabled = False
    End Sub
    Private Sub MList_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MList.DropDownItemClicked
        If e.ClickedItem.Name = "MAnalitics_Save" Then
            Try
                ' Saving applies only to a set other than the base list that was not itself loaded
                ' from file. Sets with more than 5000 records show a wait message first.
                If AnaliticsArrayIndexToShow <> 0 And Not Analitics_Arrays(AnaliticsArrayIndexToShow).Options.Loaded Then
                    ' Вывести сообщение, т.к. процесс может затянуться
                    If UBound(Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi) > 5000 Then MsgBox_Wait("Сейчас проиcходит сохранение данных!" & vbCrLf &
                                                                                                             "Это может занять пару минут.", 3, 5, False, "TenderManClient")
                    Save_Current_Analitics_Array(Analitics_Arrays(AnaliticsArrayIndexToShow), True)
                    Beep()
                Else
                    MsgBox_("Невозможно применить к данному набору!!", MsgBoxStyle.OkOnly, Nothing)
                End If
            Catch ex As Exception
            Finally
                WF_Progress = 100
            End Try
            Exit Sub
        End If
        If e.ClickedItem.Name = "MAnalitics_Clear" Then
            ' Clearing is refused for the base list. After a set is cleared, the view falls back
            ' to slot 0.
            If AnaliticsArrayIndexToShow <> 0 Then
                ClearAllAnaliticsArray(AnaliticsArrayIndexToShow)
                AnaliticsArrayIndexToShow = 0
                GreedNeedToUpdate = True
            Else
                MsgBox_("Невозможно применить к данному набору!!", MsgBoxStyle.OkOnly, Nothing)
            End If
            Exit Sub
        End If
        ' Only ToolStripMenuItem entries are compared, so separators are skipped. The entry's
        ' position becomes AnaliticsArrayIndexToShow, so the menu built by CreateAnaliticsMenu
        ' must keep the same order as Analitics_Arrays.
        For iCounter = 0 To MList.DropDownItems.Count - 1
            Dim TII As New ToolStripMenuItem
            If MList.DropDownItems.Item(iCounter).GetType Is TII.GetType Then
                TII = MList.DropDownItems.Item(iCounter)
                If TII.Name = e.ClickedItem.Name Then
                    If AnaliticsArrayIndexToShow <> iCounter Then
                        AnaliticsArrayIndexToShow = iCounter
                        GreedNeedToUpdate = True
                        TII.Checked = True
                    End If
                Else
                    TII.Checked = False
                End If
            End If
        Next
    End Sub
    Private Sub DGVKonkursi_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVKonkursi.KeyDown
        If curRow < 0 Then Exit Sub
        Dim cIndex As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
        ' Insert marks the record as status 2 and moves the selection one row down, allowing quick
        ' marking from the keyboard.
        If e.KeyCode = Keys.Insert Then
            SetManualStatus(cIndex, AnaliticsArrayIndexToShow, 2)
            RenewGreedStatus = True
            SetSelectedRow(curRow + 1)
        End If
        ' Delete and Backspace set status -1 only if it is not already -1, but still redraw and
        ' move down. Enter opens the details dialog.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            If Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(cIndex).ManualStatus <> -1 Then
                SetManualStatus(cIndex, AnaliticsArrayIndexToShow, -1)
            End If
            RenewGreedStatus = True
            SetSelectedRow(curRow + 1)
        End If
        If e.KeyCode = Keys.Enter Then
            show_details(cIndex)
        End If
    End Sub
    ''' <summary>
    ''' Selects a single row and makes it the active one. An index past the last row is ignored, so
    ''' moving down from the bottom row does nothing.
    ''' </summary>
    Sub SetSelectedRow(index As Integer)
        If index > DGVKonkursi.RowCount - 1 Then Exit Sub
        Try
            ' Switching MultiSelect off and back on drops the current multi-row selection before
            ' the new row is selected.
            DGVKonkursi.MultiSelect = False
            DGVKonkursi.MultiSelect = True
            DGVKonkursi.Rows(index).Selected = True
            ' curRow changes only when selecting the row succeeded, because an exception skips
            ' this line.
            curRow = index

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Queues an analytics item of kind 1 for the active record, with no extra text.
    ''' </summary>
    Private Sub ЗаВесьДоступныйПериодToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗаВесьДоступныйПериодToolStripMenuItem.Click
        If curRow > -1 Then
            Dim ID As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
            Add_analitics_buffer_Item(Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(ID), AnaliticsArrayIndexToShow, 1, "")
        End If
    End Sub
    Private Sub СоздатьВыборкуИзЗагруженныхToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СоздатьВыборкуИзЗагруженныхToolStripMenuItem.Click
        If curRow < 0 Then Exit Sub
        Dim ID As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
        ' Filter type 1 keeps records of this row's customer. Button1 is enabled so the filter can
        ' be cancelled.
        set_additionalFilter(1, Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(ID).customer)
        GreedNeedToUpdate = True
        Button1.Enabled = True ' Активация кнопки для отмены фильтра
    End Sub

    Private Sub M_SuppliersForAll_Period_Click(sender As Object, e As EventArgs) Handles M_SuppliersForAll_Period.Click
        If curRow > -1 Then
            Dim ID As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
            ' Same queue as the all-period customer item, but with kind 2.
            Add_analitics_buffer_Item(Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(ID), AnaliticsArrayIndexToShow, 2, "")
        End If

    End Sub

    Private Sub M_SuppliersForAll_Loaded_Click(sender As Object, e As EventArgs) Handles M_SuppliersForAll_Loaded.Click
        If curRow < 0 Then Exit Sub
        Dim cIndex As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
        Dim kC As KonkursRec = Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(cIndex)
        Dim Res As ResultRec = GetResult(Analitics_Arrays(AnaliticsArrayIndexToShow), kC)
        Dim strangeStatus As Boolean = False
        ' The filter uses the winner that GetWinnerOrg derives from the record's result, not the
        ' customer.
        Dim kWinner As OrgRec = GetWinnerOrg(kC, Res, strangeStatus)
        ' Отбираем по выбранному участнику
        set_additionalFilter(2, kWinner)
        GreedNeedToUpdate = True
    End Sub

    Private Sub CB_FZ44_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FZ44.CheckedChanged
        SendRequest(-1)
    End Sub

    Private Sub CB_FZ223_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FZ223.CheckedChanged
        SendRequest(-1)
    End Sub

    Private Sub MFindCustomer_Click(sender As Object, e As EventArgs) Handles MFindCustomer.Click
        ' Builds a KonkursRec carrying only the typed customer INN, IsCustomer = True and a
        ' ShortName of "ИНН: " plus the INN. It is queued as kind 1 and needs an active row.
        Dim K As KonkursRec
        Dim ID As Integer
        DrawMode = 1
        Flabel.Label1.Text = "ИНН заказчика:"
        Flabel.ShowDialog()
        If Flabel.accept = True Then
            If curRow > -1 Then
                ID = DGVKonkursi.Rows(curRow).Cells(0).Value
                K.customer.inn = Trim(Flabel.TB_Text.Text)
                K.customer.IsCustomer = True
                K.customer.ShortName = "ИНН: " & K.customer.inn
                Add_analitics_buffer_Item(K, AnaliticsArrayIndexToShow, 1, "")
            End If
        End If

    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        ' Fills the profile dialog from curUser. Both password boxes start empty.
        FEditUser.TBLogin.Text = curUser.Login
        FEditUser.TBPass.Text = ""
        FEditUser.TBPass1.Text = ""
        FEditUser.TBFam.Text = curUser.Fam
        FEditUser.TBNam.Text = curUser.Nam
        FEditUser.TBDoljnost.Text = curUser.Post
        FEditUser.CB_SOPD.Checked = curUser.SOPD
        FEditUser.TBOrg.Text = curUser.ORGName
        FEditUser.TBEMail.Text = curUser.EMail
        FEditUser.TBPhone.Text = curUser.Phone

        FEditUser.ShowDialog()

    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs)
        Dim bRD As String = WorkDir & "bird.exe"
        If My.Computer.FileSystem.FileExists(bRD) Then Shell(bRD, AppWinStyle.NormalFocus)
    End Sub

    Private Sub M_TIP_Click(sender As Object, e As EventArgs) Handles M_TIP.Click
        ' TipAction is set only for the duration of this dialog, so the banner shown by
        ' Timer1_Tick opens FLoadPrices with TipAction False.
        FLoadPrices.TipAction = True
        FLoadPrices.ShowDialog()
        FLoadPrices.TipAction = False
    End Sub

    Private Sub M_Chestno_Click(sender As Object, e As EventArgs) Handles M_Right.Click
        ' Same toggle as the WAB items but on RAW, saved to RW.info: 1 from LIST_CustomerInLIST
        ' means listed on the True side, so the customer is removed; otherwise it is added with
        ' True.
        If curRow < 0 Then Exit Sub
        Dim kID As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
        Dim CustomerTemp As OrgRec = Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(kID).customer
        If LIST_CustomerInLIST(CustomerTemp, RAW) = 1 Then
            LIST_DelCustomer(CustomerTemp, RAW)
        Else
            LIST_AddCustomer(CustomerTemp, RAW, True)
        End If
        Save_AtomRecToFile(RAW, WorkDir, "RW.info")
        GreedNeedToUpdate = True
    End Sub

    Private Sub M_Wrong_Click(sender As Object, e As EventArgs) Handles M_Wrong.Click
        ' Black-side counterpart on RAW: -1 means listed with False, so the customer is removed;
        ' otherwise it is added with False.
        If curRow < 0 Then Exit Sub
        Dim kID As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
        Dim CustomerTemp As OrgRec = Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(kID).customer
        If LIST_CustomerInLIST(CustomerTemp, RAW) = -1 Then
            LIST_DelCustomer(CustomerTemp, RAW)
        Else
            LIST_AddCustomer(CustomerTemp, RAW, False)
        End If
        Save_AtomRecToFile(RAW, WorkDir, "RW.info")
        GreedNeedToUpdate = True
    End Sub

    Private Sub MSendMail_Click(sender As Object, e As EventArgs) Handles MSendMail.Click
        Share()
    End Sub
    ''' <summary>
    ''' Fills the mail dialog from the active record. isVery is True for ManualStatus above 1, which
    ''' for statuses set in this form means 2 or 3. The subject is the customer's short name, three
    ''' spaces, then the purchase object text.
    ''' </summary>
    Public Sub Share()
        If curRow < 0 Then Exit Sub
        Dim kID As Integer = DGVKonkursi.Rows(curRow).Cells(0).Value
        FMailAdress.rn = Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(kID).ReestrNum
        FMailAdress.isVery = (Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(kID).ManualStatus > 1)
        FMailAdress.HyperLink = getHyperLink(AnaliticsArrayIndexToShow, kID)
        FMailAdress.Theme_Letter = Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(kID).customer.ShortName & "   " & Analitics_Arrays(AnaliticsArrayIndexToShow).Konkursi(kID).purchaseObjectInfo
        FMailAdress.ShowDialog()
    End Sub
    ''' <summary>
    ''' Main loop of the window. Each tick it reports counters, handles the banner, updates the
    ''' title and analytics progress, rebuilds the list menu, sends buffered requests, and finally
    ''' redraws the grid if a flag asks for it.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try

            ' Следим за новыми конкурсами
            Tmr = Tmr + 1
            Dim listSuffix As String
            ' Each NeedToShow flag is cleared as soon as its balloon is built, so one batch of
            ' counts is reported once. Themes are read from index 1 up to UBound(Konkurses).
            If Counter_N.NeedToShow Then
                Dim stMessage As String = "Статиcтика по текущему сеансу.." & vbCr & vbCr
                If Counter_N.NewUnreadKonkurses > 0 Then stMessage = stMessage & "Всего непросмотренных конкурсов: " & NumbWithRazryad(Counter_N.NewUnreadKonkurses, 0, ".")
                Dim ThemasMessage As String = ""
                If Counter_N.NewUnreadKonkursesForSelectedCustomer > 0 Then ThemasMessage = ThemasMessage & "- по избранным заказчикам: " & NumbWithRazryad(Counter_N.NewUnreadKonkursesForSelectedCustomer, 0, ".") & vbCr
                For j = 1 To UBound(Konkurses)
                    If Counter_N.ThemCounter(j).NewUnreadKonkurses > 0 Then ThemasMessage = ThemasMessage & "- по теме [" & Counter_N.ThemCounter(j).Name & "]: " & NumbWithRazryad(Counter_N.ThemCounter(j).NewUnreadKonkurses, 0, ".") & vbCr
                Next
                If ThemasMessage <> "" Then stMessage = stMessage & ", из них: " & vbCr & ThemasMessage
                Counter_N.NeedToShow = False
                msg("", True, stMessage)
            End If
            If Counter_P.NeedToShow Then
                Dim stMessage As String = "Внимание, получены новые протоколы.." & vbCr
                Dim ThemasMessage As String = ""
                If Counter_P.NewUnreadKonkursesForSelectedKonkurses > 0 Then ThemasMessage = ThemasMessage & "- по избранным конкурсам: " & NumbWithRazryad(Counter_P.NewUnreadKonkursesForSelectedKonkurses, 0, ".") & vbCr
                If Counter_P.NewUnreadKonkursesForUsedKonkurses > 0 Then ThemasMessage = ThemasMessage & "- по конкурсам с нашим участием: " & NumbWithRazryad(Counter_P.NewUnreadKonkursesForUsedKonkurses, 0, ".") & vbCr
                If ThemasMessage <> "" Then
                    stMessage = stMessage & ", из них: " & vbCr & ThemasMessage
                End If
                Counter_P.NeedToShow = False
                msg("", True, stMessage)
            End If
            ' Tmr grows by one per tick and is reset at 1800. When EnableBanner is set,
            ' FLoadPrices opens at that point.
            If Tmr >= 1800 Then
                Tmr = 0
                If EnableBanner Then
                    FLoadPrices.ShowDialog()

                End If
            End If


            listSuffix = ""
            If AnaliticsArrayIndexToShow > 0 Then listSuffix = " [Список конкурсов: " & Analitics_Arrays(AnaliticsArrayIndexToShow).Options.name & "]"
            ' The title shows the set name only for sets above the base list. The "### ###" format
            ' groups digits, so 1234 rows show as "1 234".
            Me.Text = "TenderManClient" & listSuffix & " [Тема: " & Konkurses(CurrenThemeID).name & "]  отобрано: " & DGVKonkursi.Rows.Count.ToString("### ###")
            PictureBox1.Refresh()
            ' Следим за прогресс баром
            If Analitics_In_Progress.Enabled Then
                GB_Analize.Visible = True
                PB_Analize.Value = Analitics_In_Progress.Progress
                GB_Analize.Text = "Сбор данных: " & Analitics_In_Progress.name
                PB_Analize.Refresh()
            Else
                GB_Analize.Visible = False
                If UBound(Analitics_Buffer) > 0 Then
                    Analitica_Init()
                    B_Analitics_Need_terminate.Enabled = True
                End If
            End If
            ' Следим за созданием меню аналитики
            If UBound(Analitics_Arrays) >= MList.DropDownItems.Count - 3 Then
                If UBound(Analitics_Arrays) = 0 Then
                    CreateAnaliticsMenu(0) ' 0 чтобы сразу активировать пункт "Создать из загруженных..."
                Else
                    CreateAnaliticsMenu(AnaliticsArrayIndexToShow)
                End If
                If UBound(Analitics_Arrays) <> 0 Then
                    Dim miniT As String = "Создан "
                    If Analitics_Arrays(UBound(Analitics_Arrays)).Options.Loaded Then miniT = "Загружен "
                    msg("", True, miniT & "набор данных" & vbCr & Analitics_Arrays(UBound(Analitics_Arrays)).Options.name)
                End If
                MList.Enabled = True
            End If

            ' Делаем заявки на вывод
            If Not (RequestBuffer.Loaded Or RequestBuffer.inRequest) Then
                If RequestBuffer.TCP_Answer Then
                    SendRequest(1)
                    RequestBuffer.counter -= 1
                    If RequestBuffer.counter <= 0 Then RequestBuffer.Loaded = True
                    GreedNeedToUpdate = RequestBuffer.Loaded
                End If
            End If

        Catch ex As Exception
        Finally
            ' The redraw sits in Finally, so it runs even when the body threw. It is skipped while
            ' StartAction is set, and GridIsDrawing is True for the duration of the drawing.
            If GreedNeedToUpdate Or RenewGreedStatus Then
                If Not StartAction Then
                    GridIsDrawing = True
                    KonkursiToGrid(RenewGreedStatus, Analitics_Arrays(AnaliticsArrayIndexToShow))
                    GridIsDrawing = False
                End If
            End If
        End Try
    End Sub

End Class
