''' <summary>
''' The start job: action_start on an empty work folder.
''' </summary>
<Collection("UI")>
Public Class StartTests
    <Fact>
    Public Sub FirstStartWritesDefaultThemeAndAsksForUserData()
        Dim port = AnswerServer("OK", "7")
        ' Setting the My.Forms default instance to Nothing makes the next access build a fresh
        ' FEditUser, so no field values carry over from an earlier test.
        TenderManClient.My.MyProject.Forms.FEditUser = Nothing
        ' The config keys are separated by vbCr, and ServerPort points at the local answer server
        ' started just above.
        FreshUser("[Common]" & vbCr & "ServerIP=localhost" & vbCr & "ServerPort=" & port & vbCr)
        Dim titles = WithDialogs(AddressOf MAction.action_start,
            Sub(f)
                If TypeOf f Is FEditUser Then
                    Dim fe = CType(f, FEditUser)
                    Assert.False(fe.BOK.Enabled)
                    fe.TBPass.Text = "secret" : fe.TBPass1.Text = "secret"
                    fe.TBFam.Text = "Иванов" : fe.TBNam.Text = "Иван"
                    fe.TBEMail.Text = "ivanov@example.org" : fe.TBOrg.Text = "ООО Ромашка"
                    ' With every text field filled, OK still stays disabled until the CB_SOPD box
                    ' is checked.
                    Assert.False(fe.BOK.Enabled)
                    fe.CB_SOPD.Checked = True
                    Assert.True(fe.BOK.Enabled)
                    fe.BOK.PerformClick()
                Else
                    f.Close()
                End If
            End Sub)
        Assert.Equal({"Введите свои данные"}, titles)
        Assert.Contains("[По умолчанию]", File.ReadAllText(UserDir & "Themes.cfg", Text.Encoding.GetEncoding(1251)))
        Assert.Equal("По умолчанию", TenderManClient.My.MyProject.Forms.FMain.MThemes.DropDownItems(0).Text)
        ' UserID is the MD5 of surname, first name and email joined with no separators.
        Assert.Contains("UserID=" & MSecurity.Md5_("ИвановИванivanov@example.org"), File.ReadAllText(UserDir & "TenderMan.cfg"))
        ' The "7" given to AnswerServer comes back as the request's message ID.
        Assert.Equal("7", MClientSide.RequestBuffer.MsgID)
    End Sub
End Class
