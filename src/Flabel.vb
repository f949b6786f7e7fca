''' <summary>
''' Dialog that asks for a number, prefilled from the clipboard; accept tells the caller whether OK
''' closed it.
''' </summary>
Public Class Flabel
    Public accept As Boolean

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNumeric(TB_Text.Text) Then MsgBox_("Должно быть число", MsgBoxStyle.Critical, "TenderManClient") : Exit Sub
        accept = True
        Hide()
    End Sub

    Private Sub Flabel_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        accept = False
        If My.Computer.Clipboard.ContainsText Then
            Dim s As String = Trim(My.Computer.Clipboard.GetText)
            ' Only numeric text longer than 8 characters is taken, and the clipboard is then
            ' cleared.
            If IsNumeric(s) And Len(s) > 8 Then
                TB_Text.Text = s
                My.Computer.Clipboard.Clear()
            End If
        End If
    End Sub
End Class
