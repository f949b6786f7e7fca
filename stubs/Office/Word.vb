' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): there is no COM and no Office here.
' It holds only the types and members that MOfficeFunction.StartWORD uses.
Namespace Microsoft.Office.Interop.Word

    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents
    End Class

    Public Class Documents
        Public ReadOnly Items As New List(Of Document)

        Public Function Add() As Document
            Dim doc As New Document
            Items.Add(doc)
            Return doc
        End Function
    End Class

    Public Class Document
    End Class

End Namespace
