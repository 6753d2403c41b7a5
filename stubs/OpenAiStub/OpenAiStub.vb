' A stand-in for the OpenAI chat-completions service, for running and testing the program where
' the real service can't be reached. It answers POST /v1/chat/completions as a stream, with a reply
' made from the request: "You said: <last user message> (<n> messages, model <model>)".
' Usage: mono OpenAiStub.exe <port> <api key>   (listens on 127.0.0.1 only)
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module OpenAiStub

    Sub Main(args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & args(0))
        Do
            Dim context = listener.GetContext()
            Try
                Answer(context, args(1))
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    Private Sub Answer(context As HttpListenerContext, key As String)
        Dim request = context.Request
        Dim response = context.Response
        If request.HttpMethod <> "POST" OrElse request.Url.AbsolutePath <> "/v1/chat/completions" Then
            response.StatusCode = 404
            response.Close()
            Return
        End If
        If request.Headers("Authorization") <> "Bearer " & key Then
            Dim failure = JsonConvert.SerializeObject(New With {
                .error = New With {.message = "Incorrect API key provided.", .type = "invalid_request_error", .code = "invalid_api_key"}})
            response.StatusCode = 401
            response.ContentType = "application/json"
            Dim bytes = Encoding.UTF8.GetBytes(failure)
            response.OutputStream.Write(bytes, 0, bytes.Length)
            response.Close()
            Return
        End If

        Dim body As JObject
        Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
            body = JObject.Parse(reader.ReadToEnd())
        End Using
        Dim messages = CType(body("messages"), JArray)
        Dim question = messages.Where(Function(m) CStr(m("role")) = "user").Last()
        Dim reply = String.Format("You said: {0} ({1} messages, model {2})", question("content"), messages.Count, body("model"))

        ' Server-sent events, a few words to each chunk, then [DONE].
        response.ContentType = "text/event-stream"
        response.SendChunked = True
        Using writer As New StreamWriter(response.OutputStream, New UTF8Encoding(False))
            For Each piece As Match In Regex.Matches(reply, "(\S+\s*){1,3}")
                Dim chunk = JsonConvert.SerializeObject(New With {
                    .object = "chat.completion.chunk",
                    .model = body("model"),
                    .choices = {New With {.index = 0, .delta = New With {.content = piece.Value}}}})
                writer.Write("data: " & chunk & vbLf & vbLf)
                writer.Flush()
            Next
            writer.Write("data: [DONE]" & vbLf & vbLf)
        End Using
        response.Close()
    End Sub
End Module
