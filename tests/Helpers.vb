Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' What the tests share: a fresh work folder for the current user, a way to answer the modal
''' dialogs that the program opens, and a one-shot tender-server answer.
''' </summary>
Module Helpers
    Public ReadOnly Property UserDir As String
        Get
            Return Path.Combine(System.Windows.Forms.Application.StartupPath, "Users", Environment.UserName) & "/"
        End Get
    End Property

    ''' <summary>Empties the user's work folder and points WorkDir at it.</summary>
    Public Sub FreshUser(Optional cfg As String = Nothing)
        If Directory.Exists(UserDir) Then Directory.Delete(UserDir, True)
        Directory.CreateDirectory(UserDir)
        If cfg IsNot Nothing Then File.WriteAllText(UserDir & "TenderMan.cfg", cfg, Text.Encoding.GetEncoding(1251))
        MPublicVars.WorkDir = UserDir
        ' A main window left from an earlier test must not redraw (and reset flags) meanwhile.
        TenderManClient.My.MyProject.Forms.FMain.Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' While body runs, every modal form that opens is handed to answer (which fills and closes
    ''' it); returns the titles of those forms. A new watcher starts before each answer, so the
    ''' dialogs that an answer opens are answered too.
    ''' </summary>
    Public Function WithDialogs(body As Action, answer As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of Form)
        Dim titles As New List(Of String)
        Dim timers As New List(Of System.Windows.Forms.Timer)
        Dim watch As Action = Nothing
        Dim failure As Exception = Nothing
        watch = Sub()
                    Dim t As New System.Windows.Forms.Timer With {.Interval = 150}
                    timers.Add(t)
                    AddHandler t.Tick, Sub()
                                           Dim f = System.Windows.Forms.Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not seen.Contains(x))
                                           If f Is Nothing Then Return
                                           seen.Add(f)
                                           titles.Add(f.Text)
                                           t.Stop()
                                           watch()
                                           Try
                                               answer(f)
                                           Catch ex As Exception
                                               If failure Is Nothing Then failure = ex
                                               f.Close()
                                           End Try
                                       End Sub
                    t.Start()
                End Sub
        watch()
        Try
            body()
        Finally
            timers.ForEach(Sub(t) t.Stop())
        End Try
        If failure IsNot Nothing Then Throw New Exception("A dialog's answer failed", failure)
        Return titles
    End Function

    ''' <summary>A server on localhost that answers each connection with the next text.</summary>
    ''' <summary>
    ''' Runs the message loop, idle events included as the program's own loop raises them, until done
    ''' says so (without done, for the whole time) or the seconds are over.
    ''' </summary>
    Public Sub Pump(seconds As Double, Optional done As Func(Of Boolean) = Nothing)
        Dim until = Now.AddSeconds(seconds)
        Do
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.RaiseIdle(EventArgs.Empty)
            Threading.Thread.Sleep(20)
        Loop Until (done IsNot Nothing AndAlso done()) OrElse Now > until
    End Sub

    Public Sub Press(f As Form, buttonText As String)
        Dim b = f.Controls.OfType(Of Button).FirstOrDefault(Function(x) x.Text = buttonText)
        If b Is Nothing Then f.Close() Else b.PerformClick()
    End Sub

    Public Function AnswerServer(ParamArray answers() As String) As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim th As New Thread(Sub()
                                 For Each a In answers
                                     Using c = l.AcceptTcpClient()
                                         Dim s = c.GetStream()
                                         Dim buf(65535) As Byte
                                         s.Read(buf, 0, buf.Length)
                                         Dim b = Text.Encoding.UTF8.GetBytes(a)
                                         s.Write(b, 0, b.Length)
                                     End Using
                                 Next
                                 l.Stop()
                             End Sub) With {.IsBackground = True}
        th.Start()
        Return CType(l.LocalEndpoint, IPEndPoint).Port
    End Function
End Module
