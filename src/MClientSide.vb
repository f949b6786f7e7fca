' Runs the client side of a request and answer exchange with a TCP server. A request is built from
' the main form's filter controls and shared state, serialized to JSON, and sent over a new
' connection, and the reply is read until the server closes the stream. SendRequest handles the
' reply by request type. Zero updates the registration and authorization flags, and a negative
' type stores the returned text in RequestBuffer.MsgID. A positive type sends that stored ID back
' and, unless the reply is the not-ready text, loads the received records into slot zero of
' Analitics_Arrays, so a negative request has to come before a positive one.
Imports System.Net.Sockets
Imports System.Text
Imports System.IO

Imports Newtonsoft.Json


Module MClientSide
    'Server
    Public ServerIP As String
    Public LocalServerIP As String = "127.0.0.1"
    Public ServerPort As Integer = 2410
    Public ServerIsConnected As Boolean = True

    Public PublicAddFilter() As Integer

    '-----TCP-Async---------------
    Public RequestBuffer As RequestBufferRec
    Public WaitForServerAnswer As Boolean = False
    Public Structure RequestBufferRec
        Dim MsgType As Integer
        Dim MsgID As String
        Dim TCP_Answer As Boolean
        Dim Loaded As Boolean
        Dim counter As Integer
        Dim inRequest As Boolean
    End Structure
    Public MaxCountSendedKonkurses As Integer
    '--------------------
    Public C_NotReadyAnswMsg As String = "Analitics is not ready.."

    Public NeedAuthorization As Boolean = True
    Public NeedRegistration As Boolean = False

    Public Function SendRequest(ReqType As Integer) As Boolean
        Dim Res As Boolean = False
        ' When StartAction is set, the function returns the default False without sending
        ' anything.
        If StartAction = True Then Exit Function
        RequestBuffer.inRequest = True

        ' Only type -1 sets WaitForServerAnswer, disables the grid and shows PictureBox1, and
        ' nothing in this module reverses those changes.
        If ReqType = -1 Then
            WaitForServerAnswer = True
            FMain.DGVKonkursi.Enabled = False
            FMain.PictureBox1.Visible = True
        End If
        Dim SendToServer As String

        SendToServer = GetResponseDataStructure(ReqType)

        Dim sAnswer As String = ""
        '-------------------------------------
        RequestBuffer.inRequest = True
        sAnswer = SendResponseToServer(SendToServer)
        RequestBuffer.inRequest = False

        ' An empty answer counts as failure, and because SendResponseToServer returns an empty
        ' string on any exception, network errors also end up returning False here.
        Res = sAnswer <> ""
        If Res Then
            If ReqType < 0 Then
                RequestBuffer.MsgType = ReqType
                RequestBuffer.MsgID = sAnswer
                RequestBuffer.Loaded = False
                ' TCP_Answer is True only when ServerIP differs from the loopback address held in
                ' LocalServerIP.
                RequestBuffer.TCP_Answer = ServerIP <> LocalServerIP
                RequestBuffer.counter = 30
                RequestBuffer.inRequest = False
            End If
            If ReqType = 0 Then
                ' Any other non-empty reply leaves both flags unchanged but still makes the
                ' function return True.
                If sAnswer = "NR" Then NeedRegistration = True
                If sAnswer = "OK" Then NeedAuthorization = False
            End If
            If ReqType > 0 Then
                ' The exact not-ready text leaves Loaded False, so a later positive request can
                ' ask for the same MsgID again.
                If sAnswer <> C_NotReadyAnswMsg Then
                    GetKonkursRec(sAnswer)
                    RequestBuffer.Loaded = True
                End If
            End If
        End If
        Return Res
    End Function

    Public Function SendResponseToServer(Msg As String) As String
        Dim Res As String = ""
        Dim client As New TcpClient
        Dim stream As NetworkStream
        Try
            ' Each call opens a new connection and writes raw UTF-8 with no length prefix, so the
            ' end of the reply is known only when Read returns 0 after the server closes its side.
            client.Connect(ServerIP, ServerPort)
            stream = client.GetStream
            Dim sndMsg() As Byte
            sndMsg = Encoding.UTF8.GetBytes(Msg)
            stream.Write(sndMsg, 0, sndMsg.Length)

            Dim rcvMsg() As Byte = New Byte(1000) {}
            Dim stb As New StringBuilder
            Dim totalBytesRead As Integer = 0
            ' The stateful Decoder carries a multi-byte UTF-8 character that is split across two
            ' 1001-byte reads into the next call, and chars is sized with GetMaxCharCount so one
            ' full buffer always fits.
            Dim decoder As Decoder = Encoding.UTF8.GetDecoder()
            Dim chars(Encoding.UTF8.GetMaxCharCount(rcvMsg.Length) - 1) As Char
            Dim numberOfBytesRead As Integer
            Dim n As Integer = 0
            Do
                n += 1

                numberOfBytesRead = stream.Read(rcvMsg, 0, rcvMsg.Length)
                totalBytesRead += numberOfBytesRead
                Dim charCount As Integer = decoder.GetChars(rcvMsg, 0, numberOfBytesRead, chars, 0)
                stb.Append(chars, 0, charCount)

                ' DoEvents lets the form process messages between reads of a reply.
                Application.DoEvents()
            Loop While numberOfBytesRead > 0

            Res = stb.ToString
        Catch ex As Exception
            ' A failure to connect, write or read beeps and leaves Res empty.
            Beep()
        Finally
            ' stream is still Nothing when Connect throws, so it is closed only if it was opened.
            If Not IsNothing(stream) Then stream.Close()
            client.Close()
        End Try
        Return Res
    End Function

    ''' <summary>
    ''' Json.NET takes the property names in the request from these field names, so renaming a field
    ''' changes what the server receives.
    ''' </summary>
    Public Structure RequestRec_Client
        Dim MsgType As String
        Dim UserInfo As String

        'filters
        'ConditionLogicCode
        Dim Cond_Logic0 As Boolean
        Dim Cond_Logic1 As Boolean
        Dim Cond_Logic2 As Boolean
        Dim Cond_Logic3 As Boolean
        Dim Cond_Logic_m1 As Boolean
        Dim Cond_Logic_fz44 As Boolean
        Dim Cond_Logic_fz223 As Boolean

        'White & Black Lists
        Dim Cond_OnlyWhite As Boolean
        Dim WhiteList() As Long
        Dim Cond_IgnoreBlack As Boolean
        Dim BlackList() As Long

        'Time limits
        Dim Cond_Logic_AllTime As Boolean
        Dim Cond_DateFrom As Date
        Dim Cond_DateTo As Date

        'Text Filter
        Dim FindStr As String

        'RNs
        Dim ReestrNumbs() As Integer
        Dim CurrentTheme As ThemesRec
        Dim MaxCount As Integer
    End Structure

    Public Function GetResponseDataStructure(ReqType As Integer) As String
        Dim DataStructure As New RequestRec_Client

        If ReqType <= 0 Then
            ' MsgType is a String, so a number such as -1 is sent as its text, while positive
            ' types send the ID the server returned earlier.
            DataStructure.MsgType = ReqType
        Else
            DataStructure.MsgType = RequestBuffer.MsgID
        End If

        ' ReDim to (0) makes each array hold one element, so it is serialized as an array rather
        ' than null even when no list entries are added.
        ReDim DataStructure.WhiteList(0)
        ReDim DataStructure.BlackList(0)
        ReDim DataStructure.ReestrNumbs(0)
        DataStructure.UserInfo = GetUserInfo(ReqType = 2)

        DataStructure.Cond_Logic0 = FMain.CBLogic0.Checked
        DataStructure.Cond_Logic1 = FMain.CBLogic1.Checked
        DataStructure.Cond_Logic2 = FMain.CBLogic2.Checked
        DataStructure.Cond_Logic3 = FMain.CBLogic3.Checked
        DataStructure.Cond_Logic_m1 = FMain.CBLogic_m1.Checked
        DataStructure.Cond_Logic_fz44 = FMain.CB_FZ44.Checked
        DataStructure.Cond_Logic_fz223 = FMain.CB_FZ223.Checked
        DataStructure.Cond_OnlyWhite = FMain.CB_Only_White.Checked
        DataStructure.Cond_IgnoreBlack = FMain.CB_Ignore_Black.Checked
        ' When either option is checked, every WAB entry from index 1 is sorted by Code into the
        ' white or black list, and both lists are sent.
        If DataStructure.Cond_OnlyWhite Or DataStructure.Cond_IgnoreBlack Then
            For i = 1 To UBound(WAB)
                If WAB(i).Code Then
                    AddIntToIntssArray(DataStructure.WhiteList, WAB(i).Name, False)
                Else
                    AddIntToIntssArray(DataStructure.BlackList, WAB(i).Name, False)
                End If
            Next
        End If

        DataStructure.Cond_Logic_AllTime = FMain.CBAllTime.Checked
        DataStructure.Cond_DateFrom = FMain.DTPFilterFrom.Value.Date
        DataStructure.Cond_DateTo = FMain.DTPFilterTO.Value.Date

        DataStructure.FindStr = FMain.TBFindText.Text

        DataStructure.CurrentTheme = Konkurses(CurrenThemeID)
        DataStructure.MaxCount = MaxCountSendedKonkurses

        Return JsonConvert.SerializeObject(DataStructure)
    End Function

    Public Function GetUserInfo(additionaldata As Boolean) As String
        Return curUser.UserID
    End Function

    Public Function GetKonkursRec(GetServerData As String) As Boolean
        Dim Res As Boolean = False
        Dim REkonk() As KonkursRec

        Try
            REkonk = JsonConvert.DeserializeAnonymousType(GetServerData, REkonk)

            ' The counter is UBound, and the loop below starts at 1, so a reply of 4 records gives
            ' a counter of 3 and visits entries 1 to 3, while a null result throws and is passed
            ' to TakeError.
            Analitics_Arrays(0).konkursCounter = UBound(REkonk)
            Analitics_Arrays(0).Options = New AnalitRec
            Analitics_Arrays(0).Konkursi = REkonk
            ReDim Analitics_Arrays(0).Protocols(0)
            ReDim Analitics_Arrays(0).RNs_k(0)
            ReDim Analitics_Arrays(0).RNs_p(0)
            Analitics_Arrays(0).protocolsCounter = 0

            For n As Integer = 1 To UBound(Analitics_Arrays(0).Konkursi)
                Dim LocalDir As String = WorkDir & Analitics_Arrays(0).Konkursi(n).ReestrNum & "\"
                ' Records that have a konkurs.info file under WorkDir and their ReestrNum also get
                ' that local file loaded into them.
                If My.Computer.FileSystem.FileExists(LocalDir & "konkurs.info") Then
                    LoadKonkursInfo(Analitics_Arrays(0).Konkursi(n), LocalDir, False, False)
                End If
            Next

            REkonk = Nothing
            Res = True
        Catch ex As Exception
            TakeError(ex, False)
        End Try
        Return Res
    End Function

    Public Function TestConnection() As Boolean
        Dim Res As Boolean = False
        Try
            ' SendRequest returns False for network failures without throwing, so this Catch only
            ' handles exceptions raised elsewhere, such as in form access or serialization.
            Res = SendRequest(0)
        Catch ex As Exception
            Res = False
            'process result like connection failure.
        End Try
        Return Res
    End Function

End Module
