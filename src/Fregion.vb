''' <summary>
''' Lets the user tick regions from Regions_Common, pre-checking those returned by
''' MFTP.GetRegionForAllTheme. OK sets NeedReload, and both buttons hide the form rather than close
''' it, so the caller can read the checked list afterwards.
''' </summary>
Public Class Fregion

    Public NeedReload As Boolean
    Private Sub Fregion_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown

        NeedReload = False


        CLBRegion.Items.Clear()
        Dim ExistRegion() As String = MFTP.GetRegionForAllTheme()

        ' Both arrays are read from index 1, so element 0 of each is never listed or matched.
        For i As Integer = 1 To UBound(Regions_Common)
            Dim NeedCheck As Boolean = False
            For k As Integer = 1 To UBound(ExistRegion)
                If Regions_Common(i) = ExistRegion(k) Then NeedCheck = True
            Next
            CLBRegion.Items.Add(Regions_Common(i), NeedCheck)
        Next

        For j As Integer = 1 To UBound(ExistRegion)
            For i As Integer = 0 To CLBRegion.Items.Count - 1
                If CLBRegion.Items(i) = ExistRegion(j) Then CLBRegion.SetItemChecked(i, True)
            Next
        Next


    End Sub

    Private Sub B_OK_Click(sender As System.Object, e As System.EventArgs) Handles B_OK.Click
        NeedReload = True
        Me.Hide()
    End Sub

    Private Sub B_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles B_Cancel.Click
        Me.Hide()
    End Sub
End Class
