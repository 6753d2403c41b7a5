Namespace ChatGPT.Net.DTO.ChatGPT

    ''' <summary>
    ''' Role is "system", "user" or "assistant".
    ''' </summary>
    Public Class ChatGptMessage
        Public Property Role As String
        Public Property Content As String
    End Class
End Namespace
