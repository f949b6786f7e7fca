Module MError
    Public Sub TakeError(ex As Exception, Optional ByVal Silent As Boolean = False)
        Dim SS As String = ex.Message
        If ex.Data IsNot Nothing Then
            SS = SS & vbCr & "Дополнительные сведения:"
            For Each d In ex.Data
                SS = SS & vbCr & d.key & "=" & d.value
            Next
        End If
        SS = SS & vbCr & "Данные стека:"
        SS = SS & vbCr & vbCr & ex.StackTrace

        Dim MSG As String = "Что-то пошло не так" & vbCr & vbCr & "Сообщение:"
        MSG = MSG & vbCr & ex.Message
        ' Only the exception message reaches the box, and only when Silent is False. Execution
        ' continues in the caller after it closes.
        If Not Silent Then MsgBox(MSG, MsgBoxStyle.Critical, "Ошибка")
    End Sub
End Module
