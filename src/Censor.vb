Imports System.Text.RegularExpressions

''' <summary>
''' Finds and masks the listed words. A word counts only where it stands whole, in any case.
''' </summary>
Public Class Censor
    Private ReadOnly _pattern As Regex

    Public Sub New(words As List(Of String))
        Dim listed = words.Where(Function(w) Not String.IsNullOrWhiteSpace(w)).Select(Function(w) Regex.Escape(w.Trim()))
        If listed.Any() Then
            _pattern = New Regex("\b(?:" & String.Join("|", listed) & ")\b", RegexOptions.IgnoreCase)
        End If
    End Sub

    Public Function TextContainsProfanity(text As String) As Boolean
        Return _pattern IsNot Nothing AndAlso Not String.IsNullOrEmpty(text) AndAlso _pattern.IsMatch(text)
    End Function

    ''' <summary>
    ''' Each listed word becomes as many * as it has characters, for example "Darn it" with "darn"
    ''' listed gives "**** it".
    ''' </summary>
    Public Function CensorText(text As String) As String
        If _pattern Is Nothing OrElse String.IsNullOrEmpty(text) Then Return text
        Return _pattern.Replace(text, Function(m) New String("*"c, m.Length))
    End Function
End Class
