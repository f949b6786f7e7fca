''' <summary>
''' Shows one tender's customer requirements, found through the indexes lid and KID in
''' MAnalitics.Analitics_Arrays. Both fields must be set before the form is shown, because the Shown
''' handler reads them. That handler fills the text boxes with the delivery place and the
''' application and contract guarantee details, then rebuilds the grid of requirements and
''' restrictions. The maps button sends the delivery place to Yandex Maps.
''' </summary>
Public Class Frecvirenments
    Public KID As Integer
    Public lid As Integer
    Private Sub Frecvirenments_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TBMestoPostavki.Text = MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.deliveryPlace
        TB_AG_amount.Text = NumbWithRazryad(MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.applicationGuarantee.amount, 2, ".")
        TB_AG_part.Text = MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.applicationGuarantee.part
        TB_AG_procedureInfo.Text = MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.applicationGuarantee.procedureInfo
        TB_AG_bik.Text = MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.applicationGuarantee.bik

        TB_CG_amount.Text = NumbWithRazryad(MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.contractGuarantee.amount, 2, ".")
        TB_CG_part.Text = MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.contractGuarantee.part
        TB_CG_procedureInfo.Text = MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.contractGuarantee.procedureInfo
        TB_CG_bik.Text = MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.contractGuarantee.bik

        ' The maps button is disabled when there is no delivery place to look up.
        BShowMaps.Enabled = Not TBMestoPostavki.Text = ""

        ' Clearing the grid first keeps rows from piling up if the handler runs again.
        DGV_Add_Requi.Rows.Clear()
        add_row("Преимущества:", getAddreq(MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.AdditionalRequirenments))
        add_row("Требования к участникам:", getAddreq(MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.AdditionalRequirenments))
        ' Empty restriction text is shown as the "Не установлены" placeholder through getTextVal.
        add_row("Ограничения:", getTextVal(MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.restrictInfo))
        add_row("Иностранные товары:", getTextVal(MAnalitics.Analitics_Arrays(lid).Konkursi(KID).customerRequirement.restrictForeignsInfo))
    End Sub

    Sub add_row(prompt_ As String, Text_ As String)
        ' Rows.Add returns the new row's index. The label goes in cell 0 and the value in cell 1,
        ' then the row height is fitted to the text.
        Dim newID = DGV_Add_Requi.Rows.Add()
        DGV_Add_Requi.Rows(newID).Cells(0).Value = prompt_
        DGV_Add_Requi.Rows(newID).Cells(1).Value = Text_
        DGV_Add_Requi.AutoResizeRow(newID)
    End Sub
    Function getTextVal(tx As String) As String
        ' In VB, Nothing compares equal to "", so a missing value also gets the placeholder.
        If tx = "" Or IsNothing(tx) Then
            Return "Не установлены"
        Else
            Return tx
        End If

    End Function

    Private Sub BShowMaps_Click(sender As Object, e As EventArgs) Handles BShowMaps.Click
        ' Uses the text box's current contents rather than re-reading the tender record.
        MNetFunction.ShowPlaceByYandexMaps(TBMestoPostavki.Text)
    End Sub
End Class
