''' <summary>
''' Keeps a checked list of e-mail addresses, saved through MOtherFunct to EM.info in the work
''' directory, and mails a notice about one tender to each checked address. Adding or removing an
''' address saves the list again, and so does closing the form. The send handler builds the message
''' from the current user's name and the public fields rn and HyperLink. Afterwards it clears
''' Theme_Letter, so a custom subject lasts for one send only.
''' </summary>
Public Class FMailAdress
    Public rn As String
    Public isVery As Boolean
    Public HyperLink As String
    Public Theme_Letter As String

#Region "TOOLS"
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim strEmail As String = Trim(TBNewEmail.Text)

        If MOtherFunct.isgoodEmail(strEmail) Then
            Beep()
            CLBAdress.Items.Add(strEmail, True)
            saveClbToFile()
            Button2.Enabled = CLBAdress.Items.Count > 0
            System.Threading.Thread.Sleep(200)
            TBNewEmail.Text = ""
        End If

        Beep()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim i As Int32

        Hide()

        ' An empty subject falls back to the default subject.
        If Theme_Letter = "" Then Theme_Letter = "Рассылка TenderMan"

        For i = 0 To CLBAdress.CheckedItems.Count - 1
            Dim sAddr As String = Trim(CLBAdress.CheckedItems(i))
            Dim requestVerb As String = "просит"
            If isVery Then
                requestVerb = "НАСТОЯТЕЛЬНО ПРОСИТ"
            End If

            Dim messageText As String = "Пользователь " + MPublicVars.curUser.Fam + " " + MPublicVars.curUser.Nam + Chr(13) + requestVerb + " Вас обратить внимание на конкурс Р/Н: " + rn + Chr(13) + "Ссылка на страницу конкурса: " + Chr(13) + HyperLink
            ' Each checked item is validated again, and invalid ones are skipped without notice. A
            ' failed send shows a message and the loop goes on.
            If isgoodEmail(sAddr) = True Then
                If Not SendMail(Theme_Letter, messageText, sAddr, Nothing, False, False, False) Then
                    MsgBox_("Не удалось отправить сообщение адресату: " + sAddr, Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "TenderManClient")
                Else
                    Beep()
                End If
            End If

        Next

        Theme_Letter = ""

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' With no selection the index is -1 and nothing is removed, but the list is still saved.
        If CLBAdress.SelectedIndex > -1 Then
            CLBAdress.Items.RemoveAt(CLBAdress.SelectedIndex)
        End If
        Button2.Enabled = CLBAdress.Items.Count > 0
        saveClbToFile()
        Beep()
    End Sub
#End Region

    Sub saveClbToFile()
        Dim lAtomRec = MOtherFunct.CheckedListToAtom(CLBAdress, False)
        MOtherFunct.Save_AtomRecToFile(lAtomRec, MPublicVars.WorkDir, "EM.info")
    End Sub

    Private Sub FMailAdress_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        saveClbToFile()
    End Sub

End Class
