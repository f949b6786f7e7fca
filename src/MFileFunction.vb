' Module-level helpers for file paths, zip archives, version and index files, month-named folders
' and directory copying, most of which catch their own exceptions and return a default or partial
' result instead of throwing. Arrays passed between these helpers are mostly read from index 1
' with slot 0 left unused. DirIndex.info is written by SaveIndexFile as FN/RN/INN line triplets
' and parsed back in that order by LoadIndexFile. Folder names of the form yyyy-MM are produced by
' getStartYearAndMonthToStr and read by getDateFormDirPath, GetFirstDateFromDLDDirectorys and
' DirInLoadRange.
Imports System.IO
Imports System.IO.Compression

Module MFileFunction

    '==================================================================
    '==================================================================

    Public Function ExtractDirectory(ByVal path As String) As String
        ' Scans backwards for the last backslash. If none is found the loop leaves i at 0, so the
        ' result is an empty string.
        Dim i As Integer
        For i = Len(path) To 1 Step -1
            If Mid(path, i, 1) = "\" Then Exit For
        Next
        ' Keeps the trailing backslash, e.g. "C:\a\b.txt" stops at i = 5 and returns "C:\a\".
        ExtractDirectory = Mid(path, 1, i)
    End Function

    '==================================================================
    '==================================================================

    Public Function ExtractFileName(ByVal path As String) As String
        Dim i As Integer
        For i = Len(path) To 1 Step -1
            If Mid(path, i, 1) = "\" Then Exit For
        Next
        ' Takes everything after the last backslash, e.g. "C:\a\b.txt" gives "b.txt". A path with
        ' no backslash (i = 0) is returned whole.
        ExtractFileName = Mid(path, i + 1, Len(path) - i + 1)
    End Function

    '==================================================================
    '==================================================================

    Public Function GetNewReestrNum(ByVal themeid As Integer) As String
        ' Tries 1, 2, 3 and so on, zero-padded, and returns the first one that isNewKonkurs
        ' accepts.
        Dim newnum As Integer = 1
        Dim newNumFound As Boolean = False
        Dim newstr As String = ""
        Dim lns As Integer
        Do While newNumFound = False
            newstr = CStr(newnum)
            lns = Len(newstr)
            ' Pads to six digits. For "7", lns = 1 adds five zeros to give "000007". A number with
            ' six or more digits is left as is.
            For i = lns To 5
                newstr = "0" & newstr
            Next
            newNumFound = isNewKonkurs(newstr)
            newnum = newnum + 1
        Loop
        GetNewReestrNum = newstr
    End Function

    '==================================================================
    Function Create_zip_(ByVal filenames As String(), ByVal zipPath As String) As Integer
        ' Returns how many files were added, with the existing zip deleted first.
        Create_zip_ = 0
        Dim cnt As Integer = 0
        Try
            With My.Computer.FileSystem
                If .FileExists(zipPath) Then
                    Try
                        .DeleteFile(zipPath)
                    Catch ee As Exception
                        ' The Finally below still runs, so a zip that cannot be deleted gives 0.
                        Exit Function
                    End Try
                End If
                ' Element 0 of filenames is ignored. Missing files are skipped without counting.
                For i = 1 To UBound(filenames)
                    If .FileExists(filenames(i)) Then
                        ' The archive is reopened in Update mode for each file. The first Open
                        ' creates the zip, and later ones append to it. Each entry is named by the
                        ' bare file name.
                        Using archive As IO.Compression.ZipArchive = IO.Compression.ZipFile.Open(zipPath, IO.Compression.ZipArchiveMode.Update)
                            archive.CreateEntryFromFile(filenames(i), .GetName(filenames(i)))
                        End Using
                        cnt = cnt + 1
                    End If
                Next
            End With
        Catch ex As Exception
        Finally
            ' Any exception stops the loop, and the count of files added so far is returned.
            Create_zip_ = cnt
        End Try
    End Function



    Function unzip_(ByVal filename As String, ByVal path As String) As Boolean
        ' Extracts only the entries that ChechForNeededEntry accepts, flat into path. Returns True
        ' only when the zip existed and extraction finished without an exception.
        unzip_ = False
        Try
            If My.Computer.FileSystem.DirectoryExists(path) = False Then My.Computer.FileSystem.CreateDirectory(path)
            If My.Computer.FileSystem.FileExists(filename) Then
                Using archive As IO.Compression.ZipArchive = IO.Compression.ZipFile.OpenRead(filename)
                    For Each entry In archive.Entries
                        If ChechForNeededEntry(entry.Name, True, True) Then
                            ' entry.Name has no folder part, so entries with the same name in
                            ' different folders overwrite one another. Folder entries have an
                            ' empty Name and are never matched.
                            entry.ExtractToFile(path & "\" & entry.Name, True)
                        End If
                    Next
                End Using
                unzip_ = True
            End If
        Catch ex As Exception
        End Try
    End Function

    '==================================================================
    '==================================================================

    Function ChechForNeededEntry(ByRef en As String, ByVal isNotice As Boolean, ByVal isProt As Boolean) As Boolean
        ' Accepts a name containing "Notice" or "Notifi" when isNotice is set, or "Prot" or
        ' "PlacementResult" when isProt is set. en is only read.
        ChechForNeededEntry = False
        If isNotice Then
            If InStr(en, "Notice") <> 0 Then
                ChechForNeededEntry = True
                Exit Function
            ElseIf InStr(en, "Notifi") <> 0 Then
                ChechForNeededEntry = True
                Exit Function
            End If
        End If
        If isProt Then
            If InStr(en, "Prot") <> 0 Then
                ChechForNeededEntry = True
            ElseIf InStr(en, "PlacementResult") <> 0 Then
                ChechForNeededEntry = True
            End If
        End If
    End Function

    Function GetFileVersionsFromFile(ByVal fn As String) As FileVersionRec()
        ' File number 6 is shared with LoadIndexFile's variable of the same value.
        Dim iniFileNum As Integer = 6
        Dim i As Integer = 0
        Dim Ss() As String
        Dim cst As String = ""
        Dim vr(0) As FileVersionRec

        Try
            If My.Computer.FileSystem.FileExists(fn) Then
                Call LoadIniFile(iniFileNum, fn, False)
                Ss = ReadSections(iniFileNum)
                ' ReadSections is read from index 1, so section i lands in vr(i - 1). With zero or
                ' one section, vr keeps its single slot.
                If UBound(Ss) > 1 Then ReDim vr(UBound(Ss) - 1)
                For i = 1 To UBound(Ss)
                    cst = Ss(i)
                    vr(i - 1).FileName = cst
                    ' The INI section name is the file name. Absent keys fall back to "1.0.0" for
                    ' version, "" for path and command, and False for rewrite.
                    vr(i - 1).verInfo = ReadString(iniFileNum, fn, cst, "version", "1.0.0")
                    vr(i - 1).Add_Path = ReadString(iniFileNum, fn, cst, "path", "")
                    ' Text that CBool cannot convert throws, and the Finally returns the records
                    ' filled so far.
                    vr(i - 1).rewrite = CBool(ReadString(iniFileNum, fn, cst, "rewrite", CStr(False)))
                    vr(i - 1).command = ReadString(iniFileNum, fn, cst, "command", "")
                    vr(i - 1).needDownload = False
                Next
            End If
        Catch ex As Exception
        Finally
            GetFileVersionsFromFile = vr
        End Try
    End Function


    Function SaveIndexFile(ByVal dir As String, ByRef indexInfo() As IndexInfoRec) As Boolean
        ' Each record from index 1 becomes three lines, e.g. FN=a.xml, RN=000001, INN=123.
        ' LoadIndexFile depends on this order. An array with only slot 0 produces an empty file.
        SaveIndexFile = False
        Dim filename As String = dir & "\DirIndex.info"
        Dim st As StreamWriter
        Try
            st = System.IO.File.CreateText(filename)
            For i = 1 To UBound(indexInfo)
                st.WriteLine("FN=" & indexInfo(i).FileName)
                st.WriteLine("RN=" & indexInfo(i).RN)
                st.WriteLine("INN=" & indexInfo(i).INN)
            Next
            st.Flush()
            st.Close()
        Catch ex As Exception
            TakeError(ex, False)
            ' A failed write still closes the file (closing may fail the same way) and returns
            ' False.
            Try
                If Not IsNothing(st) Then st.Close()
            Catch
            End Try
            Exit Function
        End Try
        ' True is returned only when the index file was written and closed.
        SaveIndexFile = True
    End Function

    Function LoadIndexFile(ByVal dir As String, Optional ByVal CreateIfApsent As Boolean = True, Optional ByVal fullPath As Boolean = False) As IndexInfoRec()
        ' By default a single empty slot is returned. It is also what comes back when the file is
        ' missing and CreateIfApsent is False, because the Finally assigns r.
        Dim r(0 To 0) As IndexInfoRec
        Dim iniFileNum As Integer = 6
        Dim filename As String = dir & "\DirIndex.info"
        LoadIndexFile = r
        Try
            If My.Computer.FileSystem.FileExists(filename) = False Then
                If CreateIfApsent Then
                    Create_Dir_IndexFile(dir, True)
                Else
                    Exit Function
                End If
            End If
            If My.Computer.FileSystem.FileExists(filename) = False Then Exit Function
            Dim reader As New StreamReader(filename)
            Dim sst As String = reader.ReadToEnd
            reader.Close()
            sst = Trim(sst)
            ' Blank lines are dropped before grouping, so they do not shift the triplets. CRLF or
            ' LF (what SaveIndexFile's WriteLine gives off Windows) separates lines.
            Dim eSST() As String = sst.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' For 6 lines UBound is 5 and Int(5/3) = 1, so there are two groups, i = 0 and 1. An
            ' empty file gives UBound -1 and cnt -1, so r stays a single slot and the loop is
            ' skipped.
            Dim cnt As Integer = Int(UBound(eSST) / 3)
            ' Records go to r(1) through r(cnt + 1), leaving r(0) empty.
            ReDim r(cnt + 1)
            Dim i As Double = 0
            For i = 0 To Int(UBound(eSST) / 3)
                ' A group whose FN or RN line does not start with its prefix leaves that slot
                ' empty. A short final group can run past eSST, and the Catch then returns what
                ' was filled.
                If InStr(eSST(i * 3), "FN=") = 1 Then
                    If InStr(eSST(1 + i * 3), "RN=") = 1 Then
                        If InStr(eSST(2 + i * 3), "INN=") = 1 Then
                            ' Mid from 4 strips "FN=" and "RN=", and Mid from 5 strips "INN=".
                            r(i + 1).FileName = Mid(eSST(i * 3), 4)
                            If fullPath Then
                                r(i + 1).FileName = dir & "\" & r(i + 1).FileName
                            End If
                            r(i + 1).RN = Mid(eSST(1 + i * 3), 4)
                            r(i + 1).INN = Mid(eSST(2 + i * 3), 5)
                        Else
                            ' An FN/RN pair without an INN line makes the whole index be deleted,
                            ' and a single empty slot is returned.
                            Try
                                My.Computer.FileSystem.DeleteFile(filename)
                            Catch ex As Exception
                            End Try
                            ReDim r(0)
                            Exit Function
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        Finally
            LoadIndexFile = r
        End Try
    End Function

    Function GetFirstDateFromDLDDirectorys() As Date
        ' Kept as an Object so that "no date yet" can be told apart from a real date.
        Dim first As Object = Nothing
        Try
            Dim all() As String = GetAllDirectoryWithKonkurses(True, True, Date.MinValue, Nothing)
            For i = 1 To UBound(all)
                Dim dd As Date = getDateFormDirPath(all(i))
                ' getDateFormDirPath returns the default date (year 1) for names it cannot parse,
                ' so Year > 1 skips them.
                If Not (IsNothing(dd)) And dd.Year > 1 Then
                    If IsNothing(first) Then
                        first = dd
                    Else
                        If dd < first Then
                            first = dd
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        Finally
            ' With no dated folder, CDate(Nothing) gives the default date.
            GetFirstDateFromDLDDirectorys = CDate(first)
        End Try
    End Function

    Function getDateFormDirPath(ByVal dd As String) As Date
        ' Stays the default date, year 1, on any parse failure.
        Dim retdate As Date = Nothing
        Try
            Dim mdd As String = GetRigthPathPart(dd)
            If Mid(mdd, 5, 1) = "-" Then
                Dim yr As String = Mid(mdd, 1, 4)
                Dim mth As String = Mid(mdd, 6, 2)
                If IsNumeric(yr) And IsNumeric(mth) Then
                    Try
                        ' For "...\2021-03" this builds "01.03.2021". It relies on the current
                        ' culture reading dotted dates day first.
                        retdate = CDate("01." & mth & "." & yr)
                    Catch ex As Exception

                    End Try
                End If
            End If
        Catch ex As Exception

        End Try
        Return retdate
    End Function

    Function GetRigthPathPart(ByVal dd As String) As String
        ' If no separator is found, the original input is returned, trailing separator included.
        ' An empty string makes Mid throw, and "" is returned.
        GetRigthPathPart = dd
        Try
            If Mid(dd, Len(dd)) = "\" Then
                dd = Mid(dd, 1, Len(dd) - 1)
            End If
            ' One trailing separator was removed above, e.g. "C:\d\2021-03\" gives "2021-03".
            For i = Len(dd) - 1 To 1 Step -1
                If Mid(dd, i, 1) = "\" Or Mid(dd, i, 1) = "/" Then
                    GetRigthPathPart = Mid(dd, i + 1)
                    Exit Function
                End If
            Next
        Catch ex As Exception

        End Try
    End Function

    Function getStartYearAndMonthToStr(ByVal filename) As String
        Dim d As Date
        Dim ed As Date
        getappendDateFromFileName(filename, d, ed)
        ' Formats the start date as yyyy-MM, e.g. March 2021 gives "2021-03", matching the folder
        ' names parsed elsewhere in this module.
        Dim mm As String = CStr(d.Month)
        If mm.Length = 1 Then mm = "0" & mm
        getStartYearAndMonthToStr = CStr(d.Year) & "-" & mm
    End Function

    Function DirInLoadRange(ByVal dir As String, ByVal f_date As Date) As Boolean
        DirInLoadRange = False
        Try
            Dim cc As String = ""
            Dim c As String = ""
            Dim i As Integer
            ' Collects the last path segment character by character. A trailing separator leaves
            ' cc empty, giving False.
            For i = dir.Length To 1 Step -1
                c = Mid(dir, i, 1)
                If c = "\" Or c = "/" Then Exit For
                cc = c & cc
            Next
            If cc.Length = 7 Then
                If Mid(cc, 5, 1) = "-" Then
                    ' Months are compared: a folder holds its whole month, so with f_date the 15th
                    ' that month's own folder is in range. A non-numeric name throws in CDate and
                    ' gives False.
                    DirInLoadRange = CDate("01." & Mid(cc, 6, 2) & "." & Mid(cc, 1, 4)).Date >= f_date.Date.AddDays(1 - f_date.Day)
                End If
            End If
        Catch ex As Exception

        End Try
    End Function

    Sub LoadNewPictures()
        Dim p As String = WorkDir & "Banners\"
        Dim fls = My.Computer.FileSystem.GetFiles(p, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
        ' Rnd is in [0, 1), so fn falls in 1..Count. For example, 4 files and Rnd 0.6 give
        ' Int(2.4) + 1 = 3, the third file. An empty folder loads nothing.
        Dim fn As Integer = Int(fls.Count * Rnd()) + 1
        Dim ln As Integer = 1
        For Each file In fls
            If ln = fn Then
                ' The picture is read by its own loader, which takes the system's separators only.
                FLoadPrices.PictureBox1.Load((p & My.Computer.FileSystem.GetName(file)).Replace("\"c, IO.Path.DirectorySeparatorChar))
                FLoadPrices.Url = GetBannerUrl(file)
                Exit Sub
            End If
            ln = ln + 1
        Next
    End Sub

    Function GetBannerUrl(ByVal fls As String) As String
        GetBannerUrl = "http://banners.example"
        Dim i1 As Integer = InStr(fls, "[")
        Dim i2 As Integer = InStr(fls, "]")
        ' Needs both brackets, with at least three characters between them. For example, "x[abc]"
        ' has i1 = 2 and i2 = 6 and yields "abc". Otherwise the default URL is kept.
        If i1 * i2 = 0 Or i2 - i1 < 4 Then Exit Function
        GetBannerUrl = Mid(fls, i1 + 1, i2 - i1 - 1)
    End Function

    Function XCopy(ByVal SourceDir As String, ByVal DestDir As String, ByVal RewriteMode As Boolean, ByVal DelAfterCopyMode As Boolean) As Boolean
        ' Recursive copy that returns False if any step failed, but it keeps going after failures.
        XCopy = True
        If Mid(SourceDir, Len(SourceDir), 1) <> "\" Then SourceDir = SourceDir & "\"
        If Mid(DestDir, Len(DestDir), 1) <> "\" Then DestDir = DestDir & "\"

        With My.Computer.FileSystem
            If .DirectoryExists(DestDir) = False Then
                Try
                    .CreateDirectory(DestDir)
                Catch ex As Exception
                    ' The copies below still run and fail individually.
                    XCopy = False
                End Try
            End If

            For Each fn As String In .GetFiles(SourceDir)
                fn = .GetName(fn)
                Try
                    .CopyFile(SourceDir & fn, DestDir & fn, RewriteMode)
                    If DelAfterCopyMode Then
                        ' The source is removed only after its copy succeeded. Without
                        ' RewriteMode, an existing target makes CopyFile throw, and the source
                        ' stays.
                        .DeleteFile(SourceDir & fn)
                    End If
                Catch ex As Exception
                    XCopy = False
                End Try
            Next
            For Each dd As String In .GetDirectories(SourceDir)
                Dim relDir As String = Mid(dd, Len(SourceDir) + 1, Len(dd) - Len(SourceDir))
                Try
                    ' And does not short-circuit, so subfolders are still processed after an
                    ' earlier failure.
                    XCopy = XCopy And XCopy(SourceDir & relDir, DestDir & relDir, RewriteMode, DelAfterCopyMode)
                    If DelAfterCopyMode Then
                        ' Only an emptied folder is removed. Any file left behind makes this throw
                        ' and returns False. The root SourceDir itself is never deleted.
                        .DeleteDirectory(SourceDir & relDir, FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
                    End If
                Catch ex As Exception
                    XCopy = False
                End Try
            Next
        End With
    End Function

    Function copy_files_to_new_directory(ByVal DestDir As String, ByVal CopyAll As Boolean) As Boolean
        copy_files_to_new_directory = False
        ' A blank destination returns False before anything is copied.
        If Trim(DestDir) = "" Then
            Exit Function
        End If
        If Mid(DestDir, Len(DestDir), 1) <> "\" Then DestDir = DestDir & "\"
        Dim dd As String = "Banners"
        If Not (CD(dd, DestDir, True)) Then Exit Function ' copy banners
        dd = "TMInitialUserData"
        ' Template contents go straight into DestDir, not into a subfolder. If this fails, the
        ' banners are already copied.
        If Not (CD(dd, DestDir, False)) Then Exit Function ' copy templates
        copy_files_to_new_directory = True
    End Function

    ' CreateSubDir : add dir name
    Function CD(ByVal dd As String, ByVal DestDir As String, ByVal CreateSubDir As Boolean) As Boolean
        ' Copies the folder dd next to the executable into DestDir, or into DestDir plus dd when
        ' CreateSubDir is set, overwriting existing files.
        CD = False
        If CreateSubDir Then DestDir = DestDir & dd
        Dim SrcDir As String = Application.StartupPath
        Try
            With My.Computer.FileSystem
                If .DirectoryExists(DestDir) = False Then
                    .CreateDirectory(DestDir)
                End If
                .CopyDirectory(SrcDir & "\" & dd, DestDir, True)
                CD = True
            End With
        Catch ex As Exception
            TakeError(ex, False)
            Exit Function
        End Try
    End Function

    Function LoadStringFromFile(ByVal fn As String) As String
        LoadStringFromFile = ""
        Try
            If My.Computer.FileSystem.FileExists(fn) = False Then
                Exit Function
            End If
            Dim S As StreamReader
            S = File.OpenText(fn)
            ' Only the first line is read. An empty file yields "", because Trim returns "" for
            ' Nothing.
            LoadStringFromFile = Trim(S.ReadLine)
            S.Close()
        Catch ex As Exception
        End Try
    End Function

    Function SaveStringToFile(ByVal Path As String, ByVal FileName As String, ByVal str As String) As Boolean
        SaveStringToFile = False
        Try
            If My.Computer.FileSystem.DirectoryExists(Path) = False Then
                Exit Function
            End If
            Dim S As StreamWriter
            ' Path and FileName are joined directly, so Path must end with a separator. A missing
            ' directory returns False without creating it.
            S = File.CreateText(Path & FileName)
            S.WriteLine(str)
            S.Flush()
            S.Close()
            SaveStringToFile = True
        Catch ex As Exception
            TakeError(ex, False)
        End Try
    End Function

    Function CreateDirectory_My(ByVal dir As String) As Boolean
        ' True when the folder already existed or was created, and False only if creation threw.
        CreateDirectory_My = False
        With My.Computer.FileSystem
            If Not (.DirectoryExists(dir)) Then
                Try
                    .CreateDirectory(dir)
                    CreateDirectory_My = True
                Catch ex As Exception
                End Try
            Else
                CreateDirectory_My = True
            End If
        End With
    End Function

    ''' <summary>
    ''' One INI section as read by GetFileVersionsFromFile. FileName is the section name, and
    ''' needDownload starts as False.
    ''' </summary>
    Public Structure FileVersionRec
        Dim FileName As String
        Dim verInfo As String
        Dim Add_Path As String
        Dim rewrite As Boolean
        Dim command As String
        Dim needDownload As Boolean
    End Structure

End Module
