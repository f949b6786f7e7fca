Imports System.IO
Imports System.Text

Module MSecurity


    Public Function Md5_(input As String) As String
        Dim md5Hasher As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
        ' The text is turned into bytes with Encoding.Default, so the same input can give a
        ' different hash under a different system code page.
        Dim data As Byte() = md5Hasher.ComputeHash(System.Text.Encoding.Default.GetBytes(input))
        Dim sBuilder As New StringBuilder
        Dim i As Integer
        For i = 0 To data.Length - 1
            ' "x2" writes each byte as two lowercase hex digits, so the 16-byte MD5 digest becomes
            ' a 32-character string, with 10 becoming "0a".
            sBuilder.Append(data(i).ToString("x2"))
        Next i
        Return sBuilder.ToString()
    End Function


    Function RegPC() As Boolean

    End Function

    Function GetLastVersion() As String

    End Function

End Module
