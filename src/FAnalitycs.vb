''' <summary>
''' Dialog form whose public accept flag is reset to False on every show and set True only when
''' Button1 hides it.
''' </summary>
Public Class FAnalitycs
    Public accept As Boolean


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        accept = True
        Me.Hide()
    End Sub

    Private Sub FAnalitycs_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        accept = False
    End Sub
End Class
