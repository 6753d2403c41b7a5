Namespace ChatGPT.Net.DTO.ChatGPT

    ''' <summary>
    ''' One conversation as kept in memory and in conversations.json. The Id is its title.
    ''' </summary>
    Public Class ChatGptConversation
        Public Property Id As String
        Public Property Messages As New List(Of ChatGptMessage)
        Public Property Created As DateTime
        Public Property Updated As DateTime
    End Class
End Namespace
