Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Shared helpers: text and XML extraction, tolerant converters, customer lists, form helpers,
''' persistence of small lists, tender helpers and the start-up checks.
''' Counted arrays keep slot 0 empty and their data in 1..UBound; none is returned as Nothing.
''' </summary>
Module MOtherFunct

    ''' <summary>
    ''' Fourteen slots, 0 to 13. GetShortORGOPF reads slots 1 to 13 in order. Each str array holds
    ''' the abbreviation first and then the words of the full legal form.
    ''' </summary>
    Public Abbr_StrArr(13) As MPublicVars.StrArray

#Region "Текст и XML"
    ''' <summary>
    ''' Inner text of the occurrences(L)-th element tags(L) inside the previous level, tag by tag.
    ''' Names match exactly and case-sensitively; "" when any level is missing.
    ''' </summary>
    Function getFrazaInStr(text As String, tags() As String, Optional occurrences() As Integer = Nothing) As String
        Try
            Dim cur As String = text
            If String.IsNullOrEmpty(cur) OrElse tags Is Nothing Then Return ""
            ' Each pass narrows cur to the inner text of the chosen element. With tags {"<a>",
            ' "b"} and occurrences {1, 2}, the text "<a><b>1</b><b>2</b></a>" gives "2". Angle
            ' brackets and spaces around a tag name are stripped first.
            For L = 0 To UBound(tags)
                Dim name As String = Trim(tags(L))
                If name.StartsWith("<") Then name = name.Substring(1)
                If name.EndsWith(">") Then name = name.Substring(0, name.Length - 1)
                name = Trim(name)
                Dim n As Integer = 1
                ' Occurrences are 1-based. A missing array, a level beyond its end or a value
                ' below 1 all mean the first match.
                If occurrences IsNot Nothing AndAlso L <= UBound(occurrences) AndAlso occurrences(L) >= 1 Then n = occurrences(L)
                cur = getElementText(cur, name, n)
                If cur Is Nothing Then Return ""
            Next
            Return cur
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Position of the next start tag of exactly this name at or after pos, or -1.
    ''' </summary>
    Private Function findStartTag(text As String, name As String, pos As Integer) As Integer
        Do
            ' Ordinal IndexOf also finds "<name" at the start of a longer name; the check below
            ' rejects those.
            pos = text.IndexOf("<" & name, pos, StringComparison.Ordinal)
            If pos < 0 Then Return -1
            Dim after As Integer = pos + name.Length + 1
            ' The character after the name must end it: '>', '/' or whitespace. For name "a",
            ' "<ab>" is skipped and the search resumes one character later. A tag that reaches the
            ' end of the text is not accepted.
            If after < text.Length AndAlso (text(after) = ">"c OrElse text(after) = "/"c OrElse Char.IsWhiteSpace(text(after))) Then Return pos
            pos += 1
        Loop
    End Function

    ''' <summary>
    ''' Walks elements of this name in document order and jumps past each one's whole body (endPos),
    ''' so a nested element of the same name is never counted as a separate occurrence. Returns
    ''' Nothing when there are fewer than n matches or a tag is unclosed.
    ''' </summary>
    Private Function getElementText(text As String, name As String, n As Integer) As String
        Dim pos As Integer = 0
        Dim found As Integer = 0
        Do
            Dim st As Integer = findStartTag(text, name, pos)
            If st < 0 Then Return Nothing
            Dim gt As Integer = text.IndexOf(">"c, st)
            If gt < 0 Then Return Nothing
            Dim content As String = ""
            Dim endPos As Integer
            ' A '/' just before '>' marks an empty element such as <b/>, whose text is "".
            If text(gt - 1) = "/"c Then
                endPos = gt + 1
            Else
                ' The matching end tag, counting nested elements of the same name.
                Dim depth As Integer = 1
                Dim p As Integer = gt + 1
                Dim closeTag As String = "</" & name & ">"
                Do
                    Dim nextClose As Integer = text.IndexOf(closeTag, p, StringComparison.Ordinal)
                    If nextClose < 0 Then Return Nothing
                    Dim nextOpen As Integer = findStartTag(text, name, p)
                    ' An opening tag of the same name before the next close raises the depth
                    ' unless it is self-closing. Tracing "<a><a>x</a></a>" for a: the inner <a>
                    ' sets depth 2, the first </a> brings it to 1 and the second to 0, so the
                    ' content is "<a>x</a>".
                    If nextOpen >= 0 AndAlso nextOpen < nextClose Then
                        Dim ogt As Integer = text.IndexOf(">"c, nextOpen)
                        If ogt > 0 AndAlso text(ogt - 1) <> "/"c Then depth += 1
                        p = If(ogt > 0, ogt + 1, nextOpen + 1)
                    Else
                        depth -= 1
                        If depth = 0 Then
                            content = text.Substring(gt + 1, nextClose - gt - 1)
                            endPos = nextClose + closeTag.Length
                            Exit Do
                        End If
                        p = nextClose + closeTag.Length
                    End If
                Loop
            End If
            found += 1
            If found = n Then Return content
            pos = endPos
        Loop
    End Function

    Function getAllTextFarmes(text As String, marker As String) As String()
        ' Empty or null text gives {""}. Otherwise the result is the pieces between markers, with
        ' the text before the first marker as element 0.
        If String.IsNullOrEmpty(text) Then Return {""}
        Return Strings.Split(text, marker)
    End Function

    ''' <summary>
    ''' Walks participants from slot 1. Blank INNs are skipped but duplicates are kept, so INNs "1",
    ''' "", "2" give "1;2". A null list gives "".
    ''' </summary>
    Function getAllSupInn(rr As ResultRec) As String
        If rr.Zayavki Is Nothing Then Return ""
        Dim inns As New List(Of String)
        For i = 1 To UBound(rr.Zayavki)
            If Trim(rr.Zayavki(i).org.inn) <> "" Then inns.Add(Trim(rr.Zayavki(i).org.inn))
        Next
        Return String.Join(";", inns)
    End Function

    ''' <summary>
    ''' The distinct runs of digits after each marker, in order of first appearance.
    ''' </summary>
    Function get_notificationsIDs(html As String, markers() As String) As String()
        ' The result keeps slot 0 as "", so when no id is found the result is {""}.
        Dim res() As String = {""}
        If String.IsNullOrEmpty(html) Then Return res
        Dim ids As New List(Of KeyValuePair(Of Integer, String))
        For Each m In markers
            ' Each marker is searched on its own. The position of the digits is kept so that ids
            ' from different markers can be merged in text order.
            Dim j As Integer = html.IndexOf(m, StringComparison.Ordinal)
            Do While j >= 0
                j += m.Length
                Dim k As Integer = j
                ' Only ASCII digits count, so a marker followed by anything else adds nothing.
                While k < html.Length AndAlso html(k) >= "0"c AndAlso html(k) <= "9"c
                    k += 1
                End While
                If k > j Then ids.Add(New KeyValuePair(Of Integer, String)(j, html.Substring(j, k - j)))
                j = html.IndexOf(m, k, StringComparison.Ordinal)
            Loop
        Next
        ' Sorting by position and then applying Distinct keeps each id at its first appearance.
        ' "id=12 n=7 id=12" with markers {"id=", "n="} gives {"", "12", "7"}.
        For Each id In ids.OrderBy(Function(x) x.Key).Select(Function(x) x.Value).Distinct()
            ReDim Preserve res(UBound(res) + 1)
            res(UBound(res)) = id
        Next
        Return res
    End Function

    Function getrightpart(s As String) As String
        If s Is Nothing Then Return ""
        ' With no slash or backslash, LastIndexOfAny gives -1 and the whole string is returned.
        Return s.Substring(s.LastIndexOfAny({"/"c, "\"c}) + 1)
    End Function

    ''' <summary>
    ''' Reads the period from an FTP archive name: the first two date tokens (yyyyMMdd or
    ''' yyyyMMddHH, each optionally followed by an HHmmss token).
    ''' </summary>
    Function getappendDateFromFileName(fileName As String, ByRef startDate As Date, ByRef endDate As Date) As Boolean
        startDate = Nothing
        endDate = Nothing
        If fileName Is Nothing Then Return False
        ' Only the part after the last path separator is split, at underscores and dots, so
        ' extensions become separate tokens.
        Dim tokens() As String = getrightpart(fileName).Split("_"c, "."c)
        Dim dates As New List(Of Date)
        For i = 0 To tokens.Length - 1
            Dim t As String = tokens(i)
            ' Only tokens of exactly 8 or 10 digits are taken as dates; longer numbers such as
            ' registry numbers do not match.
            If Not Regex.IsMatch(t, "^\d{8}(\d{2})?$") Then Continue For
            Dim d As Date
            If Not Date.TryParseExact(t.Substring(0, 8), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Continue For
            ' A 10-digit token adds its last two digits as hours. AddHours does not check them, so
            ' a value above 23 moves into a later day.
            If t.Length = 10 Then
                d = d.AddHours(CInt(t.Substring(8)))
            ElseIf i < tokens.Length - 1 AndAlso Regex.IsMatch(tokens(i + 1), "^\d{6}$") Then
                Dim tm As Date
                If Date.TryParseExact(tokens(i + 1), "HHmmss", CultureInfo.InvariantCulture, DateTimeStyles.None, tm) Then d = d.Add(tm.TimeOfDay)
            End If
            dates.Add(d)
            ' Tokens after the second date are not examined.
            If dates.Count = 2 Then Exit For
        Next
        ' With fewer than two dates, both ByRef values stay at the Date default.
        If dates.Count < 2 Then Return False
        startDate = dates(0)
        endDate = dates(1)
        Return True
    End Function
#End Region

#Region "Преобразования"
    ''' <summary>
    ''' K accepts "Z", an offset such as +03:00, or nothing. FFFFFFF allows zero to seven fraction
    ''' digits. Together they match ISO forms with or without a zone.
    ''' </summary>
    Private ReadOnly DateFormats() As String = {"yyyy-MM-dd'T'HH:mm:ss.FFFFFFFK", "yyyy-MM-dd'T'HH:mm:ssK", "yyyy-MM-dd'T'HH:mmK", "yyyy-MM-ddK"}

    Function CDate_(value As Object) As Date
        Try
            If TypeOf value Is Date Then Return CType(value, Date)
            Dim s As String = Trim(CStr(value))
            If s = "" Then Return Nothing
            Dim dto As DateTimeOffset
            ' A time with a zone is converted to local time; one without a zone is taken as
            ' already local (AssumeLocal).
            If DateTimeOffset.TryParseExact(s, DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.AssumeLocal, dto) Then Return dto.LocalDateTime
            Dim d As Date
            ' Russian day-first forms (dd.MM.yyyy) are tried before the current culture, so a
            ' month-first culture cannot misread them.
            If Date.TryParse(s, New CultureInfo("ru-RU"), DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
        Catch ex As Exception
        End Try
        ' Empty input, and text that no pattern accepts, give the Date default, which
        ' DateToString_ shows as "".
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes spaces, no-break spaces, narrow no-break spaces and tabs used as thousands
    ''' separators, and turns a decimal comma into a dot: "1 234,5" becomes "1234.5".
    ''' </summary>
    Private Function cleanNumber(value As Object) As String
        Dim s As String = CStr(value)
        If s Is Nothing Then Return ""
        For Each c In {" ", ChrW(&HA0), ChrW(&H202F), vbTab}
            s = s.Replace(c, "")
        Next
        Return s.Replace(",", ".")
    End Function

    Function CSng_(value As Object) As Single
        Try
            ' Non-string numeric values are converted directly; only strings go through cleaning.
            If IsNumeric(value) AndAlso Not TypeOf value Is String Then Return CSng(value)
            Dim s As String = cleanNumber(value)
            Dim r As Single
            If Single.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, r) Then Return r
            ' When strict parsing fails, Val takes the leading number, so "12.5руб" gives 12.5 and
            ' text with no leading number gives 0.
            Return CSng(Val(s))
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Function CBool_(value As Object) As Boolean
        Try
            ' Accepts "true" in any case or any number other than zero. "True", "1" and "-2" give
            ' True, while "False", "0", "yes" and "" give False.
            Dim s As String = Trim(CStr(value))
            If String.Equals(s, "true", StringComparison.OrdinalIgnoreCase) Then Return True
            Dim d As Double
            Return Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) AndAlso d <> 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function CInt_(value As Object) As Integer
        Try
            Dim d As Double
            ' Math.Round uses banker's rounding, so "2,5" gives 2 and "3,5" gives 4. A value
            ' outside the Integer range makes CInt throw and ends as 0.
            If Double.TryParse(cleanNumber(value), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return CInt(Math.Round(d))
        Catch ex As Exception
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The number with its digits grouped by three with plain spaces, e.g. 1 234 567.89.
    ''' </summary>
    Function NumbWithRazryad(value As Double, decimals As Integer, decimalSeparator As String) As String
        If Double.IsNaN(value) OrElse Double.IsInfinity(value) Then Return "-"
        ' The "N" format groups digits by threes: 1234567.891 with 2 decimals and "," gives "1 234
        ' 567,89". Negatives start with "-".
        Dim nfi As New NumberFormatInfo With {.NumberGroupSeparator = " ", .NumberDecimalSeparator = decimalSeparator, .NumberDecimalDigits = decimals, .NegativeSign = "-"}
        Return value.ToString("N", nfi)
    End Function

    ''' <summary>
    ''' The leading number of a registry number, as Val reads it but exact: Val goes through a
    ''' Double, which merges 19-digit numbers such as 0173200001425000011 and …012. 0 when none.
    ''' </summary>
    Function ValLong(s As String) As Long
        Dim n As Long
        ' Spaces are removed before matching and only leading digits count, so a leading sign
        ' gives 0. A digit run beyond the Long range fails TryParse and leaves 0.
        Long.TryParse(Regex.Match(If(s, "").Replace(" ", ""), "^\d+").Value, n)
        Return n
    End Function

    Function ReplaceSimb(s As String, oldChar As Char, newChar As Char) As String
        If s Is Nothing Then Return ""
        Return s.Replace(oldChar, newChar)
    End Function

    Function DateToString_(d As Date) As String
        ' Years before 1900 include the Date default, so unset or unparsed dates print as "".
        If d.Year < 1900 Then Return ""
        Return d.ToString("yyyy-MM-dd HH:mm")
    End Function

    Sub Inc(ByRef value As Integer, Optional up As Boolean = True)
        value += If(up, 1, -1)
    End Sub
#End Region

#Region "Организации и списки заказчиков"
    ''' <summary>
    ''' Replaces the spelled-out legal form by its abbreviation from Abbr_StrArr.
    ''' </summary>
    Function GetShortORGOPF(name As String) As String
        If name Is Nothing Then Return ""
        ' Slots are applied in order, so an earlier slot's replacement is already in place when
        ' later patterns run.
        For i = 1 To UBound(Abbr_StrArr)
            Dim words() As String = Abbr_StrArr(i).str
            If words Is Nothing OrElse words.Length < 2 Then Continue For
            ' The words of the full form are escaped and joined by \s+, and the lookarounds
            ' require whole words. {"ООО", "Общество", "с", "ограниченной", "ответственностью"}
            ' turns "общество с  ограниченной ответственностью Север" into "ООО Север", regardless
            ' of case and spacing.
            Dim pattern As String = "(?<!\w)" & String.Join("\s+", words.Skip(1).Select(Function(w) Regex.Escape(w))) & "(?!\w)"
            ' A "$" in the abbreviation is doubled so that Regex.Replace takes it literally.
            name = Regex.Replace(name, pattern, words(0).Replace("$", "$$"), RegexOptions.IgnoreCase)
        Next
        Return Trim(name)
    End Function

    ''' <summary>
    ''' The customer lists key entries by the INN held in Name. The first match from slot 1 wins; a
    ''' blank INN or a missing list gives 0.
    ''' </summary>
    Private Function findCustomer(org As OrgRec, list() As AtomRec) As Integer
        Dim key As String = Trim(org.inn)
        If key = "" OrElse list Is Nothing Then Return 0
        For i = 1 To UBound(list)
            If Trim(list(i).Name) = key Then Return i
        Next
        Return 0
    End Function

    ''' <summary>
    ''' 1 when the customer's INN is on the list as white (honest), -1 as black (dubious), 0 absent.
    ''' </summary>
    Function LIST_CustomerInLIST(org As OrgRec, list() As AtomRec) As Integer
        Dim i As Integer = findCustomer(org, list)
        If i = 0 Then Return 0
        ' Code holds the Boolean text that LIST_AddCustomer writes, read here through CBool_.
        Return If(CBool_(list(i).Code), 1, -1)
    End Function

    Sub LIST_AddCustomer(org As OrgRec, ByRef list() As AtomRec, isWhite As Boolean)
        If Trim(org.inn) = "" Then Exit Sub
        ' A missing list is created with its empty slot 0, so the new entry lands in slot 1.
        If list Is Nothing Then list = New AtomRec(0) {}
        Dim i As Integer = findCustomer(org, list)
        ' An INN already present keeps its slot and only its Code changes, so moving a customer
        ' between white and black never adds a duplicate.
        If i = 0 Then
            i = UBound(list) + 1
            ReDim Preserve list(i)
            list(i).Name = Trim(org.inn)
        End If
        list(i).Code = isWhite.ToString
    End Sub

    Sub LIST_DelCustomer(org As OrgRec, ByRef list() As AtomRec)
        If list Is Nothing Then Exit Sub
        Dim key As String = Trim(org.inn)
        ' Slot 0 is always kept, and every entry with this INN is removed, not only the first.
        list = list.Where(Function(a, i) i = 0 OrElse Trim(a.Name) <> key).ToArray()
    End Sub

    Sub Set_Customer_Status(org As OrgRec)
        ' WAB and RAW are searched separately. A customer absent from a list leaves both of that
        ' list's menu items unchecked.
        Dim wb As Integer = LIST_CustomerInLIST(org, WAB)
        Dim rw As Integer = LIST_CustomerInLIST(org, RAW)
        FMain.M_WAB_ToWhite.Checked = wb = 1
        FMain.M_WAB_ToBlack.Checked = wb = -1
        FMain.M_Right.Checked = rw = 1
        FMain.M_Wrong.Checked = rw = -1
    End Sub

    ''' <summary>
    ''' Filter type 0 clears the filter, 1 keeps the customer's tenders, 2 the participant's.
    ''' </summary>
    Sub set_additionalFilter(filterType As Integer, org As OrgRec)
        AdditionalFilterType = filterType
        ' The trimmed INN becomes the filter key; type 0 clears it.
        AdditionalFilterInfo = If(filterType = 0, "", Trim(org.inn))
        FMain.GB4.Visible = filterType <> 0
        ' At type 0 the group is hidden, so its caption matters only for types 1 and 2.
        FMain.GB4.Text = If(filterType = 2, "УЧАСТНИК", "ЗАКАЗЧИК")
        FMain.L_addInfoNaim.Text = If(filterType = 0, "", GetShortORGOPF(org.ShortName))
        FMain.Button1.Enabled = filterType <> 0
    End Sub

    Sub AddIntToIntssArray(ByRef arr() As Long, value As String, flag As Boolean)
        Dim n As Long
        ' Text that is not a whole Long is ignored.
        If Not Long.TryParse(Trim(value), n) Then Exit Sub
        If arr Is Nothing Then ReDim arr(0)
        ' The search starts at 1, so slot 0 is never compared and a value already present is not
        ' added again.
        If Array.IndexOf(arr, n, 1) > 0 Then Exit Sub
        ReDim Preserve arr(UBound(arr) + 1)
        arr(UBound(arr)) = n
    End Sub
#End Region

#Region "Формы"
    Function isgoodEmail(s As String) As Boolean
        s = Trim(s)
        If Not Regex.IsMatch(s, "^[^@\s]+@[^@\s]+\.[^@\s.]+$") Then Return False
        Try
            Dim a As New Net.Mail.MailAddress(s)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function MsgBox_(prompt As String, Optional buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional title As String = Nothing) As MsgBoxResult
        ' A blank or missing title falls back to the program title. MsgBoxSetForeground brings the
        ' box in front of other programs' windows.
        If Trim(title) = "" Then title = C_ProjTitle
        Return MsgBox(prompt, buttons Or MsgBoxStyle.MsgBoxSetForeground, title)
    End Function

    ''' <summary>
    ''' Shows FWait on its own thread (mode 1 OK box, 2 countdown, 3 marquee with "Прервать"),
    ''' centred on the main window, and returns at once.
    ''' </summary>
    Sub MsgBox_Wait(prompt As String, mode As Integer, waitSeconds As Integer, flag As Boolean, title As String)
        ' All WF_ fields are filled before Thread_ShowWaitForm, which is called last.
        WF_Prompt = prompt
        WF_WaitMode = mode
        WF_time = waitSeconds
        WF_Title = title
        ' The window is centred on the main window when that is visible, otherwise on the primary
        ' screen's working area. A 1000-pixel-wide main window at Left 100 and a 300-pixel-wide
        ' FWait give WF_X = 100 + 500 - 150 = 450.
        Dim area As Rectangle = If(FMain.Visible, FMain.Bounds, Screen.PrimaryScreen.WorkingArea)
        WF_X = area.Left + area.Width \ 2 - FWait.Width \ 2
        WF_Y = area.Top + area.Height \ 2 - FWait.Height \ 2
        ' Reset here, not on the window's thread: work that ends before that thread starts has
        ' already set 100, which must still close the window.
        WF_Progress = 0
        MThread.Thread_ShowWaitForm()
    End Sub

    ''' <summary>
    ''' Status text of the tray icon (at most 63 characters) and, when asked, a balloon.
    ''' </summary>
    Sub msg(statusText As String, showBalloon As Boolean, balloonText As String)
        Try
            Dim t As String = C_ProjTitle
            If Trim(statusText) <> "" Then t &= ": " & Trim(statusText)
            ' Longer status text is cut to 63 characters rather than rejected.
            FMain.NotifyIcon1.Text = Left(t, 63)
            If showBalloon AndAlso Trim(balloonText) <> "" Then
                ' The balloon is requested for 5000 ms. Any failure with the icon is swallowed, so
                ' a status update never interrupts the caller.
                FMain.NotifyIcon1.ShowBalloonTip(5000, C_ProjTitle, balloonText, ToolTipIcon.Info)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Puts the date into the picker and the time left (or passed) into the label. With
    ''' neutral False the label is coloured by urgency.
    ''' </summary>
    Sub getColorAndTextIndicatorsToDate(d As Date, lbl As Label, neutral As Boolean, dtp As DateTimePicker)
        ' Dates the picker cannot hold, including the Date default, show "-" and leave the picker
        ' unchanged.
        If d < dtp.MinDate OrElse d.Year < 1900 Then
            lbl.Text = "-"
            lbl.ForeColor = SystemColors.ControlText
            Exit Sub
        End If
        ' Dates after MaxDate are clamped for the picker, while the label still uses the real
        ' date.
        dtp.Value = If(d > dtp.MaxDate, dtp.MaxDate, d)
        Dim span As TimeSpan = d - Now
        Dim abs As TimeSpan = span.Duration
        ' Whole days are counted, and under one day whole hours: 2.5 days ahead gives "через 2
        ' дн." in orange, and 30 hours ago gives "1 дн. назад".
        Dim amount As String = If(abs.TotalDays >= 1, Math.Floor(abs.TotalDays) & " дн.", Math.Floor(abs.TotalHours) & " ч.")
        lbl.Text = If(span.Ticks >= 0, "через " & amount, amount & " назад")
        If neutral Then
            lbl.ForeColor = SystemColors.ControlText
        ElseIf span.TotalDays < 1 Then
            lbl.ForeColor = Color.Red
        ElseIf span.TotalDays < 3 Then
            lbl.ForeColor = Color.DarkOrange
        Else
            lbl.ForeColor = Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Application.Idle: under Mono a dialog disables the other open forms and enables them again
    ''' only when it is closed, but the dialogs here end with Hide. Once no shown form is enabled,
    ''' the shown dialogs (or, with none, the main window) are enabled again.
    ''' </summary>
    Sub EnableFormsLeftByDialogs(sender As Object, e As EventArgs)
        ' Runs on every idle cycle, so it exits at once while any shown form is enabled.
        Dim shown = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList()
        If shown.Count = 0 OrElse shown.Any(Function(f) f.Enabled) Then Exit Sub
        Dim dialogs = shown.Where(Function(f) f.Modal).ToList()
        ' The modal forms are enabled first so the open dialog can take input; the other shown
        ' forms, including the main window, are enabled only when no dialog is showing.
        For Each f In If(dialogs.Count > 0, dialogs, shown)
            f.Enabled = True
        Next
    End Sub

    Sub SetCheckBoxsesItemsEnabled(clb As CheckedListBox, isChecked As Boolean)
        For i = 0 To clb.Items.Count - 1
            clb.SetItemChecked(i, isChecked)
        Next
    End Sub

    ''' <summary>
    ''' Slot 0 stays empty. Each item's text becomes Name and its check state becomes Code as "True"
    ''' or "False", the form AtomToCheckedList reads back.
    ''' </summary>
    Function CheckedListToAtom(clb As CheckedListBox, onlyChecked As Boolean) As AtomRec()
        Dim res(0) As AtomRec
        For i = 0 To clb.Items.Count - 1
            Dim ch As Boolean = clb.GetItemChecked(i)
            If onlyChecked And Not ch Then Continue For
            ReDim Preserve res(UBound(res) + 1)
            res(UBound(res)).Name = CStr(clb.Items(i))
            res(UBound(res)).Code = ch.ToString
        Next
        Return res
    End Function

    Sub AtomToCheckedList(clb As CheckedListBox, atoms() As AtomRec, clearFirst As Boolean)
        If clearFirst Then clb.Items.Clear()
        If atoms Is Nothing Then Exit Sub
        For i = 1 To UBound(atoms)
            ' Blank names are skipped, and the check state comes from Code through CBool_.
            If Trim(atoms(i).Name) <> "" Then clb.Items.Add(atoms(i).Name, CBool_(atoms(i).Code))
        Next
    End Sub

    Function getEnabledStringsFromAtom(atoms() As AtomRec) As String()
        ' Element 0 is "", matching the counted-array layout; only names whose Code reads as true
        ' follow.
        Dim res As New List(Of String) From {""}
        If atoms IsNot Nothing Then
            For i = 1 To UBound(atoms)
                If CBool_(atoms(i).Code) Then res.Add(atoms(i).Name)
            Next
        End If
        Return res.ToArray
    End Function

    ''' <summary>
    ''' Rebuilds the "Темы" drop-down: item i is theme i.
    ''' </summary>
    Sub CreateThemeMenu(checkedId As Integer)
        FMain.MThemes.DropDownItems.Clear()
        ' Unlike the counted arrays, this loop starts at 0, and disabled themes stay in the menu
        ' hidden. So item i is always theme i and is named "MTheme" & i.
        For i = 0 To UBound(Konkurses)
            Dim ti As New ToolStripMenuItem
            ti.Name = "MTheme" & i
            ti.Text = Konkurses(i).name
            ti.Checked = (i = checkedId)
            ti.Visible = Konkurses(i).enable
            FMain.MThemes.DropDownItems.Add(ti)
        Next
    End Sub

    ''' <summary>
    ''' Locks the main window's filters while the grid is redrawn, and shows the loading image.
    ''' </summary>
    Sub EnableMainFormElements(enable As Boolean)
        FMain.GB1.Enabled = enable
        FMain.GB2.Enabled = enable
        FMain.GB3.Enabled = enable
        FMain.M_Main_Konkursi.Enabled = enable
        ' The loading picture is shown exactly while the filters are locked.
        FMain.PictureBox1.Visible = Not enable
    End Sub

    Function getAddreq(reqs() As AtomRec) As String
        Dim names As New List(Of String)
        If reqs IsNot Nothing Then
            For i = 1 To UBound(reqs)
                ' Names are not filtered, so blank ones still make a line. Only an empty or
                ' missing list gives "Не установлены".
                names.Add(reqs(i).Name)
            Next
        End If
        If names.Count = 0 Then Return "Не установлены"
        Return String.Join(vbNewLine, names)
    End Function
#End Region

#Region "Файлы"
    ''' <summary>
    ''' One line per entry, Name and Code separated by a tab.
    ''' </summary>
    Function Save_AtomRecToFile(atoms() As AtomRec, path As String, fileName As String) As Boolean
        Try
            ' path is joined to fileName as plain text, so it must end with a separator.
            ' CreateDirectory also creates missing parent folders and does nothing when the folder
            ' exists.
            Directory.CreateDirectory(path)
            Dim lines As New List(Of String)
            If atoms IsNot Nothing Then
                For i = 1 To UBound(atoms)
                    ' Slot 0 is not written. A Name holding a tab would split wrongly on load, so
                    ' names must hold none.
                    lines.Add(atoms(i).Name & vbTab & atoms(i).Code)
                Next
            End If
            File.WriteAllLines(path & fileName, lines, Encoding.UTF8)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function Load_AtomRecFromFile(path As String, fileName As String) As AtomRec()
        Dim res(0) As AtomRec
        Try
            For Each line In File.ReadAllLines(path & fileName, Encoding.UTF8)
                If Trim(line) = "" Then Continue For
                ' A line without a tab gets Code "False", and parts after a second tab are
                ' dropped. A missing or unreadable file gives only the empty slot 0.
                Dim parts() As String = line.Split(vbTab(0))
                ReDim Preserve res(UBound(res) + 1)
                res(UBound(res)).Name = parts(0)
                res(UBound(res)).Code = If(parts.Length > 1, parts(1), "False")
            Next
        Catch ex As Exception
        End Try
        Return res
    End Function

    Function LoadStringsFromFile(fullFileName As String) As String()
        Dim res As New List(Of String) From {""}
        Try
            For Each line In File.ReadAllLines(fullFileName, Encoding.UTF8)
                ' Lines are trimmed, blank ones are dropped, and "" comes first, so the result has
                ' the layout SaveStringsToFile expects.
                If Trim(line) <> "" Then res.Add(Trim(line))
            Next
        Catch ex As Exception
        End Try
        Return res.ToArray
    End Function

    Function SaveStringsToFile(path As String, fileName As String, strings() As String) As Boolean
        Try
            Directory.CreateDirectory(path)
            ' Element 0 is skipped to match the leading "" that LoadStringsFromFile adds, so
            ' saving and loading round-trip. Nothing writes an empty file.
            File.WriteAllLines(path & fileName, If(strings, {}).Skip(1), Encoding.UTF8)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Sub Save_NIDS()
        ' The Boolean result is not checked, so a failed write goes unnoticed.
        If NIDs IsNot Nothing Then SaveStringsToFile(DownLoadDir, C_NIDs_FileName, NIDs)
    End Sub
#End Region

#Region "Конкурсы"
    ''' <summary>
    ''' Sets the tender's manual status in data set lid and saves it to its konkurs.info.
    ''' </summary>
    Sub SetManualStatus(kid As Integer, lid As Integer, status As Integer)
        ' lid is a 0-based data-set index and kid a 1-based tender index. Out-of-range values
        ' change nothing and save nothing.
        If lid < 0 OrElse lid > UBound(Analitics_Arrays) Then Exit Sub
        If Analitics_Arrays(lid).Konkursi Is Nothing OrElse kid < 1 OrElse kid > UBound(Analitics_Arrays(lid).Konkursi) Then Exit Sub
        Analitics_Arrays(lid).Konkursi(kid).ManualStatus = status
        SaveKonkursInfo(Analitics_Arrays(lid).Konkursi(kid))
    End Sub

    Function isNewKonkurs(reestrNum As String) As Boolean
        reestrNum = Trim(reestrNum)
        If reestrNum = "" Then Return False
        ' Only data set 0 is searched, and only up to konkursCounter, so array slots past the
        ' counter are ignored.
        With Analitics_Arrays(0)
            If .Konkursi IsNot Nothing Then
                For i = 1 To Math.Min(.konkursCounter, UBound(.Konkursi))
                    If .Konkursi(i).ReestrNum = reestrNum Then Return False
                Next
            End If
        End With
        ' A folder for this number under WorkDir also marks the tender as known, even when no data
        ' set holds it.
        Return Not Directory.Exists(WorkDir & reestrNum)
    End Function

    Function getRegionID(regionName As String) As Integer
        If Regions_Common Is Nothing Then Return 0
        ' The search starts at 1, so slot 0 cannot match; an unknown name gives 0.
        Dim i As Integer = Array.IndexOf(Regions_Common, regionName, 1)
        Return If(i > 0, i, 0)
    End Function

    Function getKonkursIDbyRN_Int(rn As Long, ByRef ar As MAnalitics.Analitics_Data) As Integer
        If ar.RNs_k Is Nothing Then Return 0
        ' Only slots up to konkursCounter are searched. The first equal number wins, and 0 means
        ' not found.
        For i = 1 To Math.Min(ar.konkursCounter, UBound(ar.RNs_k))
            If ar.RNs_k(i) = rn Then Return i
        Next
        Return 0
    End Function

    Function TryToAddStr(ByRef arr() As String, s As String) As Boolean
        ' Blank text is refused and the comparison ignores case, so "Abc" is not added when "ABC"
        ' is present. Returns True only when the array grew.
        If Trim(s) = "" Then Return False
        If arr Is Nothing Then ReDim arr(0)
        If arr.Any(Function(x) String.Equals(x, s, StringComparison.OrdinalIgnoreCase)) Then Return False
        ReDim Preserve arr(UBound(arr) + 1)
        arr(UBound(arr)) = s
        Return True
    End Function

    Function LocalProtocolIsxists(kr As KonkursRec) As Boolean
        ' Tender files live in a folder under WorkDir named by the trimmed registry number.
        Dim dname As String = WorkDir & Trim(kr.ReestrNum) & "\"
        If Trim(kr.ReestrNum) = "" OrElse Not Directory.Exists(dname) Then Return False
        ' Either the fixed protocol file name or any file with the protocol extension counts as a
        ' protocol.
        Return File.Exists(dname & C_FileProtocolName) OrElse Directory.GetFiles(dname, "*" & C_FileProtocolExt).Length > 0
    End Function

    Sub GetLocalFileInformation(ByRef kr As KonkursRec)
        Dim dname As String = WorkDir & Trim(kr.ReestrNum) & "\"
        If Trim(kr.ReestrNum) = "" OrElse Not Directory.Exists(dname) Then Exit Sub
        For Each f In Directory.GetFiles(dname)
            Dim name As String = Path.GetFileName(f)
            ' Names starting with "~$", as Office lock files do, are skipped.
            If Not name.StartsWith("~$") Then addNewFileToKonkursRec(kr, name, False)
        Next
    End Sub

    Function GetAdditionalDebugInfo() As String
        Return "Версия: " & CurVerInfo & vbNewLine &
               "ОС: " & Environment.OSVersion.ToString & vbNewLine &
               ".NET: " & Environment.Version.ToString & vbNewLine &
               "WorkDir: " & WorkDir & vbNewLine &
               "DownLoadDir: " & DownLoadDir & vbNewLine &
               "Пользователь: " & curUser.Login & " (" & curUser.UserID & ")" & vbNewLine &
               "Запуск: " & StartTime.ToString & vbNewLine &
               "Сервер: " & ServerIP & ":" & ServerPort
    End Function

    ''' <summary>
    ''' Adds the tender whose registry number Flabel holds to the data set shown.
    ''' </summary>
    Sub addreestrNum()
        ' Only the registry number is filled in. The tender goes to the data set currently shown
        ' (AnaliticsArrayIndexToShow).
        Dim rn As String = Trim(Flabel.TB_Text.Text)
        If rn = "" Then Exit Sub
        Dim kr As New KonkursRec
        kr.ReestrNum = rn
        THREAD_ADD_NEW_KONKURS_ASYNC(kr, AnaliticsArrayIndexToShow)
    End Sub

    ''' <summary>
    ''' Region folder names of the procurement FTP (44-FZ tree).
    ''' </summary>
    Function DownloadRegionsFromFTP() As String()
        Dim res As New List(Of String) From {""}
        Try
            ' The public FTP is read with the login and password "free", and element 0 of the
            ' listing is skipped.
            For Each entry In GetFTPDirectoryList("ftp://ftp.zakupki.gov.ru/fcs_regions/", False, "free", "free").Skip(1)
                Dim name As String = getrightpart(Trim(entry))
                ' Entries starting with "_" or containing a dot are left out. On an error, the
                ' names gathered so far are returned.
                If name <> "" AndAlso Not name.StartsWith("_") AndAlso Not name.Contains(".") Then res.Add(name)
            Next
        Catch ex As Exception
        End Try
        Return res.ToArray
    End Function

    Sub CleanMem(flag As Boolean)
        ' The second collection reclaims objects whose finalizers ran during
        ' WaitForPendingFinalizers.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub
#End Region

#Region "Проверки"
    ''' <summary>
    ''' The usage-period check: a computer whose stored CompLockedStatus is 0 or 1 is locked (-1 is
    ''' a first start, above 1 an allowed one). A locked one is told so, and True ends the program.
    ''' </summary>
    Function EndOfUse() As Boolean
        If CompLockedStatus = 0 OrElse CompLockedStatus = 1 Then
            MsgBox_(CompIsLockedCaption, MsgBoxStyle.Critical, Nothing)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The user's login and password against those kept in TenderMan.cfg.
    ''' </summary>
    Function login(userLogin As String, password As String) As Boolean
        ' Stored values are trimmed but the typed ones are not, and the comparison is
        ' case-sensitive. Empty input is refused even when the stored values are empty.
        Return userLogin <> "" AndAlso password <> "" AndAlso userLogin = Trim(curUser.Login) AndAlso password = Trim(curUser.Pass)
    End Function
#End Region

End Module
