' Renders the tender records of an Analitics_Data set into the main form's DataGridView and keeps
' the rows in step with each record's status. KonkursiToGrid either rebuilds every row, passing
' each record through needShow for filtering and DrawInRow for cell text, or only restyles the
' existing rows. In both paths getColorsByStatus and the customer-list lookup supply colors and
' fonts. Cell 0 of each row holds the record's index into ar.Konkursi, which is how the refresh
' paths map a row back to its record. Module-level flags let other code ask for a single-row
' refresh or stop a running rebuild, and Counter_InGrid collects status tallies as records are
' examined.
Imports TenderManClient.MAnalitics
Module MDrawInGrid
    ''' <summary>
    ''' Shared tallies: needShow and GetCounters add to the status fields, and KonkursiToGrid writes
    ''' count and Count_screen when it finishes.
    ''' </summary>
    Public Counter_InGrid As GreedcounterRec
    Public Structure GreedcounterRec
        Dim count As Integer
        Dim Count_screen As Integer
        Dim new_ As Integer
        Dim new_not_old As Integer
        Dim prosm As Integer
        Dim uchastie As Integer
        Dim not_interest As Integer
        Dim old As Integer
        Dim izbr_not_old As Integer
        Dim izbr As Integer
    End Structure
    ''' <summary>
    ''' Adds one record's ManualStatus to Counter_InGrid. Status 3 counts as both izbr and uchastie,
    ''' values outside -1..3 count nothing, and errors are swallowed.
    ''' </summary>
    Public Function GetCounters(ByRef KRec As KonkursRec, ByRef Result As ResultRec) As Boolean
        Try
            ' _isOld stays False here, so new_not_old and izbr_not_old rise in step with new_ and
            ' izbr.
            Dim _isOld As Boolean = False

            Select Case KRec.ManualStatus
                Case -1
                    INC(Counter_InGrid.not_interest, True)
                Case 0
                    INC(Counter_InGrid.new_, True)
                    If Not (_isOld) Then INC(Counter_InGrid.new_not_old, True)
                Case 1
                    INC(Counter_InGrid.prosm, True)
                Case 2
                    INC(Counter_InGrid.izbr, True)
                    If Not (_isOld) Then INC(Counter_InGrid.izbr_not_old, True)
                Case 3
                    INC(Counter_InGrid.izbr, True)
                    If Not (_isOld) Then INC(Counter_InGrid.izbr_not_old, True)
                    INC(Counter_InGrid.uchastie, True)

            End Select
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Maps the regions of Konkurses(TID) to their positions in Regions_Common, keeping only
    ''' regions whose Code tests True. Both arrays are read from index 1, and the result keeps a
    ''' placeholder 0 at index 0, so a match with Regions_Common(3) yields {0, 3}.
    ''' </summary>
    Public Function getRegionIds(TID As Integer) As Integer()
        Dim Res(0) As Integer
        ' ReDim Preserve below makes a new array, so if the loop throws, the caller gets this
        ' original one-element array rather than the partial list.
        getRegionIds = Res
        Try
            Dim j As Integer
            For k = 1 To UBound(Konkurses(TID).Regions)
                For i = 1 To UBound(Regions_Common)
                    If Konkurses(TID).Regions(k).Name = Regions_Common(i) Then
                        If Konkurses(TID).Regions(k).Code Then
                            j = UBound(Res) + 1
                            ' A name that appears several times in Regions_Common adds each
                            ' matching position.
                            ReDim Preserve Res(j)
                            Res(j) = i
                        End If
                    End If
                Next
            Next
            getRegionIds = Res
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Returns the row colors through BC and FC and replaces whatever the caller passed in. Text
    ''' color follows ManualStatus shifted by one, so -1 reads GridForeColors(0), and canceled or
    ''' missed contests use slot 5. Background follows ZakazType, so status 2 with ZakazType 1
    ''' before the deadline gives GridForeColors(3) on GridBackColors(1).
    ''' </summary>
    Public Sub getColorsByStatus(ByRef KRec As KonkursRec, ByRef BC As Color, ByRef FC As Color, ByRef result As ResultRec)


        Dim Status As Integer = KRec.ManualStatus
        Dim ZakType As Integer = KRec.ZakazType

        ' Once the application deadline has passed, every record gets background slot 0 whatever
        ' its ZakazType.
        If KRec.DateEndPodachiZayavok < Now Then ZakType = 0


        If result.Canceled Or result.missedContest Then Status = 4

        FC = GridForeColors(Status + 1)


        BC = GridBackColors(ZakType)

    End Sub

    ''' <summary>
    ''' Writes one record into an existing row and styles it. Cell 0 stores i, the record's index in
    ''' ar.Konkursi, which KonkursiToGrid later reads back to find the record. Any exception leaves
    ''' the row partly filled without notice.
    ''' </summary>
    Public Sub DrawInRow(ByVal row As DataGridViewRow, ByVal i As Integer, ByRef KRec As KonkursRec, ByRef result As ResultRec)
        Try
            row.Cells(0).Value = CStr(i)
            row.Cells(2).Value = KRec.PlacingWay.Name
            row.Cells(3).Value = KRec.purchaseObjectInfo
            row.Cells(9).Value = KRec.customer.ShortName
            row.Cells(10).Value = DateToString_(KRec.DatePublication)
            row.Cells(11).Value = DateToString_(KRec.DateLastChange)
            row.Cells(14).Value = DateToString_(KRec.DateStartPodachiZayavok)
            row.Cells(15).Value = DateToString_(KRec.DateEndPodachiZayavok)

            row.Cells(6).Value = KRec.maxPrice.ToString("N")
            Dim txt_Zayav As String = "-"
            Dim txt_Pobed As String = "-"
            Dim txt_Skid As String = "-"
            ' Bid count, discount and winner are shown only after the deadline; before it the
            ' three cells keep "-".
            If KRec.DateEndPodachiZayavok < Now Then
                If Not (IsNothing(result.Zayavki)) Then
                    ' Zayavki is read from index 1, so an upper bound of 0 means no bids. In that
                    ' case "*" marks that a temporary protocol file is named.
                    If UBound(result.Zayavki) = 0 Then
                        If result.TmpProtFileFullName <> "" Then
                            txt_Zayav = "*"
                        End If
                    Else
                        txt_Zayav = CStr(UBound(result.Zayavki))
                    End If
                    Dim avRes = CSng(Val(KRec.Result))
                    Dim avMP = CSng(Val(KRec.maxPrice))
                    ' The discount is shown only when the result is nonzero and not above the
                    ' maximum price. A maximum of 1000 and a result of 850 give CInt(150 / 1000 *
                    ' 100) = "15%".
                    If Not (avRes > avMP Or avRes = 0) Then txt_Skid = CInt((avMP - avRes) / avMP * 100) & "%"

                    If Not (result.missedContest Or result.Canceled) Then
                        Dim IsComplete As Boolean = False
                        txt_Pobed = GetShortORGOPF(GetWinnerOrg(KRec, result, IsComplete).ShortName)
                        ' GetWinnerOrg sets IsComplete through ByRef, and an incomplete answer is
                        ' shown with a "???: " prefix.
                        If Not (IsComplete) Then
                            txt_Pobed = "???: " & txt_Pobed
                        End If
                    End If
                End If
            End If

            row.Cells(16).Value = txt_Zayav
            row.Cells(17).Value = txt_Skid
            row.Cells(18).Value = txt_Pobed
            Threading.Thread.Sleep(0)
            ' The row's current colors are passed in and overwritten by getColorsByStatus.
            Dim Frgrd = row.DefaultCellStyle.ForeColor
            Dim Bckgrd = row.DefaultCellStyle.BackColor
            getColorsByStatus(KRec, Bckgrd, Frgrd, result)

            Dim LST As Integer
            LST = LIST_CustomerInLIST(KRec.customer, RAW)

            ' The list code from LIST_CustomerInLIST with RAW picks the font: 0 gives regular, 1
            ' gives underlined, and any other value gives struck out.
            If LST = 0 Then
                row.DefaultCellStyle.Font = New Font(FMain.DGVKonkursi.DefaultCellStyle.Font, FontStyle.Regular)
            Else
                If LST = 1 Then
                    row.DefaultCellStyle.Font = New Font(FMain.DGVKonkursi.DefaultCellStyle.Font, FontStyle.Underline)
                Else
                    row.DefaultCellStyle.Font = New Font(FMain.DGVKonkursi.DefaultCellStyle.Font, FontStyle.Strikeout)
                End If

            End If

            row.DefaultCellStyle.ForeColor = Frgrd
            row.DefaultCellStyle.BackColor = Bckgrd

            ' Matching the selection text color to the status color keeps a selected row's text in
            ' its status color.
            row.DefaultCellStyle.SelectionForeColor = row.DefaultCellStyle.ForeColor

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Either restyles the grid in place or rebuilds it from ar.Konkursi, as OnlyRefreshStatus
    ''' selects. Every exit, including the early Exit Sub lines, passes through Finally, which
    ''' re-enables the grid and form and records the counts.
    ''' </summary>
    Public Sub KonkursiToGrid(ByVal OnlyRefreshStatus As Boolean, ByRef ar As Analitics_Data)
        Dim DGV As DataGridView = FMain.DGVKonkursi
        GridIsDrawing = True
        DGV.Enabled = False
        Try


            ' Both flags are cleared on entry. If other code sets either again while the full loop
            ' runs, the loop stops at the next record.
            RenewGreedStatus = False
            GreedNeedToUpdate = False
            ' With no records nothing is drawn, but Finally still runs.
            If IsNothing(ar.Konkursi) Then
                Exit Sub
            End If
            EnableMainFormElements(False)

            Dim i As Integer

            Dim k_ As Integer
            Dim BK As Color, FR As Color


            Dim Index_ As Integer = -1
            Dim Index__ As Integer = -1


            Dim Index__s As Integer = -1
            Dim rowZaden As DataGridViewRow = Nothing


            If DGV.SelectedRows.Count > 0 Then

                Index__s = DGV.SelectedRows(0).Index
                Index__ = DGV.Rows(Index__s).Cells(0).Value
            End If
            If OnlyRefreshStatus Then
                ' A nonzero GreedUpdateItemIndex asks for one record only; record indices start at
                ' 1, so 0 means none. If no row holds that index, the value stays set and nothing
                ' is drawn.
                If GreedUpdateItemIndex <> 0 Then

                    For uu = 0 To DGV.Rows.Count - 1
                        If DGV.Rows(uu).Cells(0).Value = GreedUpdateItemIndex Then

                            Dim ww = GetResult(ar, ar.Konkursi(GreedUpdateItemIndex))


                            DrawInRow(DGV.Rows(uu), GreedUpdateItemIndex, ar.Konkursi(GreedUpdateItemIndex), ww)

                            GreedUpdateItemIndex = 0
                            Exit Sub
                        End If

                    Next

                Else

                    Dim oldComment As String = ""
                    Dim konkursDir As String = ""
                    Dim newComment As String = ""

                    ' In this style-only refresh the cell texts stay as they are. Each record is
                    ' reloaded from its folder under WorkDir, and its colors and font are
                    ' recomputed.
                    For i = 0 To DGV.Rows.Count - 1
                        k_ = DGV.Rows(i).Cells(0).Value



                        Dim result As ResultRec = GetResult(ar, ar.Konkursi(k_))


                        oldComment = ar.Konkursi(k_).Comment
                        konkursDir = WorkDir & ar.Konkursi(k_).ReestrNum & "\"

                        LoadKonkursInfo(ar.Konkursi(k_), konkursDir, False, True)

                        newComment = ar.Konkursi(k_).Comment
                        If oldComment <> newComment Then
                            ' A record is noted only while NewCommentID is -1, so later changed
                            ' comments in the same pass are not recorded.
                            If NewCommentID = -1 And Trim(newComment) <> "" Then

                                NewCommentID = k_
                                NewCommentTheme = CurrenThemeID
                                Comment_Author = ar.Konkursi(k_).Comment_autor
                            End If
                        End If


                        FR = DGV.Rows(i).DefaultCellStyle.ForeColor
                        BK = DGV.Rows(i).DefaultCellStyle.BackColor
                        getColorsByStatus(ar.Konkursi(k_), BK, FR, result)


                        DGV.Rows(i).DefaultCellStyle.ForeColor = FR
                        DGV.Rows(i).DefaultCellStyle.BackColor = BK


                        Dim uVar As OrgRec = ar.Konkursi(k_).customer


                        Dim LST As Integer
                        LST = LIST_CustomerInLIST(uVar, RAW)


                        If LST = 0 Then
                            DGV.Rows(i).DefaultCellStyle.Font = New Font(FMain.DGVKonkursi.DefaultCellStyle.Font, FontStyle.Regular)
                        Else
                            If LST = 1 Then
                                DGV.Rows(i).DefaultCellStyle.Font = New Font(FMain.DGVKonkursi.DefaultCellStyle.Font, FontStyle.Underline)
                            Else
                                DGV.Rows(i).DefaultCellStyle.Font = New Font(FMain.DGVKonkursi.DefaultCellStyle.Font, FontStyle.Strikeout)
                            End If
                        End If


                        DGV.Rows(i).DefaultCellStyle.SelectionForeColor = DGV.Rows(i).DefaultCellStyle.ForeColor
                    Next

                End If

                ' The refresh paths end here, so row order and selection stay as they were.
                Exit Sub
            End If


            ' p_ is the next existing row to reuse and last is the old final row. Rows are
            ' overwritten in order, and new ones are added once the old ones run out: with 3 old
            ' rows and 5 shown records, rows 0-2 are reused and rows 3 and 4 are added.
            Dim p_ As Integer = 0
            Dim last As Integer = DGV.Rows.Count - 1

            For i = 1 To ar.konkursCounter
                If GreedNeedToUpdate Or RenewGreedStatus Then
                    Exit Sub
                End If

                System.Threading.Thread.Sleep(0)

                Dim result As ResultRec = GetResult(ar, ar.Konkursi(i))

                ' needShow also adds to Counter_InGrid, so every record checked is counted,
                ' whether it is shown or not.
                If needShow(ar.Konkursi(i), result) Then

                    Dim IsNEW As Boolean = False

                    If p_ > last Then
                        IsNEW = True
                    End If
                    If IsNEW Then
                        ' Rows.Add returns the new row's index, so p_ is not advanced after
                        ' drawing a new row.
                        p_ = DGV.Rows.Add
                    End If

                    rowZaden = DGV.Rows(p_)
                    DrawInRow(DGV.Rows(p_), i, ar.Konkursi(i), result)
                    If Not (IsNEW) Then p_ = p_ + 1
                End If

                ' This is true when i is a multiple of 100, so PictureBox1 repaints every hundred
                ' records.
                If i = Int(i / 100) * 100 Then
                    FMain.PictureBox1.Refresh()
                End If
            Next

            ' Leftover old rows are removed. Each removal shifts the next row into position p_, so
            ' with 3 old rows and 1 shown record, rows 1 and 2 go.
            For i = p_ To last
                DGV.Rows.RemoveAt(p_)
                If i = Int(i / 100) * 100 Then
                    FMain.PictureBox1.Refresh()
                End If
            Next

            ' The last drawn row is selected when any record was shown; otherwise the previously
            ' selected position is used. The view scrolls so that row sits up to five rows below
            ' the top, so index 20 starts the view at 15.
            If Not (IsNothing(rowZaden)) Then Index_ = rowZaden.Index
            If Index_ > -1 Then
                If Index_ < DGV.Rows.Count - 1 Then
                    DGV.MultiSelect = False
                    DGV.MultiSelect = True
                    DGV.Rows(Index_).Selected = True
                    If Index_ > 5 Then
                        DGV.FirstDisplayedScrollingRowIndex = Index_ - 5
                    Else
                        DGV.FirstDisplayedScrollingRowIndex = Index_
                    End If

                End If
            Else
                If Index__s > -1 Then
                    If Index__s < DGV.Rows.Count - 1 Then
                        DGV.MultiSelect = False
                        DGV.MultiSelect = True
                        DGV.Rows(Index__s).Selected = True
                        If Index__s > 5 Then
                            DGV.FirstDisplayedScrollingRowIndex = Index__s - 5
                        Else
                            DGV.FirstDisplayedScrollingRowIndex = Index__s
                        End If

                    End If
                End If

            End If

            ' Sorting on column 15, which DrawInRow fills with the application deadline, happens
            ' only after a full rebuild.
            DGV.Sort(DGV.Columns(15), System.ComponentModel.ListSortDirection.Descending)
        Catch ex As Exception
            TakeError(ex)

        Finally
            GridIsDrawing = False

            DGV.Visible = True
            DGV.Refresh()


            Counter_InGrid.Count_screen = DGV.Rows.Count

            If Not (IsNothing(ar.Konkursi)) Then
                ' count takes the array's upper bound, and Count_screen takes the number of grid
                ' rows.
                Counter_InGrid.count = UBound(ar.Konkursi)
            End If
            FMain.DGVKonkursi = DGV
            EnableMainFormElements(True)
            DGV.Enabled = True
            ' curRow is clamped to the last row index, which becomes -1 on an empty grid.
            If FMain.curRow > DGV.Rows.Count - 1 Then
                FMain.curRow = DGV.Rows.Count - 1
            End If
            FMain.Set_menu_enabled_Item()
            DGV.Select()
        End Try
    End Sub
    Public GridIsDrawing As Boolean = False
    ''' <summary>
    ''' Zero means no single-row refresh is requested.
    ''' </summary>
    Public GreedUpdateItemIndex As Integer = 0
    Public RenewGreedStatus As Boolean = False
    Public GreedNeedToUpdate As Boolean = False

    ''' <summary>
    ''' Type 1 filters by customer INN and type 2 by the INN of any bidder, both compared with
    ''' AdditionalFilterInfo. Other values apply no extra filter.
    ''' </summary>
    Public AdditionalFilterType As Integer = 0
    Public AdditionalFilterInfo As String = ""
    ''' <summary>
    ''' Decides whether a record gets a row. Filter types 1 and 2 decide on their own and skip the
    ''' status checkboxes, the counters and the list filters, but type 2 falls through to them when
    ''' the record has no Zayavki. Any exception returns the value reached so far.
    ''' </summary>
    Public Function needShow(ByRef KRec As KonkursRec, ByRef Result As ResultRec) As Boolean
        Dim ToShow As Boolean = False
        Try

            If AdditionalFilterType > 0 Then
                If AdditionalFilterType = 1 Then
                    ToShow = (KRec.customer.inn = AdditionalFilterInfo)
                    Return ToShow
                ElseIf AdditionalFilterType = 2 Then

                    If Not (IsNothing(Result.Zayavki)) Then
                        ToShow = False
                        For i = 1 To UBound(Result.Zayavki)
                            If Result.Zayavki(i).org.inn = AdditionalFilterInfo Then
                                ToShow = True
                                Exit For
                            End If
                        Next
                        Return ToShow
                    End If

                End If
            End If

            ' Each status has its own checkbox on FMain, and a status outside -1..3 leaves the
            ' record hidden.
            Select Case KRec.ManualStatus
                Case -1
                    INC(Counter_InGrid.not_interest, True)
                    ToShow = FMain.CBLogic_m1.Checked
                Case 0
                    INC(Counter_InGrid.new_, True)
                    ToShow = FMain.CBLogic0.Checked
                Case 1
                    INC(Counter_InGrid.prosm, True)
                    ToShow = FMain.CBLogic1.Checked
                Case 2
                    INC(Counter_InGrid.izbr, True)
                    ToShow = FMain.CBLogic2.Checked
                Case 3
                    INC(Counter_InGrid.izbr, True)
                    INC(Counter_InGrid.uchastie, True)
                    ToShow = FMain.CBLogic3.Checked
            End Select
            ' The list code comes from WAB. With CB_Only_White only code 1 passes, and with
            ' CB_Ignore_Black code -1 is dropped, so a status-0 record with CBLogic0 checked but
            ' code -1 is hidden.
            Dim _LST = LIST_CustomerInLIST(KRec.customer, WAB)
            If FMain.CB_Only_White.Checked Then
                ToShow = ToShow And (_LST = 1)
            End If

            If FMain.CB_Ignore_Black.Checked Then
                ToShow = ToShow And (Not (_LST = -1))
            End If

        Catch
        End Try
        needShow = ToShow
    End Function
End Module
