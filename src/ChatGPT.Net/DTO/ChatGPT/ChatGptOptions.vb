Namespace ChatGPT.Net.DTO.ChatGPT

    ''' <summary>
    ''' Request options for the chat-completions service. Each starts from My.Settings, so a new
    ''' instance carries what the Settings dialog saved.
    ''' </summary>
    Public Class ChatGptOptions
        Public Property BaseUrl As String = My.Settings.baseUrl
        Public Property Model As String = My.Settings.GPTModel
        Public Property Temperature As Single = My.Settings.Temp
        Public Property TopP As Single = My.Settings.Top_P
        Public Property PresencePenalty As Single = My.Settings.presensePenalty
        Public Property FrequencyPenalty As Single = My.Settings.frequencyPenalty
    End Class
End Namespace
