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
        If cfg IsNot Nothing Then File.WriteAllText(UserDir & "TenderMan.cfg", cfg)
        MPublicVars.WorkDir = UserDir
    End Sub

    ''' <summary>
    ''' While body runs, every modal form that opens is handed to answer (which fills and closes
    ''' it); returns the titles of those forms.
    ''' </summary>
    Public Function WithDialogs(body As Action, answer As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f.Text & "#" & f.GetHashCode) Then
                                       seen.Add(f.Text & "#" & f.GetHashCode)
                                       answer(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            body()
        Finally
            t.Stop()
        End Try
        Return seen.Select(Function(s) s.Split("#"c)(0)).ToList()
    End Function

    ''' <summary>A server on localhost that answers each connection with the next text.</summary>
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
