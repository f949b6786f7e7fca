''' <summary>
''' Detail form that, when shown, fills its fields from the documentationDelivery of
''' MAnalitics.Analitics_Arrays(lid).Konkursi(kid), so lid and kid must be set before showing.
''' </summary>
Public Class FDocViewDetail
    Public kid, lid As Integer

    Private Sub BShowMaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BShowMaps.Click
        ' Uses the current textbox text, so any edit to the place changes what is looked up.
        MNetFunction.ShowPlaceByYandexMaps(TBMestoPostavki.Text)
    End Sub

    Private Sub FDocViewDetail_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        TBMestoPostavki.Text = MAnalitics.Analitics_Arrays(lid).Konkursi(kid).documentationDelivery.place
        TB_Procedure.Text = MAnalitics.Analitics_Arrays(lid).Konkursi(kid).documentationDelivery.procedure

        ' Both date strings go through CDate_, then to getColorAndTextIndicatorsToDate with their
        ' label and picker.
        MOtherFunct.getColorAndTextIndicatorsToDate(MOtherFunct.CDate_(MAnalitics.Analitics_Arrays(lid).Konkursi(kid).documentationDelivery.deliveryStartDateTime), LStart_Getting_Dist, True, DTPStartDate)
        MOtherFunct.getColorAndTextIndicatorsToDate(MOtherFunct.CDate_(MAnalitics.Analitics_Arrays(lid).Konkursi(kid).documentationDelivery.deliveryEndDateTime), LEnd_Getting_Dist, True, DTPEndDate)
    End Sub


End Class
