' Gathers notices and protocols from the downloaded procurement folders into in-memory data sets
' that are filtered by an organisation INN or by one tender, and keeps those sets listed, saved
' and reloaded. Analitics_Start walks the whole path: region folders, then the index records of
' every folder, then filtered notice and protocol passes, trimming and linking, and finally
' appending the set to Analitics_Arrays. The module-level fields are shared by every routine:
' Analitics_In_Progress holds the running request and its progress, Analitics_Need_terminate is
' polled to stop early, and Analitics_Buffer queues requests. Every array keeps slot 0 unused and
' holds its content from index 1. Collections are grown in steps and must be trimmed by the Fix
' routines after each add pass, so the order Init, add, Fix, link has to be kept.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Compression
Imports System.Threading
Imports Newtonsoft.Json

Module MAnalitics

    ''' <summary>
    ''' The menu built by CreateAnaliticsMenu names item k "MAnalitics" &amp; k, so position k here
    ''' and the menu item stay paired. Sets are disabled and emptied rather than removed, which
    ''' keeps later indices stable.
    ''' </summary>
    Public Analitics_Arrays(0) As Analitics_Data
    ''' <summary>
    ''' Request queue. Analitica_Init reads slot 1, and Del_analitics_buffer_Item removes that slot
    ''' once a run ends.
    ''' </summary>
    Public Analitics_Buffer(0) As AnalitRec
    ''' <summary>
    ''' While Enabled is True a second Analitics_Start returns at once. Progress is written by every
    ''' pass as a value from 0 to 100.
    ''' </summary>
    Public Analitics_In_Progress As AnalitRec
    ''' <summary>
    ''' Reset to False when a run starts, then checked after each folder or index record and after
    ''' each pass.
    ''' </summary>
    Public Analitics_Need_terminate As Boolean

    ''' <summary>
    ''' Konkursi and RNs_k are parallel arrays: RNs_k(i) is the numeric registry number of
    ''' Konkursi(i) and serves for duplicate checks. The counters give the filled slots, which can
    ''' be fewer than UBound until the Fix routines trim the arrays.
    ''' </summary>
    Public Structure Analitics_Data
        Public Options As AnalitRec
        Public Konkursi() As KonkursRec
        Public Protocols() As ResultRec
        Public RNs_k() As Long
        ''' <summary>
        ''' Kept the same length as Protocols by the Init and Fix routines.
        ''' </summary>
        Public RNs_p() As Long
        Public konkursCounter As Integer
        Public protocolsCounter As Integer
    End Structure

    ''' <summary>
    ''' coun_ is the number of bids carrying this INN, as tallied by GetActiveSupplies.
    ''' </summary>
    Public Structure OrgActivityRec
        Public INN As String
        Public coun_ As Integer
        Public Org As OrgRec
    End Structure
    ''' <summary>
    ''' mode 1 selects by customer, 2 by participant, and 3 by one tender's registry number, as
    ''' branched in Analitics_Start and GetAnaliticName.
    ''' </summary>
    Public Structure AnalitRec
        Public OrgName As String
        Public OrgInn As String
        Public ReestrNum As String
        Public mode As Integer
        Public name As String
        Public Progress As Integer
        Public FirstDate As Date
        Public Enabled As Boolean
        Public Loaded As Boolean
        Public Path As String
    End Structure

    ''' <summary>
    ''' The konkurs pass compares INN by exact equality, while the protocol pass looks for it as a
    ''' substring.
    ''' </summary>
    Public Structure IndexInfoRec
        Public FileName As String
        Public RN As String
        Public INN As String
    End Structure

    Public Structure KonkIndexRecArray
        Public Konkursi() As Integer
    End Structure

    Public Structure Analitics_Result
        Public Procedure_RN As String
        Public Date_First As Date
        Public Date_Last As Date
        Public konkursi() As KonkursRec
        Public InThemes() As KonkIndexRecArray
        Public SuppliesKonk() As KonkIndexRecArray
        Public SuppliesCount() As OrgActivityRec
        Public Koncurs_Cancelled() As KonkIndexRecArray
    End Structure

#Region "Functions with Arrays"

    ''' <summary>
    ''' Concatenates the index records of the folders dirs(1..UBound) into one array and advances
    ''' progress from startProgress towards startProgress+maxProgress. For example, with dcnt_=50
    ''' and maxProgress=20, progress after 10 folders is 0+Int(10/50*20)=4. An exception or a stop
    ''' request ends the loop, and whatever has been gathered so far is still returned.
    ''' </summary>
    Public Function GetAllIndexses(dirs() As String,
                                   startProgress As Integer,
                                   maxProgress As Integer,
                                   dcnt_ As Integer) As IndexInfoRec()
        Dim allEntries(0) As IndexInfoRec
        Dim cnt = 0
        Try
            For m = 1 To UBound(dirs)
                Dim dirEntries As IndexInfoRec() = LoadIndexFile(dirs(m), True, True)
                Dim Ub = UBound(allEntries)
                ' The array grows by the folder's record count only, because its slot 0 is not
                ' copied. A folder whose index holds only slot 0 leaves the array unchanged.
                ReDim Preserve allEntries(Ub + UBound(dirEntries))
                ' Slot 0 of each folder's index is empty: its records 1..UBound follow the last one
                ' gathered so far.
                Array.Copy(dirEntries, 1, allEntries, Ub + 1, UBound(dirEntries))
                ' Drops the reference to the folder's array before the next folder is loaded.
                dirEntries = Nothing
                cnt += 1
                Analitics_In_Progress.Progress =
                    startProgress + Int(cnt / dcnt_ * maxProgress)

                If Analitics_Need_terminate Then _
                    Exit For
            Next
        Catch ex As Exception

        Finally
            GetAllIndexses = allEntries
        End Try

    End Function

    ''' <summary>
    ''' Runs one request from start to end: the index takes progress 0–20 and the mode-specific
    ''' passes share the rest. The result is appended to Analitics_Arrays only when no stop request
    ''' or exception cuts the run short.
    ''' </summary>
    Public Function Analitics_Start(AREC As AnalitRec) As Boolean
        Dim ar_konk As Analitics_Data
        Dim ar_konk2 As Analitics_Data
        ' This exit sits before the Try, so a call made while busy skips the Finally block and
        ' leaves the queue and the running state untouched.
        If Analitics_In_Progress.Enabled Then Exit Function
        Dim AII() As IndexInfoRec
        Try
            Analitics_Need_terminate = False
            Analitics_In_Progress = AREC
            Analitics_In_Progress.Enabled = True
            Analitics_In_Progress.Progress = 0
            ' This date is later passed as FromDate when folders are listed, and it also appears
            ' in the set's name.
            Analitics_In_Progress.FirstDate = GetFirstDateFromDLDDirectorys()
            Analitics_In_Progress.Loaded = False
            Analitics_In_Progress.Path = ""
            ' The name is built only after mode, OrgName and ReestrNum have been copied from AREC,
            ' because GetAnaliticName reads them.
            GetAnaliticName(Analitics_In_Progress)

            'Load All Regions for FZ44
            Dim regs() = GetRegionForAllTheme()

            'Get All Directorys with Konkurs
            Dim DirResult() = GetAllDirectoryWithKonkurses(True,
                                                           True,
                                                           Analitics_In_Progress.FirstDate,
                                                           regs)

            'Load All Index information into array
            AII = GetAllIndexses(DirResult, 0, 20, UBound(DirResult))
            ' Exiting inside the Try still runs the Finally block, so the request is dequeued and
            ' the partial data is dropped without being appended.
            If Analitics_Need_terminate Then Exit Function
            ' The total record count is the progress denominator for every later pass.
            Dim dcnt As Integer = UBound(AII)

            InitAnaliticsArraysKonkursi(ar_konk)
            InitAnaliticsArraysProtocol(ar_konk)

            Dim mode As Integer = Analitics_In_Progress.mode


            ' A one-element INN list kept 1-based like the other arrays. Mode 3 later replaces it
            ' with the supplier INNs.
            Dim OrgINNs(1) As String
            OrgINNs(1) = Analitics_In_Progress.OrgInn
            'Organisator
            If Analitics_In_Progress.mode = 3 Then
                InitAnaliticsArraysKonkursi(ar_konk2)
                InitAnaliticsArraysProtocol(ar_konk2)
                'Organisator
                'Organisator create AR1
                'Organisator create AR2
                'Organisator fill AR1
                Get_All_konkurses_By_Option(ar_konk, AII, OrgINNs, 20, 10, dcnt, 1)
                If Analitics_Need_terminate Then _
                    Exit Function
                FixAnaliticsArraysKonkursi(ar_konk)
                'Organisator find all protocal for selected konkurs from AR1
                Get_All_Protocols_By_Option(ar_konk, AII, OrgINNs, 30, 10, dcnt, 1)
                'Organisator fill AR2
                'Organisator find all konkurs with User IN as a Sup
                If Analitics_Need_terminate Then _
                    Exit Function
                FixAnaliticsArraysProtocol(ar_konk)
                'Supplier
                'Supplier  find main supplies for Organisator from Sel
                '(neded param: count of supllijers)
                CreateLinksNotifyWithProts(ar_konk)

                ' The limit comes from the form's spinner. A value of 0 keeps every supplier.
                Dim ORGs = GetActiveSupplies(ar_konk,
                                             Convert.ToInt32 _
                                             (FParams.NUD_Supplies.Value))
                ' From here on the passes match by supplier INNs instead of the organiser INN.
                OrgINNs = getINNsForOrgActivity(ORGs)
                'Supplier find all protocal for konkurs with main supplies
                Get_All_Protocols_By_Option(ar_konk2, AII, OrgINNs, 40, 20, dcnt, 2)
                'Supplier  find all konkurs from AR2
                If Analitics_Need_terminate Then _
                    Exit Function
                FixAnaliticsArraysProtocol(ar_konk2)
                Get_All_konkurses_By_Option(ar_konk2, AII, OrgINNs, 60, 20, dcnt, 2)
                If Analitics_Need_terminate Then _
                    Exit Function
                FixAnaliticsArraysKonkursi(ar_konk2)
                CreateLinksNotifyWithProts(ar_konk2)
            End If


            'Customer
            If Analitics_In_Progress.mode = 1 Then
                'Customer add all konkurs
                Get_All_konkurses_By_Option(ar_konk, AII, OrgINNs, 20, 40, dcnt, 1)
                If Analitics_Need_terminate Then _
                    Exit Function
                FixAnaliticsArraysKonkursi(ar_konk)
                'Customer add all protocals
                Get_All_Protocols_By_Option(ar_konk, AII, OrgINNs, 60, 40, dcnt, 1)
                If Analitics_Need_terminate Then _
                    Exit Function
                FixAnaliticsArraysProtocol(ar_konk)
                CreateLinksNotifyWithProts(ar_konk)
            End If

            'SUPPLIER 'like  Customer but without all konkurs
            If Analitics_In_Progress.mode = 2 Then
                'Supplier add all protocals
                Get_All_Protocols_By_Option(ar_konk, AII, OrgINNs, 20, 40, dcnt, 2)
                If Analitics_Need_terminate Then _
                    Exit Function
                FixAnaliticsArraysProtocol(ar_konk)
                'Supplier add all konkurs
                Get_All_konkurses_By_Option(ar_konk, AII, OrgINNs, 60, 40, dcnt, 2)
                If Analitics_Need_terminate Then _
                    Exit Function
                FixAnaliticsArraysKonkursi(ar_konk)
                CreateLinksNotifyWithProts(ar_konk)
            End If

            ' Storing the options lets the set's name, mode and path travel with it into the list
            ' and onto disk.
            ar_konk.Options = Analitics_In_Progress
            If mode = 3 Then

            Else
                ' The finished set joins the data sets; Timer1 sees the new entry and rebuilds
                ' the "Набор данных" menu.
                Dim cnt As Integer = UBound(Analitics_Arrays) + 1
                ReDim Preserve Analitics_Arrays(cnt)
                Analitics_Arrays(cnt) = ar_konk
            End If
            ' Reached only when every pass finished without a stop request or exception.
            Beep()
        Catch ex As Exception
        Finally
            ' Runs on every exit from the Try, including stops and exceptions. It removes the
            ' queue head and clears Enabled so that the next request can start.
            Del_analitics_buffer_Item()
            Analitics_In_Progress.Enabled = False
            ReDim AII(0)
            AII = Nothing
            ' Init assigns new arrays to the local structures' fields. The structure copy already
            ' stored in Analitics_Arrays still refers to the filled arrays, so the saved set
            ' survives this cleanup.
            InitAnaliticsArraysKonkursi(ar_konk)
            InitAnaliticsArraysProtocol(ar_konk)
            InitAnaliticsArraysKonkursi(ar_konk2)
            InitAnaliticsArraysProtocol(ar_konk2)
            ar_konk = Nothing
            ar_konk2 = Nothing
            CleanMem(False)
        End Try
    End Function

    ''' <summary>
    ''' Scans every index record and adds the parsed protocols to the set. With AddMode 1 a protocol
    ''' is kept when its registry number matches a notice already in the set; with AddMode 2 it is
    ''' kept when any listed INN occurs in the entry's INN text, and the registry number then comes
    ''' from the parsed protocol. Progress counts skipped records too, so with 1000 records, start
    ''' 20 and max 40 it reads 20+Int(500/1000*40)=40 halfway.
    ''' </summary>
    Public Sub Get_All_Protocols_By_Option(ByRef ar As Analitics_Data,
                                           ByRef II() As IndexInfoRec,
                                           ByRef INNs() As String,
                                           startProgress As Integer,
                                           maxProgress As Integer,
                                           dcnt_ As Integer,
                                           AddMode As Integer)
        Dim cnt_ As Integer = 0
        Try
            For m = 1 To UBound(II)
                ' The flag pair here is the reverse of the one used in the notice pass.
                If ChechForNeededEntry(II(m).FileName, False, True) Then
                    If AddMode = 1 Then
                        Dim RN As Long = ValLong(II(m).RN)

                        Dim konkIndex = getKonkursIDbyRN_Int(RN, ar)
                        If konkIndex > 0 Then
                            Dim PREC As New ResultRec
                            Dim s = MGetInfoFromFile.GetProtocolInfo(PREC,
                                                                     0,
                                                                     II(m).FileName,
                                                                     "",
                                                                     False)
                            MFTP.AddNewProtocol(ar, PREC, RN)
                        End If

                    End If
                    If AddMode = 2 Then
                        Dim found As Boolean = False
                        For k = 1 To UBound(INNs)

                            ' This is a substring test, so an INN that is contained in a longer
                            ' one also matches.
                            If InStr(II(m).INN, INNs(k)) > 0 Then
                                found = True
                                Exit For
                            End If

                        Next
                        If found Then
                            Dim PREC As New ResultRec
                            Dim s = MGetInfoFromFile.GetProtocolInfo(PREC,
                                                                     0,
                                                                     II(m).FileName,
                                                                     "",
                                                                     False)
                            Dim RN As Long = ValLong(s)
                            MFTP.AddNewProtocol(ar, PREC, RN)
                        End If
                    End If
                End If


                cnt_ += 1
                Analitics_In_Progress.Progress =
                    startProgress + Int(cnt_ / dcnt_ * maxProgress)
                If Analitics_Need_terminate Then _
                    Exit Sub
                ' Yields the rest of the time slice to other ready threads on every record.
                Threading.Thread.Sleep(0)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Single-entry form of the protocol filter. For the supplier mode it also removes duplicates
    ''' itself: a protocol with the same registry text replaces the stored one only when the stored
    ''' file name compares less than or equal; otherwise it is appended at the end.
    ''' </summary>
    Public Sub Analitic_TryToAddProtocol(ByRef ar As Analitics_Data,
                                         ByRef II As IndexInfoRec,
                                         addmode As Integer,
                                         ByRef INNs() As String)

        'addmode=1 - Customer
        'addmode=2 - Supplier
        If addmode = 1 Then
            Dim RN As Long = ValLong(II.RN)
            Dim konkIndex = getKonkursIDbyRN_Int(RN, ar)
            If konkIndex > 0 Then
                Dim PREC As New ResultRec
                Dim s = MGetInfoFromFile.GetProtocolInfo(PREC, 0, II.FileName, "", False)
            End If
        End If

        If addmode = 2 Then
            Dim found As Boolean = False
            For k = 1 To UBound(INNs)

                If InStr(II.INN, INNs(k)) > 0 Then
                    found = True
                    Exit For
                End If

            Next
            If found Then
                Dim PREC As New ResultRec
                Dim s = MGetInfoFromFile.GetProtocolInfo(PREC, 0, II.FileName, "", False)
                ' found is reused here: it stays True only when no stored protocol has the same
                ' registry text, which means an append is needed.
                For k = 1 To UBound(ar.Protocols)
                    If ar.Protocols(k).ReestrNum = s Then
                        If My.Computer.FileSystem.GetName(ar.Protocols(k).TmpProtFileFullName) _
                            <= My.Computer.FileSystem.GetName(PREC.TmpProtFileFullName) Then
                            ar.Protocols(k) = PREC
                        End If
                        found = False
                        Exit For
                    End If
                Next
                If found Then
                    Dim pi As Integer = UBound(ar.Protocols) + 1
                    ReDim Preserve ar.Protocols(pi)
                    ar.Protocols(pi) = PREC
                End If
            End If
        End If
        Thread.Sleep(0)
    End Sub

    ''' <summary>
    ''' Scans every index record and adds matching notices. AddMode 1 requires exact equality with
    ''' one of the listed INNs. AddMode 2 keeps a notice whose registry number occurs in any stored
    ''' protocol's ReestrNum, so protocols must already be loaded and trimmed; that check costs
    ''' records times protocols comparisons.
    ''' </summary>
    Public Sub Get_All_konkurses_By_Option(ByRef ar As Analitics_Data,
                                           ByRef II() As IndexInfoRec,
                                           ByRef INNs() As String,
                                           startProgress As Integer,
                                           maxProgress As Integer,
                                           dcnt_ As Integer,
                                           AddMode As Integer)
        Dim cnt_ As Integer = 0
        Try
            For m = 1 To UBound(II)
                If ChechForNeededEntry(II(m).FileName, True, False) Then

                    If AddMode = 1 Then
                        For k = 1 To UBound(INNs)
                            If II(m).INN = INNs(k) Then
                                a_add_new_konkurs(ar, II(m).FileName, 0, -1)
                                Exit For
                            End If
                        Next
                    End If

                    If AddMode = 2 Then
                        For i1 = 1 To UBound(ar.Protocols)

                            ' This substring test also accepts a protocol number that merely
                            ' contains the notice's registry number.
                            If InStr(ar.Protocols(i1).ReestrNum, II(m).RN) <> 0 Then

                                a_add_new_konkurs(ar, II(m).FileName, 0, -1)

                                Exit For
                            End If
                        Next
                    End If
                End If
                cnt_ += 1
                Analitics_In_Progress.Progress =
                    startProgress + Int(cnt_ / dcnt_ * maxProgress)
                If Analitics_Need_terminate Then _
                    Exit Sub
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Parses a notice file and stores it, returning its slot. The result is 0 when parsing fails,
    ''' when the registry number is empty, or when an exception occurs. A new record takes slot
    ''' konkursCounter+1, and both parallel arrays grow by C_ArrayIncStep when that slot is past
    ''' UBound, so slack remains until FixAnaliticsArraysKonkursi.
    ''' </summary>
    Public Function a_add_new_konkurs(ByRef ar As Analitics_Data,
                                      fls As String,
                                      zakazType As Integer,
                                      RegionId_ As Integer) As Integer
        a_add_new_konkurs = 0
        Try
            Dim krec As New KonkursRec
            krec.ZakazType = zakazType
            If MGetInfoFromFile.GetNotifiCationInfo(krec, fls, "", False) Then
                krec.regionID = RegionId_
                If krec.ReestrNum = "" Then Exit Function

                ' A slot 0 is guaranteed so that later loops from 0 to UBound, as in
                ' Save_Current_Analitics_Array, need no null check.
                If IsNothing(krec.ResultIndexes) Then
                    ReDim krec.ResultIndexes(0)
                End If
                Dim rn As Long = ValLong(krec.ReestrNum)
                For ikonkurs = 1 To UBound(ar.Konkursi)
                    ' A repeated registry number is never stored twice. It replaces the stored
                    ' record only when the stored notice file name compares less than or equal, as a
                    ' string, to the new one.
                    If rn = ar.RNs_k(ikonkurs) Then
                        If My.Computer.FileSystem.GetName(ar.Konkursi(ikonkurs).TmpNotifyFileFullName) _
                            <= My.Computer.FileSystem.GetName(krec.TmpNotifyFileFullName) Then
                            ar.Konkursi(ikonkurs) = krec
                        End If
                        a_add_new_konkurs = ikonkurs
                        Exit Function
                    End If
                Next

                ar.konkursCounter += 1
                a_add_new_konkurs = ar.konkursCounter
                If a_add_new_konkurs > UBound(ar.Konkursi) Then
                    ReDim Preserve ar.Konkursi(UBound(ar.Konkursi) + C_ArrayIncStep)
                    ReDim Preserve ar.RNs_k(UBound(ar.Konkursi))
                End If
                ar.Konkursi(a_add_new_konkurs) = krec
                ar.RNs_k(a_add_new_konkurs) = rn
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns the INNs in ranking order with the same 1-based layout, leaving slot 0 empty.
    ''' </summary>
    Function getINNsForOrgActivity(ByRef ORGs() As OrgActivityRec) As String()
        Dim rez(0) As String
        ReDim rez(UBound(ORGs))
        For k = 1 To UBound(ORGs)
            rez(k) = ORGs(k).INN
        Next
        Return rez
    End Function

    ''' <summary>
    ''' Counts how many bids each INN made across the results of all notices in the set, skipping
    ''' blank INNs. It then sorts by count in descending order and cuts the list to MaxCount. For
    ''' example, A with 3 bids, B with 5 and MaxCount 1 gives the list {empty, B}.
    ''' </summary>
    Public Function GetActiveSupplies(ByRef ar As Analitics_Data,
                                      MaxCount As Integer) As OrgActivityRec()
        Dim REZ(0) As OrgActivityRec
        For icnt = 1 To UBound(ar.Konkursi)
            ' VB keeps loop-local variables across iterations, but found is reset for every bid,
            ' so no value carries over.
            Dim found As Boolean
            Dim ipos_new As Integer
            Dim r = MGetInfoFromFile.GetResult(ar, ar.Konkursi(icnt))
            For k = 1 To UBound(r.Zayavki)
                found = True
                For i9 = 1 To UBound(REZ)
                    If r.Zayavki(k).org.inn = REZ(i9).INN Then
                        REZ(i9).coun_ += 1
                        found = False
                        Exit For
                    End If
                Next
                If found And r.Zayavki(k).org.inn <> "" Then
                    ipos_new = UBound(REZ) + 1
                    ReDim Preserve REZ(ipos_new)
                    REZ(ipos_new).INN = r.Zayavki(k).org.inn
                    REZ(ipos_new).coun_ = 1
                    REZ(ipos_new).Org = r.Zayavki(k).org
                End If
            Next
        Next

        Dim ORG_add As OrgActivityRec
        ' An exchange sort: each position k ends holding the highest remaining count.
        For k = 1 To UBound(REZ) - 1
            For i1 = k + 1 To UBound(REZ)
                If REZ(k).coun_ < REZ(i1).coun_ Then
                    ORG_add = REZ(k)
                    REZ(k) = REZ(i1)
                    REZ(i1) = ORG_add
                End If
            Next
        Next
        ' MaxCount 0 disables the cut.
        If UBound(REZ) > MaxCount And MaxCount <> 0 Then
            ReDim Preserve REZ(MaxCount)
        End If
        GetActiveSupplies = REZ
    End Function

#End Region ' Functions with Arrays

#Region "Functions Main"

    ''' <summary>
    ''' Lists the top-level subfolders of DownLoadDir\223\&lt;region&gt; and
    ''' DownLoadDir\44\&lt;region&gt; for each region, with the region list filled when none is
    ''' given. Each law has its own Try, so a missing region folder only skips that folder. The
    ''' result is 1-based, with slot 0 empty.
    ''' </summary>
    Public Function GetAllDirectoryWithKonkurses(FZ44 As Boolean,
                                                 FZ223 As Boolean,
                                                 Optional FromDate As Date = Nothing,
                                                 Optional Regions() As String = Nothing) As String()
        Dim result(0) As String
        If IsNothing(Regions) Then _
            Regions = MFTP.GetRegionForAllTheme()
        If IsNothing(FromDate) Then _
            FromDate = Date.MinValue
        Try
            For k = 1 To UBound(Regions)
                Dim regId As Integer = getRegionID(Regions(k))
                If FZ223 Then
                    Try
                        For Each dir As String In My.Computer.FileSystem.GetDirectories(DownLoadDir & "223\" & Regions(k),
                                                                              FileIO.SearchOption.SearchTopLevelOnly)
                            Dim cnt = UBound(result) + 1
                            ReDim Preserve result(cnt)
                            result(cnt) = dir
                        Next
                    Catch ex As Exception

                    End Try
                End If
                If FZ44 Then
                    Try
                        For Each dir As String In My.Computer.FileSystem.GetDirectories(DownLoadDir & "44\" & Regions(k),
                                                                              FileIO.SearchOption.SearchTopLevelOnly)
                            Dim cnt = UBound(result) + 1
                            ReDim Preserve result(cnt)
                            result(cnt) = dir
                        Next
                    Catch ex As Exception

                    End Try
                End If
            Next
        Catch ex As Exception

        Finally
            GetAllDirectoryWithKonkurses = result
        End Try


    End Function

#End Region ' Functions Main

#Region "Functions with ARRAys(map)"

    ''' <summary>
    ''' Reloads each subfolder of WorkDir\Sel that is not yet listed, using the same Init, add, Fix,
    ''' link order as Analitics_Start, and appends it as an enabled set marked Loaded with its
    ''' folder as Path.
    ''' </summary>
    Public Function LoadAllAnaliticsArray()
        Dim selDir As String = WorkDir & "Sel"
        For Each D1 In My.Computer.FileSystem.GetDirectories(selDir,
                                                             FileIO.SearchOption.SearchTopLevelOnly)
            If listIsExist(D1) = False Then
                Dim ak As Analitics_Data
                InitAnaliticsArraysKonkursi(ak)
                InitAnaliticsArraysProtocol(ak)
                ' A saved set holds the notices of both laws: 44-FZ "Notifi" and 223-FZ "Notice" files.
                MFTP.downloadInfoFromNotification(ak, D1, 1, -1, False)
                MFTP.downloadInfoFromNotification(ak, D1, 2, -1, False)
                FixAnaliticsArraysKonkursi(ak)

                'Load Info about Analitics array
                ak.Options = LoadAnaliticsArrayInfo(D1)
                ' The display name is rebuilt from the loaded options, not read back from disk.
                GetAnaliticName(ak.Options)
                ak.Options.Enabled = True
                ak.Options.Loaded = True
                ak.Options.Path = D1
                MFTP.DownloadInfoFromProtocol(ak, D1, 0)
                FixAnaliticsArraysProtocol(ak)

                CreateLinksNotifyWithProts(ak)
                Dim cnt As Integer = UBound(Analitics_Arrays) + 1
                ReDim Preserve Analitics_Arrays(cnt)
                Analitics_Arrays(cnt) = ak
            End If
        Next
    End Function

    ''' <summary>
    ''' Compares exact path strings against every listed set. A folder is treated as loaded when any
    ''' entry has that Path.
    ''' </summary>
    Function listIsExist(dd As String) As Boolean
        Dim REz = False
        For k = 1 To UBound(Analitics_Arrays)
            If Analitics_Arrays(k).Options.Path = dd Then
                REz = True
            End If
        Next
        listIsExist = REz
    End Function

    ''' <summary>
    ''' Disables and empties the set but keeps its slot, so the indices and menu names of later sets
    ''' do not shift. It then rebuilds the menu with the first item checked and deletes the set's
    ''' folder, ignoring any error.
    ''' </summary>
    Public Function ClearAllAnaliticsArray(id As Integer) As Boolean
        Analitics_Arrays(id).Options.Enabled = False
        ReDim Analitics_Arrays(id).Konkursi(0)
        ReDim Analitics_Arrays(id).Protocols(0)
        ReDim Analitics_Arrays(id).RNs_k(0)
        ReDim Analitics_Arrays(id).RNs_p(0)

        CreateAnaliticsMenu(0)
        Try
            My.Computer.FileSystem.DeleteDirectory(Analitics_Arrays(id).Options.Path,
                                                   FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Creates a folder named from the current time and writes the options there. It copies each
    ''' notice file, plus every protocol file linked through ResultIndexes, into the folder by file
    ''' name; a failed copy is skipped. Returns True once every step has been attempted.
    ''' </summary>
    Public Function Save_Current_Analitics_Array(ByRef ar As Analitics_Data,
                                                 Optional Rewrite As Boolean = True) As Boolean
        Save_Current_Analitics_Array = False
        Try
            ' The folder name joins year, month, day, hour, minute and second, each padded to its
            ' width. Two saves in the same second reach the same folder, and Rewrite then decides
            ' between replacing it and returning False.
            Dim fdir As String = WorkDir & "Sel" & "\" &
                Format(Now, "yyyyMMddHHmmss")
            If My.Computer.FileSystem.DirectoryExists(fdir) Then
                If Rewrite Then
                    Try
                        My.Computer.FileSystem.DeleteDirectory(fdir,
                                                               FileIO.DeleteDirectoryOption.DeleteAllContents)
                        My.Computer.FileSystem.CreateDirectory(fdir)
                    Catch ex As Exception
                        Exit Function
                    End Try
                Else
                    Exit Function
                End If
            Else
                My.Computer.FileSystem.CreateDirectory(fdir)
            End If
            ' Loaded takes the result of writing the info file.
            ar.Options.Loaded = SaveAnaliticsArrayInfo(ar.Options, fdir)
            Dim FilesNEED() As String
            ReDim FilesNEED(0)
            For ik = 1 To UBound(ar.Konkursi)
                TryToAddStr(FilesNEED, ar.Konkursi(ik).TmpNotifyFileFullName)
                For ip = 0 To UBound(ar.Konkursi(ik).ResultIndexes)
                    ' Nonzero entries are positions in ar.Protocols; the 0 stored in slot 0 is
                    ' skipped.
                    If ar.Konkursi(ik).ResultIndexes(ip) > 0 Then
                        TryToAddStr(FilesNEED,
                                    ar.Protocols(ar.Konkursi(ik).ResultIndexes(ip)).TmpProtFileFullName)
                    End If
                Next
            Next
            For k = 1 To UBound(FilesNEED)
                Try
                    My.Computer.FileSystem.CopyFile(FilesNEED(k),
                    fdir & "\" & My.Computer.FileSystem.GetName(FilesNEED(k)))
                Catch ex As Exception
                End Try
            Next
            Save_Current_Analitics_Array = True
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Cuts the step-grown slack down to the counter while keeping slots 0..counter. It must run
    ''' after each add pass and before any loop to UBound.
    ''' </summary>
    Public Sub FixAnaliticsArraysKonkursi(ByRef ar As Analitics_Data)
        ReDim Preserve ar.Konkursi(ar.konkursCounter)
        ReDim Preserve ar.RNs_k(ar.konkursCounter)
    End Sub

    Public Sub FixAnaliticsArraysProtocol(ByRef ar As Analitics_Data)
        ReDim Preserve ar.Protocols(ar.protocolsCounter)
        ReDim Preserve ar.RNs_p(ar.protocolsCounter)
    End Sub

    ''' <summary>
    ''' The counter is reset and the arrays start again with only the placeholder slot 0; adds grow
    ''' them from index 1 and the Fix routines trim them.
    ''' </summary>
    Public Sub InitAnaliticsArraysKonkursi(ByRef ar As Analitics_Data)
        ar.konkursCounter = 0
        ReDim ar.Konkursi(0)
        ReDim ar.RNs_k(0)
    End Sub

    Public Sub InitAnaliticsArraysProtocol(ByRef ar As Analitics_Data)
        ar.protocolsCounter = 0
        ReDim ar.Protocols(0)
        ReDim ar.RNs_p(0)
    End Sub

    ''' <summary>
    ''' Average price drop: 1 minus (sum of final prices / sum of maximum prices) over the chosen
    ''' notices; notices with no positive maximum price are skipped. Without an INN it uses the
    ''' notice's Result. With an INN it uses that bidder's Price, or LastPrice when Price is not
    ''' positive. For example, maxima 100 and 200 with results 90 and 160 give 1-250/300≈0.167. An
    ''' exception leaves the default 0.
    ''' </summary>
    Public Function GetMiddleDown(ByRef AR As Analitics_Data,
                                  krecs_ind() As Integer,
                                  Optional ORG_INN As String = "") As Double
        Dim RESmoney As Double = 0
        Dim MaxMoney As Double = 0

        Try
            For ICNT = 1 To UBound(krecs_ind)
                Dim rez = MGetInfoFromFile.GetResult(AR, AR.Konkursi(krecs_ind(ICNT)))
                Dim maxPrice = AR.Konkursi(krecs_ind(ICNT)).maxPrice
                If maxPrice <= 0 Then
                    Continue For
                End If
                If ORG_INN = "" Then
                    If Val(AR.Konkursi(krecs_ind(ICNT)).Result) > 0 Then
                        MaxMoney += maxPrice
                        RESmoney += Val(AR.Konkursi(krecs_ind(ICNT)).Result)
                    End If
                Else
                    For icnt2 = 1 To UBound(rez.Zayavki)
                        If rez.Zayavki(icnt2).org.inn = ORG_INN Then
                            Dim price_ As Double = rez.Zayavki(icnt2).Price
                            If price_ <= 0 Then
                                price_ = rez.Zayavki(icnt2).LastPrice
                            End If
                            If price_ > 0 Then
                                MaxMoney += maxPrice
                                RESmoney += price_
                            End If
                        End If
                    Next
                End If
            Next
            GetMiddleDown = 1 - (RESmoney / MaxMoney)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Upper-cases the subject, placing way, customer name and registry number into one string.
    ''' InTheme searches it for keywords, so its words must already be upper-case.
    ''' </summary>
    Function CreateStringToCompare(ByRef KRec As KonkursRec) As String
        CreateStringToCompare = UCase(KRec.purchaseObjectInfo & KRec.PlacingWay.Name & KRec.customer.FullName & KRec.ReestrNum)
    End Function

    ''' <summary>
    ''' Each key is split on whitespace, and it matches when every word occurs in KonkStr; one
    ''' matching key is enough, and a theme with no keys passes the keyword test. The region test
    ''' passes when regionID is in the theme's list or is -1. A theme with an empty region list
    ''' never passes. For example, the key "медицинское оборудование" needs both "МЕДИЦИНСКОЕ" and
    ''' "ОБОРУДОВАНИЕ".
    ''' </summary>
    Function InTheme(TM As ThemesRec, ByRef KRec As KonkursRec, KonkStr As String) As Boolean
        Dim FindKey As Boolean = False
        Dim founR As Boolean = False
        Try
            If UBound(TM.keys) > 0 Then
                For k = 1 To UBound(TM.keys)
                    Dim KVorKon() As String = UCase(TM.keys(k).Name).Split()
                    Dim FoundPart As Boolean = True
                    For k2 = 0 To UBound(KVorKon)
                        If InStr(KonkStr, KVorKon(k2)) = 0 Then
                            FoundPart = False
                        End If
                    Next
                    ' Stops at the first key that matches.
                    FindKey = FindKey Or FoundPart
                    If FindKey Then Exit For
                Next
            Else
                FindKey = True
            End If
            If UBound(TM.RegIds) > 0 Then
                For Ireg = 1 To UBound(TM.RegIds)
                    If (KRec.regionID = TM.RegIds(Ireg)) Or (KRec.regionID = -1) Then
                        founR = True
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception

        Finally
            InTheme = FindKey And founR
        End Try
    End Function

#End Region '=Functions with ARRAys(map)

#Region "Click Manipulations"

    ''' <summary>
    ''' Rebuilds the list menu: the "Основной" item comes first, then one item per set named
    ''' "MAnalitics" &amp; k so the index can be recovered from the name. Disabled sets are hidden.
    ''' Checked_id selects the checked item, and -1 checks none. The separator and the Save and
    ''' Clear items appear only when at least one set exists.
    ''' </summary>
    Public Sub CreateAnaliticsMenu(Checked_id As Integer)
        FMain.MList.DropDownItems.Clear()
        Dim ti As New ToolStripMenuItem
        ti.Name = "MAnalitics0"
        ti.CheckOnClick = False
        ti.Text = "Основной"
        ti.Enabled = True
        ' The first = assigns and the second compares, so the item is checked only when Checked_id
        ' is 0.
        ti.Checked = Checked_id = 0 And Checked_id <> -1
        FMain.MList.DropDownItems.Add(ti)

        For k = 1 To UBound(Analitics_Arrays)
            Dim tid As New ToolStripMenuItem
            ' Trim turns k into text without the leading sign space.
            tid.Name = "MAnalitics" & Trim(k)
            tid.CheckOnClick = False
            tid.Text = Analitics_Arrays(k).Options.name
            tid.Enabled = Analitics_Arrays(k).Options.Enabled
            tid.Visible = Analitics_Arrays(k).Options.Enabled
            tid.Checked = (k = Checked_id) And Checked_id <> -1
            FMain.MList.DropDownItems.Add(tid)
        Next
        Dim stmp As New ToolStripSeparator
        stmp.Name = "MAnalitics_sep"
        stmp.Visible = UBound(Analitics_Arrays) > 0
        FMain.MList.DropDownItems.Add(stmp)
        ti = New ToolStripMenuItem
        ti.Name = "MAnalitics_Save"
        ti.CheckOnClick = False
        ti.Text = "Сохранить текущий"
        ti.Enabled = UBound(Analitics_Arrays) > 0
        ti.Checked = False
        ti.Visible = UBound(Analitics_Arrays) > 0
        FMain.MList.DropDownItems.Add(ti)

        ti = New ToolStripMenuItem
        ti.Name = "MAnalitics_Clear"
        ti.CheckOnClick = False
        ti.Text = "Удалить текущий"
        ti.Enabled = True
        ti.Checked = False
        ti.Visible = UBound(Analitics_Arrays) > 0
        FMain.MList.DropDownItems.Add(ti)
    End Sub

    '=Click Manipulations
#End Region

#Region "Analitics Add\Remove"

    ''' <summary>
    ''' Queues a request built from a notice. Modes 1 and 3 take the customer's INN and name. Mode 2
    ''' takes the given INN_SUP, or otherwise the winner found in set ari's results. Mode 3 also
    ''' records the registry number, which GetAnaliticName uses for the title.
    ''' </summary>
    Public Sub Add_analitics_buffer_Item(KREC As KonkursRec, ari As Integer, mode As Integer, Optional INN_SUP As String = "")
        Dim cnt = UBound(Analitics_Buffer) + 1
        ReDim Preserve Analitics_Buffer(cnt)
        Analitics_Buffer(cnt).mode = mode
        If mode = 1 Or mode = 3 Then
            Analitics_Buffer(cnt).OrgInn = KREC.customer.inn
            Analitics_Buffer(cnt).OrgName = KREC.customer.ShortName
        End If
        Dim isGood As Boolean
        If mode = 2 Then
            If INN_SUP = "" Then
                Dim rez = GetResult(Analitics_Arrays(ari), KREC)
                Dim winOrg = GetWinnerOrg(KREC, rez, isGood)
                ' A tender without a winner queues nothing: the slot added above is taken back.
                If winOrg.inn = "" Then
                    ReDim Preserve Analitics_Buffer(cnt - 1)
                    Exit Sub
                End If
                Analitics_Buffer(cnt).OrgInn = winOrg.inn
                Analitics_Buffer(cnt).OrgName = winOrg.ShortName
            Else
                Analitics_Buffer(cnt).OrgInn = INN_SUP
                Analitics_Buffer(cnt).OrgName = "ИНН: " & INN_SUP
            End If
        End If
        If mode = 3 Then
            Analitics_Buffer(cnt).ReestrNum = KREC.ReestrNum
        End If
    End Sub

    ''' <summary>
    ''' Removes slot 1 by shifting each later item down one place and dropping the last slot. With
    ''' one queued item the loop is empty and only the cut runs.
    ''' </summary>
    Public Sub Del_analitics_buffer_Item()
        For k = 1 To UBound(Analitics_Buffer) - 1
            Analitics_Buffer(k) = Analitics_Buffer(k + 1)
        Next
        ReDim Preserve Analitics_Buffer(UBound(Analitics_Buffer) - 1)
    End Sub

    ''' <summary>
    ''' The month is not zero-padded: month 3 gives "3." followed by the year.
    ''' </summary>
    Public Sub GetAnaliticName(ByRef ar As AnalitRec)
        Dim DateSTR As String = " c " & ar.FirstDate.Month & "." & ar.FirstDate.Year
        Select Case ar.mode
            Case 1
                ar.name = "Заказчик: " & ar.OrgName & DateSTR
            Case 2
                ar.name = "Участник: " & ar.OrgName & DateSTR
            Case 3
                ar.name = "Конкурс Р/Н: " & ar.ReestrNum & DateSTR
            Case Else
                ar.name = "Uncnown"
        End Select
    End Sub

#End Region

#Region "Analitics Start"

    ''' <summary>
    ''' Passes the queue head to Thread_Analitics through THREAD_AREC_TO_ANALIZE without removing
    ''' it; Analitics_Start's Finally block removes it. An empty queue returns at once.
    ''' </summary>
    Public Function Analitica_Init() As Boolean
        If UBound(Analitics_Buffer) < 1 Then Exit Function
        Try
            THREAD_AREC_TO_ANALIZE = Analitics_Buffer(1)
            Thread_Analitics()

        Catch ex As Exception
        End Try

    End Function

#End Region

End Module
