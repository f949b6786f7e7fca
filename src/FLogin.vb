''' <summary>
''' Login dialog that checks the trimmed login and password through login and stores the result in
''' autorized. It hides itself on success, on cancel, or after the third counted attempt. Showing
''' the form resets the attempt counter and autorized, so each display starts fresh.
''' </summary>
Public Class FLogin

    Inherits Windows.Forms.Form
    Private tryCount As Integer = 0
    Dim sc As String = "LastSession"

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Button clicks and Enter presses add to the same counter.
        tryCount = tryCount + 1
        autorized = login(Trim(TBLogin.Text), Trim(TBPass.Text)) 'проверка логина и пароля непосредственно в login
        If Not autorized Then
            ' The loop runs once; the offsets of minus 10, plus 20 and minus 10 sum to zero, so
            ' the form ends where it started.
            For i As Integer = 1 To 1
                Me.Left = Me.Left - 10
                Threading.Thread.Sleep(50)
                Me.Left = Me.Left + 20
                Threading.Thread.Sleep(50)
                Me.Left = Me.Left - 10
                Threading.Thread.Sleep(100)
                Beep()
            Next
            TBPass.Text = ""
            TBPass.Select()
        Else
            TBPass.Text = ""
            Me.Hide()
        End If

        ' The third attempt hides the form even after a failure, leaving autorized False.
        If tryCount = 3 Then
            Me.Hide()
        End If
    End Sub

    Private Sub FLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        tryCount = 0
        autorized = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TBPass.KeyDown
        ' Unlike the button, a failure here shows a message box and keeps the password text.
        If e.KeyCode = Keys.Enter Then
            tryCount = tryCount + 1
            autorized = login(Trim(TBLogin.Text), Trim(TBPass.Text))
            If Not autorized Then
                MsgBox("Неверное сочетание логин/пароль!", , "Внимание")
            Else
                Me.Hide()
            End If

            If tryCount = 3 Then
                Me.Hide()
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The confirmation appears only when SendMail returns True.
        If SendMail("2", "", "", New String() {}, False, False, False) Then
            MsgBox("Информация о пароле отправлена на указанный при регистрации Email.", MsgBoxStyle.Information, "TenderManClient")
        End If
    End Sub
End Class
