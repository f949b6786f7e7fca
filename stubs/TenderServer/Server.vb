' Stand-in for the tender server that TenderManClient asks for its list of tenders (MClientSide).
' It listens on the loopback only (port 2410 unless given as the first argument) and serves the
' made-up tenders in tenders.json, which sits beside the program.
'
' One connection carries one request: the client writes one JSON object (RequestRec_Client) and
' keeps its side open, so the object is read until its braces balance; then the answer is written
' and the connection closed.
'   MsgType "0"             -> "OK"
'   MsgType "-1", "-2", "-3" -> a new query: the request is kept under a new id, which is answered
'   MsgType = a known id     -> first poll: "Analitics is not ready..", later polls: the matching
'                               tenders as a JSON array of KonkursRec, element 0 an empty
'                               placeholder (the client reads 1 To UBound)
' Anything else is answered with nothing (the client takes an empty answer as a failure).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module Server
    Const NotReady As String = "Analitics is not ready.."

    ' Each entry of tenders.json: {"Region": FTP folder name, "Tender": a KonkursRec as sent}.
    Dim Entries As New List(Of JObject)
    Dim Queries As New Dictionary(Of String, JObject)
    Dim Polls As New Dictionary(Of String, Integer)
    Dim NextId As Integer = 1001
    ReadOnly Gate As New Object

    Sub Main(args As String())
        Dim port As Integer = 2410
        If args.Length > 0 Then port = CInt(args(0))
        LoadData(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tenders.json"))

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("TenderServer: " & Entries.Count & " tenders, listening on 127.0.0.1:" & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim th As New Thread(Sub() Serve(client))
            th.IsBackground = True
            th.Start()
        Loop
    End Sub

    ' Every date in the file is moved by (today - BaseDate) days, so the data never goes stale.
    Sub LoadData(fileName As String)
        Dim root = JObject.Parse(File.ReadAllText(fileName, Encoding.UTF8))
        Dim shift As Integer = CInt((Date.Today - root.Value(Of Date)("BaseDate").Date).TotalDays)
        Dim tenders = CType(root("Tenders"), JArray)
        For Each v In tenders.Descendants().OfType(Of JValue)().ToList()
            If v.Type = JTokenType.Date Then v.Value = CDate(v.Value).AddDays(shift)
        Next
        For Each e As JObject In tenders
            Entries.Add(e)
        Next
    End Sub

    Sub Serve(client As TcpClient)
        Try
            Using client
                Dim stream = client.GetStream()
                stream.ReadTimeout = 10000
                Dim request = ReadRequest(stream)
                Dim reply = Answer(request)
                Dim bytes = Encoding.UTF8.GetBytes(reply)
                stream.Write(bytes, 0, bytes.Length)
            End Using
        Catch ex As Exception
            Console.WriteLine("error: " & ex.Message)
        End Try
    End Sub

    ' Reads bytes until the first JSON object is complete (braces outside strings balance) or the
    ' client closes. Braces and quotes are single bytes in UTF-8, so bytes can be counted as they
    ' come.
    Function ReadRequest(stream As NetworkStream) As String
        Dim data As New MemoryStream
        Dim buf(4095) As Byte
        Dim depth = 0, inString = False, escaped = False, started = False
        Do
            Dim n = stream.Read(buf, 0, buf.Length)
            If n <= 0 Then Exit Do
            data.Write(buf, 0, n)
            For i = 0 To n - 1
                Dim c = ChrW(buf(i))
                If inString Then
                    If escaped Then
                        escaped = False
                    ElseIf c = "\"c Then
                        escaped = True
                    ElseIf c = """"c Then
                        inString = False
                    End If
                ElseIf c = """"c Then
                    inString = True
                ElseIf c = "{"c Then
                    depth += 1
                    started = True
                ElseIf c = "}"c Then
                    depth -= 1
                    If started And depth = 0 Then Return Encoding.UTF8.GetString(data.ToArray())
                End If
            Next
        Loop
        Return Encoding.UTF8.GetString(data.ToArray())
    End Function

    Function Answer(text As String) As String
        Dim req = JObject.Parse(text)
        Dim msgType = Trim(CStr(req("MsgType")))
        SyncLock Gate
            Select Case msgType
                Case "0"
                    Console.WriteLine("test -> OK")
                    Return "OK"
                Case "-1", "-2", "-3"
                    Dim id = CStr(NextId)
                    NextId += 1
                    Queries(id) = req
                    Polls(id) = 0
                    Console.WriteLine("query " & msgType & " -> " & id)
                    Return id
            End Select
            If Not Queries.ContainsKey(msgType) Then
                Console.WriteLine("unknown MsgType " & msgType)
                Return ""
            End If
            Polls(msgType) += 1
            If Polls(msgType) = 1 Then
                Console.WriteLine("poll " & msgType & " -> not ready")
                Return NotReady
            End If
            Dim found = Matching(Queries(msgType))
            Console.WriteLine("poll " & msgType & " -> " & found.Count - 1 & " tenders")
            Return found.ToString(Formatting.None)
        End SyncLock
    End Function

    ' The tenders the query asks for, in file order, after an empty placeholder at index 0:
    ' ZakazType 1 only with Cond_Logic_fz44 and 2 only with Cond_Logic_fz223; a Region among the
    ' theme's ticked Regions (none ticked: any region); DatePublication within Cond_DateFrom ..
    ' Cond_DateTo, whole days, unless Cond_Logic_AllTime; some ticked key phrase with all its words
    ' in the text (none ticked: any); FindStr in the text; the customer's INN in WhiteList with
    ' Cond_OnlyWhite and not in BlackList with Cond_IgnoreBlack; at most MaxCount when above 0.
    Function Matching(req As JObject) As JArray
        Dim res As New JArray(New JObject)
        Dim theme = TryCast(Field(req, "CurrentTheme"), JObject)
        Dim keys = Ticked(Field(theme, "keys"))
        Dim regions = Ticked(Field(theme, "Regions"))
        Dim fz44 = Flag(req, "Cond_Logic_fz44")
        Dim fz223 = Flag(req, "Cond_Logic_fz223")
        Dim allTime = Flag(req, "Cond_Logic_AllTime")
        Dim dateFrom = DateOf(req, "Cond_DateFrom")
        Dim dateTo = DateOf(req, "Cond_DateTo")
        Dim findStr = UCase(Trim(CStr(Field(req, "FindStr"))))
        Dim onlyWhite = Flag(req, "Cond_OnlyWhite")
        Dim ignoreBlack = Flag(req, "Cond_IgnoreBlack")
        Dim white = Numbers(Field(req, "WhiteList"))
        Dim black = Numbers(Field(req, "BlackList"))
        Dim maxCount = If(Field(req, "MaxCount") Is Nothing, 0, Field(req, "MaxCount").ToObject(Of Integer)())

        For Each e In Entries
            If maxCount > 0 AndAlso res.Count - 1 >= maxCount Then Exit For
            Dim t = CType(e("Tender"), JObject)
            Dim zakazType = CInt(t("ZakazType"))
            If zakazType = 1 And Not fz44 Then Continue For
            If zakazType = 2 And Not fz223 Then Continue For
            If regions.Count > 0 AndAlso
                Not regions.Any(Function(r) String.Equals(r, CStr(e("Region")), StringComparison.OrdinalIgnoreCase)) Then Continue For
            Dim published = CDate(t("DatePublication")).Date
            If Not allTime And (published < dateFrom Or published > dateTo) Then Continue For
            Dim text = TenderText(t)
            If keys.Count > 0 AndAlso Not keys.Any(Function(k) AllWordsIn(k, text)) Then Continue For
            If findStr <> "" AndAlso Not text.Contains(findStr) Then Continue For
            Dim inn As Long = 0
            Long.TryParse(CStr(t.SelectToken("customer.inn")), inn)
            If onlyWhite And Not white.Contains(inn) Then Continue For
            If ignoreBlack And black.Contains(inn) Then Continue For
            res.Add(t)
        Next
        Return res
    End Function

    ' What keywords and FindStr are looked for in, upper-cased: the purchase name, the placing
    ' way, the customer's full name and the registry number (as the client's
    ' CreateStringToCompare builds it, with spaces between).
    Function TenderText(t As JObject) As String
        Return UCase(CStr(t("purchaseObjectInfo")) & " " & CStr(t.SelectToken("PlacingWay.Name")) & " " &
                     CStr(t.SelectToken("customer.FullName")) & " " & CStr(t("ReestrNum")))
    End Function

    Function AllWordsIn(phrase As String, text As String) As Boolean
        Dim words = UCase(phrase).Split(New Char() {" "c, ChrW(9)}, StringSplitOptions.RemoveEmptyEntries)
        Return words.Length > 0 AndAlso words.All(Function(w) text.Contains(w))
    End Function

    ' Names of the AtomRec entries whose Code is "True" (slot 0 and empty names are skipped).
    Function Ticked(atoms As JToken) As List(Of String)
        Dim res As New List(Of String)
        If TypeOf atoms Is JArray Then
            For Each a In atoms.OfType(Of JObject)()
                Dim name = Trim(CStr(a("Name")))
                If name <> "" AndAlso String.Equals(Trim(CStr(a("Code"))), "True", StringComparison.OrdinalIgnoreCase) Then res.Add(name)
            Next
        End If
        Return res
    End Function

    ' The entries of a Long array after its placeholder slot 0.
    Function Numbers(arr As JToken) As List(Of Long)
        Dim res As New List(Of Long)
        Dim a = TryCast(arr, JArray)
        If a IsNot Nothing Then
            For i = 1 To a.Count - 1
                res.Add(a(i).ToObject(Of Long)())
            Next
        End If
        Return res
    End Function

    Function Flag(o As JObject, name As String) As Boolean
        Dim v = Field(o, name)
        Return v IsNot Nothing AndAlso v.ToObject(Of Boolean)()
    End Function

    Function DateOf(o As JObject, name As String) As Date
        Dim v = Field(o, name)
        Return If(v Is Nothing, Date.MinValue, v.ToObject(Of Date)().Date)
    End Function

    ' A field by name, ignoring case (VB writes field names as declared); Nothing when missing.
    Function Field(o As JObject, name As String) As JToken
        If o Is Nothing Then Return Nothing
        Dim v = o.GetValue(name, StringComparison.OrdinalIgnoreCase)
        If v Is Nothing OrElse v.Type = JTokenType.Null Then Return Nothing
        Return v
    End Function
End Module
