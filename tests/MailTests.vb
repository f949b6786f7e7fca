Imports TenderManClient.My

''' <summary>
''' Mail through the SMTP stand-in (started by test.sh; messages kept in /tmp/tenderman-mail):
''' sharing a tender with the mailing list, and the support request.
''' </summary>
<Collection("UI")>
Public Class MailTests
    ''' <summary>
    ''' Folder where delivered messages appear. Only its .txt files are counted.
    ''' </summary>
    Private Const Box As String = "/tmp/tenderman-mail/"

    ''' <summary>The readable copies of the messages that action delivered.</summary>
    Private Shared Function Delivered(action As Action) As List(Of String)
        ' The folder is created first so GetFiles works on a first run. Files present beforehand
        ' are excluded, the 500 ms pause gives delivery time to finish, and sorting by path fixes
        ' the order that callers index into.
        Directory.CreateDirectory(Box)
        Dim before = Directory.GetFiles(Box, "*.txt").ToList()
        action()
        Threading.Thread.Sleep(500)
        Return Directory.GetFiles(Box, "*.txt").Except(before).OrderBy(Function(p) p).Select(Function(p) File.ReadAllText(p)).ToList()
    End Function

    <Fact>
    Public Sub SharingATenderMailsEachTickedAddressAndKeepsTheList()
        Dim fm = ListTests.StartWithServer()
        Dim row = ListTests.RowOf(fm, "0373100000126000012")
        ' The tender gets status 2 before it is shared. The message that goes out then carries the
        ' urging phrase asserted below.
        MyPublicStatus(fm, "0373100000126000012", 2)
        Dim mails = Delivered(Sub() WithDialogs(Sub() fm.MSendMail.PerformClick(),
            Sub(f)
                Dim m = CType(f, FMailAdress)
                m.CLBAdress.Items.Clear()
                ' Four entries are added, one of them malformed, so only three end up in the list.
                For Each a In {"petrov@example.org", "not an address", "sidorov@example.org", "ivanova@example.org"}
                    m.TBNewEmail.Text = a
                    m.Button1.PerformClick()
                Next
                Assert.Equal(3, m.CLBAdress.Items.Count)
                ' The entry at index 2 is removed and the one at index 1 unticked, so exactly one
                ' ticked address remains to receive mail. EM.info keeps both remaining entries
                ' together with their tick flags.
                m.CLBAdress.SelectedIndex = 2
                m.Button2.PerformClick()
                m.CLBAdress.SetItemChecked(1, False)
                m.Button3.PerformClick()
            End Sub))
        Assert.Equal(1, mails.Count)
        Assert.Contains("To: petrov@example.org", mails(0))
        Assert.Contains("Subject: ГБУ «ЦИТ «Вектор-Тест»   Поставка компьютеров и периферийного оборудования", mails(0))
        Assert.Contains("НАСТОЯТЕЛЬНО ПРОСИТ", mails(0))
        Assert.Contains("regNumber=0373100000126000012", mails(0))
        Assert.Equal({"petrov@example.org" & vbTab & "True", "sidorov@example.org" & vbTab & "False"}, File.ReadAllLines(UserDir & "EM.info"))
    End Sub

    Private Shared Sub MyPublicStatus(fm As FMain, rn As String, status As Integer)
        ' Cell 0 holds the record's index in the data set shown. That index, a 0 and the status
        ' are passed to SetManualStatus.
        MOtherFunct.SetManualStatus(CInt(fm.DGVKonkursi.Rows(ListTests.RowOf(fm, rn)).Cells(0).Value), 0, status)
    End Sub

    <Fact>
    Public Sub SupportRequestGoesOutWithItsAttachmentAndACopy()
        Dim fm = ListTests.StartWithServer()
        Dim attachment = UserDir & "screen.txt"
        File.WriteAllText(attachment, "снимок экрана")
        Dim mails = Delivered(Sub() WithDialogs(Sub() fm.ЗапросВТехподдержкуToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim z = CType(f, FSendZapros)
                Assert.Equal("support@vendor.example", z.TBEmail.Text)
                Assert.Contains("Иванов Иван", z.TBMessage.Text)
                z.TB_SelfEmail.Text = ""
                ' An empty reply address disables sending. Filling it in, together with the
                ' attachment, enables the button again.
                Assert.False(z.Button3.Enabled)
                z.TB_SelfEmail.Text = "ivanov@example.org"
                z.TBEmail2.Text = "boss@example.org"
                z.LBFiles.Items.Add(attachment)
                Assert.True(z.Button3.Enabled)
                z.Button3.PerformClick()
            End Sub))
        ' Two messages arrive in path order: the request with the attachment's name, then the copy
        ' to the second address.
        Assert.Equal(2, mails.Count)
        Assert.Contains("To: support@vendor.example", mails(0))
        Assert.Contains("Email для ответа: ivanov@example.org", mails(0))
        Assert.Contains("screen.txt", mails(0))
        Assert.Contains("To: boss@example.org", mails(1))
    End Sub

    <Fact>
    Public Sub UserInfoIsMailedWithoutThePassword()
        ListTests.StartWithServer()
        MPublicVars.curUser.Pass = "пароль123"
        ' The last argument adds the user's details to the body. The password set just before must
        ' not appear in it.
        Dim mails = Delivered(Sub() Assert.True(MNetFunction.SendMail("Отзыв", "Всё работает.", "support@vendor.example", Nothing, True)))
        Assert.Contains("Пользователь: Иванов Иван", mails(0))
        Assert.DoesNotContain("пароль123", mails(0))
    End Sub

    <Fact>
    Public Sub AFailedSendSaysSoAndKeepsTheMessage()
        Dim fm = ListTests.StartWithServer()
        ' The mail receiver's start script is located four folders above the program's start
        ' folder.
        Dim stubs = Path.GetFullPath(Path.Combine(System.Windows.Forms.Application.StartupPath, "../../../../stubs/mail/start.sh"))
        ' Stopping the receiver makes the send fail. The Finally block restarts it, so later mail
        ' tests still work even if this one fails.
        Process.Start("pkill", "-f stubs/mail/smtp.py").WaitForExit()
        Dim said As New List(Of String)
        Try
            WithDialogs(Sub() fm.ЗапросВТехподдержкуToolStripMenuItem.PerformClick(),
                Sub(f)
                    If TypeOf f Is FSendZapros Then
                        Dim z = CType(f, FSendZapros)
                        z.TBMessage.Text = "Не открывается список конкурсов после обновления."
                        z.Button3.PerformClick()
                        ' After the failed send, the request form stays open with its text intact.
                        ' Other dialogs are recorded by title, and exactly one titled "Error" is
                        ' expected.
                        Assert.True(z.Visible)
                        Assert.Equal("Не открывается список конкурсов после обновления.", z.TBMessage.Text)
                        z.Close()
                    Else
                        said.Add(f.Text)
                        f.Close()
                    End If
                End Sub)
        Finally
            Process.Start("bash", stubs).WaitForExit()
        End Try
        Assert.Equal({"Error"}, said)
    End Sub
End Class
