''' <summary>
''' Drives Excel and Word through COM interop: it reads and then deletes an Excel file, opens a
''' blank Excel workbook or a Word document for the quotation add-in, and builds an analytics report
''' workbook. The report path runs CreateReportByAnalitics → setHeader and getkonkStrs →
''' ConvStrToExcel → Add_Line_To_Excel, with GroupRange folding each block of rows.
''' Add_Line_To_Excel advances a ByRef row counter, so writers must be called in sheet order with
''' the same counter. CurApp and WordApp are module-wide, so each entry point that starts an
''' application replaces the earlier reference.
''' </summary>
Module MOfficeFunction
''' <summary>
''' getDataFromExcel, StartExcel, CreateReportByAnalitics and testExcel each assign a new Excel
''' Application here, overwriting any previous reference.
''' </summary>
Public CurApp As Microsoft.Office.Interop.Excel.Application
''' <summary>
''' Assigned only by StartWORD; the Word instance is left running and visible for the user.
''' </summary>
Public WordApp As Microsoft.Office.Interop.Word.Application

''' <summary>
''' Returns True only after the first sheet has been walked, the workbook closed and the file
''' deleted; any exception is passed to MError.TakeError and the result stays False.
''' </summary>
Function getDataFromExcel(fileName As String, KID_F As Integer) As Boolean
        Dim CurIndex As Integer
        Dim CurDoc As Microsoft.Office.Interop.Excel.Workbook
        Dim CurSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim CurStr As String
        Dim rowCount As Integer

        Try

            ' Set first so that every exception path returns False.
            getDataFromExcel = False
            ' open excel application and file
            CurApp = New Microsoft.Office.Interop.Excel.Application
            CurDoc = CurApp.Workbooks.Open(fileName)
            CurDoc.Activate()
            CurSheet = CType(CurDoc.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)

            ' check all lines
            rowCount = CurSheet.UsedRange.Rows.Count
            ' Row 1 is skipped, and the upper bound is the row count of UsedRange, so a sheet with
            ' a single used row never enters the loop.
            For CurIndex = 2 To rowCount
                CurStr = CurSheet.Cells(CurIndex, 1).value
                ' Sleep(0) gives the rest of the time slice to other ready threads once per row.
                Threading.Thread.Sleep(0)
            Next

            ' close all
            CurDoc.Close()
            CurApp.Quit()

            ' delete file
            My.Computer.FileSystem.DeleteFile(fileName)
            ' Reached only when the delete succeeded; a delete failure goes to the Catch and the
            ' result stays False.
            getDataFromExcel = True

        Catch ex As Exception
            MError.TakeError(ex, False)
        Finally

            ' The Finally block also runs after the successful close above, so these calls can
            ' throw. The empty Catch keeps that from escaping. A workbook that failed to open is
            ' not closed here, so Quit still runs and no hidden Excel stays behind.
            Try
                If CurDoc IsNot Nothing Then CurDoc.Close()
                CurApp.Quit()

            Catch ex As Exception

            End Try
        End Try
    End Function

    ''' <summary>
    ''' Leaves a visible Excel with one new empty workbook for the user; failures are swallowed, so
    ''' CurApp may refer to a partly started instance.
    ''' </summary>
    Sub StartExcel()
        Try
            CurApp = New Microsoft.Office.Interop.Excel.Application
            CurApp.Workbooks.Add()
            CurApp.Visible = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The quotation data file is written first, then the add-in's LoadBehavior is set to 3 while
    ''' Word starts and adds a new document, and the Finally block resets it to 0 whether or not
    ''' Word started. Returns True only once Word is visible; otherwise the default False is
    ''' returned.
    ''' </summary>
    Function StartWORD(kr As MPublicVars.KonkursRec) As Boolean
        Dim WDoc As Microsoft.Office.Interop.Word.Document
        Dim datPath As String
        Try
            datPath = getKotirovkiStartPath()
            ' An empty path means the registry entry could not be read, so the data file is
            ' skipped; otherwise the path already ends in a backslash and the file becomes
            ' "<Path>\External.dat".
            If datPath <> "" Then generateExternalData(datPath & "External.dat", kr)
            setKotirovkaStatus(3)
            WordApp = New Microsoft.Office.Interop.Word.Application
            WDoc = WordApp.Documents.Add()

            WordApp.Visible = True
            StartWORD = True
        Catch ex As Exception
            MError.TakeError(ex, False)

        Finally
            ' setKotirovkaStatus handles its own errors, so with a missing add-in key StartWORD
            ' carries on and the error message is shown twice, once from the call above and once
            ' from here.
            setKotirovkaStatus(0)
        End Try

    End Function


    ' get path to show kotirovka data folder
    Public Function getKotirovkiStartPath() As String
        ' The empty default stands when the key is absent: OpenSubKey then returns Nothing, the
        ' GetValue call throws, and the Catch swallows it.
        getKotirovkiStartPath = ""
        Try
            Dim r As Microsoft.Win32.RegistryKey

            r = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Котировка", False)

            ' The trailing backslash lets callers append a file name directly.
            getKotirovkiStartPath = r.GetValue("Path") + "\"
        Catch ex As Exception

        End Try
    End Function


    ' set status kotirovka
    Public Sub setKotirovkaStatus(st As Integer)
        ' The key is opened writable under the current user; if it does not exist, OpenSubKey
        ' returns Nothing, SetValue throws and the message box is the only result.
        Try
            Dim r As Microsoft.Win32.RegistryKey

            r = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Office\Word\Addins\Котировка", True)
            r.SetValue("LoadBehavior", st)

        Catch ex As Exception
            MsgBox("Не удалось запустить МастерКотровок в автоматическом режиме!!", MsgBoxStyle.Critical, "TenderManClient")
        End Try


    End Sub


    ''' <summary>
    ''' Writes Strs(i) into column i+1 of the given row and then moves row on by exactly one, also
    ''' when Strs is omitted, which makes a blank spacer line. For example {Nothing, estr} fills
    ''' only column B.
    ''' </summary>
    Function Add_Line_To_Excel(ws As Microsoft.Office.Interop.Excel.Worksheet, ByRef row As Integer, Optional Strs() As Str_Out = Nothing)

        Try
            ws.Rows(row).select()


            If Not IsNothing(Strs) Then
                For i = 0 To UBound(Strs)
                    If Not IsNothing(Strs(i)) Then
                        ' A Nothing in an array literal becomes a default Str_Out whose str is
                        ' Nothing, and VB compares that equal to "", so such entries leave their
                        ' cell untouched.
                        If Strs(i).str <> "" Then
                            Dim cell = ws.Cells(row, i + 1)
                            ' With a link, the cell text comes from TextToDisplay and caption
                            ' becomes the tooltip, so value is not set separately.
                            If Strs(i).hyper <> "" Then
                                ws.Hyperlinks.Add(anchor:=ws.Cells(row, i + 1),
                                                  Address:=Strs(i).hyper,
                                                  ScreenTip:=Strs(i).caption,
                                                  TextToDisplay:=Strs(i).str)
                            Else
                                cell.value = Strs(i).str
                            End If

                            ' Formatting is applied to linked and plain cells alike.
                            cell.WrapText = True
                            cell.VerticalAlignment = xlCenter
                            cell.HorizontalAlignment = Strs(i).HorizontalAlignment
                            cell.Font.Bold = Strs(i).Bold
                            cell.Font.Italic = Strs(i).Italic
                            cell.Font.Size = Strs(i).FontSize
                            ' A default Color (Nothing passed to ConvStrToExcel) is empty, so the
                            ' cell keeps its existing font and fill; ToOle converts to the OLE
                            ' color value Excel expects.
                            If Not Strs(i).FontColor.IsEmpty Then cell.Font.Color = ColorTranslator.ToOle(Strs(i).FontColor)
                            If Not Strs(i).BackColor.IsEmpty Then cell.Interior.Color = ColorTranslator.ToOle(Strs(i).BackColor)

                            ' Each enabled edge gets the same thin, continuous, automatic-colour
                            ' line.
                            If Strs(i).BottomBorder Then
                                With cell.Borders(xlEdgeBottom)
                                    .LineStyle = xlContinuous
                                    .ColorIndex = xlAutomatic
                                    .TintAndShade = 0
                                    .Weight = xlThin
                                End With
                            End If

                            If Strs(i).LeftBorder Then
                                With cell.Borders(xlEdgeLeft)
                                    .LineStyle = xlContinuous
                                    .ColorIndex = xlAutomatic
                                    .TintAndShade = 0
                                    .Weight = xlThin
                                End With
                            End If

                            If Strs(i).RightBorder Then
                                With cell.Borders(xlEdgeRight)
                                    .LineStyle = xlContinuous
                                    .ColorIndex = xlAutomatic
                                    .TintAndShade = 0
                                    .Weight = xlThin
                                End With
                            End If

                        End If
                    End If
                Next
            End If
            ' The ByRef counter now points to the next free row for the caller.
            row = row + 1


        Catch ex As Exception
            ' A line that fails part way keeps its row, so the next line does not overwrite it.
            row = row + 1
        End Try


    End Function

    ''' <summary>
    ''' One cell's text, optional hyperlink and tooltip, and formatting, as consumed by
    ''' Add_Line_To_Excel.
    ''' </summary>
    Structure Str_Out
        Dim str As String
        Dim caption As String
        Dim hyper As String
        Dim Bold As Boolean
        Dim Italic As Boolean
        Dim FontSize As Integer
        Dim FontColor As System.Drawing.Color
        Dim BackColor As System.Drawing.Color
        ''' <summary>
        ''' Holds an Excel horizontal alignment constant such as xlCenter or xlLeft.
        ''' </summary>
        Dim HorizontalAlignment As Integer
        Dim BottomBorder As Boolean  'Bottom Border
        Dim TopBorder As Boolean
        Dim LeftBorder As Boolean
        Dim RightBorder As Boolean
    End Structure

    ''' <summary>
    ''' Packs its arguments into a Str_Out with report defaults: size 12, centred, no borders and
    ''' empty colours, so only what the caller names needs to be passed.
    ''' </summary>
    Function ConvStrToExcel(text As String, Optional hyper As String = "", Optional caption As String = "", Optional bold_ As Boolean = False, Optional italic_ As Boolean = False, Optional FontSize_ As Integer = 12, Optional FontColor_ As Color = Nothing, Optional BackColor_ As Color = Nothing, Optional HAlignment_ As Integer = xlCenter, Optional LBorder_ As Boolean = False, Optional RBorder_ As Boolean = False, Optional BBorder_ As Boolean = False) As Str_Out
        Dim Str_Out_ As Str_Out
        Try


            Str_Out_.str = text
            Str_Out_.hyper = hyper
            Str_Out_.caption = caption
            Str_Out_.Bold = bold_
            Str_Out_.Italic = italic_
            Str_Out_.FontSize = FontSize_
            Str_Out_.FontColor = FontColor_
            Str_Out_.BackColor = BackColor_
            Str_Out_.HorizontalAlignment = HAlignment_
            Str_Out_.LeftBorder = LBorder_
            Str_Out_.RightBorder = RBorder_
            Str_Out_.BottomBorder = BBorder_

        Catch ex As Exception

        Finally
            ' Assigning in Finally returns the structure with whatever fields were filled.
            ConvStrToExcel = Str_Out_
        End Try


    End Function
    ''' <summary>
    ''' Builds a hidden workbook in three sections: customer tenders grouped by theme, every
    ''' supplier with its participation count and a link, then the leading suppliers with their
    ''' tenders, total and average reduction. Returns True only after SaveAs; Excel is closed in
    ''' every case.
    ''' </summary>
    Function CreateReportByAnalitics(ByRef AR_Customer As MAnalitics.Analitics_Data, ByRef AR_Suplies As MAnalitics.Analitics_Data, rez As MAnalitics.Analitics_Result) As Boolean
        ' 1-based sheet row shared ByRef with every writer below; each call moves it down.
        Dim cc As Integer = 1
        Dim pr As String = rez.Procedure_RN
        Dim CurDoc As Microsoft.Office.Interop.Excel.Workbook
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet

        CreateReportByAnalitics = False

        Try
            CurApp = New Microsoft.Office.Interop.Excel.Application
            ' With alerts off, SaveAs overwrites an existing report file without prompting.
            CurApp.DisplayAlerts = False
            CurApp.Visible = False
            If CurApp.Workbooks.Count < 1 Then
                CurDoc = CurApp.Workbooks.Add()
            Else
                CurDoc = CurApp.ActiveWorkbook
            End If

            CurDoc.Activate()
            ws = CType(CurDoc.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)

            ws.Activate()


            ' Number of leading suppliers to detail, taken from the form's numeric control.
            Dim Szakcik As Integer = CInt(FParams.NUD_Supplies.Value)

            ' The loops below start at index 1, so these upper bounds are also the item counts;
            ' slot 0 is never written out.
            Dim uk As Integer = UBound(Konkurses)
            Dim us As Integer = UBound(rez.SuppliesCount)

            Dim estr As Str_Out

            ' Summary rows above and to the left keep each heading line outside the group that
            ' folds beneath it.
            With ws.Outline
                .AutomaticStyles = False
                .SummaryRow = Microsoft.Office.Interop.Excel.XlSummaryRow.xlSummaryAbove
                .SummaryColumn = Microsoft.Office.Interop.Excel.XlSummaryColumn.xlSummaryOnLeft
            End With
            ' set width
            For c = 1 To 10
                ws.Columns(c).ColumnWidth = 20
            Next
            ' Set after the loop so that column B, which holds the long texts, ends up wider than
            ' the other nine.
            ws.Columns(2).ColumnWidth = 100

            estr = ConvStrToExcel("Информация по заказчику", bold_:=True, FontSize_:=14, BBorder_:=True)


            Add_Line_To_Excel(ws, cc, {Nothing, estr})

            estr = ConvStrToExcel("Начиная с даты " & rez.Date_First.ToShortDateString & " по " & rez.Date_Last.ToShortDateString, bold_:=True, FontSize_:=12, BBorder_:=True)
            Add_Line_To_Excel(ws, cc, {Nothing, estr})


            estr = ConvStrToExcel("Всего проведено конкурсов - " & UBound(AR_Customer.Konkursi) & ", из них по темам: ", bold_:=True, FontSize_:=12, BBorder_:=True)
            Add_Line_To_Excel(ws, cc, {Nothing, estr})
            For ic = 1 To uk
                estr = ConvStrToExcel(Konkurses(ic).name, bold_:=True, FontSize_:=12, HAlignment_:=xlLeft, BBorder_:=True)
                Dim estr2 = ConvStrToExcel(UBound(rez.InThemes(ic).Konkursi), bold_:=True, FontSize_:=12, HAlignment_:=xlCenter, RBorder_:=True)
                Add_Line_To_Excel(ws, cc, {Nothing, estr, estr2})

                ' Recorded before the header is written, so the group covers the header and its
                ' tender rows.
                Dim gst As Integer = cc

                ' This value is not written to the sheet; setHeader writes its own titles.
                estr = ConvStrToExcel(Konkurses(ic).name, UBound(rez.InThemes(ic).Konkursi), italic_:=True, FontSize_:=12, BBorder_:=True)
                setHeader(ws, cc)

                For ic2 = 1 To UBound(rez.InThemes(ic).Konkursi)
                    Dim [cstr] = CreateStringToCompare(AR_Customer.Konkursi(rez.InThemes(ic).Konkursi(ic2)))

                    Add_Line_To_Excel(ws, cc, getkonkStrs(AR_Customer, AR_Customer.Konkursi(rez.InThemes(ic).Konkursi(ic2))))
                Next
                ' cc is already the next free row, so the range also takes in the row that the
                ' next call leaves blank. Example: header at 5, tenders at 6 and 7, cc = 8, giving
                ' group "5:8".
                GroupRange(ws, gst, cc)
                Add_Line_To_Excel(ws, cc)
            Next

            Add_Line_To_Excel(ws, cc)

            estr = ConvStrToExcel("Информация по подрядчикам", bold_:=True, FontSize_:=14, BBorder_:=True)
            Add_Line_To_Excel(ws, cc, {Nothing, estr})
            ' Taken after the heading, so only the supplier lines fold under it.
            Dim gst1 As Integer = cc
            For ik = 1 To us
                estr = ConvStrToExcel(rez.SuppliesCount(ik).Org.ShortName & "( ИНН: " & rez.SuppliesCount(ik).Org.inn & " ) участвовал в " & rez.SuppliesCount(ik).coun_ & " конкурсах заказчика", bold_:=False, FontSize_:=12, HAlignment_:=xlLeft)
                ' The INN is appended to an external search address; the cell shows the link text
                ' and the third argument becomes its tooltip.
                Dim estr2 = ConvStrToExcel("Подробнее..", "https://zachestnyibiznes.ru/search?query=" & rez.SuppliesCount(ik).Org.inn, "Подробнее об организации..")
                Add_Line_To_Excel(ws, cc, {Nothing, estr, estr2})
            Next
            GroupRange(ws, gst1, cc)
            Add_Line_To_Excel(ws, cc)

            Add_Line_To_Excel(ws, cc)
            estr = ConvStrToExcel("Информация по основным " & Szakcik & " подрядчикам", bold_:=True, FontSize_:=14, BBorder_:=True)
            Add_Line_To_Excel(ws, cc, {Nothing, estr})
            ' Math.Min prevents reading past SuppliesCount: with 10 requested and us = 4, only
            ' suppliers 1 to 4 are detailed.
            For ik = 1 To Math.Min(Szakcik, us)
                estr = ConvStrToExcel(rez.SuppliesCount(ik).Org.ShortName, bold_:=False, FontSize_:=12, HAlignment_:=xlLeft)
                Dim estr2 = ConvStrToExcel("Подробнее..", "https://zachestnyibiznes.ru/search?query=" & rez.SuppliesCount(ik).Org.inn, "Подробнее об организации..")
                Add_Line_To_Excel(ws, cc, {Nothing, estr, estr2})
                ' gst1 is reused as the start of this supplier's own group, beginning at its
                ' header row.
                gst1 = cc
                setHeader(ws, cc)
                For ic2 = 1 To UBound(rez.SuppliesKonk(ik).Konkursi)
                    Dim [cstr] = CreateStringToCompare(AR_Suplies.Konkursi(rez.SuppliesKonk(ik).Konkursi(ic2)))

                    Add_Line_To_Excel(ws, cc, getkonkStrs(AR_Suplies, AR_Suplies.Konkursi(rez.SuppliesKonk(ik).Konkursi(ic2))))
                Next
                GroupRange(ws, gst1, cc)
                Add_Line_To_Excel(ws, cc)

                estr = ConvStrToExcel("Всего найдено конкурсов данного подрядчика", bold_:=False, FontSize_:=12, HAlignment_:=xlLeft)
                estr2 = ConvStrToExcel(UBound(rez.SuppliesKonk(ik).Konkursi), FontSize_:=12, HAlignment_:=xlCenter)
                Add_Line_To_Excel(ws, cc, {Nothing, estr, estr2})
                estr = ConvStrToExcel("Среднее снижение составило", bold_:=False, FontSize_:=12, HAlignment_:=xlLeft)
                ' "P" multiplies by 100 and adds a percent sign, so a value of 0.125 shows as
                ' 12.50 % (the separators depend on the culture).
                estr2 = ConvStrToExcel(GetMiddleDown(AR_Suplies, rez.SuppliesKonk(ik).Konkursi, rez.SuppliesCount(ik).Org.inn).ToString("P"), FontSize_:=12, HAlignment_:=xlCenter)
                Add_Line_To_Excel(ws, cc, {Nothing, estr, estr2})

                Add_Line_To_Excel(ws, cc)
            Next


            ' set print area
            CurDoc.ActiveSheet.PageSetup.PrintArea = ws.UsedRange.Address(, , Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1)
            ' Zoom must be False for FitToPagesWide to apply; FitToPagesTall = False fits the
            ' width to one page and lets the height run over as many pages as needed.
            With CurDoc.Worksheets(1).PageSetup
                .Zoom = False
                .FitToPagesWide = 1
                .FitToPagesTall = False

            End With

            ' Format 56 is the Excel 97-2003 workbook, matching the .xls name; if the WorkDir
            ' subfolder for the procedure does not exist, SaveAs throws and the result stays
            ' False.
            CurDoc.SaveAs(WorkDir & pr & "\report_" & pr & ".xls", FileFormat:=56)
            ' Marking the workbook saved lets the Close in Finally run without a save prompt.
            CurDoc.Saved = True

            CreateReportByAnalitics = True

        Catch ex As Exception
            MError.TakeError(ex, False)
        Finally
            ' Runs on success and failure alike, so no hidden Excel is left running after a report
            ' attempt.
            If CurDoc IsNot Nothing Then CurDoc.Close()
            If CurApp IsNot Nothing Then CurApp.Quit()
        End Try

    End Function

    ''' <summary>
    ''' Writes six bold titles in columns A to F, matching the six cells built by getkonkStrs, and
    ''' moves c_Row down one row.
    ''' </summary>
    Sub setHeader(ws As Microsoft.Office.Interop.Excel.Worksheet, ByRef c_Row As Integer)
        Add_Line_To_Excel(ws, c_Row, {ConvStrToExcel("Р/Н", bold_:=True), ConvStrToExcel("Наименование заказа", bold_:=True), ConvStrToExcel("Макс. цена", bold_:=True), ConvStrToExcel("Дата", bold_:=True), ConvStrToExcel("Снижение", bold_:=True), ConvStrToExcel("Победитель", bold_:=True)})
    End Sub
    ''' <summary>
    ''' Builds the six cells of one tender row. On an exception it returns Nothing, which
    ''' Add_Line_To_Excel turns into an empty row.
    ''' </summary>
    Function getkonkStrs(ByRef ar As MAnalitics.Analitics_Data, ByRef krec As MPublicVars.KonkursRec) As Str_Out()
        Try
            Dim rez = GetResult(ar, krec)

            Dim estr(5) As Str_Out
            estr(0) = ConvStrToExcel(krec.ReestrNum, createFindString(krec.ReestrNum, "", #1/1/1978#, #1/1/1978#, True), caption:="Посмотреть информацию о конкурсе")
            Dim BackColor As Color = Color.White
            ' UCase makes the match case-insensitive, and the tests run in order with each one
            ' overwriting the colour, so when a name contains several keywords the last match
            ' wins; if none match, the fill stays white.
            If InStr(UCase(krec.PlacingWay.Name), "АУКЦИОН") <> 0 Then BackColor = Color.LightGreen
            If InStr(UCase(krec.PlacingWay.Name), "КОТИРОВ") <> 0 Then BackColor = Color.LightCyan
            If InStr(UCase(krec.PlacingWay.Name), "ЕДИНСТВ") <> 0 Then BackColor = Color.LightGray
            If InStr(UCase(krec.PlacingWay.Name), "КОНКУРС") <> 0 Then BackColor = Color.LightYellow
            estr(1) = ConvStrToExcel("|" & krec.PlacingWay.Name & "| " & krec.purchaseObjectInfo, FontSize_:=10, BackColor_:=BackColor, HAlignment_:=xlLeft)
            estr(2) = ConvStrToExcel(krec.maxPrice.ToString("N"), FontSize_:=12, HAlignment_:=xlCenter)
            estr(3) = ConvStrToExcel(krec.DatePublication.ToShortDateString, FontSize_:=12, HAlignment_:=xlCenter)
            ' calc downing
            Dim resultPrice As Single
            Dim maxPrice As Single
            ' Val reads the leading numeric part of its argument, and unreadable text gives 0.
            resultPrice = Val(krec.Result)
            maxPrice = Val(krec.maxPrice)
            ' Example: max 1000 and result 850 give 1 − 0.85 = 0.15, shown as 15.00 %. A result of
            ' 0 or above the maximum shows "-", which for non-negative results also keeps a zero
            ' maximum out of the division.
            If resultPrice > maxPrice Or resultPrice = 0 Then
                estr(4) = ConvStrToExcel("-", FontSize_:=12, HAlignment_:=xlCenter)
            Else
                estr(4) = ConvStrToExcel((1 - resultPrice / maxPrice).ToString("P"), FontSize_:=12, HAlignment_:=xlCenter)
            End If

            ' calc winner
            Dim winnerIsReal As Boolean = False
            Dim w = GetWinnerOrg(krec, rez, winnerIsReal)
            estr(5) = ConvStrToExcel(GetShortORGOPF(w.ShortName), FontSize_:=12, HAlignment_:=xlCenter)
            ' When GetWinnerOrg leaves winnerIsReal False, the winner cell gets a "???: " prefix.
            If winnerIsReal = False Then estr(5).str = "???: " & estr(5).str
            getkonkStrs = estr
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Builds a row range such as "5:8" (inclusive), groups it as an outline level, then sets
    ''' ShowDetail False on its first row to fold the group.
    ''' </summary>
    Sub GroupRange(ws As Microsoft.Office.Interop.Excel.Worksheet, r1 As Integer, r2 As Integer, Optional Collapsed As Boolean = True)

        Dim sr As String = r1 & ":" & r2
        Dim row As Object = ws.Rows(sr)
        row.group()
        row.Rows(1).ShowDetail = False

    End Sub


    ''' <summary>
    ''' Builds a visible sample sheet that exercises grouping, a hyperlink, the header row and one
    ''' formatted line; all errors are swallowed.
    ''' </summary>
    Function testExcel()
        Dim CurDoc As Microsoft.Office.Interop.Excel.Workbook
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet
        Dim cc As Integer = 1

        Try

            CurApp = New Microsoft.Office.Interop.Excel.Application
            CurApp.DisplayAlerts = False
            CurApp.Visible = True
            If CurApp.Workbooks.Count < 1 Then
                CurDoc = CurApp.Workbooks.Add()
            Else
                CurDoc = CurApp.ActiveWorkbook
            End If

            CurDoc.Activate()
            ws = CType(CurDoc.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)

            ws.Activate()


            Dim frow As Integer = 2
            Dim lrow As Integer = 10
            Dim ss As String = frow & ":" & lrow
            With ws.Outline
                .AutomaticStyles = False
                .SummaryRow = Microsoft.Office.Interop.Excel.XlSummaryRow.xlSummaryAbove
                .SummaryColumn = Microsoft.Office.Interop.Excel.XlSummaryColumn.xlSummaryOnLeft
            End With
            Dim s As Object = ws.Rows(ss)
            s.group()
            s.Rows(1).ShowDetail = False

            ws.Cells(1, 1).WrapText = True

            ws.Cells(1, 1).value = "1111"

            ' TextToDisplay replaces the "1111" written to A1 just before.
            ws.Hyperlinks.Add(anchor:=ws.Cells(1, 1), Address:="https://www.yandex.ru/", TextToDisplay:="Посмотреть", ScreenTip:="Привет")

            ' The literal 20 goes to the ByRef parameter as a temporary, so the header lands on
            ' row 20 and the increment is discarded.
            Call setHeader(ws, 20)
            Dim estr As Str_Out

            estr = ConvStrToExcel("Среднее снижение составило", bold_:=False, italic_:=True, FontSize_:=16, FontColor_:=Drawing.Color.Red, BackColor_:=Drawing.Color.Green, HAlignment_:=xlLeft)

            ' cc is still 1 here, so this writes B1, next to the hyperlink in A1.
            Add_Line_To_Excel(ws, cc, {Nothing, estr})
        Catch ex As Exception

        End Try

    End Function
End Module
