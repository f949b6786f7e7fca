' Collects a mail request on a form: subject, message text, a recipient address, an optional
' second recipient, the sender's reply address and a list of attached file paths. Every text
' change re-runs CheckCorrectMessage, which colours each field and enables the send button only
' while all required fields pass. Sending first goes to the main recipient, with the reply address
' appended to the body. Only if that send succeeds does a copy go to the second address, and then
' the form hides.
Imports System.Net.Mail
Public Class FSendZapros

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        With Me.OpenFileDialog1
            LoadParams()
            .FileName = "" : .Filter = "Все файлы|*.*" : .Multiselect = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.LBFiles.Items.Add(.FileName)
                ' Adding a file makes the list non-empty, so the remove button becomes usable.
                Me.Button2.Enabled = (Me.LBFiles.Items.Count > 0)
            End If
        End With
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' With no selection nothing is removed, but the button state is still recalculated.
        If Me.LBFiles.SelectedIndex > (-1) Then Me.LBFiles.Items.RemoveAt(Me.LBFiles.SelectedIndex)
        Me.Button2.Enabled = (Me.LBFiles.Items.Count > 0)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim sA As String() = ListBoxToStringArray(Me.LBFiles)

        ' A failed first send returns early, so the form stays open and no copy is sent.
        If Not SendMail(Trim(Me.TBSubject.Text), Trim(Me.TBMessage.Text) + vbCrLf + "Email для ответа: " & Trim(TB_SelfEmail.Text), Trim(Me.TBEmail.Text), sA, False, False, False) Then
            Exit Sub
        Else
            ' The copy omits the reply-address line, and its send result is ignored.
            If isgoodEmail(Trim(Me.TBEmail2.Text)) Then SendMail(Trim(Me.TBSubject.Text), Trim(Me.TBMessage.Text), Trim(Me.TBEmail2.Text), sA, False, False, False)
            Me.Hide()
        End If
    End Sub
    Function ListBoxToStringArray(ByVal lb As ListBox) As String()
        ' File paths go into slots 1 to Count and slot 0 stays unset, e.g. two files give a
        ' three-slot array.
        Dim sA As String() = New String(lb.Items.Count) {}
        Dim kC As Integer
        For kC = 0 To lb.Items.Count - 1
            sA(kC + 1) = lb.Items(kC)
        Next
        Return sA
    End Function
    Private Sub FSendZapros_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Validates once on display, so the send button starts disabled when the fields are blank.
        CheckCorrectMessage()
    End Sub
    Function CheckCorrectMessage() As Boolean
        Dim allValid As Boolean = True

        If Len(Trim(Me.TBMessage.Text)) < 20 Then Me.TBMessage.BackColor = C_Color_BadData : allValid = False Else Me.TBMessage.BackColor = C_Color_GoodData
        If Len(Trim(Me.TBSubject.Text)) < 5 Then Me.TBSubject.BackColor = C_Color_BadData : allValid = False Else Me.TBSubject.BackColor = C_Color_GoodData
        If Not isgoodEmail(Me.TBEmail.Text) Then Me.TBEmail.BackColor = C_Color_BadData : allValid = False Else Me.TBEmail.BackColor = C_Color_GoodData
        ' The second address only gets coloured and never clears allValid, so it stays optional.
        If Not isgoodEmail(Me.TBEmail2.Text) Then Me.TBEmail2.BackColor = C_Color_BadData Else Me.TBEmail2.BackColor = C_Color_GoodData
        If Not isgoodEmail(Me.TB_SelfEmail.Text) Then Me.TB_SelfEmail.BackColor = C_Color_BadData : allValid = False Else Me.TB_SelfEmail.BackColor = C_Color_GoodData

        Me.Button3.Enabled = allValid

        Return allValid
    End Function
    Private Sub TBEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBEmail.TextChanged
        CheckCorrectMessage()
    End Sub
    Private Sub TBEmail2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBEmail2.TextChanged
        CheckCorrectMessage()
    End Sub
    Private Sub TBSubject_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBSubject.TextChanged
        CheckCorrectMessage()
    End Sub
    Private Sub TBMessage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBMessage.TextChanged
        CheckCorrectMessage()
    End Sub
    Private Sub TB_SelfEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_SelfEmail.TextChanged
        CheckCorrectMessage()
    End Sub
End Class
