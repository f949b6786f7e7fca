' Stand-in for Microsoft Excel (Microsoft.Office.Interop.Excel): there is no COM and no Office here.
' It holds only the types and members that MOfficeFunction uses; a workbook keeps its cell values
' in memory and SaveAs writes them as tab-separated text.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlSummaryRow
        xlSummaryBelow = 1
        xlSummaryAbove = 0
    End Enum

    Public Enum XlSummaryColumn
        xlSummaryOnRight = 1
        xlSummaryOnLeft = -4131
    End Enum

    Public Enum XlReferenceStyle
        xlA1 = 1
        xlR1C1 = -4150
    End Enum

    Public Class Application
        Public Property DisplayAlerts As Boolean = True
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public Property ActiveWorkbook As Workbook

        Public Sub Quit()
            Workbooks.Items.Clear()
            ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)
        Private ReadOnly App As Application

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function Add() As Workbook
            Dim wb As New Workbook(App)
            Items.Add(wb)
            App.ActiveWorkbook = wb
            Return wb
        End Function

        Public Function Open(fileName As String) As Workbook
            Dim wb As Workbook = Add()
            Dim row As Integer = 0
            ' Unlike Excel, which opens workbook files, this reads the file as tab-separated text,
            ' one row per line.
            For Each line In IO.File.ReadAllLines(fileName)
                row += 1
                Dim cells = line.Split(ControlChars.Tab)
                For col = 0 To cells.Length - 1
                    wb.Sheet.Cells(row, col + 1).value = cells(col)
                Next
            Next
            wb.FullName = fileName
            Return wb
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Sheet As New Worksheet
        Private ReadOnly App As Application
        Public Property Saved As Boolean
        Public Property FullName As String = ""

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        ''' <summary>
        ''' Any index gives the single sheet here, whereas Excel has separate sheets and fails on an
        ''' unknown index.
        ''' </summary>
        Public ReadOnly Property Worksheets(index As Object) As Object
            Get
                Return Sheet
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return Sheet
            End Get
        End Property

        Public Sub Activate()
            App.ActiveWorkbook = Me
        End Sub

        Public Sub SaveAs(fileName As String, Optional FileFormat As Object = Nothing)
            Dim lines As New List(Of String)
            For r = 1 To Sheet.LastRow
                Dim row = Sheet.Values.Where(Function(kv) kv.Key.Item1 = r)
                Dim last = If(row.Any(), row.Max(Function(kv) kv.Key.Item2), 0)
                lines.Add(String.Join(ControlChars.Tab, Enumerable.Range(1, last).Select(Function(c) Sheet.Cells(r, c).value)))
            Next
            IO.File.WriteAllLines(fileName, lines)
            FullName = fileName
            Saved = True
        End Sub

        Public Sub Close()
            App.Workbooks.Items.Remove(Me)
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Values As New Dictionary(Of Tuple(Of Integer, Integer), Range)
        Public ReadOnly Property Outline As New Outline
        Public ReadOnly Property Hyperlinks As New Hyperlinks
        Public ReadOnly Property PageSetup As New PageSetup

        Friend ReadOnly Property LastRow As Integer
            Get
                Return If(Values.Count = 0, 0, Values.Keys.Max(Function(k) k.Item1))
            End Get
        End Property

        Public ReadOnly Property Cells(row As Integer, column As Integer) As Range
            Get
                Dim key = Tuple.Create(row, column)
                ' Reading a cell creates it here, so a mere read raises LastRow, unlike Excel's
                ' used range.
                If Not Values.ContainsKey(key) Then Values(key) = New Range
                Return Values(key)
            End Get
        End Property

        Public ReadOnly Property Rows(index As Object) As Range
            Get
                ' A new detached Range is returned, so formatting set through Rows or Columns is
                ' lost, unlike Excel.
                Return New Range
            End Get
        End Property

        Public ReadOnly Property Columns(index As Object) As Range
            Get
                Return New Range
            End Get
        End Property

        Public ReadOnly Property UsedRange As Range
            Get
                ' Count here is the number of rows, whereas Excel's Range.Count counts cells.
                Return New Range With {.Count = LastRow}
            End Get
        End Property

        Public Sub Activate()
        End Sub
    End Class

    Public Class Range
        Public Property value As Object
        Public Property Count As Integer
        Public Property WrapText As Boolean
        Public Property VerticalAlignment As Integer
        Public Property HorizontalAlignment As Integer
        Public Property ColumnWidth As Double
        Public Property ShowDetail As Boolean
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Interior As New Interior

        Public ReadOnly Property Rows(Optional index As Object = Nothing) As Range
            Get
                Return If(index Is Nothing, Me, New Range)
            End Get
        End Property

        Public ReadOnly Property Borders(index As Integer) As Border
            Get
                Return New Border
            End Get
        End Property

        Public Function Address(Optional RowAbsolute As Object = Nothing, Optional ColumnAbsolute As Object = Nothing, Optional ReferenceStyle As XlReferenceStyle = XlReferenceStyle.xlA1) As String
            ' The address is fixed to columns A to J, unlike Excel, which returns the range's own
            ' address.
            Return "$A$1:$J$" & Math.Max(Count, 1)
        End Function

        Public Sub [Select]()
        End Sub

        Public Sub Group()
        End Sub
    End Class

    Public Class Font
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Size As Double
        Public Property Color As Object
    End Class

    Public Class Interior
        Public Property Color As Object
    End Class

    Public Class Border
        Public Property LineStyle As Integer
        Public Property ColorIndex As Integer
        Public Property TintAndShade As Double
        Public Property Weight As Integer
    End Class

    Public Class Outline
        Public Property AutomaticStyles As Boolean
        Public Property SummaryRow As XlSummaryRow
        Public Property SummaryColumn As XlSummaryColumn
    End Class

    Public Class PageSetup
        Public Property PrintArea As String
        Public Property Zoom As Object
        Public Property FitToPagesWide As Object
        Public Property FitToPagesTall As Object
    End Class

    Public Class Hyperlinks
        Public Function Add(anchor As Object, Address As String, Optional SubAddress As String = "", Optional ScreenTip As String = "", Optional TextToDisplay As String = "") As Object
            ' Only the display text is written; the address is dropped and no link is made, unlike
            ' Excel.
            anchor.value = TextToDisplay
            Return anchor
        End Function
    End Class

End Namespace
