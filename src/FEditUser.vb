''' <summary>
''' Collects a user's profile, colours each input by validity as it is typed, and enables BOK only
''' when the required inputs pass and CB_SOPD is checked. Every TextChanged handler and the checkbox
''' handler call setokbutton, which runs the isgood validators again. accept is cleared on Shown and
''' by Bcancel, and set only by BOK_Click. BOK_Click copies the trimmed inputs into curUser, derives
''' UserID, calls SaveParams and hides the form.
''' </summary>
Public Class FEditUser
    Public accept As Boolean
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Bcancel.Click
        accept = False
        Hide()
    End Sub

    Private Sub TBLogin_TextChanged(sender As Object, e As EventArgs) Handles TBLogin.TextChanged
        setokbutton()
    End Sub

    Private Sub TPOrg_TextChanged(sender As Object, e As EventArgs) Handles TBOrg.TextChanged
        setokbutton()
    End Sub

    Private Sub TBEMail_TextChanged(sender As Object, e As EventArgs) Handles TBEMail.TextChanged
        setokbutton()
    End Sub

    Private Sub TBFam_TextChanged(sender As Object, e As EventArgs) Handles TBFam.TextChanged
        setokbutton()
    End Sub


    Private Sub TBPass1_TextChanged(sender As Object, e As EventArgs) Handles TBPass1.TextChanged
        setokbutton()
    End Sub

    Private Sub TPPass_TextChanged(sender As Object, e As EventArgs) Handles TBPass.TextChanged
        setokbutton()
    End Sub

    ''' <summary>
    ''' Each box is coloured on its own, but only login, Pass1, Fam, EMail, Org and the CB_SOPD
    ''' checkbox gate BOK. Nam, Pass, Doljnost and Phone only get coloured. isgoodPass1 compares
    ''' against TBPass, so editing TBPass has to rerun this whole check to refresh the confirmation
    ''' box and BOK.
    ''' </summary>
    Public Sub setokbutton()
        If isgoodlogin(TBLogin.Text) = True Then
            TBLogin.BackColor = C_Color_GoodData
        Else
            TBLogin.BackColor = C_Color_BadData
        End If
        If isgoodOrg(TBOrg.Text) = True Then
            TBOrg.BackColor = C_Color_GoodData
        Else
            TBOrg.BackColor = C_Color_BadData
        End If
        If isgoodEmail(TBEMail.Text) = True Then
            TBEMail.BackColor = C_Color_GoodData
        Else
            TBEMail.BackColor = C_Color_BadData
        End If
        If isgoodFam(TBFam.Text) = True Then
            TBFam.BackColor = C_Color_GoodData
        Else
            TBFam.BackColor = C_Color_BadData
        End If
        If isgoodFam(TBNam.Text) = True Then
            TBNam.BackColor = C_Color_GoodData
        Else
            TBNam.BackColor = C_Color_BadData
        End If
        If isgoodPass1(TBPass1.Text) = True Then
            TBPass1.BackColor = C_Color_GoodData
        Else
            TBPass1.BackColor = C_Color_BadData
        End If

        If isgoodPass(TBPass.Text) = True Then
            TBPass.BackColor = C_Color_GoodData
        Else
            TBPass.BackColor = C_Color_BadData
        End If
        If isgoodPass1(TBPass1.Text) = True Then
            TBPass1.BackColor = C_Color_GoodData
        Else
            TBPass1.BackColor = C_Color_BadData
        End If
        If isgoodDoljnost(TBDoljnost.Text) = True Then
            TBDoljnost.BackColor = C_Color_GoodData
        Else
            TBDoljnost.BackColor = C_Color_BadData
        End If
        If isgoodPhone(TBPhone.Text) = True Then
            TBPhone.BackColor = C_Color_GoodData
        Else
            TBPhone.BackColor = C_Color_BadData
        End If

        ' The non-short-circuit And evaluates every validator. Any single False disables the
        ' button.
        BOK.Enabled = isgoodlogin(TBLogin.Text) And isgoodPass1(TBPass1.Text) And isgoodFam(TBFam.Text) _
                      And isgoodEmail(TBEMail.Text) And isgoodOrg(TBOrg.Text) And CB_SOPD.Checked

    End Sub

    ''' <summary>
    ''' Rejections use Exit Function, so the function returns its default of False. Example: "(495)
    ''' 123-45-67" has only allowed characters and 10 digits, so it passes. "123-4567" has 7 digits
    ''' and fails at the count check.
    ''' </summary>
    Public Function isgoodPhone(s As String) As Boolean
        s = Trim(s)
        If Len(s) < 7 Then Exit Function
        Dim cnt As Integer
        cnt = 0
        For i As Integer = 1 To Len(s)
            If IsNumeric(Mid(s, i, 1)) Then cnt = cnt + 1
            ' Any character other than a digit, "-", "(", ")" or a space rejects the whole string
            ' at once.
            If Not (IsNumeric(Mid(s, i, 1)) Or Mid(s, i, 1) = "-" Or Mid(s, i, 1) = "(" Or Mid(s, i, 1) = ")" Or Mid(s, i, 1) = " ") Then Exit Function
        Next i
        If cnt < 10 Then Exit Function
        Return True
    End Function

    Public Function isgoodDoljnost(s As String) As Boolean
        Return True
    End Function
    Public Function isgoodlogin(s As String) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Also applied to TBNam. The trimmed length must be at least 3, so "Ann" passes and " Al "
    ''' fails.
    ''' </summary>
    Public Function isgoodFam(s As String) As Boolean
        s = Trim(s)
        If Len(s) < 3 Then Exit Function
        Return True
    End Function

    Public Function isgoodOrg(s As String) As Boolean
        s = Trim(s)
        If Len(s) < 3 Then Exit Function
        Return True
    End Function

    Public Function isgoodPass(s As String) As Boolean
        s = Trim(s)
        If Len(s) < 4 Then Exit Function
        Return True
    End Function

    ''' <summary>
    ''' The confirmation must be at least 4 characters after trimming and equal the trimmed TBPass.
    ''' For example, "abcd " matches " abcd".
    ''' </summary>
    Public Function isgoodPass1(s As String) As Boolean
        s = Trim(s)
        If Len(s) < 4 Then Exit Function
        If s <> Trim(TBPass.Text) Then Exit Function
        Return True
    End Function
    ''' <summary>
    ''' accept is set before the fields are copied. All values are stored trimmed, and Pass is taken
    ''' from TBPass rather than the confirmation box.
    ''' </summary>
    Private Sub BOK_Click(sender As Object, e As EventArgs) Handles BOK.Click
        accept = True
        With curUser
            .Login = Trim(TBLogin.Text)
            .Fam = Trim(TBFam.Text)
            .Nam = Trim(TBNam.Text)
            .Pass = Trim(TBPass.Text)
            .Phone = Trim(TBPhone.Text)
            .ORGName = Trim(TBOrg.Text)
            .EMail = Trim(TBEMail.Text)
            .Post = Trim(TBDoljnost.Text)
            .SOPD = CB_SOPD.Checked
            ' This must come after Fam, Nam and EMail are assigned because it reads them back from
            ' curUser. Changing any of those three therefore changes UserID.
            .UserID = Md5_(curUser.Fam & curUser.Nam & curUser.EMail)
        End With

        ' Called only after curUser is fully populated.
        SaveParams()
        Hide()
    End Sub

    Private Sub FEditUser_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Clears accept when the form is shown, so a stale True does not carry over.
        accept = False
    End Sub

    Private Sub TBDoljnost_TextChanged(sender As Object, e As EventArgs) Handles TBDoljnost.TextChanged
        setokbutton()
    End Sub

    Private Sub TBPhone_TextChanged(sender As Object, e As EventArgs) Handles TBPhone.TextChanged
        setokbutton()
    End Sub

    Private Sub TBNam_TextChanged(sender As Object, e As EventArgs) Handles TBNam.TextChanged
        setokbutton()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CB_SOPD.CheckedChanged
        setokbutton()
    End Sub
End Class
