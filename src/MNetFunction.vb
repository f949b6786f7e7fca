Imports Microsoft.Win32.Registry
Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports System.IO.Compression

Module MNetFunction
    ''' <summary>
    ''' Module-level registry handle shared by every GetDefBrouser call; each call reassigns it,
    ''' first to the user's http choice key and then to the command key of the chosen ProgId.
    ''' </summary>
    Dim key As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Picks the link used to open a tender on its trading platform. A urlVSRZ that contains "http"
    ''' wins outright. Otherwise two recognised substrings of the platform URL each build a search
    ''' link, one keyed on ReestrNum and the other on the code from GetRZDCode. Any other platform
    ''' falls back to its plain URL.
    ''' </summary>
    Public Function createFindStringForETP(KREC As KonkursRec) As String
        Dim url = KREC.ETP.URL
        'Returns the URL of the electronic trading platform from the given KonkursRec object
        'Parameters:
        'KREC - A KonkursRec object
        'Returns:
        'A string containing the URL of the electronic trading platform
        If InStr(KREC.urlVSRZ, "http") > 0 Then
            createFindStringForETP = KREC.urlVSRZ
            Exit Function
        End If
        ' InStr returns 0 when the substring is absent, so only a positive result selects a
        ' platform-specific search link. The first match in this chain wins.
        If InStr(url, "roseltorg") > 0 Then
            createFindStringForETP = "https://www.roseltorg.ru/trade/view/?id=" & KREC.ReestrNum
        ElseIf InStr(url, "etzp.rzd") > 0 Then
            createFindStringForETP = "http://tender.rzd.ru/tender/public/ru?cod=" + GetRZDCode(KREC) + "&deal_type=&property_type_id=&organaizer_id=&city_id=&status_type=&name=&date_from=&date_to=&action=filtr&STRUCTURE_ID=4078&layer_id=&x=0&y=0"
        Else
            createFindStringForETP = url
        End If
    End Function

    Public Function GetRZDCode(ByRef krec As KonkursRec)
        '''''получить номер для поиска на сайте RZD
        '''''Например, для обрабатываемого конкурса 09-24905-035/24 надо произвести поиск с помощью строки:
        '''''http://tender.rzd.ru/tender/public/ru?cod=035%2F24&deal_type=&property_type_id=&organaizer_id=&city_id=&status_type=&name=&date_from=&date_to=&action=filtr&STRUCTURE_ID=4078&layer_id=&x=0&y=0
        '''''Задача данной процедуры - произвести приведение стоки 09-24905-035/24 к виду 035%2F24
        Dim rn = krec.purchaseObjectInfo
        ' Binary compare makes the "№" and "на " searches case- and culture-exact. If "№" is
        ' missing, the whole purchaseObjectInfo text is encoded unchanged.
        Dim ii = InStr(rn, "№", CompareMethod.Binary)
        If ii > 0 Then
            rn = Trim(Mid(rn, ii + 1))
            Dim ij = InStr(rn, "на ", CompareMethod.Binary)
            If ij > 0 Then
                ' ij - 2 stops the cut before the space that precedes "на". For "035/24 на
                ' поставку", ij is 8, and Mid(rn, 1, 6) keeps "035/24".
                rn = Trim(Mid(rn, 1, ij - 2))
            End If
        End If

        Dim rz As String = ""
        Dim l = Len(rn)
        ' Percent-encodes only "/" so the code can go into a query string. All other characters,
        ' including spaces, are copied as they are.
        For i = 1 To l
            Dim c = Mid(rn, i, 1)
            If c = "/" Then
                rz &= "%2F"
            Else
                rz &= c
            End If
        Next i
        GetRZDCode = rz
    End Function
    ''' <summary>
    ''' Downloads the protocol print form for kr.NID. It returns True once the page is fetched. The
    ''' page is transformed and saved only when the tender has a platform URL. It is stored as
    ''' OA_&lt;NID&gt;.prot in the tender's work folder, an extension that addNewFileToKonkursRec
    ''' later refuses to list as an attachment.
    ''' </summary>
    Public Function GetProtokolFromInet(ByRef kr As KonkursRec) As Boolean
        GetProtokolFromInet = False
        Dim html As String = ""
        Try
            Dim NotificationID = kr.NID
            ' Exit Function inside Try still runs the Finally block. So an empty NID, a failed
            ' download or any swallowed exception leaves the result False and shows the error box.
            If NotificationID = "" Then Exit Function
            Dim Url = "http://zakupki.gov.ru/pgz/printForm?type=PROTOCOL&id=" & NotificationID
            Dim isOK = TryToGetHTML(Url, html, False)
            If Not isOK Then Exit Function
            ' With no platform URL the branch does nothing, yet the function still reports success
            ' because the fetch itself worked.
            If kr.ETP.URL = "" Then
                'Пытаться будем только в РТС-тендере
            Else
                html = TransformHTML(html)
                ' An empty result from TransformHTML skips the save but still counts as success.
                If html <> "" Then SaveTextToFile(WorkDir & kr.ReestrNum & "\", "OA_" & kr.NID & ".prot", html)
            End If
            GetProtokolFromInet = True

        Catch ex As Exception
        Finally
            If GetProtokolFromInet = False Then MsgBox("Не удалось получить протокол по конкурсу с реестровым номером:" & kr.NID, MsgBoxStyle.Critical, "TenderManClient")
        End Try
    End Function

    ''' <summary>
    ''' Finds the user's default browser executable for http links. The ProgId from the user's
    ''' choice key leads to that class's open command. The fallback is Explorer.exe when the ProgId
    ''' is empty or any registry step throws.
    ''' </summary>
    Public Function GetDefBrouser() As String
        Dim browser As String = """Explorer.exe"""
        Try
            key = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\Shell\Associations\UrlAssociations\http\UserChoice", False)
            Dim progId As String = CStr(key.GetValue("ProgId"))
            If progId <> "" Then
                key = My.Computer.Registry.ClassesRoot.OpenSubKey(progId & "\shell\open\command", False)
                browser = CStr(key.GetValue(""))
                ' The command normally starts with a quoted executable path. Searching for a quote
                ' from position 2 finds the closing quote, so "x.exe" "%1" is cut to "x.exe",
                ' quotes included, dropping the arguments.
                browser = Mid(browser, 1, InStr(2, browser, """"))
            End If
        Catch ex As Exception
            TakeError(ex, False)
        End Try
        Return browser
    End Function

    '''''''''''''''''''''''''Запустить браузер по ссылке'
    '''''''''''''''''''''''''strURL - строка с HTTP-адресом
    '''''''''''''''''''''''''iWindowStyle - номер стиля окна - см. переменные VbAppWinStyle, в VB.NET константы, например: vbNormalFocus
    Function RunBrowser(ByVal strURL As String, ByVal iWindowStyle As AppWinStyle) As Long
        Try
            ' The URL is wrapped in quotes so it reaches the browser as one argument. Quotes
            ' inside it become %22 so they cannot end that argument early. Errors go to TakeError
            ' instead of propagating.
            Shell(GetDefBrouser() & " """ & Replace(strURL, """", "%22") & """", iWindowStyle)
        Catch ex As Exception
            TakeError(ex, False)
        End Try

    End Function

    Function SendMailByDefClient(ByVal Email_ As String, ByVal subject_ As String, ByVal body_ As String, ByVal att As String)
        ' Builds a mailto link and hands it to the shell, which opens the default mail client.
        ' Subject and body are appended as they are.
        Dim url = "mailto:" & Email_ & "?subject=" & subject_ & "&body=" & body_
        ShellExecuteA(IntPtr.Zero, "", url, "", "", 1)
    End Function

    ''' <summary>
    ''' Fetches a page with one retry: the first exception triggers a second identical request. It
    ''' returns True and fills HTML only on success. On a second failure it returns False and leaves
    ''' HTML untouched.
    ''' </summary>
    Function TryToGetHTML(ByVal url As String, ByRef HTML As String, ByVal Win1251Code As Boolean) As Boolean
        Dim html_ As String = ""
        Try
            html_ = GetHTML_(url, Win1251Code, False)
        Catch ex As Exception
            Try
                html_ = GetHTML_(url, Win1251Code, False)
            Catch ex2 As Exception
                Exit Function
            End Try
        End Try
        HTML = html_
        TryToGetHTML = True
    End Function
    ''' <summary>
    ''' Performs a GET with browser-like headers and decodes the body as Windows-1251 or UTF-8.
    ''' Exceptions are rethrown after closing the response, which lets TryToGetHTML catch them and
    ''' retry.
    ''' </summary>
    Public Function GetHTML_(ByVal url As String, ByVal Win1251Code As Boolean, Optional ByVal silent As Boolean = False) As String
        Dim sHTML As String = ""
        Dim objHttpResponce As System.Net.HttpWebResponse = Nothing
        GetHTML_ = ""
        Try
            Dim objHttpRequest As System.Net.HttpWebRequest
            objHttpRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest) ' Создание запроса на сервер
            objHttpRequest.UserAgent =
                    "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; Trident/5.0)" ' Настройки браузера
            objHttpRequest.Accept =
                "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/x-shockwave-flash, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*" ' Настройки браузера
            objHttpRequest.Headers.Add("Accept-Language", "ru") ' Настройки браузера
            objHttpResponce = CType(objHttpRequest.GetResponse, System.Net.HttpWebResponse) ' Ответ сервера
            Dim Stream As System.IO.Stream = objHttpResponce.GetResponseStream() ' Поток, полученный с сервера
            Dim objEnc As System.Text.Encoding

            If Win1251Code Then
                objEnc = System.Text.Encoding.GetEncoding("Windows-1251")
            Else
                objEnc = System.Text.Encoding.GetEncoding("UTF-8")
            End If

            Dim StreamReader As System.IO.StreamReader = New System.IO.StreamReader(Stream, objEnc) ' Чтение потока
            ' VB array bounds are inclusive, so this holds 257 chars. Each Read asks for at most
            ' 256 of them.
            Dim cBuffer(256) As Char ' Выделение буфера
            Dim bBufferFull As Integer ' Сколько полных кусков считалось
            bBufferFull = StreamReader.Read(cBuffer, 0, 256) ' Первый блок
            ' Read returns 0 only at end of stream. Each partial block is appended using the count
            ' actually read, so a short final block adds no stale characters.
            Do While bBufferFull > 0 ' Пока ещё что-то осталось
                Dim sBuffer As String ' А это - строка
                sBuffer = New String(cBuffer, 0, bBufferFull) ' В неё - то, что считалось
                sHTML &= sBuffer ' В основное содержимое его
                bBufferFull = StreamReader.Read(cBuffer, 0, 256) ' И ещё кусок
            Loop
            StreamReader.Close()
            objHttpResponce.Close() ' Процедуры освобождения памяти и закрытия объектов
            GetHTML_ = sHTML
        Catch ex As Exception ' В случае ошибки
            If Not IsNothing(objHttpResponce) Then objHttpResponce.Close()
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Downloads a response body to a file and returns that file's path. It returns "" when the
    ''' content type is neither "csv/plain" nor "application/download", and also on any failure.
    ''' Without fn a temporary file name is used, and the server's filename= header may replace only
    ''' the file part.
    ''' </summary>
    Public Function GetHTTPPage(ByVal url As String, Optional ByVal fn As String = "") As String
        Dim objHttpResponce As System.Net.HttpWebResponse = Nothing
        Dim outputStream As System.IO.Stream = Nothing
        Dim outputFileStream As System.IO.FileStream = Nothing

        Dim headerValue As String
        Dim fullName As String
        If fn = "" Then
            fullName = My.Computer.FileSystem.GetTempFileName()
        Else
            fullName = fn
        End If
        ' The directory is fixed before the request. A name taken from the headers is placed in
        ' this same directory, the temp directory when fn is empty.
        Dim dir = ExtractDirectory(fullName)
        Dim fileName = ExtractFileName(fullName)
        GetHTTPPage = ""
        Try
            Dim objHttpRequest As System.Net.HttpWebRequest
            objHttpRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest) ' Создание запроса на сервер
            objHttpRequest.UserAgent =
                   "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; Trident/5.0)" ' Настройки браузера
            objHttpRequest.Accept =
               "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/x-shockwave-flash, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*" ' Настройки браузера
            objHttpRequest.Headers.Add("Accept-Language", "ru") ' Настройки браузера
            objHttpResponce = CType(objHttpRequest.GetResponse, System.Net.HttpWebResponse) ' Ответ сервера
            If fn = "" Then
                For i = 0 To objHttpResponce.Headers.Count - 1
                    headerValue = objHttpResponce.Headers(i)
                    If InStr(headerValue, "filename=") <> 0 Then
                        ' Text after "filename=" is stripped of quotes. Path.GetFileName then
                        ' drops any directory part the server sent, so the file is written into
                        ' dir.
                        Dim headerName As String = Path.GetFileName(Replace(Mid(headerValue, InStr(headerValue, "filename=") + 9), """", ""))
                        If headerName <> "" Then fileName = headerName
                    End If
                Next i
            End If

            If InStr(objHttpResponce.ContentType, "csv/plain") > 0 Or InStr(objHttpResponce.ContentType, "application/download") > 0 Then

                Dim Nbytes = CInt(objHttpResponce.ContentLength)
                ' A ContentLength of -1 means the server did not state a size. The body is then
                ' streamed block by block instead of being read into one array of known length.
                If Nbytes = -1 Then
                    outputStream = objHttpResponce.GetResponseStream() ' Поток, полученный с сервера
                    outputFileStream = New FileStream(dir & fileName, FileMode.Create, FileAccess.Write)
                    Dim maxrec As Integer = 256
                    Dim cBuffer(maxrec) As Byte

                    ' readFromStream returns True only when a block of exactly maxrec bytes was
                    ' read. A shorter final block ends the loop and is written after the writeTail
                    ' label.
                    While readFromStream(cBuffer, outputStream, 0, maxrec, True)
                        For ii = 0 To maxrec - 3
                            ' Each block is scanned for the bytes "1", "3", LF, NUL. When found,
                            ' the buffer is cut to end at that point, and writing jumps to the
                            ' tail so no later data is saved.
                            If cBuffer(ii) = Asc("1") And cBuffer(ii + 1) = Asc("3") And cBuffer(ii + 2) = Asc(vbLf) And cBuffer(ii + 3) = Asc(vbNullChar) Then
                                ReDim Preserve cBuffer(ii + 2)
                                GoTo writeTail
                            End If
                        Next ii
                        outputFileStream.Write(cBuffer, 0, UBound(cBuffer))
                        ' The buffer is recreated at full size for the next read, because
                        ' readFromStream shrinks it on a short read.
                        ReDim cBuffer(maxrec)
                    End While
writeTail:
                    outputFileStream.Write(cBuffer, 0, UBound(cBuffer))

                    outputFileStream.Close()
                    outputStream.Close()
                    objHttpResponce.Close() ' Процедуры освобождения памяти и закрытия объектов

                    GetHTTPPage = dir & fileName
                Else

                    ' With a known length the whole body is read at once. Anything shorter than
                    ' Nbytes is reported as an error, and the function exits with "".
                    Dim cBuffer(Nbytes) As Byte
                    outputStream = objHttpResponce.GetResponseStream()
                    If Not readFromStream(cBuffer, outputStream, 0, Nbytes, True) Then
                        MsgBox("Ошибка получения данных.", MsgBoxStyle.Critical, "TenderManClient")
                        Exit Function
                    End If

                    outputStream.Close()
                    objHttpResponce.Close() ' Процедуры освобождения памяти и закрытия объектов

                    outputFileStream = New FileStream(dir & fileName, FileMode.Create, FileAccess.Write)
                    outputFileStream.Write(cBuffer, 0, UBound(cBuffer))
                    outputFileStream.Close()
                    GetHTTPPage = dir & fileName
                End If
            End If
        Catch ex As Exception
        Finally
            ' Each close is wrapped in its own Try. Objects that were never created, or were
            ' already closed on the normal path, then cannot stop the others from being closed.
            Try
                outputFileStream.Close()
            Catch ex As Exception
            End Try

            Try
                outputStream.Close()
            Catch ex As Exception
            End Try

            Try
                objHttpResponce.Close()
            Catch ex As Exception
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Fills b from dataStream starting at start_ until Read returns 0, asking each time only for
    ''' what is left of length_. It returns True only if exactly length_ bytes arrived. Exceptions
    ''' are swallowed and give False.
    ''' </summary>
    Public Function readFromStream(ByRef b() As Byte, dataStream As Stream,
                                   start_ As Integer, length_ As Long, showbar As Boolean) As Boolean
        Dim bytesReaded As Integer = 1
        Dim totalRead As Integer = 0
        readFromStream = False
        Try
            While (bytesReaded > 0)
                bytesReaded = dataStream.Read(b, start_ + totalRead, length_ - totalRead)

                totalRead += bytesReaded
                System.Threading.Thread.Sleep(0)
            End While
            ' On a short read the array is shrunk so its upper bound is start_ + totalRead.
            ' Callers use UBound(b) as the write count, so the new size matters to them.
            If totalRead < length_ Then ReDim Preserve b(start_ + totalRead)
            readFromStream = (totalRead = length_)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Percent-encodes Cyrillic text as UTF-8 by arithmetic on the ANSI character code. Spaces
    ''' become %20, and characters below "А" pass through unchanged.
    ''' </summary>
    Function StrToURL(ByVal str As String) As String
        Dim i As Integer
        StrToURL = ""
        For i = 1 To Len(str)
            Dim ch As String = Mid(str, i, 1)
            If ch = " " Then
                StrToURL &= "%20"
                Continue For
            End If
            ' "ё" lies outside the contiguous А..я range, so it gets its fixed UTF-8 pair D1 91
            ' here instead of the arithmetic below.
            If ch < "А" Or ch = "ё" Then
                If ch = "ё" Then
                    StrToURL &= "%D1%" & Hex(&H91)
                Else
                    StrToURL &= ch
                End If
                Continue For
            End If
            ' Under a Windows-1251 ANSI code page, letters from "с" on take lead byte D1 and code
            ' - 112. For example "я" (255) gives %D1%8F. Earlier letters take D0 and code - 48, so
            ' "А" (192) gives %D0%90.
            If ch >= "с" Then
                StrToURL &= "%D1%" & Hex(Asc(ch) - 112)
            Else
                StrToURL &= "%D0%" & Hex(Asc(ch) - 48)
            End If
        Next

    End Function

    ''' <summary>
    ''' Looks up a tender by its registry number to learn its notification ID. It then loads the
    ''' tender details and saves the search page as Notification.info. Only numbers of 15 characters
    ''' or fewer lead to a search. For longer numbers the URL stays "", the fetch fails, and the
    ''' function reports failure.
    ''' </summary>
    Public Function getAdditionalInfo(ByRef CR As KonkursRec) As Boolean
        Dim html As String = ""
        getAdditionalInfo = False
        Try
            Dim PageURLList As String = ""
            ' Nothing values become "" so the string comparisons and the file path built below do
            ' not fail on missing fields.
            If IsNothing(CR.NID) Then CR.NID = ""
            If IsNothing(CR.ReestrNum) Then CR.ReestrNum = ""
            If CR.ReestrNum <> "" Then
                If Len(CR.ReestrNum) > 15 Then
                    '================================================================================================================
                    '     КОНКУРС из ЕСВК 
                    '================================================================================================================
                Else
                    '################################################################################################################
                    '         КОНКУРС из ЕАСУЗ
                    '################################################################################################################

                    PageURLList = createFindString(CR.ReestrNum, "", #1/1/1978#, #1/1/1978#, True)
                    ' Numbers found by this search are marked as type 2.
                    ' getKonkursInfoByNotificationID and getNetFileInformation then choose their
                    ' type 2 pages and encodings.
                    CR.ZakazType = 2
                End If

            End If

            Dim isOK = TryToGetHTML(PageURLList, html, False)
            If Not isOK Then Exit Function

            Dim ids = get_notificationsIDs(html, New String() {"?notificationId=", "?noticeId="})

            ' get_notificationsIDs leaves index 0 unused. UBound of 1 therefore means exactly one
            ' ID was found, and zero or several matches are treated as failure.
            If UBound(ids) <> 1 Then Exit Function

            CR.NID = ids(1)
            getKonkursInfoByNotificationID(CR)

            SaveTextToFile(WorkDir & CR.ReestrNum & "\", "Notification.info", html)
            getAdditionalInfo = True

        Catch ex As Exception
            TakeError(ex, False)
        Finally
            If getAdditionalInfo = False Then MsgBox("Не удалось получить информацию по конкурсу!" & Chr(13) & "Тип:" & CR.ZakazType & Chr(13) & "RN:" & CR.ReestrNum, MsgBoxStyle.Critical, "TenderManClient")
        End Try
    End Function
    ''' <summary>
    ''' Returns the notification ID for registry number rn, or "" on any failure. It first checks
    ''' the local NIDs list when asked to, then searches online. As in getAdditionalInfo, only
    ''' numbers of 15 characters or fewer give a search URL.
    ''' </summary>
    Public Function Get_NID(ByVal rn As String, ByVal SearchInLoacalPlace As Boolean) As String
        ''Пробуем получить NotificationID 
        Dim html As String = ""
        Get_NID = ""
        Dim searchType As Integer = 2
        Try
            If rn = "" Then Exit Function

            If Len(rn) > 15 Then
                searchType = 1
            End If

            If SearchInLoacalPlace And Not IsNothing(NIDs) Then
                ' The first entry containing rn is used, with the value after its "=" taken as the
                ' ID. An entry without "=" stops the local search completely. An empty value lets
                ' the search continue to later entries.
                For i = 1 To UBound(NIDs)
                    If InStr(NIDs(i), rn) > 0 Then
                        Dim ii = InStr(NIDs(i), "=")
                        If ii = 0 Then
                            Exit For
                        End If
                        Get_NID = Mid(NIDs(i), ii + 1)
                        If Get_NID <> "" Then
                            Exit Function
                        End If
                    End If
                Next i
            End If

            Dim url = ""
            If searchType = 2 Then
                url = createFindString(rn, "", #1/1/1978#, #1/1/1978#, True)
            End If


            Dim isOK = TryToGetHTML(url, html, False)
            If Not isOK Then Exit Function

            Dim ids = get_notificationsIDs(html, New String() {"?notificationId=", "?noticeId="})
            If UBound(ids) <> 1 Then Exit Function

            Get_NID = ids(1)

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Loads the notice print form for CR.NID and passes it to GetNotifiCationInfo. Type 1 pages
    ''' are decoded as Windows-1251. Type 2 pages use another address, are decoded as UTF-8 and go
    ''' through TransformHTML first. Any other type uses the first address with UTF-8.
    ''' </summary>
    Public Function getKonkursInfoByNotificationID(ByRef CR As KonkursRec) As Boolean
        Dim html As String
        getKonkursInfoByNotificationID = False
        Try
            Dim Url As String = "http://zakupki.gov.ru/epz/order/notice/printForm/view.html?printFormId=" & CR.NID

            If CR.ZakazType = 2 Then Url = "http://zakupki.gov.ru/223/purchase/public/notification/print-form/show.html?noticeId=" & CR.NID

            Dim isOK = TryToGetHTML(Url, html, (CR.ZakazType = 1))
            If Not isOK Then Exit Function
            If CR.ZakazType = 2 Then
                html = TransformHTML(html)
            End If
            GetNotifiCationInfo(CR, "", html, False)
            getKonkursInfoByNotificationID = True

        Catch ex As Exception
        Finally
            If getKonkursInfoByNotificationID = False Then MsgBox("Не удалось получить информацию по конкурсу с реестровым номером:" & CR.ReestrNum, MsgBoxStyle.Critical, "TenderManClient")
        End Try
    End Function
    ''' <summary>
    ''' Lists a tender's documents from its online documents page and records each one in
    ''' KR.attachments. It does nothing when NID is Nothing or the ping fails, and the return value
    ''' is always Nothing.
    ''' </summary>
    Public Function getNetFileInformation(ByRef KR As KonkursRec, silent As Boolean)
        getNetFileInformation = Nothing
        Try
            If Not IsNothing(KR.NID) Then
                If InetIsConnected("zakupki.gov.ru") Then
                    Dim Url As String = "http://zakupki.gov.ru/epz/order/notice/zk44/view/documents.html?regNumber=" & KR.NID
                    If KR.ZakazType = 2 Then
                        Url = "http://zakupki.gov.ru/223/purchase/public/purchase/info/documents.html?noticeId=" & KR.NID & "&epz=true"
                    End If

                    Dim html As String
                    Dim OK = TryToGetHTML(Url, html, False)
                    If OK = False Then MsgBox("Не удалось получить данные по ссылке: " & Chr(13) & Url, MsgBoxStyle.Critical, "TenderManClient") : Exit Function

                    Dim str As String = "downloadDocument("
                    If KR.ZakazType = 2 Then str = "download.html?id="

                    Dim j, ii As Integer
                    Dim ch As String

                    ' Each match of the marker is followed by a run of digits used as the document
                    ' ID. After the loop, ii points at the first non-digit, so Mid(html, j, ii -
                    ' j) is exactly that run.
                    j = InStr(1, html, str)
                    Do While j > 0 ' Пока есть что искать
                        j += Len(str)
                        For ii = j To Len(html)
                            ch = Mid(html, ii, 1)
                            If Not ((ch >= "0") And (ch <= "9")) Then Exit For
                        Next ii
                        If KR.ZakazType = 1 Then
                            ' Type 1 names cost one HTTP request per document through GetFileName,
                            ' which falls back to the ID itself. Type 2 names are read from the
                            ' title attribute that follows the ID in the same page.
                            addNewFileToKonkursRec(KR, GetFileName(Mid(html, j, ii - j), silent), True, Mid(html, j, ii - j))
                        End If
                        If KR.ZakazType = 2 Then
                            addNewFileToKonkursRec(KR, GetFileName2(html, j), True, Mid(html, j, ii - j))
                        End If
                        ' The next search starts at the first non-digit, so the same match is
                        ' never processed twice.
                        j = InStr(ii, html, str)
                    Loop
                End If
            End If
        Catch ex As Exception
            TakeError(ex, False)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Adds a file name to KRt.attachments and returns its index. Index 0 is left empty and entries
    ''' start at 1. An existing name is not duplicated: its index is returned and its NetPlace flag
    ''' is updated. Empty names and .info, .notify or .prot service files return 0 and are not
    ''' added.
    ''' </summary>
    Public Function addNewFileToKonkursRec(ByRef KRt As KonkursRec, ByVal filename As String, ByVal FromNetPlace As Boolean, Optional ByVal ID As String = "") As Integer
        addNewFileToKonkursRec = 0
        If filename = "" Then Exit Function
        If InStr(filename, ".info") > 0 Then Exit Function
        If InStr(filename, ".notify") > 0 Then Exit Function
        If InStr(filename, ".prot") > 0 Then Exit Function
        If IsNothing(KRt.attachments) Then
            ReDim KRt.attachments(0)
        End If
        Dim i As Integer
        For i = 1 To UBound(KRt.attachments)
            If KRt.attachments(i).FName = filename Then
                addNewFileToKonkursRec = i
                GoTo lab1_
            End If
        Next i
        i = UBound(KRt.attachments) + 1
        ReDim Preserve KRt.attachments(i)
        KRt.attachments(i).FName = filename
        addNewFileToKonkursRec = i
lab1_:
        KRt.attachments(i).NetPlace = FromNetPlace

    End Function

    ''' <summary>
    ''' Pings the host with a 500 ms timeout. Any exception, such as an unknown host, counts as not
    ''' connected.
    ''' </summary>
    Public Function InetIsConnected(Optional ByVal Url As String = "zakupki.gov.ru") As Boolean
        Try
            'Пинг несуществующего адреса возвращает True!
            Return My.Computer.Network.Ping(Url, 500)
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the text of the first title="..." attribute found at or after position p, up to the
    ''' next quote. It returns "" when no such attribute follows.
    ''' </summary>
    Function GetFileName2(ByVal Html, ByVal p) As String
        GetFileName2 = ""
        Dim str As String = "title=""" ' Искомая строка
        Dim i, j As Integer
        i = InStr(p, Html, str)
        If i = 0 Then Exit Function
        Dim ch = ""
        i += Len(str) ' Переход к заголовку
        For j = i To Len(Html)
            ch = Mid(Html, j, 1)
            If ch = """" Then Exit For
        Next
        GetFileName2 = Mid(Html, i, j - i)

    End Function
    ''' <summary>
    ''' Resolves a document ID to its file name by requesting the download URL and reading the
    ''' filename= response header. The ID itself is returned when there is no such header, the name
    ''' decodes to "", or the request fails.
    ''' </summary>
    Public Function GetFileName(ByVal id As String, ByVal silent As Boolean) As String
        ' Процедура получения имени и информации файла (результат - объект с информацией)
        Dim objHttpRequest As System.Net.HttpWebRequest ' Объекты
        Dim objHttpResponse As System.Net.HttpWebResponse
        Dim headerValue, afterKey, rawName As String ' Строки
        Dim i, j, keyPos As Integer
        Dim str As String = "filename=" ' Искомая строка
        GetFileName = id

        Try
            ' Попытка получения страницы
            Dim url_p As String = "http://zakupki.gov.ru/pgz/documentdownload?documentId=" & id
            objHttpRequest = CType(System.Net.WebRequest.Create(url_p), System.Net.HttpWebRequest) ' Создание запроса на сервер
            objHttpRequest.UserAgent =
                  "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; Trident/5.0)" ' Настройки браузера
            objHttpRequest.Accept =
               "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/x-shockwave-flash, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, */*" ' Настройки браузера
            objHttpRequest.Headers.Add("Accept-Language", "ru") ' Настройки браузера
            objHttpResponse = CType(objHttpRequest.GetResponse, System.Net.HttpWebResponse) ' Ответ сервера
            For i = 0 To objHttpResponse.Headers.Count - 1
                headerValue = objHttpResponse.Headers(i)
                keyPos = InStr(headerValue, str)
                If keyPos > 0 Then
                    afterKey = Mid(headerValue, keyPos + Len(str), Len(headerValue) - keyPos - Len(str))
                    rawName = ""
                    ' Starting at 2 skips the opening quote. The name ends at the next quote.
                    For j = 2 To Len(afterKey)
                        If Mid(afterKey, j, 1) = """" Then Exit For
                        rawName = rawName & Mid(afterKey, j, 1)
                    Next j
                    ' The header name is percent-encoded UTF-8, which EncodeFileName turns back
                    ' into characters. Path.GetFileName then drops any directory part.
                    Dim decodedName As String = Path.GetFileName(EncodeFileName(rawName))
                    If decodedName <> "" Then GetFileName = decodedName
                    Exit For
                End If
            Next i
        Catch ex As Exception
            If silent = False Then TakeError(ex, False)
        Finally
            Try
                ' If GetResponse failed, objHttpResponse is Nothing. The close then throws and is
                ' ignored here.
                objHttpResponse.Close()
            Catch ex As Exception
            End Try
        End Try


    End Function
    ''' <summary>
    ''' Reverses StrToURL-style encoding. A %D0 or %D1 prefix is skipped, and the following %xx byte
    ''' plus 48 or 112 gives the ANSI character code. For example %D0%B0 gives 176 + 48, so
    ''' Chr(224). A lone %xx is decoded as that byte.
    ''' </summary>
    Public Function EncodeFileName(ByVal fn As String) As String
        Dim outStr As String = ""
        EncodeFileName = ""
        Try
            Dim i = 1
            Dim ch As Char
            Dim ch_ As Byte
            Dim strNext As String
            While i <= Len(fn)
                ch = CChar(Mid(fn, i, 1))
                If CStr(ch) = "%" Then
                    strNext = Mid(fn, i + 1, 2)
                    Dim kircode As Integer = 0
                    If strNext = "D0" Then kircode = 48
                    If strNext = "D1" Then kircode = 112
                    If kircode > 0 Then
                        i += 3 '2+1(next char)
                    End If
                    ch_ = HexToDec(CChar(Mid(fn, i + 1, 1)), CChar(Mid(fn, i + 2, 1)))
                    ' %D1%91 gives 145 + 112 = 257, which no single ANSI code can hold. It is
                    ' remapped so that Chr returns 184, the code this form pairs with "ё" in
                    ' StrToURL.
                    If ch_ + kircode = 257 Then ch_ = 184 - kircode
                    outStr &= Chr(ch_ + kircode)
                    i += 3
                Else
                    outStr &= ch
                    i += 1
                End If
            End While
            EncodeFileName = outStr
        Catch ex As Exception
            TakeError(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Turns two uppercase hex digits into a byte, so "B0" gives 11 * 16 + 0 = 176. Lowercase or
    ''' other characters count as 0.
    ''' </summary>
    Public Function HexToDec(ByVal ch As Char, ByVal ch2 As Char) As Byte
        Dim a As Integer = 0
        Dim b As Integer = 0
        If (ch >= "0") And (ch <= "9") Then a = Asc(ch) - 48
        If (ch >= "A") And (ch <= "F") Then a = Asc(ch) - 65 + 10
        If (ch2 >= "0") And (ch2 <= "9") Then b = Asc(ch2) - 48
        If (ch2 >= "A") And (ch2 <= "F") Then b = Asc(ch2) - 65 + 10
        HexToDec = a * 16 + b
    End Function

    ''' <summary>
    ''' Walks every registerBox marker in the page. Each pass skips the digit run after the marker
    ''' and resumes the search at the first non-digit.
    ''' </summary>
    Public Sub getAllKonkursIds(ByVal html As String)
        Dim i, j As Integer
        Dim ch As String
        Dim startStr = "<div class=""registerBox"">"
        i = InStr(1, html, startStr)
        Do While i > 0
            i += Len(startStr)
            For j = i To Len(html)
                ch = Mid(html, j, 1)
                If (ch >= "0") And (ch <= "9") Then
                Else
                    Exit For
                End If
            Next j
            i = InStr(j, html, startStr)
        Loop
    End Sub

    ''' <summary>
    ''' Opens a map search for the trimmed place text. Empty text opens nothing. The surrounding
    ''' quotes become %22 inside RunBrowser, which keeps the whole phrase as one search term.
    ''' </summary>
    Public Function ShowPlaceByYandexMaps(ByVal place As String)
        place = Trim(place)
        If place = "" Then Exit Function
        Dim URL = """" & place & """"
        RunBrowser("http://maps.yandex.ru/?text=" & URL, AppWinStyle.NormalFocus)
    End Function


    ''' <summary>
    ''' Builds the public page link for tender kid in list lid. It uses the registry number, with
    ''' type 2 tenders getting the other section's address.
    ''' </summary>
    Public Function getHyperLink(lid As Integer, kid As Integer) As String
        getHyperLink = "http://zakupki.gov.ru/epz/order/notice/zk44/view/common-info.html?regNumber=" & Analitics_Arrays(lid).Konkursi(kid).ReestrNum
        If Analitics_Arrays(lid).Konkursi(kid).ZakazType = 2 Then
            getHyperLink = "https://zakupki.gov.ru/223/purchase/public/purchase/info/common-info.html?regNumber=" & Analitics_Arrays(lid).Konkursi(kid).ReestrNum
        End If
    End Function

    ''' <summary>
    ''' Sends a plain-text message by SMTP to MailTo_, or to the fixed default when MailTo_ is
    ''' empty. User, organisation and debug details are appended to the body when requested. It
    ''' returns True only when Send completes. On error it shows the subject in a message box and
    ''' returns False.
    ''' </summary>
    Public Function SendMail(ByVal Subject As String, ByVal Text As String, ByVal MailTo_ As String, Optional ByVal fns() As String = Nothing, Optional ByVal AddUserInfo As Boolean = False, Optional ByVal AddUserOrgInfo As Boolean = False, Optional ByVal AddDebugInfo As Boolean = False) As Boolean
        SendMail = False
        Dim mail As MailMessage = Nothing
        Try
            Dim TextMod As String = Text
            Dim SendTo = "tenderman@mail.example"
            If MailTo_ <> "" Then SendTo = MailTo_
            mail = New MailMessage()     'создаем письмо
            mail.From = New MailAddress("tenderman@mail.example", "TenderMan™")      'поле FROM
            mail.To.Add(SendTo) 'добавляем адресата - можно добавить несколько
            mail.Subject = Subject
            If AddUserInfo Then
                TextMod = TextMod & Chr(13) & Chr(13) & "Информация о пользователе: " & Chr(13)
                TextMod = TextMod & "Пользователь: " & curUser.Fam & " " & curUser.Nam & Chr(13)
                TextMod = TextMod & "Логин: " & curUser.Login & Chr(13)
            End If
            If AddUserOrgInfo Then
                TextMod = TextMod & "Организация: " & curUser.ORGName & Chr(13)
                TextMod = TextMod & "EMail: " & curUser.EMail & Chr(13)
                TextMod &= Chr(13)
            End If
            If AddDebugInfo Then
                TextMod &= GetAdditionalDebugInfo()
                TextMod &= Chr(13)
            End If
            If (Not IsNothing(fns)) Then
                ' Attachments are read from index 1, so fns(0) is ignored. Paths that do not exist
                ' are skipped silently.
                For i = 1 To UBound(fns)
                    Dim fn As String = fns(i)
                    If My.Computer.FileSystem.FileExists(fn) Then
                        Dim att = New Attachment(fn, "application/octet-stream")
                        mail.Attachments.Add(att)
                    End If
                Next i
            End If
            mail.Body = TextMod
            mail.IsBodyHtml = False
            Dim smtp As New SmtpClient("smtp.mail.example", 25)
            smtp.Credentials = New System.Net.NetworkCredential("tenderman@mail.example", "<SMTP_PASSWORD>")
            smtp.Send(mail)
            ' The message is disposed on both paths, which also releases the attachment files
            ' opened for it.
            mail.Dispose()
            Return True
        Catch ex As Exception
            MsgBox_("Не удалось отправить следующее сообщение: " & Chr(13) & mail.Subject, MsgBoxStyle.Critical, "Error")
            mail.Dispose()
        End Try
    End Function
End Module
