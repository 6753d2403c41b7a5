' Shared helpers. They convert images to and from Base64 text so an avatar can be kept in a string
' setting, append lines to a chat log with an optional timestamp, and fit an image inside a box
' while keeping its proportions.
Imports System.IO

Module mduHelper

    Public Function GetStringFromImage(image As Image) As String
        If image IsNot Nothing Then
            Dim converter As ImageConverter = New ImageConverter()
            ' ImageConverter yields the image's encoded bytes. The line breaks inserted every 76
            ' characters do no harm, because FromBase64String ignores whitespace when reading the
            ' text back.
            Return Convert.ToBase64String(DirectCast(converter.ConvertTo(image, GetType(Byte())), Byte()), Base64FormattingOptions.InsertLineBreaks)
        Else
            Return Nothing
        End If
    End Function

    Public Function GetImageFromString(ByVal base64String As String) As Image
        ' Null, empty or blank text gives Nothing. Text that is not valid Base64 makes
        ' FromBase64String throw.
        If String.IsNullOrWhiteSpace(base64String) Then Return Nothing

        Dim imageBytes As Byte() = Convert.FromBase64String(base64String)

        If imageBytes IsNot Nothing Then
            Dim converter As New ImageConverter()
            ' TryCast returns Nothing if the converter produces something other than an Image.
            Return TryCast(converter.ConvertFrom(imageBytes), Image)
        End If

        Return Nothing
    End Function

    Public Sub WriteToLog(ByVal s As String)
        ' Writes to ChatLogPath while ChatLogging is on. A relative path resolves against the current
        ' working directory. The file is created if missing.
        If My.Settings.ChatLogging Then File.AppendAllText(My.Settings.ChatLogPath, s)
    End Sub

    ''' <summary>
    ''' A call with only a string resolves to the first overload, which adds nothing. This one
    ''' appends a line break and, unless addTimestamp is False, a bracketed month/day/year 12-hour
    ''' time prefix.
    ''' </summary>
    Public Sub WriteToLog(ByVal s As String, Optional addTimestamp As Boolean = True)
        If Not addTimestamp Then
            WriteToLog(s & vbCrLf)
            Exit Sub
        End If

        WriteToLog(String.Format("[{0}] {1}{2}", Format(Now, "M/d/yyyy h:mm:ss tt"), s, vbCrLf))
    End Sub

    Public Function KeepAspectRatioResize(imgPhoto As Image, Width As Integer, Height As Integer) As RectangleF
        ' Calculate the aspect ratio of the original image
        Dim originalWidth As Integer = imgPhoto.Width
        Dim originalHeight As Integer = imgPhoto.Height

        Dim destX = 0F
        Dim destY = 0F
        Dim nPercent = 0F

        'resize
        Dim nPercentW = 0F
        Dim nPercentH = 0F

        'set percentage
        nPercentW = CSng(Width / originalWidth)
        nPercentH = CSng(Height / originalHeight)

        'set scale
        If (nPercentH < nPercentW) Then
            nPercent = nPercentH
            destX = CSng((Width - (originalWidth * nPercent)) / 2)
        Else
            nPercent = nPercentW
            destY = CSng((Height - (originalHeight * nPercent)) / 2)
        End If

        'set dimension for new image
        Dim newWidth = originalWidth * nPercent
        Dim newHeight = originalHeight * nPercent

        Return New RectangleF(destX, destY, newWidth, newHeight)
    End Function

End Module
