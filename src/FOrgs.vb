''' <summary>
''' Lists the applications of one contest in a grid and shows details for the chosen one; lid
''' indexes Analitics_Arrays and kid indexes its Konkursi, so both must be set before the form is
''' shown. Shown builds one row per application from index 1, then selects the first row. Each click
''' on a cell stores the row in cr, and Show_app_info loads the application details from it and sets
''' comp_ind. The More button and clicks on cell content copy the chosen organisation into
''' MPublicVars.TMP_ORG_INFO and open FOrgInfo, hiding this form afterwards if
''' MDrawInGrid.AdditionalFilterType is non-zero.
''' </summary>
Public Class FOrgs
    Public kid, lid As Integer 'здесь будем хранить индексы конкурса и лота
    Private comp_ind As Integer = -1
    Private cr As Integer 'текущая строка выделенная в гриде
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.Hide()
    End Sub
    Private Sub FOrgs_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim tmpres = MGetInfoFromFile.GetResult(MAnalitics.Analitics_Arrays(lid), MAnalitics.Analitics_Arrays(lid).Konkursi(kid))

        ' Applications are read from index 1, so UBound below 1 means there are none to list and
        ' the form hides with the grid untouched.
        If UBound(tmpres.Zayavki) < 1 Then
            Me.Hide()
        Else

            Dim winnerIsReal As Boolean = False
            Dim WinnerOrgIndex As Integer = MGetInfoFromFile.GetWinnerOrgIndex(tmpres, MAnalitics.Analitics_Arrays(lid).Konkursi(kid).KonkursForOneSupplier, winnerIsReal)
            ' Reset so that handlers guarded by comp_ind < 0 do nothing until Show_app_info picks
            ' a row.
            comp_ind = -1
            DGV_Orgs.Rows.Clear()
            Dim NewRow As Integer
            Dim price As Double
            Dim placeText As String

            For i = 1 To UBound(tmpres.Zayavki)
                NewRow = DGV_Orgs.Rows.Add()
                ' Column 0 keeps the application index, which Show_app_info and CellContentClick
                ' read back to index Zayavki.
                DGV_Orgs.Rows(NewRow).Cells(0).Value = i

                ' Checked unless the accepted code is "L" or "F".
                DGV_Orgs.Rows(NewRow).Cells(1).Value = Not (tmpres.Zayavki(i).accepted = "L" Or tmpres.Zayavki(i).accepted = "F")
                DGV_Orgs.Rows(NewRow).Cells(2).Value = MOtherFunct.GetShortORGOPF(tmpres.Zayavki(i).org.ShortName)
                price = tmpres.Zayavki(i).Price
                ' A zero price falls back to LastPrice: Price 0 and LastPrice 1500 shows 1500.
                If price = 0 Then price = tmpres.Zayavki(i).LastPrice
                DGV_Orgs.Rows(NewRow).Cells(3).Value = MOtherFunct.NumbWithRazryad(price, 2, ".")

                placeText = "-"
                If tmpres.Zayavki(i).winnerIndication = "S" Then placeText = "2-е место"
                ' The winner label overrides "2-е место". When winnerIsReal is False, it gets a
                ' "???: " prefix.
                If i = WinnerOrgIndex Then
                    placeText = "Победитель"
                    If Not winnerIsReal Then placeText = "???: " + placeText
                End If
                DGV_Orgs.Rows(NewRow).Cells(4).Value = placeText
            Next
            cr = 0
            ' Row 0 exists here because the loop added at least one row.
            DGV_Orgs.Rows(0).Selected = True
            Show_app_info()
        End If

    End Sub
    Private Sub BCompanyInfo_Click(sender As Object, e As EventArgs)
        If comp_ind < 0 Then Exit Sub

    End Sub
    Private Sub BsendMessage_Click(sender As Object, e As EventArgs)
        If comp_ind < 0 Then Exit Sub


    End Sub
    Private Sub DGV_Orgs_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Orgs.CellClick
        ' RowIndex is -1 for header clicks, and Show_app_info exits on cr < 0.
        cr = e.RowIndex
        Show_app_info()
    End Sub
    Private Sub BClose_Click(sender As Object, e As EventArgs) Handles BClose.Click
        Me.Hide()
    End Sub
    Private Sub BMore_Click(sender As Object, e As EventArgs) Handles BMore.Click

        MPublicVars.TMP_ORG_INFO = MGetInfoFromFile.GetResult(MAnalitics.Analitics_Arrays(lid), MAnalitics.Analitics_Arrays(lid).Konkursi(kid)).Zayavki(comp_ind).org
        FOrgInfo.ShowDialog()
        If MDrawInGrid.AdditionalFilterType <> 0 Then Me.Hide()
    End Sub
    Public Sub Show_app_info()

        If cr < 0 Then Exit Sub
        Dim tmpres = MGetInfoFromFile.GetResult(MAnalitics.Analitics_Arrays(lid), MAnalitics.Analitics_Arrays(lid).Konkursi(kid))
        ' The index comes from column 0 rather than from cr, so it still matches Zayavki after the
        ' grid is sorted.
        comp_ind = CType(DGV_Orgs.Rows(cr).Cells(0).Value, Integer)
        TBDateTime.Text = tmpres.Zayavki(comp_ind).applicationDate
        Dim price As Double
        price = tmpres.Zayavki(comp_ind).Price
        If price = 0 Then price = tmpres.Zayavki(comp_ind).LastPrice


        TBPrice.Text = MOtherFunct.NumbWithRazryad(price, 2, ".")

        TBZayavkaForm.Text = tmpres.Zayavki(comp_ind).applicationType
    End Sub
    Private Sub DGV_Orgs_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Orgs.CellContentClick
        ' The clicked row decides the bidder: CellClick, which also sets comp_ind, may come later.
        If e.RowIndex < 0 Then Exit Sub
        comp_ind = CType(DGV_Orgs.Rows(e.RowIndex).Cells(0).Value, Integer)
        MPublicVars.TMP_ORG_INFO = MGetInfoFromFile.GetResult(MAnalitics.Analitics_Arrays(lid), MAnalitics.Analitics_Arrays(lid).Konkursi(kid)).Zayavki(comp_ind).org
        FOrgInfo.ShowDialog()
        If MDrawInGrid.AdditionalFilterType <> 0 Then Me.Hide()
    End Sub
End Class
