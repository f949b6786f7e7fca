Imports System.Threading
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Mail
Imports System.Media



''' <summary>
''' Runs the program's slow jobs off the UI thread: each public Thread_/THREAD_ entry point wraps a
''' worker in a TaskDelegate and calls BeginInvoke, so the worker runs on a thread-pool thread and
''' the caller returns at once. No EndInvoke is ever called, so callers never see a worker's result
''' or exception. Inputs reach workers either through lambda captures or through module fields that
''' the entry point, or the caller, sets just before starting (WF_*, RNDLD, THREAD_AREC_TO_ANALIZE,
''' THREAD_NP_LOAD_*). Those fields are read only when the worker actually starts, so a second call
''' made before then replaces the first call's values. Workers report back through shared state such
''' as Analitics_Arrays, GreedNeedToUpdate and ProtocolIsUpdating. Every FTP or HTTP download first
''' passes the target path through IsInsideFolder.
''' </summary>
Module MThread

    ''' <summary>
    ''' Inputs for Thread_ShowWaitForm_Realize, which copies them onto FWait; set them before
    ''' calling Thread_ShowWaitForm.
    ''' </summary>
    Public WF_time As Integer
    Public WF_Title As String
    Public WF_Prompt As String
    Public WF_WaitMode As Integer
    Public WF_Terminate As Boolean = False
    Public WF_Progress As Integer
    Public WF_Action As String
    Public WF_X As Integer
    Public WF_Y As Integer

    Public Counter_N As NotifyCounterRec
    Public Counter_P As ProtocolCounterRec
    Public NewKonkursesExistsNeeedShow As Boolean
    Public ss As String()

    ''' <summary>
    ''' ProtocolIsUpdating is True only while UpdateAllProtocols runs and is cleared when its loop
    ''' ends.
    ''' </summary>
    Public ProtocolIsUpdating As Boolean = False
    Public FTPIsDownLoading As Boolean = False
    Public KonkursesIsDownLoading As Boolean = False

    Public Structure NotifyCounterRec
        Public NewUnreadKonkurses As Integer
        Public NewUnreadKonkursesForSelectedCustomer As Integer
        Public ThemCounter() As ThemeCounterRec
        Public NeedToShow As Boolean
    End Structure

    Public Structure ProtocolCounterRec
        Public NewUnreadKonkursesForSelectedKonkurses As Integer
        Public NewUnreadKonkursesForUsedKonkurses As Integer
        Public NeedToShow As Boolean
    End Structure

    Public Structure ThemeCounterRec
        Public Name As String
        Public NewUnreadKonkurses As Integer
    End Structure

    ''' <summary>
    ''' True only when target resolves to a path strictly below baseDir, compared
    ''' case-insensitively; an empty or null baseDir means the current directory, and any path
    ''' exception gives False. The separator is appended so that "C:\W\Upd" does not match
    ''' "C:\W\UpdX\a". The length test rejects the folder itself, and "C:\W\..\x" resolves to "C:\x"
    ''' and is rejected.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal target As String) As Boolean
        Try
            Dim root As String = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(baseDir), ".", baseDir))
            If Not root.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then root &= System.IO.Path.DirectorySeparatorChar
            Dim full As String = System.IO.Path.GetFullPath(target)
            Return full.Length > root.Length AndAlso full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The lambda reorders the arguments, because the worker takes RN first and then KID, LID.
    ''' </summary>
    Public Sub Thread_Get_NID(ByVal KID As Integer, ByVal LID As Integer, ByVal RN As String)
        Dim getInfo As New TaskDelegate(Sub() Thread_Get_NID_Realize(RN, KID, LID))
        getInfo.BeginInvoke(Nothing, Nothing)
    End Sub

    Public Sub Thread_Get_NID_Realize(ByVal GET_NID_RN As String, ByVal GET_NID_KID As Integer, ByVal GET_NID_LID As Integer)
        ' KID and LID must still index valid entries when the worker runs, not just when it was
        ' queued.
        Analitics_Arrays(GET_NID_LID).Konkursi(GET_NID_KID).NID = Get_NID(GET_NID_RN, True)
    End Sub
#Region "Аналитика"
    ''' <summary>
    ''' Parameterless delegate used by every entry point here; BeginInvoke queues it on the thread
    ''' pool.
    ''' </summary>
    Public Delegate Sub TaskDelegate()
    ''' <summary>
    ''' Must be assigned before Thread_Analitics; the worker reads it only when it starts.
    ''' </summary>
    Public THREAD_AREC_TO_ANALIZE As AnalitRec
    Public Sub Thread_Analitics()
        Dim GetInfo As New TaskDelegate(AddressOf Thread_Analitics_Start)
        GetInfo.BeginInvoke(Nothing, Nothing)
    End Sub
    Public Sub Thread_Analitics_Start()
        Analitics_Start(THREAD_AREC_TO_ANALIZE)
    End Sub
#End Region
#Region "Обновление программы"
    Public Sub Thread_ThreadGetUpdateInfo()
        Dim GetInfo As New TaskDelegate(AddressOf Thread_ThreadGetUpdateInfo_Realize)
        GetInfo.BeginInvoke(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Процедура получения состояния обновления
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Thread_ThreadGetUpdateInfo_Realize()
        ' Local folder that mirrors the version folder on the FTP server.
        Dim PathUpdate As String = WorkDir & "Update\"
        With My.Computer.FileSystem
            ' Runs before the check below, which reads NewVersionisExistsNeeedShow and then
            ' FtpVerInfo.
            GetLastVersion()         'получаем последнюю версию на ftp сайта
            If NewVersionisExistsNeeedShow Then

                If Not .DirectoryExists(PathUpdate) Then .CreateDirectory(PathUpdate)
                Dim list As String() = GetFTPDirectoryList("ftp://files.example/TenderMan/Update/" & FtpVerInfo & "/", False, getftpPass, getftpPass)

                ' Starts at 1, as every list loop here does, so element 0 of the listing is never
                ' used.
                For i As Integer = 1 To UBound(list)
                    ' A listed name that resolves outside the Update folder is skipped, not
                    ' downloaded.
                    If Not IsInsideFolder(PathUpdate, PathUpdate & list(i)) Then Continue For
                    ' Only missing files are fetched; a local file with the same name is kept as
                    ' it is.
                    If Not .FileExists(PathUpdate & list(i)) Then
                        DonloadFTPFile("ftp://files.example/TenderMan/Update/" & FtpVerInfo & "/", list(i), PathUpdate & list(i), getftpPass, getftpPass)
                    End If
                    If list(i) = "Copy.exe" Then
                    End If
                Next
                ' Written with no lines, and only after the download loop has finished.
                SaveStringsToFile(WorkDir, "NUPD.info", New String() {})
            End If
        End With
    End Sub
#End Region
#Region "ProgressBar"
    Public Sub Thread_ShowWaitForm()
        Dim GetInfo As New TaskDelegate(AddressOf Thread_ShowWaitForm_Realize)
        GetInfo.BeginInvoke(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Форма для работы в советме
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Thread_ShowWaitForm_Realize()
        FWait.WaitTime = WF_time
        FWait.L_title.Text = WF_Title
        FWait.TB_Text.Text = WF_Prompt
        FWait.Mode = WF_WaitMode
        FWait.Left = 1000
        ' Cleared each time the form is shown, so a True left from an earlier run does not carry
        ' over.
        WF_Terminate = False
        FWait.Left = WF_X
        FWait.Top = WF_Y
        ' Its own message loop, as a dialog on another thread is on Windows: under Mono ShowDialog
        ' also disables the main window, and from this thread it stays disabled afterwards.
        Application.Run(FWait)
    End Sub
#End Region
#Region "Работа с конкурсами в советме"
    Public RNDLD As String
    Public KID_DD As Integer
    ''' <summary>
    ''' RN goes through the shared RNDLD field, and the worker trims it; loadNetFileInfo picks which
    ''' of the two workers runs.
    ''' </summary>
    Public Sub THREAD_DOWNLOAD_DOCS(ByVal RN As String, ByVal loadNetFileInfo As Boolean)
        RNDLD = RN
        If loadNetFileInfo Then
            Dim DowndLoad As New TaskDelegate(AddressOf downloadListAndDocs)
            DowndLoad.BeginInvoke(Nothing, Nothing)
        Else
            Dim DowndLoad As New TaskDelegate(AddressOf downloadDocs)
            DowndLoad.BeginInvoke(Nothing, Nothing)
        End If
    End Sub
    Public Sub downloadDocs()
        Dim KID As Integer = KID_DD
        Dim RN As String = Trim(RNDLD)
    End Sub
    Public Sub downloadListAndDocs()
        Dim RN As String = Trim(RNDLD)
    End Sub
    Public Sub THREAD_ADD_NEW_KONKURS_ASYNC(ByVal cr_ As KonkursRec, ByVal LID_ As Integer)
        Dim AddNewKonkurs As New TaskDelegate(Sub() AddNewKonkurs_realize(cr_, LID_))
        AddNewKonkurs.BeginInvoke(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' An index above 0 counts as success. Otherwise the user is asked, from this pool thread,
    ''' whether to retry, and Yes jumps back to LABSTART, so it repeats until success or No.
    ''' </summary>
    Public Sub AddNewKonkurs_realize(ByVal cr As KonkursRec, ByVal LID As Integer)
        Dim konkursIndex As Integer
LABSTART:
        konkursIndex = add_new_konkurs(Analitics_Arrays(LID), cr, True, True, True, True)
        If konkursIndex > 0 Then
            ' Tells the UI that the grid has to be rebuilt.
            GreedNeedToUpdate = True
        Else
            If MsgBox("Не удалось получить информацию по конкурсу!" & vbCr & "RN:" & cr.ReestrNum & vbCr & vbCr & "Повторить попытку?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "TenderManClient") = MsgBoxResult.Yes Then
                GoTo LABSTART
            End If
        End If
    End Sub
    Public Sub THREAD_MAIL()
        Dim th As New TaskDelegate(AddressOf SendMail_)
        th.BeginInvoke(Nothing, Nothing)
    End Sub
    Public Sub SendMail_()
    End Sub
    Public Sub THREAD_GetBanners(Optional ByVal CurA As String = "")
        ' The connectivity check runs on the caller's thread, so no worker is queued when the host
        ' is unreachable.
        If Not InetIsConnected("files.example") Then Exit Sub
        Dim th As New TaskDelegate(AddressOf GetBanners)
        th.BeginInvoke(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Syncs the local Banners folder with the remote listing: local files missing from entries
    ''' 1..UBound are deleted, then listed files not yet present are downloaded. Example: remote {x,
    ''' a.png, b.png} and local {a.png, c.png} gives c.png deleted and b.png downloaded. A listing
    ''' with only element 0 still has Count &gt; 0, so every local banner is deleted. All errors end
    ''' the sync silently.
    ''' </summary>
    Public Sub GetBanners()
        Dim path As String = WorkDir & "Banners\"
        Try
            With My.Computer.FileSystem
                If Not .DirectoryExists(path) Then .CreateDirectory(path)
                Dim ARR As String() = GetFTPDirectoryList("ftp://files.example/domains/files.example/images/banners/", False, getftpPass, getftpPass)
                If ARR.Count > 0 Then
                    Dim F = .GetFiles(path, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                    For Each fi In F
                        Dim dl As Boolean = True
                        For i As Integer = 1 To UBound(ARR)
                            If ARR(i) = .GetName(fi) Then
                                dl = False
                                Exit For
                            End If
                        Next
                        If dl Then
                            Try
                                .DeleteFile(fi)
                            Catch ex As Exception
                            End Try
                        End If
                    Next
                End If
                For i As Integer = 1 To UBound(ARR)
                    If Not IsInsideFolder(path, path & ARR(i)) Then Continue For
                    If Not .FileExists(path & ARR(i)) Then
                        DonloadFTPFile("ftp://files.example/domains/files.example/images/banners/", ARR(i), path & ARR(i), getftpPass, getftpPass)
                    End If
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub
    Public Sub Thread_FindKonkurses()
        If Not InetIsConnected("zakupki.gov.ru") Then Exit Sub
        ' Copied to a local before starting, so a later reassignment of ss does not change what
        ' this search receives.
        Dim words As String() = ss
        Dim GetInfo As New TaskDelegate(Sub() findKonkurses(words))
        GetInfo.BeginInvoke(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' For each search URL, fetches the HTML, extracts notification IDs after "?noticeId=", loads
    ''' each record by its NID and adds it to Analitics_Arrays(0). A URL that fails to load is
    ''' skipped, but any exception ends the whole remaining search.
    ''' </summary>
    Public Sub findKonkurses(ByVal searchUrls As String())
        Dim res As Boolean
        Dim sHTML As String = Nothing
        Try
            For i As Integer = 1 To UBound(searchUrls)
                If Not TryToGetHTML(searchUrls(i), sHTML, False) Then Continue For
                Dim notIDList() As String = get_notificationsIDs(sHTML, New String() {"?noticeId="})
                For j As Integer = 1 To UBound(notIDList)
                    Dim cr_info As New KonkursRec
                    cr_info.NID = notIDList(j)
                    cr_info.ZakazType = 2
                    If getKonkursInfoByNotificationID(cr_info) Then 'получаем информацию о конкурсе по NID

                        add_new_konkurs(Analitics_Arrays(0), cr_info, True, True, True, False)
                        res = isNewKonkurs(cr_info.ReestrNum)
                    End If
                    ' Yields the processor between records.
                    Thread.Sleep(0)
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region
#Region "Работа с протоколами в советме"
    Public Sub Thread_FindProtocols()
        If Not InetIsConnected("zakupki.gov.ru") Then Exit Sub
        Dim GetInfo As New TaskDelegate(AddressOf UpdateAllProtocols)
        GetInfo.BeginInvoke(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' For every record in list 0 whose application deadline has passed and that has no local
    ''' protocol yet, fetches the protocol and saves the record only if the fetch succeeded. The
    ''' per-record Try means one failing record does not stop the rest.
    ''' </summary>
    Public Sub UpdateAllProtocols()
        ProtocolIsUpdating = True
        With My.Computer.FileSystem
            If .DirectoryExists(WorkDir) Then
                For i As Integer = 1 To UBound(Analitics_Arrays(0).Konkursi)
                    Try
                        If Analitics_Arrays(0).Konkursi(i).DateEndPodachiZayavok < Now Then
                            If Not LocalProtocolIsxists(Analitics_Arrays(0).Konkursi(i)) Then
                                If GetProtokolFromInet(Analitics_Arrays(0).Konkursi(i)) Then
                                    SaveKonkursInfo(Analitics_Arrays(0).Konkursi(i))
                                End If
                            End If
                            Thread.Sleep(0)
                        End If
                    Catch ex As Exception
                    End Try
                Next
            End If
        End With
        ProtocolIsUpdating = False
    End Sub

#End Region
#Region "Загрузка уведомлений из директории загрузки"
    Public Sub LoadNotificationsFromDownloadDir_FromThread()
        ' Waits while another load is running, then claims the busy flag inside the lock, so only
        ' one caller can claim it. A waiter spins while holding the lock, so further callers block
        ' on SyncLock until it gets through.
        SyncLock THREAD_NP_LOAD_LOCK
            While LoadNotificationsFromDownloadDir_ISBUSY
                Thread.Sleep(0)
            End While
            LoadNotificationsFromDownloadDir_ISBUSY = True
        End SyncLock
        Try
            ' Order matters: both arrays are initialised before loading, fixed afterwards, and
            ' only then are notifications linked to protocols and the UI flagged.
            InitAnaliticsArraysKonkursi(Analitics_Arrays(0))
            InitAnaliticsArraysProtocol(Analitics_Arrays(0))
            LoadDataFromDownloadDir(0, THREAD_NP_LOAD_REGIONS, True, True, False, THREAD_NP_LOAD_FZ44, THREAD_NP_LOAD_FZ223, THREAD_NP_LOAD_FROMDATE)
            FixAnaliticsArraysKonkursi(Analitics_Arrays(0))
            FixAnaliticsArraysProtocol(Analitics_Arrays(0))
            CreateLinksNotifyWithProts(Analitics_Arrays(0))
            GreedNeedToUpdate = True
            LoadAllAnaliticsArray()
        Catch ex As Exception
        Finally
            ' Released in Finally, so a failed load does not leave later loads waiting forever.
            LoadNotificationsFromDownloadDir_ISBUSY = False
        End Try
    End Sub
    ''' <summary>
    ''' Lock and parameters for the download-dir load; Thread_LoadNotificationsFromDownloadDir fills
    ''' the parameters and the worker reads them when it starts.
    ''' </summary>
    Private THREAD_NP_LOAD_LOCK As New Object
    Private THREAD_NP_LOAD_REGIONS As String()
    Private THREAD_NP_LOAD_FZ44 As Boolean
    Private THREAD_NP_LOAD_FZ223 As Boolean
    Private THREAD_NP_LOAD_FROMDATE As Date
    Private THREAD_DLD_UPD_REWRITE_MODE As Boolean
    Public Sub Thread_LoadNotificationsFromDownloadDir(ByVal Regions As String(), ByVal FZ44 As Boolean, ByVal FZ223 As Boolean, ByVal FromDate As Date)
        THREAD_NP_LOAD_REGIONS = Regions
        THREAD_NP_LOAD_FZ44 = FZ44
        THREAD_NP_LOAD_FZ223 = FZ223
        THREAD_NP_LOAD_FROMDATE = FromDate

        Dim th As New TaskDelegate(AddressOf LoadNotificationsFromDownloadDir_FromThread)
        th.BeginInvoke(Nothing, Nothing)
    End Sub
#End Region
#Region "Функции работы с аналитикой"
    Public Sub Thread_downLoadDocFromKonkurs(ByVal KID As Integer, ByVal LID As Integer)
        Dim DowndLoad As New TaskDelegate(Sub() downLoadDocFromKonkurs(KID, LID))
        DowndLoad.BeginInvoke(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Downloads the record's own attachments and then those of its result record into
    ''' WorkDir\ReestrNum\, skipping files that already exist.
    ''' </summary>
    Public Sub downLoadDocFromKonkurs(ByVal KID As Integer, ByVal LID As Integer)
        Dim Path As String
        Dim rr1 As ResultRec = GetResult(Analitics_Arrays(LID), Analitics_Arrays(LID).Konkursi(KID))
        If Not IsNothing(Analitics_Arrays(LID).Konkursi(KID).attachments) Then
            For j As Integer = 1 To UBound(Analitics_Arrays(LID).Konkursi(KID).attachments)
                Path = WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & "\" & Analitics_Arrays(LID).Konkursi(KID).attachments(j).FName
                ' Both checks must pass: a name such as "..\x.doc" resolves to WorkDir\x.doc,
                ' which is inside WorkDir but not inside the record folder, so it is skipped.
                If Not IsInsideFolder(WorkDir, Path) OrElse Not IsInsideFolder(WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & "\", Path) Then Continue For
                If Not My.Computer.FileSystem.FileExists(Path) Then
                    GetHTTPPage(Analitics_Arrays(LID).Konkursi(KID).attachments(j).NetPlace, Path)
                End If
            Next
        End If
        If Not IsNothing(rr1.attachments) Then
            For j As Integer = 1 To UBound(rr1.attachments)
                Path = WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & "\" & rr1.attachments(j).FName
                If Not IsInsideFolder(WorkDir, Path) OrElse Not IsInsideFolder(WorkDir & Analitics_Arrays(LID).Konkursi(KID).ReestrNum & "\", Path) Then Continue For
                If Not My.Computer.FileSystem.FileExists(Path) Then
                    GetHTTPPage(rr1.attachments(j).NetPlace, Path)
                End If
            Next
        End If

    End Sub
#End Region
End Module
