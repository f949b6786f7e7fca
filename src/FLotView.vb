''' <summary>
''' Shows the lots of one contest from the shared Analitics_Arrays data in a grid, and the items of
''' the chosen lot in a second grid. KID and LID must hold valid indexes before the form is shown,
''' because the Shown handler reads them straight away. The Shown handler fills the lot grid,
''' selects the first row and draws its detail. Each cell click redraws the detail, with the field
''' cr carrying the chosen row into draw_lot_detail.
''' </summary>
Public Class FLotView
    Public KID As Integer
    Public LID As Integer

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.Hide()
    End Sub

    Private Sub FLotView_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DGV_LOTS.Rows.Clear()
        Dim m, t As Integer
        ' UBound gives the last index, and the loop starts at 1, so element 0 is never listed;
        ' bounds 0..3 give three rows numbered 1 to 3.
        t = UBound(Analitics_Arrays(LID).Konkursi(KID).Lots)
        For z = 1 To t
            m = DGV_LOTS.Rows.Add
            ' Column 0 keeps the array index, which draw_lot_detail reads back to find the lot.
            DGV_LOTS.Rows(m).Cells(0).Value = z
            DGV_LOTS.Rows(m).Cells(1).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(z).enabled
            DGV_LOTS.Rows(m).Cells(2).Value = NumbWithRazryad(Analitics_Arrays(LID).Konkursi(KID).Lots(z).maxPrice, 2, ".")
            DGV_LOTS.Rows(m).Cells(3).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(z).Currency.Name
            DGV_LOTS.Rows(m).Cells(4).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(z).subject
            DGV_LOTS.Rows(m).Cells(5).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(z).financeSource
            DGV_LOTS.Rows(m).Cells(6).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(z).deliveryPlace.address
            DGV_LOTS.Rows(m).Cells(7).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(z).quantityUndefined
            DGV_LOTS.Rows(m).Cells(8).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(z).forSmallOrMiddle
            DGV_LOTS.Rows(m).Cells(9).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(z).subcontractorsRequirement
        Next
        ' Setting cr to 0 makes the detail grid match the highlighted first lot when the form
        ' opens.
        DGV_LOTS.Rows(0).Selected = True
        cr = 0
        draw_lot_detail()
    End Sub

    ''' <summary>
    ''' The value -1 means no row is chosen, and draw_lot_detail does nothing while cr is negative.
    ''' </summary>
    Dim cr As Integer = -1
    Private Sub DGV_LOTS_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_LOTS.CellClick
        ' A header click gives RowIndex -1, which the guard in draw_lot_detail turns into a no-op.
        cr = e.RowIndex
        draw_lot_detail()
    End Sub
    Sub draw_lot_detail()
        If cr < 0 Then Exit Sub
        Dim lot As Integer
        lot = DGV_LOTS.Rows(cr).Cells(0).Value
        ' Clearing comes before the Nothing check, so a lot without items shows an empty grid, not
        ' the previous lot's items.
        DGV_Lot_Detail.Rows.Clear()
        If IsNothing(Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems) Then Exit Sub
        Dim v, g As Integer
        g = UBound(Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems)
        For y = 1 To g
            v = DGV_Lot_Detail.Rows.Add
            DGV_Lot_Detail.Rows(v).Cells(0).Value = y
            DGV_Lot_Detail.Rows(v).Cells(1).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).okpd2.Code
            ' The code goes in the cell and the matching name in its tooltip, as also done for
            ' okved and okei.
            DGV_Lot_Detail.Rows(v).Cells(1).ToolTipText = Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).okpd2.Name
            DGV_Lot_Detail.Rows(v).Cells(2).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).okved.Code
            DGV_Lot_Detail.Rows(v).Cells(2).ToolTipText = Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).okved.Name
            DGV_Lot_Detail.Rows(v).Cells(3).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).okei.Code
            DGV_Lot_Detail.Rows(v).Cells(3).ToolTipText = Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).okei.Name
            DGV_Lot_Detail.Rows(v).Cells(4).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).name
            DGV_Lot_Detail.Rows(v).Cells(5).Value = NumbWithRazryad(Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).price, 2, ".")
            DGV_Lot_Detail.Rows(v).Cells(6).Value = NumbWithRazryad(Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).quantity, 2, ".")
            DGV_Lot_Detail.Rows(v).Cells(7).Value = NumbWithRazryad(Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).sum, 2, ".")
            DGV_Lot_Detail.Rows(v).Cells(8).Value = Analitics_Arrays(LID).Konkursi(KID).Lots(lot).LotItems(y).AdditionalInfo
        Next

    End Sub
End Class
