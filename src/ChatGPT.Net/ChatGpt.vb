Imports System.IO
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports cgpt.ChatGPT.Net.DTO.ChatGPT
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace ChatGPT.Net

    ''' <summary>
    ''' Client for the OpenAI chat-completions service. It keeps the conversations in memory and
    ''' sends the whole of one with each question.
    ''' </summary>
    Public Class ChatGpt
        Private Shared ReadOnly Client As New HttpClient()

        Private ReadOnly _apiKey As String
        Private ReadOnly _options As ChatGptOptions
        Private ReadOnly _endpoint As Uri

        ''' <summary>
        ''' Searched by Id, so a conversation whose Id is changed in place is found under the new
        ''' one.
        ''' </summary>
        Public ReadOnly Property Conversations As New List(Of ChatGptConversation)

        ''' <summary>
        ''' Throws UriFormatException when options.BaseUrl is not an absolute address.
        ''' </summary>
        Public Sub New(apiKey As String, options As ChatGptOptions)
            _apiKey = apiKey
            _options = options
            _endpoint = New Uri(options.BaseUrl.TrimEnd("/"c) & "/v1/chat/completions")
        End Sub

        ''' <summary>
        ''' Returns the conversation with this Id, or stores and returns a new empty one.
        ''' </summary>
        Public Function GetConversation(id As String) As ChatGptConversation
            Dim found = Conversations.FirstOrDefault(Function(c) c.Id = id)
            If found Is Nothing Then
                found = New ChatGptConversation With {.Id = id, .Created = Now, .Updated = Now}
                Conversations.Add(found)
            End If
            Return found
        End Function

        Public Sub SetConversation(id As String, conversation As ChatGptConversation)
            Dim index = Conversations.FindIndex(Function(c) c.Id = id)
            If index = -1 Then
                Conversations.Add(conversation)
            Else
                Conversations(index) = conversation
            End If
        End Sub

        Public Sub RemoveConversation(id As String)
            Conversations.RemoveAll(Function(c) c.Id = id)
        End Sub

        Public Sub ClearConversations()
            Conversations.Clear()
        End Sub

        ''' <summary>
        ''' Sends the conversation and the new message as a streamed request and hands each piece
        ''' of the reply to callback as it arrives. Returns the whole reply, which then joins the
        ''' conversation with the message; on failure returns the exception's message and leaves
        ''' the conversation as it was.
        ''' </summary>
        Public Async Function AskStream(callback As Action(Of String), message As String, conversationId As String) As Task(Of String)
            Dim conversation = GetConversation(conversationId)
            Dim question As New ChatGptMessage With {.Role = "user", .Content = message}
            Dim body = JsonConvert.SerializeObject(New With {
                .model = _options.Model,
                .temperature = _options.Temperature,
                .top_p = _options.TopP,
                .presence_penalty = _options.PresencePenalty,
                .frequency_penalty = _options.FrequencyPenalty,
                .stream = True,
                .messages = conversation.Messages.Concat({question}).Select(Function(m) New With {.role = m.Role, .content = m.Content})
            })

            Try
                Dim reply As New StringBuilder()
                Using request As New HttpRequestMessage(HttpMethod.Post, _endpoint)
                    request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", _apiKey)
                    request.Content = New StringContent(body, Encoding.UTF8, "application/json")
                    Using response = Await Client.SendAsync(request, HttpCompletionOption.ResponseHeadersRead)
                        response.EnsureSuccessStatusCode()
                        Using reader As New StreamReader(Await response.Content.ReadAsStreamAsync())
                            ' Server-sent events: each "data:" line holds one JSON chunk, and
                            ' "data: [DONE]" ends the reply.
                            Do
                                Dim line = Await reader.ReadLineAsync()
                                If line Is Nothing Then Exit Do
                                If Not line.StartsWith("data:") Then Continue Do
                                Dim data = line.Substring(5).Trim()
                                If data = "[DONE]" Then Exit Do
                                Dim piece = CStr(JObject.Parse(data).SelectToken("choices[0].delta.content"))
                                If Not String.IsNullOrEmpty(piece) Then
                                    reply.Append(piece)
                                    callback(piece)
                                End If
                            Loop
                        End Using
                    End Using
                End Using

                conversation.Messages.Add(question)
                conversation.Messages.Add(New ChatGptMessage With {.Role = "assistant", .Content = reply.ToString()})
                conversation.Updated = Now
                Return reply.ToString()
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function
    End Class
End Namespace
