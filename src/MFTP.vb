' Moves tender data between FTP servers and the local disk. Region lists drive the work: for each
' region, remote directories are listed, dated ZIP archives of notices and protocols are filtered
' by date, and the kept ones are downloaded into per-law folders under DownLoadDir and unzipped.
' The XML files in those folders are then parsed into an Analitics_Data record's konkurs and
' protocol arrays. A separate pair of functions writes and reads a list of record numbers as a
' .dat file on a fixed server. Arrays are filled from index 1 by ReDim Preserve, so an array whose
' upper bound is 0 counts as empty.
Imports System.IO
Imports System.Net
Module MFTP
    Public LoadNotificationsFromDownloadDir_ISBUSY As Boolean = False
    ''' <summary>
    ''' Set by LoadAllNewNoticeFromZakupkiGovRu for its whole run and cleared in its Finally, so a
    ''' second call made meanwhile returns False without doing anything.
    ''' </summary>
    Public DownLoadNotificationsFromFTP_ISBUSY As Boolean = False

    ''' <summary>
    ''' One file of an FTP listing to download: FtpPath has no trailing "/", LocalPath is
    ''' DownLoadDir &amp; "44\" or "223\" &amp; region.
    ''' </summary>
    Public Structure FileDLDRec
        ''' <summary>
        ''' Directory URL the file was listed under; DownloadNewFilesFromFTP adds the "/" between it
        ''' and FtpFileName.
        ''' </summary>
        Dim FtpPath As String
        Dim FtpFileName As String
        Dim LocalPath As String
        Dim LocalFileName As String
    End Structure
    ''' <summary>
    ''' Downloads the theme's ".dat" list into WorkDir and returns its numeric lines as a 1-based
    ''' array; on any failure the result holds only the unused slot 0.
    ''' </summary>
    Public Function DownloadDirectoryData(ByVal theme_ID As Integer) As String()
        Dim ftpPath As String = "ftp://tenders.example/konkurs/"
        Dim ReestrFileName As String = Konkurses(theme_ID).name & ".dat"
        Dim i As Integer

        Dim line As String = ""
        Dim RecordePrestavlauem As String()


        ' Slot 0 stays unused, so callers read from index 1 and an upper bound of 0 means nothing
        ' was loaded.
        RecordePrestavlauem = New String(0) {}

        Try
            ' The value from getftpPass is passed both as login and as password.
            If DonloadFTPFile(ftpPath, ReestrFileName, WorkDir & ReestrFileName, getftpPass(), getftpPass()) Then
                Dim ReestrFileInfo As New FileInfo(WorkDir & ReestrFileName)
                Dim ReeStreamReader As StreamReader = ReestrFileInfo.OpenText()
                While Not ReeStreamReader.EndOfStream
                    line = Trim(ReeStreamReader.ReadLine())
                    ' Lines are trimmed before the test, so " 123 " is kept as "123", while blank
                    ' or text lines are dropped.
                    If IsNumeric(line) Then
                        i = UBound(RecordePrestavlauem) + 1
                        ReDim Preserve RecordePrestavlauem(i)
                        RecordePrestavlauem(i) = line     ' record number in record list
                    End If

                End While
                ReeStreamReader.Close()
            End If
        Catch ex As Exception
            TakeError(ex, False)
        Finally
            Try
                ' Runs after success and failure alike, so no copy of the list stays in WorkDir; a
                ' delete error, such as a missing file after a failed download, is ignored.
                My.Computer.FileSystem.DeleteFile(WorkDir & ReestrFileName)
            Catch ex As Exception
            End Try

        End Try
        DownloadDirectoryData = RecordePrestavlauem
    End Function

    ''' <summary>
    ''' Merges the enabled regions of every entry in Konkurses into one list without duplicates,
    ''' kept in first-seen order from index 1.
    ''' </summary>
    Public Function GetRegionForAllTheme() As String()
        Dim j As Integer
        Dim GetRegionForAllTheme_ As String()
        Dim RegionList As String() = New String(0) {}

        GetRegionForAllTheme_ = RegionList
        Try
            For i = 0 To UBound(Konkurses)
                Dim RefionList_() As String = getEnabledStringsFromAtom(Konkurses(i).Regions)
                ' The list from getEnabledStringsFromAtom is read from index 1, so its slot 0 is
                ' skipped like the other arrays here.
                For c = 1 To UBound(RefionList_)
                    Dim alreadyListed As Boolean = False
                    ' Linear search of the regions gathered so far; a region enabled in several
                    ' themes is added only once.
                    For b = 1 To UBound(RegionList)
                        If RegionList(b) = RefionList_(c) Then
                            alreadyListed = True
                            Exit For
                        End If
                    Next
                    If alreadyListed = False Then
                        j = UBound(RegionList) + 1
                        ReDim Preserve RegionList(j)
                        RegionList(j) = RefionList_(c)
                    End If
                Next
            Next
            ' Skipped on an exception. ReDim Preserve builds new arrays, so the result still
            ' points to the first one-slot array, and the Finally then replaces it with the
            ' default list.
            GetRegionForAllTheme_ = RegionList
        Catch ex As Exception
        Finally
            ' With no region found, or after an error, the caller gets the default { "", "Moskva"
            ' }, which still follows the rule that real entries start at index 1.
            If UBound(GetRegionForAllTheme_) = 0 Then GetRegionForAllTheme_ = New String() {"", "Moskva"}
        End Try
        Return GetRegionForAllTheme_
    End Function

    ''' <summary>
    ''' Downloads and loads this month's notices and protocols for every region of all themes. The
    ''' untyped return is boxed True only when both steps finish without an exception.
    ''' </summary>
    Public Function DLD_NotificationToAllThemeRegions(ByVal forceDownLoad As Boolean, ByVal forsLastDLDDate As Boolean)
        Dim DLD_NotificationToAllThemeRegions_ As Object = False
        Dim AllRegionList As String() = GetRegionForAllTheme()
        Try
            WF_Progress = 40
            ' The notices of the current month for every theme region are fetched, then loaded into
            ' the main list.
            Dim fromDate As Date = New Date(Now.Year, Now.Month, 1)
            LoadAllNewNoticeFromZakupkiGovRu(True, True, AllRegionList, fromDate, Now.Date, forceDownLoad)
            ' Runs only after the download step returns, with the same region list and start date,
            ' so it reads the folders that step has just filled.
            Thread_LoadNotificationsFromDownloadDir(AllRegionList, True, True, fromDate)
            DLD_NotificationToAllThemeRegions_ = True
        Catch ex As Exception

        Finally
            ' Progress is set to 100 even after a failure, so the progress display always ends.
            WF_Progress = 100
        End Try
        Return DLD_NotificationToAllThemeRegions_
    End Function


    ''' <summary>
    ''' Makes up to three upload attempts and stops at the first success; False means all three
    ''' failed.
    ''' </summary>
    Public Function UploadFTPFile(ByVal FtpPath As String, ByVal LocalPath As String, ByVal FileName As String, ByVal FtpLogin As String, ByVal ftpPass As String) As Boolean
        Dim UploadFTPFile_ As Boolean = False
        Try
            For i = 1 To 3
                If UploadFTPFile_cont(FtpPath, LocalPath, FileName, FtpLogin, ftpPass) Then
                    UploadFTPFile_ = True
                    Exit For
                End If
            Next
        Catch ex As Exception
        Finally
        End Try
        Return UploadFTPFile_
    End Function

    ''' <summary>
    ''' One upload of LocalPath &amp; FileName to FtpPath &amp; FileName. Both path arguments must
    ''' already end with their separators, because the name is joined on without one. Any error
    ''' gives False and is not reported.
    ''' </summary>
    Public Function UploadFTPFile_cont(ByVal FtpPath As String, ByVal LocalPath As String, ByVal FileName As String, ByVal ftpLogin As String, ByVal ftpPass As String) As Boolean
        Dim UploadFTPFile_cont_ As Boolean = False

        Dim request As WebClient
        Try
            request = New WebClient
            request.Credentials = New NetworkCredential(ftpLogin, ftpPass)
            'upload the file.
            request.UploadFile(FtpPath & FileName, LocalPath & FileName)

            UploadFTPFile_cont_ = True
        Catch ex As Exception
        Finally
            If request IsNot Nothing Then request.Dispose()
        End Try

        Return UploadFTPFile_cont_
    End Function


    ''' <summary>
    ''' Builds a string from the ftplogin byte array: each byte is XORed with its index plus one and
    ''' turned into a character with Chr. The loop counter is a Byte, so this assumes the array has
    ''' at most 255 entries.
    ''' </summary>
    Public Function getftpPass() As String
        Dim getftppass_ As String = ""
        Dim j As Byte
        For j = 0 To UBound(ftplogin)
            getftppass_ = getftppass_ & Chr(ftplogin(j) Xor (j + 1))
        Next
        getftpPass = getftppass_
    End Function
    ''' <summary>
    ''' Lists a remote directory with up to two attempts. The result is 1-based: slot 0 is unused
    ''' and an upper bound of 0 means failure or an empty directory.
    ''' </summary>
    Public Function GetFTPDirectoryList(ByVal ServerDirectory As String, ByVal showerr As Boolean, ByVal ftpLogin As String, ByVal ftpPass As String) As String()
        Dim GetFTPDirectoryList_ As String() = New String(0) {}
        ' Set before the attempts, so a failure in both of them returns the empty one-slot array.
        GetFTPDirectoryList = GetFTPDirectoryList_
        Try
            ' Up to two attempts; the first success returns at once, and only a failed second one
            ' is shown when showerr is set.
            For j = 1 To 2
                If GetFTPDirectoryList_cont(GetFTPDirectoryList_, ServerDirectory, showerr And j = 2, ftpLogin, ftpPass) Then
                    GetFTPDirectoryList = GetFTPDirectoryList_
                    Exit Function
                End If
            Next
        Catch ex As Exception
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Makes one NLST request and appends the entry names to strg after any entries it already
    ''' holds. Returns False on any error, which is passed to TakeError only when showerr is set.
    ''' </summary>
    Public Function GetFTPDirectoryList_cont(ByRef strg As String(), ByVal ServerDirectory As String, ByVal showerr As Boolean, ByVal ftpLogin As String, ByVal ftpPass As String) As Boolean
        Dim GetFTPDirectoryList_cont_ As Boolean = False


        Try
            Dim FTP_ As FtpWebRequest = FtpWebRequest.Create(ServerDirectory)
            ' Text mode and passive connection for the listing; the 5 second timeout makes an
            ' unreachable server fail quickly instead of blocking the retry loop.
            FTP_.UseBinary = False
            FTP_.UsePassive = True
            FTP_.Credentials = New NetworkCredential(ftpLogin, ftpPass)
            FTP_.Method = WebRequestMethods.Ftp.ListDirectory
            FTP_.Timeout = 5000

            Dim response As FtpWebResponse = FTP_.GetResponse
            Dim ResponseStream As Stream = response.GetResponseStream
            Dim sr As StreamReader = New StreamReader(ResponseStream)
            Dim row As String = sr.ReadToEnd
            sr.Close()
            response.Close()

            ' The response is split on CR LF pairs only. Empty entries are dropped, so a trailing
            ' line break adds nothing.
            Dim StrMas As String() = row.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim i As Integer, c As Integer
            For i = 0 To UBound(StrMas)

                ' Removes the current and parent directory entries that some servers include in a
                ' listing.
                If StrMas(i) <> "." And StrMas(i) <> ".." Then
                    c = UBound(strg) + 1
                    ReDim Preserve strg(c)
                    strg(c) = StrMas(i)
                End If
            Next

            GetFTPDirectoryList_cont_ = True

        Catch ex As Exception
            If showerr Then TakeError(ex, False)
        End Try

        Return GetFTPDirectoryList_cont_
    End Function

    ''' <summary>
    ''' Makes up to two download attempts and stops at the first success. Errors inside each attempt
    ''' are swallowed there, so TakeError only sees exceptions raised outside them.
    ''' </summary>
    Public Function DonloadFTPFile(ByVal FtpPath As String, ByVal ftpFileName As String, ByVal localFileName As String, ByVal ftpLogin As String, ByVal ftpPass As String) As Boolean
        Dim DonloadFTPFile_ As Boolean = False
        Try
            For i = 1 To 2
                If DonloadFTPFile_cont(FtpPath, ftpFileName, localFileName, ftpLogin, ftpPass) Then
                    DonloadFTPFile_ = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            TakeError(ex, False)
        Finally

        End Try
        Return DonloadFTPFile_
    End Function
    ''' <summary>
    ''' Sends MKD for parentDir &amp; dir; parentDir must end with "/". Any server error, including
    ''' an existing directory, makes FtpWebRequest throw, and the function then returns False.
    ''' </summary>
    Public Function FTP_CreateDirectory(ByVal parentDir As String, ByVal dir As String) As Boolean
        Dim FTP_CreateDirectory_ As Boolean = False
        Try
            Dim FTP_ As FtpWebRequest = FtpWebRequest.Create(parentDir & dir)
            FTP_.UseBinary = False
            FTP_.UsePassive = True
            FTP_.Credentials = New NetworkCredential(getftpPass(), getftpPass())
            FTP_.Method = WebRequestMethods.Ftp.MakeDirectory
            FTP_.Timeout = 5000
            Dim response As FtpWebResponse = FTP_.GetResponse
            response.Close()
            FTP_CreateDirectory_ = True
        Catch ex As Exception

        End Try
        Return FTP_CreateDirectory_
    End Function
    ''' <summary>
    ''' Checks whether the listing of ParentDir holds an entry equal to Dir. Listing errors are
    ''' shown through TakeError, and an unreachable server reads as "does not exist".
    ''' </summary>
    Public Function FTP_DirectoryExsists(ByVal ParentDir As String, ByVal Dir As String) As Boolean
        Dim FTP_DirectoryExsists_ As Boolean = False
        Dim StrMas As String() = GetFTPDirectoryList(ParentDir, True, getftpPass(), getftpPass())

        For i = 1 To UBound(StrMas)
            If StrMas(i) = Dir Then
                FTP_DirectoryExsists_ = True
                Exit For
            End If
        Next
        Return FTP_DirectoryExsists_
    End Function

    ''' <summary>
    ''' One download of FtpPath &amp; ftpFileName to LocalFileName. WebClient writes over an
    ''' existing local file. Any error gives False.
    ''' </summary>
    Public Function DonloadFTPFile_cont(ByVal FtpPath As String, ByVal ftpFileName As String, ByVal LocalFileName As String, ByVal ftpLogin As String, ByVal ftpPass As String) As Boolean
        Dim DonloadFTPFile_cont_ As Boolean = False

        Dim request As WebClient
        Try
            request = New WebClient
            request.Credentials = New NetworkCredential(ftpLogin, ftpPass)
            'Download the file. 
            request.DownloadFile(FtpPath & ftpFileName, LocalFileName)
            DonloadFTPFile_cont_ = True
        Catch ex As Exception

        Finally
            'release the resources.
            If request IsNot Nothing Then request.Dispose()
        End Try

        Return DonloadFTPFile_cont_
    End Function

    ''' <summary>
    ''' Writes the ReestrNum of each Konkursi entry from index 1, one per line, into WorkDir &amp;
    ''' name &amp; ".dat", uploads it and deletes the local copy. DownloadDirectoryData reads this
    ''' format back and keeps only its numeric lines.
    ''' </summary>
    Public Function UploadDirectoryData(ByVal LID As Integer) As Boolean
        Dim ftpPath As String = "ftp://tenders.example/konkurs/"
        Dim localpath As String = WorkDir
        Dim fNAme As String = Analitics_Arrays(LID).Options.name & ".dat"


        Try
            UploadDirectoryData = False

            Dim sw As StreamWriter = File.CreateText(WorkDir & fNAme)

            Dim i As Integer
            ' Starts at 1 because slot 0 of Konkursi is unused; an empty Konkursi still produces
            ' and uploads an empty file.
            For i = 1 To UBound(Analitics_Arrays(LID).Konkursi)
                sw.WriteLine(Analitics_Arrays(LID).Konkursi(i).ReestrNum)
            Next
            sw.Flush()
            sw.Close()
            ' The file is closed first, so the upload reads complete content; the result is the
            ' Boolean from the three-attempt upload.
            UploadDirectoryData = UploadFTPFile(ftpPath, WorkDir, fNAme, getftpPass(), getftpPass())

        Catch ex As Exception
            TakeError(ex, False)
        Finally
            Try
                My.Computer.FileSystem.DeleteFile(WorkDir & fNAme)
            Catch ex As Exception

            End Try
        End Try
    End Function


    ''' <summary>
    ''' Lists, filters and downloads archives for the 44 and 223 sources in turn, one region at a
    ''' time, and returns True only when both enabled sources finish. Each region's selection is
    ''' downloaded before the next region is listed.
    ''' </summary>
    Public Function LoadAllNewNoticeFromZakupkiGovRu(fz44 As Boolean, fz223 As Boolean, Regions() As String, fromDate As Date, toDate As Date, ForceDownloadAndRewrite As Boolean) As Boolean
        Dim LoadAllNewNoticeFromZakupkiGovRu_ As Boolean = False

        Dim FileList() As String = New String(0) {}
        Dim FilterList() As String = New String(0) {}
        Dim FileDLDList() As FileDLDRec = New FileDLDRec(0) {}
        Dim i As Integer, countNewLines As Integer, j As Integer

        Dim FTPHOST As String, ftpLogin As String, ftpPass As String
        Dim startDate As Date, endDate As Date
        Dim countNewFiles As Integer = 0
        ' Returns False at once while another run holds the flag. Exit Function here leaves before
        ' the Try, so the flag of the running call is not cleared.
        If DownLoadNotificationsFromFTP_ISBUSY = True Then Exit Function
        Try
            msg("Получение данных с сервера..", False, "")
            DownLoadNotificationsFromFTP_ISBUSY = True
            ' 44 branch: for each region, four fixed directories are listed, notifications and
            ' protocols each with their currMonth subfolder.
            If fz44 Then
                FTPHOST = "ftp://ftp.zakupki.gov.ru/fcs_regions/"
                ftpLogin = "free"
                ftpPass = "free"
                For j = 1 To UBound(Regions)
                    FileDLDList = New FileDLDRec(0) {}

                    ' Five slots so the four paths can use indexes 1 to 4; slot 0 stays empty and
                    ' is never listed.
                    FilterList = New String(4) {}
                    FilterList(1) = FTPHOST & Regions(j) & "/notifications"
                    FilterList(2) = FTPHOST & Regions(j) & "/notifications/currMonth"
                    FilterList(3) = FTPHOST & Regions(j) & "/protocols"
                    FilterList(4) = FTPHOST & Regions(j) & "/protocols/currMonth"
                    For i = 1 To UBound(FilterList)
                        ' Sleep(0) yields the rest of the time slice to other threads between the
                        ' slow network calls.
                        System.Threading.Thread.Sleep(0)
                        FileList = GetFTPDirectoryList(FilterList(i), True, ftpLogin, ftpPass)
                        System.Threading.Thread.Sleep(0)
                        For k = 1 To UBound(FileList)
                            ' Case-insensitive test, so ".zip" and ".ZIP" both pass; archives
                            ' whose dates cannot be read from the name are skipped.
                            If InStr(UCase(FileList(k)), ".ZIP") > 0 Then
                                If getappendDateFromFileName(FileList(k), startDate, endDate) Then
                                    ' A file is kept when both its dates are on or after fromDate
                                    ' and it starts on or before the day toDate. For example, with
                                    ' fromDate the 1st and toDate the 10th, a file dated 5th to 6th
                                    ' is kept, and ones dated 28th to 29th of the month before or
                                    ' 11th to 12th are dropped.
                                    If fromDate <= startDate And fromDate <= endDate And startDate.Date <= toDate Then
                                        countNewLines = UBound(FileDLDList) + 1
                                        ReDim Preserve FileDLDList(countNewLines)
                                        FileDLDList(countNewLines).FtpPath = FilterList(i)
                                        FileDLDList(countNewLines).FtpFileName = getrightpart(FileList(k))
                                        FileDLDList(countNewLines).LocalPath = DownLoadDir & "44\" & Regions(j)
                                        FileDLDList(countNewLines).LocalFileName = getrightpart(FileList(k))
                                    End If
                                End If
                            End If
                            System.Threading.Thread.Sleep(0)
                        Next
                    Next
                    ' Files are downloaded per region, and the running total counts only those
                    ' downloaded and unzipped.
                    countNewFiles = countNewFiles + DownloadNewFilesFromFTP(FileDLDList, ftpPass, ftpLogin, ForceDownloadAndRewrite)
                    ' Checked after each region. Leaving here still runs the Finally, so the flag
                    ' is cleared and SaveParams runs, but the result stays False.
                    If WF_Terminate Then Exit Function
                Next
            End If

            ' 223 branch: the region directory is listed first, and each entry whose name holds
            ' NOTICE or PROTOCOL in any case becomes a path ending in "/daily" to be listed next.
            If fz223 Then
                FTPHOST = "ftp://ftp.zakupki.gov.ru/out/published/"
                ftpLogin = "fz223free"
                ftpPass = "fz223free"

                For j = 1 To UBound(Regions)
                    FilterList = New String(0) {}
                    System.Threading.Thread.Sleep(0)
                    FileList = GetFTPDirectoryList(FTPHOST & Regions(j), True, ftpLogin, ftpPass)
                    System.Threading.Thread.Sleep(0)
                    For i = 1 To UBound(FileList)
                        If InStr(UCase(FileList(i)), "NOTICE") > 0 Or
                            InStr(UCase(FileList(i)), "PROTOCOL") > 0 Then
                            countNewLines = UBound(FilterList) + 1
                            ReDim Preserve FilterList(countNewLines)
                            FilterList(countNewLines) = FTPHOST & FileList(i) & "/daily"
                        End If
                        System.Threading.Thread.Sleep(0)
                    Next

                    FileDLDList = New FileDLDRec(0) {}
                    For i = 1 To UBound(FilterList)
                        System.Threading.Thread.Sleep(0)
                        FileList = GetFTPDirectoryList(FilterList(i), True, ftpLogin, ftpPass)
                        System.Threading.Thread.Sleep(0)
                        For k = 1 To UBound(FileList)
                            If InStr(UCase(FileList(k)), ".ZIP") > 0 Then

                                If getappendDateFromFileName(FileList(k), startDate, endDate) Then
                                    ' Same date window as in the 44 branch, so both sources keep
                                    ' the same archives for a given range.
                                    If fromDate <= startDate And fromDate <= endDate And startDate.Date <= toDate Then
                                        countNewLines = UBound(FileDLDList) + 1
                                        ReDim Preserve FileDLDList(countNewLines)
                                        FileDLDList(countNewLines).FtpPath = FilterList(i)     'FtpPath
                                        FileDLDList(countNewLines).FtpFileName = getrightpart(FileList(k)) ' ftpFileName
                                        FileDLDList(countNewLines).LocalPath = DownLoadDir & "223\" & Regions(j)
                                        FileDLDList(countNewLines).LocalFileName = getrightpart(FileList(k))
                                    End If
                                End If
                            End If
                            System.Threading.Thread.Sleep(0)
                        Next
                    Next
                    countNewFiles = countNewFiles + DownloadNewFilesFromFTP(FileDLDList, ftpPass, ftpLogin, ForceDownloadAndRewrite)
                    If WF_Terminate Then Exit Function
                Next
            End If
            LoadAllNewNoticeFromZakupkiGovRu_ = True
        Catch ex As Exception
        Finally
            ' Runs even after an exception or termination, so the busy flag cannot stay set and
            ' block later runs.
            DownLoadNotificationsFromFTP_ISBUSY = False
            msg("", False, "")
            SaveParams()
        End Try
        Return LoadAllNewNoticeFromZakupkiGovRu_
    End Function

    ''' <summary>
    ''' Downloads each record from index 1 into LocalPath\DLDZIP and unzips it into a subfolder of
    ''' LocalPath. Returns how many archives were downloaded; errors stop the loop but the count so
    ''' far is still returned.
    ''' </summary>
    Public Function DownloadNewFilesFromFTP(fls() As FileDLDRec, ftpLog As String, ftpPass As String, ForceDownloadAndRewrite As Boolean) As Integer
        Dim CounterOfNewFiles As Integer = 0
        Dim localentryPath As String = ""
        Try
            Dim i As Integer
            For i = 1 To UBound(fls)
                ' Skips any record whose file name would resolve outside LocalPath\DLDZIP; a name
                ' such as "..\x.zip" is never written.
                If Not IsInsideFolder(fls(i).LocalPath & "\DLDZIP", fls(i).LocalPath & "\DLDZIP\" & fls(i).LocalFileName) Then Continue For
                ' And binds tighter than Or, so this means "file missing, or force set". For
                ' example, an existing file with force off is skipped, and the same file with
                ' force on is fetched again.
                If My.Computer.FileSystem.FileExists(fls(i).LocalPath & "\DLDZIP\" & fls(i).LocalFileName) And ForceDownloadAndRewrite Or
                     Not My.Computer.FileSystem.FileExists(fls(i).LocalPath & "\DLDZIP\" & fls(i).LocalFileName) Then
                    Try
                        If Not My.Computer.FileSystem.DirectoryExists(fls(i).LocalPath & "\DLDZIP") Then
                            My.Computer.FileSystem.CreateDirectory(fls(i).LocalPath & "\DLDZIP")

                        End If
                    Catch ex As Exception
                    End Try

                    If DonloadFTPFile(fls(i).FtpPath & "/", fls(i).FtpFileName, fls(i).LocalPath & "\DLDZIP\" & fls(i).LocalFileName, ftpLog, ftpPass) Then
                        ' The target subfolder is named from the archive name by
                        ' getStartYearAndMonthToStr, so archives mapped to the same value unzip
                        ' into the same folder.
                        localentryPath = fls(i).LocalPath & "\" & getStartYearAndMonthToStr(fls(i).LocalFileName)
                        unzip_(fls(i).LocalPath & "\DLDZIP\" & fls(i).LocalFileName, localentryPath)
                        If My.Computer.FileSystem.FileExists(localentryPath & "\DirIndex.info") Then
                            Try
                                ' Removed after every unzip because the folder's content has just
                                ' changed; a delete error is ignored.
                                My.Computer.FileSystem.DeleteFile(localentryPath & "\DirIndex.info")
                            Catch ex As Exception

                            End Try

                        End If
                        CounterOfNewFiles = CounterOfNewFiles + 1
                    End If

                End If
            Next
        Catch ex As Exception
        Finally
            ' Set in the Finally so the count is returned even when an exception ends the loop
            ' early.
            DownloadNewFilesFromFTP = CounterOfNewFiles
            CleanMem(False)
        End Try

    End Function

    ''' <summary>
    ''' True only when candidate's full path lies below baseDir. Both paths are resolved first, so
    ''' ".." segments are applied before the comparison.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal candidate As String) As Boolean
        Try
            ' The separator added to the base stops a sibling match: with base "D:\r\DLDZIP\", the
            ' path "D:\r\DLDZIP2\a.zip" fails while "D:\r\DLDZIP\a.zip" passes. A path that cannot
            ' be resolved throws and gives False.
            Dim basePath As String = Path.GetFullPath(baseDir).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim fullPath As String = Path.GetFullPath(candidate)
            Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' For each region from index 1, walks the top-level folders under DownLoadDir's 223 and 44
    ''' trees that DirInLoadRange accepts for FromDate, and parses notices and protocols into
    ''' Analitics_Arrays(ARi). Returns the upper bound of its Konkursi, or 0 after an exception.
    ''' </summary>
    Public Function LoadDataFromDownloadDir(ARi As Integer, Regions() As String, DLD_NTF As Boolean, DLD_PROT As Boolean, onlyTitle As Boolean, FZ44 As Boolean, FZ223 As Boolean, FromDate As Date) As Integer

        Try
            LoadDataFromDownloadDir = 0

            For regCounter = 1 To UBound(Regions)

                Dim regid As Integer = getRegionID(Regions(regCounter))
                If FZ223 Then
                    Try
                        ' A region folder that does not exist throws here; the catch skips only
                        ' this law for this region, and the loop carries on.
                        Dim directories As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetDirectories(DownLoadDir & "223\" & Regions(regCounter), FileIO.SearchOption.SearchTopLevelOnly)
                        For Each Dir As String In directories
                            ' Type code 2 marks 223 data and 1 marks 44 data in the parsers below;
                            ' only this branch sets GreedNeedToUpdate.
                            If DirInLoadRange(Dir, FromDate) Then
                                If DLD_NTF Then downloadInfoFromNotification(Analitics_Arrays(ARi), Dir, 2, regid, onlyTitle)
                                If DLD_PROT Then DownloadInfoFromProtocol(Analitics_Arrays(ARi), Dir, 2)
                                System.Threading.Thread.Sleep(0)
                                GreedNeedToUpdate = True
                            End If
                        Next
                    Catch ex As Exception

                    End Try
                End If
                If FZ44 Then
                    Try
                        Dim directories As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetDirectories(DownLoadDir & "44\" & Regions(regCounter), FileIO.SearchOption.SearchTopLevelOnly)
                        For Each Dir As String In directories
                            If DirInLoadRange(Dir, FromDate) Then
                                If DLD_NTF Then downloadInfoFromNotification(Analitics_Arrays(ARi), Dir, 1, regid, onlyTitle)
                                If DLD_PROT Then DownloadInfoFromProtocol(Analitics_Arrays(ARi), Dir, 1)
                                System.Threading.Thread.Sleep(0)
                            End If
                        Next
                    Catch ex As Exception

                    End Try

                End If

            Next
            ' Returns the upper bound of the whole Konkursi array, not the number of records added
            ' by this call.
            Return UBound(Analitics_Arrays(ARi).Konkursi)
        Catch ex As Exception
        Finally
            CleanMem(False)
        End Try

    End Function

    ''' <summary>
    ''' Parses every matching XML file in dir into a new KonkursRec, stamps it with the type and
    ''' region, and adds it to AR. Returns False only when the folder cannot be read or parsing
    ''' throws.
    ''' </summary>
    Public Function downloadInfoFromNotification(ByRef AR As Analitics_Data, ByVal dir As String, ByVal zakaztype As Integer, ByVal RegionId_ As Integer, ByVal OnlyTitle As Boolean) As Boolean
        Dim downloadInfoFromNotification_ As Boolean = False
        Try
            Dim filters_ As String() = New String(0) {}
            ' Type 1 files are matched by "Notifi", any other type by "Notice".
            If zakaztype = 1 Then
                filters_(0) = "*Notifi*.xml"
            Else
                filters_(0) = "*Notice*.xml"
            End If
            Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(dir, FileIO.SearchOption.SearchTopLevelOnly, filters_)
            For Each foundFile As String In files
                Dim Konkurs_ As KonkursRec = New KonkursRec()
                Konkurs_.ZakazType = zakaztype
                ' Files that GetNotifiCationInfo rejects are skipped without an error; the region
                ' is set only on records that parsed.
                If GetNotifiCationInfo(Konkurs_, foundFile, "", OnlyTitle) Then
                    Konkurs_.regionID = RegionId_
                    add_new_konkurs(AR, Konkurs_, True, True, False, False)
                    System.Threading.Thread.Sleep(0)
                End If
            Next foundFile
            downloadInfoFromNotification_ = True
        Catch ex As Exception
        Finally
        End Try
        Return downloadInfoFromNotification_
    End Function

    ''' <summary>
    ''' Parses protocol XML files in dir into ResultRecs and adds those with a positive rn to AR;
    ''' returns False only when the folder cannot be read or parsing throws.
    ''' </summary>
    Public Function DownloadInfoFromProtocol(ByRef AR As Analitics_Data, ByVal dir As String, ByVal zakazType As Integer) As Boolean
        Dim DownloadInfoFromProtocol_ As Boolean = False
        Try
            Dim filters_ As String() = New String(1) {}
            If zakazType = 1 Then
                ' Shrinks the pattern array to one slot, so no empty second pattern is passed to
                ' GetFiles for type 1.
                ReDim filters_(0)
                filters_(0) = "*Prot*.xml"
            Else

                filters_(0) = "*Prot*.xml"
                filters_(1) = "*PlacementResult*.xml"
            End If

            Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(dir, FileIO.SearchOption.SearchTopLevelOnly, filters_)

            For Each foundFile As String In files

                ' Files are parsed only when ChechForNeededEntry accepts them.
                If ChechForNeededEntry(foundFile, False, True) Then
                    Dim resultrec_ As ResultRec = New ResultRec()
                    ' ValLong gives 0 for a non-numeric result, so such protocols are not added.
                    Dim rn As Long = ValLong(GetProtocolInfo(resultrec_, zakazType, foundFile, "", False))

                    If rn > 0 Then AddNewProtocol(AR, resultrec_, rn)
                    System.Threading.Thread.Sleep(0)

                End If
            Next foundFile
            DownloadInfoFromProtocol_ = True
        Catch ex As Exception
        Finally
        End Try
        Return DownloadInfoFromProtocol_
    End Function

    ''' <summary>
    ''' Adds rr_ with rn at the next counter position, growing both arrays when needed, and returns
    ''' that position. Returns 0 and changes nothing when rn is 0.
    ''' </summary>
    Public Function AddNewProtocol(ByRef ar As Analitics_Data, ByRef rr_ As ResultRec, ByVal rn As Long) As Integer
        If rn = 0 Then Exit Function
        AddNewProtocol = 0

        ' Incremented before use, so slot 0 is never filled. For example, with UBound 10 and
        ' counter 10, the counter becomes 11 and the arrays grow to 10 + C_ArrayIncStep.
        ar.protocolsCounter += 1

        If ar.protocolsCounter > UBound(ar.Protocols) Then
            ' Grows in steps of C_ArrayIncStep. RNs_p must stay the same size as Protocols because
            ' both are indexed by the same counter.
            ReDim Preserve ar.Protocols(UBound(ar.Protocols) + C_ArrayIncStep)
            ReDim Preserve ar.RNs_p(UBound(ar.Protocols))
        End If
        ar.Protocols(ar.protocolsCounter) = rr_
        ar.RNs_p(ar.protocolsCounter) = rn
        AddNewProtocol = ar.protocolsCounter
    End Function
End Module
