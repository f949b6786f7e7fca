Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Runtime.InteropServices
''' <summary>
''' Keeps several INI-style configuration tables in memory, each addressed by an integer slot, and
''' moves them to and from disk as lines separated by byte 13. LoadIniFile reads a file into the
''' slot's byte buffer, optionally reverses the XOR mask of CodeDecode, splits it with RDString and
''' parses [section] and name=value lines. SaveIniFile rebuilds the buffer through WRString,
''' optionally masks it and writes it out. The typed Read and Write helpers work only on the
''' in-memory tables, going through Read, Write and GetSectionIndexByName, so changes reach disk
''' only through SaveIniFile. Section lists, value lists, the byte buffer and every returned array
''' that holds entries leave element 0 empty, so real data starts at index 1.
''' </summary>
Module MInifunction
    ''' <summary>
    ''' One table per slot. LoadIniFile and Write grow this array with ReDim Preserve when a higher
    ''' slot is first used. Slots that get skipped over have no section array until
    ''' GetSectionIndexByName creates one.
    ''' </summary>
    Private INI() As INIRec = New INIRec(0) {}
    ''' <summary>
    ''' Per-slot file image. Byte 0 is never written to disk or read as text, so content occupies
    ''' elements 1 through UBound.
    ''' </summary>
    Private BT() As BTRec = New BTRec(0) {}
    ''' <summary>
    ''' Sections run from index 1. FileName is set by LoadIniFile and cleared by SaveIniFile.
    ''' </summary>
    Public Structure INIRec
        Public section() As INISection
        Public FileName As String
    End Structure
    ''' <summary>
    ''' One [name] block, whose values hold name=value pairs from index 1 in file order.
    ''' </summary>
    Public Structure INISection
        Public SectionName As String
        Public values() As INIStrRec
    End Structure
    ''' <summary>
    ''' Name is stored untrimmed, and value is everything after the first '='.
    ''' </summary>
    Public Structure INIStrRec
        Public name As String
        Public value As String
    End Structure
    Public Structure BTRec
        Public bta() As Byte
    End Structure
    ''' <summary>
    ''' Appends each character of s as one byte, its Asc code, growing the buffer one element at a
    ''' time. The buffer must already exist, which SaveIniFile ensures by resetting it to a single
    ''' element first.
    ''' </summary>
    Public Sub WRString(ByVal index As Integer, ByVal s As String)
        Dim i As Integer, chac As Integer
        For i = 1 To Len(s)
            chac = UBound(BT(index).bta, 1) + 1
            ReDim Preserve BT(index).bta(chac)

            BT(index).bta(chac) = Asc(Mid(s, i, 1))
        Next i
        chac = UBound(BT(index).bta, 1) + 1
        ReDim Preserve BT(index).bta(chac)
        ' After any call, the buffer's last byte is this 13. RDString relies on that because it
        ' never copies the final byte into a line.
        BT(index).bta(chac) = 13
    End Sub

    ''' <summary>
    ''' Per-slot read cursor for RDString. LoadIniFile resets it to 0 so reading starts at byte 1.
    ''' </summary>
    Private cpos() As Integer = New Integer(0) {}

    ''' <summary>
    ''' Splits the buffer at byte 13 from the cursor onward and leaves the cursor at the end.
    ''' Example: bytes 1 to 3 are 'a', 'b', 13, so the inner loop collects "ab" and stops on the 13
    ''' with cursor 3. The outer test 3 &lt;= 2 then fails, giving {"", "ab"}.
    ''' </summary>
    Public Function RDString(ByVal index As Integer) As String()

        Dim s As String = ""
        Dim rdstring1() As String = New String(0) {}
        RDString = rdstring1
        Do While cpos(index) <= UBound(BT(index).bta, 1) - 1
            s = ""
            ' Steps over the 13 that ended the previous line, or over unused byte 0 on the first
            ' pass.
            cpos(index) = cpos(index) + 1
            ' And does not short-circuit, but the array access stays in range because the cursor
            ' never passes UBound here.
            Do While Not BT(index).bta(cpos(index)) = 13 And cpos(index) <= UBound(BT(index).bta, 1) - 1
                s = s & Chr(BT(index).bta(cpos(index)))
                cpos(index) = cpos(index) + 1
            Loop
            Dim ub As Integer = UBound(rdstring1) + 1
            ReDim Preserve rdstring1(ub)
            rdstring1(ub) = s
        Loop
        RDString = rdstring1

    End Function
    ''' <summary>
    ''' XORs bytes 1 to UBound with the key characters in turn and with the byte position modulo
    ''' 256. XOR undoes itself, so a second call with the same key restores the text. Example: with
    ''' a 5-character key, byte 300 is XORed with key character 5 and with 300 - 1 * 256 = 44.
    ''' </summary>
    Public Sub CodeDecode(ByVal INDEX As Integer, ByVal key As String)
        Dim t As Integer
        Dim pos As Integer

        If key = "" Then Exit Sub
        pos = 1
        For t = 1 To UBound(BT(INDEX).bta, 1)
            BT(INDEX).bta(t) = BT(INDEX).bta(t) Xor CByte(Asc(Mid(key, pos, 1))) Xor CByte(t - Fix(t / 256) * 256)
            pos = pos + 1
            If pos > Len(key) Then pos = 1
        Next

    End Sub
    ''' <summary>
    ''' Serialises the slot's sections as "[name]" and "name=value" lines, optionally masks them,
    ''' replaces the file and returns True. Any exception, such as a slot beyond the INI array, is
    ''' swallowed and gives False.
    ''' </summary>
    Public Function SaveIniFile(ByVal index As Integer, ByVal filename As String, ByVal needCode As Boolean) As Boolean
        Dim secIndex As Integer
        Dim recIndex As Integer

        Dim key As String = "http://inikey.example"
        Dim res As Boolean = False
        If UBound(BT, 1) < index Then ReDim Preserve BT(index)
        Try
            ' Starts a fresh buffer holding only unused element 0, discarding any loaded image.
            ReDim BT(index).bta(0)
            For secIndex = 1 To UBound(INI(index).section, 1)
                ' Sections with an empty name are skipped together with all their values.
                If INI(index).section(secIndex).SectionName <> "" Then

                    WRString(index, "[" & INI(index).section(secIndex).SectionName & "]")
                    For recIndex = 1 To UBound(INI(index).section(secIndex).values, 1)
                        WRString(index, INI(index).section(secIndex).values(recIndex).name & "=" & INI(index).section(secIndex).values(recIndex).value)

                    Next
                End If
            Next
            ' LoadIniFile uses the same key, so a file saved with needCode True reads back
            ' correctly only when loaded with needcode True.
            If needCode = True Then
                CodeDecode(index, key)
            End If

            ' Deleting first matters because OpenOrCreate on an existing file does not truncate
            ' it, so a longer old tail would remain after the new bytes.
            With My.Computer.FileSystem
                If .FileExists(filename) = True Then
                    .DeleteFile(filename)
                End If
            End With

            Dim st As New System.IO.FileStream(filename,
       System.IO.FileMode.OpenOrCreate,
       System.IO.FileAccess.Write)

            ' Offset 1 and count UBound write exactly elements 1 to UBound. An empty table gives
            ' count 0 and an empty file.
            st.Write(BT(index).bta, 1, UBound(BT(index).bta, 1))
            st.Close()
            res = True
            INI(index).FileName = ""

        Catch ex As Exception

        End Try

        SaveIniFile = res
    End Function
    ''' <summary>
    ''' Replaces the slot's sections with those parsed from the file and returns True. A missing
    ''' file is created empty by OpenOrCreate and loads as a table with no sections. Exceptions are
    ''' swallowed and leave False.
    ''' </summary>
    Public Function LoadIniFile(ByVal index As Integer, ByVal filename As String, ByVal needcode As Boolean) As Boolean
        Dim Res As Boolean
        Dim sv() As String
        Dim i As Integer
        Dim k As Integer
        Dim ind As Integer = 0
        Dim indv As Integer = 0
        Dim key As String = "http://inikey.example"

        Try
            If index > UBound(INI, 1) Then ReDim Preserve INI(index)
            If index > UBound(BT, 1) Then ReDim Preserve BT(index)
            If index > UBound(cpos, 1) Then ReDim Preserve cpos(index)
            Res = False
            cpos(index) = 0
            Dim st As New System.IO.FileStream(filename,
          System.IO.FileMode.OpenOrCreate,
          System.IO.FileAccess.Read)
            ' Taken after the stream opens, so a file just created reports length 0.
            Dim fi As New System.IO.FileInfo(filename)


            ' Sized to the file length so the bytes land in 1 to Length, keeping element 0 unused.
            ReDim BT(index).bta(fi.Length)

            st.Read(BT(index).bta, 1, fi.Length)
            st.Close()
            If needcode = True Then
                CodeDecode(index, key)
            End If

            INI(index).FileName = filename

            ReDim INI(index).section(0)
            sv = RDString(index)

            ' Only byte 13 ends a line.
            For i = 1 To UBound(sv)
                If sv(i) <> "" Then
                    ' A line is a header only if it both starts with '[' and ends with ']'.
                    ' Repeated header names open separate sections, and later lookups find the
                    ' first one.
                    If Mid(sv(i), 1, 1) = "[" And Mid(sv(i), Len(sv(i)), 1) = "]" Then
                        ind = UBound(INI(index).section, 1) + 1
                        ReDim Preserve INI(index).section(ind)
                        INI(index).section(ind).SectionName = Mid(sv(i), 2, Len(sv(i)) - 2)
                        ReDim Preserve INI(index).section(ind).values(0)

                    End If
                    k = InStr(sv(i), "=")
                    ' Pairs before the first header are dropped because ind is still 0. The split
                    ' is at the first '=', so "a=b=c" gives name "a" and value "b=c", neither
                    ' trimmed.
                    If k > 0 And ind > 0 Then
                        indv = UBound(INI(index).section(ind).values, 1) + 1
                        ReDim Preserve INI(index).section(ind).values(indv)
                        INI(index).section(ind).values(indv).name = Mid(sv(i), 1, k - 1)

                        INI(index).section(ind).values(indv).value = Mid(sv(i), k + 1, Len(sv(i)) - k)
                    End If
                End If
            Next i

            Res = True
        Catch ex As Exception

        End Try
        LoadIniFile = Res
    End Function
    ''' <summary>
    ''' Looks in the first section with this name and returns "" when the section or key is missing.
    ''' If the key repeats inside the section, the last occurrence wins because the loop does not
    ''' stop at a match.
    ''' </summary>
    Public Function Read(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String) As String

        Dim s As String = ""
        Dim j As Integer
        Dim ind As Integer = GetSectionIndexByName(index, section)
        ' GetSectionIndexByName reports -1 for a missing section, never 0.
        If ind < 0 Then
            ' ошибка 

        Else
            For j = 1 To UBound(INI(index).section(ind).values, 1)
                If INI(index).section(ind).values(j).name = name Then
                    s = INI(index).section(ind).values(j).value
                End If
            Next
        End If
        Read = s
    End Function
    ''' <summary>
    ''' Parses the "Name:Code;" items written by WriteAtoms into entries from index 1. An empty or
    ''' missing value gives a zero-length array.
    ''' </summary>
    Public Function ReadAtoms(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String) As AtomRec()

        Dim s As String = ""


        Dim aa(-1) As AtomRec
        Dim i As Integer
        Dim j As Integer

        s = Trim(Read(index, filename, section, name))
        If IsNothing(s) Then s = ""
        If s = "" Then
        Else 'parse s

            Dim Strings() As String = s.Split(";")
            ReDim aa(0)
            For p As Integer = 0 To UBound(Strings)
                ' Blank pieces, including the one after the trailing ';', are skipped. Trim is
                ' used only for this test, so kept names and codes retain their spaces. Example:
                ' "H:1;O:8;" gives Name "H", Code "1" in element 1 and Name "O", Code "8" in
                ' element 2.
                If Trim(Strings(p)) <> "" Then

                    j = UBound(aa) + 1
                    ReDim Preserve aa(j)

                    ' Only the first ':' splits, so a code may itself contain ':'. A piece without
                    ' ':' becomes a name with an empty code.
                    i = InStr(Strings(p), ":")
                    If i > 0 Then
                        aa(j).Name = Mid(Strings(p), 1, i - 1)
                        aa(j).Code = Mid(Strings(p), i + 1, Strings(p).Length - i)
                    Else
                        aa(j).Name = Strings(p)
                        aa(j).Code = ""

                    End If
                End If
            Next

            Return aa
        End If

        ReadAtoms = aa
    End Function
    Public Function ReadStrings(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String) As String()

        Dim s As String = ""


        ' A bound of -1 makes a zero-length array, returned when the value is empty.
        Dim aa(-1) As String

        s = Trim(Read(index, filename, section, name))
        If IsNothing(s) Then s = ""
        If s = "" Then
        Else 'parse s

            ' WriteStrings writes items 1 and up, each followed by ":", so item 0 comes back
            ' empty and the empty text after the last colon is dropped.
            Dim Strings() As String = (":" & s).Split(":")
            ' Example: stored "a:b:" becomes ":a:b:", which splits into "", "a", "b", "". Dropping
            ' the last element gives {"", "a", "b"}. An item that itself contains ':' comes back
            ' as two items.
            ReDim Preserve Strings(UBound(Strings) - 1)
            Return Strings
        End If

        ReadStrings = aa
    End Function
    ''' <summary>
    ''' Returns defvalue when the value is missing, has a different piece count, or has a
    ''' non-numeric component among the first four.
    ''' </summary>
    Public Function ReadColor(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal defvalue As Color) As Color

        Dim s As String = ""

        ReadColor = defvalue

        Dim aa As Color = defvalue

        Dim r, g, b, a As Integer

        s = Trim(Read(index, filename, section, name))
        If IsNothing(s) Then s = ""
        If s = "" Then
        Else 'parse s

            Dim Strings() As String = s.Split(";")
            ' The trailing ';' written by WriteColor adds a fifth, empty piece, so "255;10;20;30;"
            ' has UBound 4 and gives alpha 255, red 10, green 20, blue 30. Without the final ';',
            ' UBound is 3 and defvalue comes back.
            If UBound(Strings) = 4 Then
                For k As Integer = 0 To 3
                    If IsNumeric(Strings(k)) = False Then Return aa
                Next

                a = CType(Strings(0), Integer)
                r = CType(Strings(1), Integer)
                g = CType(Strings(2), Integer)
                b = CType(Strings(3), Integer)

                ' Components outside 0 to 255 make Color.FromArgb throw, and nothing here catches
                ' it.
                aa = Color.FromArgb(a, r, g, b)
                Return aa
            Else
                Return aa
            End If

        End If
        ReadColor = aa
    End Function
    ''' <summary>
    ''' Returns the trimmed value, or defvalue when that is empty. A Nothing default becomes "".
    ''' </summary>
    Public Function ReadString(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal defvalue As String) As String
        Dim s As String = ""
        s = Trim(Read(index, filename, section, name))
        If s = "" Then s = defvalue
        If IsNothing(s) Then s = ""
        ReadString = s
    End Function
    ''' <summary>
    ''' Val reads the leading number and ignores the rest, so "12abc" gives 12 and "abc" gives 0. A
    ''' fraction is rounded, so "7.6" gives 8. Only an empty or missing value yields defaultVal.
    ''' </summary>
    Public Function ReadInteger(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal defaultVal As Integer) As Integer
        Dim i As New Integer
        i = 0
        Dim s As String = Read(index, filename, section, name)
        If s <> "" Then
            i = Val(s)
        Else
            i = defaultVal
        End If
        ReadInteger = i
    End Function
    ''' <summary>
    ''' CDate parses with the current culture, as CStr formats in WriteDate, so values round-trip
    ''' under the same culture. Text CDate cannot parse throws out of this function.
    ''' </summary>
    Public Function ReadDate(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal DefVal As Date) As Date
        Dim i As Date
        i = DefVal
        Dim s As String
        s = Read(index, filename, section, name)
        If s <> "" Then
            i = CDate(s)

        End If
        ReadDate = i
    End Function

    ''' <summary>
    ''' Only the exact text "True" gives True, and "" gives defValue. Any other text, such as "true"
    ''' or "1", gives False.
    ''' </summary>
    Public Function ReadBoolean(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal defValue As Boolean) As Boolean
        Dim s As String
        Dim boo As Boolean = False
        s = Read(index, filename, section, name)
        If s = "True" Then boo = True
        If s = "" Then boo = defValue
        ReadBoolean = boo
    End Function
    ''' <summary>
    ''' There is no default: a missing value gives 0. CSng uses the current culture like CStr in
    ''' WriteSingle, and text it cannot parse throws.
    ''' </summary>
    Public Function ReadSingle(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String) As Single
        Dim f As Single = 0.0
        Dim s As String
        s = Read(index, filename, section, name)
        If s <> "" Then
            f = CSng(s)
        End If
        ReadSingle = f
    End Function
    ''' <summary>
    ''' Found sections have index 1 or more, so &gt; 0 separates them from the -1 returned
    ''' otherwise.
    ''' </summary>
    Public Function isSectionExists(ByVal index As Integer, ByVal filename As String, ByVal secName As String) As Boolean
        isSectionExists = GetSectionIndexByName(index, secName) > 0


    End Function
    ''' <summary>
    ''' Returns the non-empty section names in table order from index 1, so UBound equals their
    ''' count.
    ''' </summary>
    Public Function ReadSections(ByVal index As Integer) As String()


        Dim k As Integer
        Dim i As Integer

        Dim sr() As String = New String(0) {}
        ReadSections = sr
        For i = 1 To UBound(INI(index).section, 1)
            If INI(index).section(i).SectionName <> "" Then


                k = UBound(sr) + 1
                ReDim Preserve sr(k)
                sr(k) = INI(index).section(i).SectionName
            End If
        Next
        ReadSections = sr
    End Function
    ''' <summary>
    ''' Returns the section's pairs from index 1, or only the empty element 0 for a missing section.
    ''' INIStrRec is a structure, so the caller gets copies, and editing them leaves the table
    ''' unchanged.
    ''' </summary>
    Public Function ReadSectionValues(ByVal index As Integer, ByVal filename As String, _
                                       ByVal secName As String) As INIStrRec()
        Dim ii As Integer

        Dim i As Integer
        Dim k As Integer
        Dim res() As INIStrRec = New INIStrRec(0) {}
        ReadSectionValues = res
        k = GetSectionIndexByName(index, secName)
        If k < 1 Then


        Else
            For i = 1 To UBound(INI(index).section(k).values, 1)

                ii = UBound(res) + 1
                ReDim Preserve res(ii)
                res(ii) = INI(index).section(k).values(i)

            Next
            ReadSectionValues = res
        End If

    End Function
    ''' <summary>
    ''' Sets the pair in the first section with this name, creating the slot, section or pair as
    ''' needed. The change stays in memory until SaveIniFile, and a Nothing value is stored as "".
    ''' </summary>
    Public Sub Write(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal value As String)
        Dim i, j, k As Integer
        Dim found As Boolean = False
        If IsNothing(value) Then value = ""
        ' A newly added slot gets its empty section list here. Slots skipped over get one from
        ' GetSectionIndexByName.
        If (index > UBound(INI, 1)) Then
            ReDim Preserve INI(index)
            ReDim INI(index).section(0)
        End If
        If index > UBound(BT, 1) Then ReDim Preserve BT(index)
        If index > UBound(cpos, 1) Then ReDim Preserve cpos(index)
        k = GetSectionIndexByName(index, section)
        ' An empty section name also gives -1, so each such call appends another unnamed section,
        ' which SaveIniFile and ReadSections skip.
        If k < 0 Then
            k = UBound(INI(index).section, 1) + 1
            ReDim Preserve INI(index).section(k)
            INI(index).section(k).SectionName = section
            ReDim Preserve INI(index).section(k).values(0)
        End If




        ' Only the first pair with this name is updated, so duplicates loaded from a file keep
        ' their old values.
        For i = 1 To UBound(INI(index).section(k).values, 1)
            If INI(index).section(k).values(i).name = name Then
                found = True
                INI(index).section(k).values(i).value = value
                Exit For
            End If
        Next i

        If Not found Then
            '  no, add 
            j = UBound(INI(index).section(k).values, 1) + 1
            ReDim Preserve INI(index).section(k).values(j)
            INI(index).section(k).values(j).name = name
            INI(index).section(k).values(j).value = value
        End If

    End Sub
    ''' <summary>
    ''' Joins items 1 and up as "Name:Code;". Element 0 is not written, and a Nothing array stores
    ''' an empty value.
    ''' </summary>
    Public Sub WriteAtoms(ByVal index As Integer, ByVal filename As String, _
                                ByVal section As String, ByVal name As String, _
                                ByVal values() As AtomRec)

        Dim s As String = ""
        If Not IsNothing(values) Then


            For i = 1 To UBound(values)
                s = s & values(i).Name & ":" & values(i).Code & ";"
            Next

        End If
        Write(index, filename, section, name, s)

    End Sub
    ''' <summary>
    ''' Element 0 is left out, and a Nothing array stores an empty value, which ReadStrings returns
    ''' as a zero-length array.
    ''' </summary>
    Public Sub WriteStrings(ByVal index As Integer, ByVal filename As String, _
                            ByVal section As String, ByVal name As String, _
                            ByVal values() As String)

        Dim s As String = ""
        If Not IsNothing(values) Then


            For i = 1 To UBound(values)
                s = s & values(i) & ":"
            Next

        End If
        Write(index, filename, section, name, s)

    End Sub
    ''' <summary>
    ''' Stores decimal "A;R;G;B;", the order and trailing ';' that ReadColor checks for, and returns
    ''' Nothing.
    ''' </summary>
    Public Function WriteColor(ByVal index As Integer, ByVal filename As String, _
                                        ByVal section As String, ByVal name As String, _
                                        ByVal value As Color)

        Dim b, gC, r, a As Byte

        gC = value.G : b = value.B : r = value.R : a = value.A
        Write(index, filename, section, name, (CStr(a) & ";" & CStr(r) _
                                                    & ";" & CStr(gC) & ";" & CStr(b) & ";"))
        Return Nothing
    End Function
    Public Sub WriteString(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal value As String)
        Write(index, filename, section, name, value)
    End Sub
    Public Sub WriteInteger(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal value As Integer)
        Write(index, filename, section, name, CStr(value))
    End Sub
    Public Sub WriteSingle(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal value As Single)
        Write(index, filename, section, name, CStr(value))
    End Sub
    ''' <summary>
    ''' The literal "True" is what ReadBoolean compares against.
    ''' </summary>
    Public Sub WriteBoolean(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal value As Boolean)
        If value Then
            Write(index, filename, section, name, "True")
        Else
            Write(index, filename, section, name, "False")
        End If
    End Sub
    ''' <summary>
    ''' CStr formats with the current culture, so ReadDate must run under a culture that parses the
    ''' same form.
    ''' </summary>
    Public Sub WriteDate(ByVal index As Integer, ByVal filename As String, ByVal section As String, ByVal name As String, ByVal value As Date)
        Write(index, filename, section, name, CStr(value))
    End Sub
    ''' <summary>
    ''' Returns the 1-based index of the first section with exactly this name. It returns -1 for an
    ''' empty name, no match, or any exception, such as a slot beyond the INI array.
    ''' </summary>
    Public Function GetSectionIndexByName(ByVal index As Integer, ByVal sn As String) As Integer
        Dim i As Integer

        GetSectionIndexByName = -1
        Try


            If sn = "" Then Exit Function
            ' A slot with no section list yet receives an empty one, so Write can append to it
            ' right afterwards.
            If IsNothing(INI(index).section) = True Then
                ReDim INI(index).section(0)
                Exit Function
            End If
            For i = 1 To UBound(INI(index).section, 1)
                If (INI(index).section(i).SectionName = sn) Then
                    GetSectionIndexByName = i
                    Exit For
                End If
            Next i
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Empties the slot's section list but leaves FileName and the byte buffer untouched, and
    ''' returns Nothing.
    ''' </summary>
    Public Function clearIni(ByVal index As Integer)
        ReDim INI(index).section(0)
        Return Nothing
    End Function

End Module
