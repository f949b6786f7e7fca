''' <summary>
''' "О программе": the program's name and version.
''' </summary>
Public Class FAbout
    Private Sub FAbout_Load(sender As Object, e As EventArgs) Handles Me.Load
        L_Title.Text = My.Application.Info.Title
        L_Version.Text = "Версия " & My.Application.Info.Version.ToString
    End Sub
End Class
