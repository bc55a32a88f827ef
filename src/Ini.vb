Imports System.IO

''' <summary>
''' Plain INI file: [section] lines followed by key=value lines, as glowna_Shown writes config.ini.
''' </summary>
Public Class Ini
    ''' <summary>
    ''' Path of the INI file. Read and Save each load the whole file again, and Save writes it back
    ''' in full, so nothing is cached between calls.
    ''' </summary>
    Private plik As String

    Public Sub New(ByVal path As String)
        plik = path
    End Sub

    Private Function wiersze() As List(Of String)
        ' A missing file reads as no lines, so Read returns the default and Save creates the file.
        ' Encoding.Default, the system ANSI code page, is used for both reading and writing.
        If File.Exists(plik) Then Return New List(Of String)(File.ReadAllLines(plik, System.Text.Encoding.Default))
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' Index of the key's line within the section; else -2 minus the line where the section ends,
    ''' or -1 when the section is missing.
    ''' </summary>
    Private Function szukaj(ByVal linie As List(Of String), ByVal section As String, ByVal key As String) As Integer
        ' For example, with the lines [A], x=1, an empty line and [B], searching section A for key
        ' y ends with koniec 2 and returns -4. Save then inserts at index 2, after x=1 and before
        ' the blank line.
        Dim w_sekcji As Boolean = False
        Dim koniec As Integer = -1
        For i As Integer = 0 To linie.Count - 1
            Dim l As String = linie(i).Trim()
            If l.StartsWith("[") And l.EndsWith("]") Then
                w_sekcji = String.Equals(l.Substring(1, l.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                If w_sekcji Then koniec = i + 1
            ElseIf w_sekcji Then
                ' Keys are compared trimmed and ignoring case, and the first match in the section
                ' wins.
                If l.Contains("=") AndAlso String.Equals(l.Substring(0, l.IndexOf("=")).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
                If l <> "" Then koniec = i + 1
            End If
        Next
        If koniec = -1 Then Return -1
        Return -koniec - 2
    End Function

    Public Function Read(ByVal section As String, ByVal key As String, ByVal [default] As String) As String
        Dim linie As List(Of String) = wiersze()
        Dim i As Integer = szukaj(linie, section, key)
        If i < 0 Then Return [default]
        ' The value is everything after the first "=", trimmed, so reading a from the line "a=b=c"
        ' gives "b=c".
        Return linie(i).Substring(linie(i).IndexOf("=") + 1).Trim()
    End Function

    Public Sub Save(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim linie As List(Of String) = wiersze()
        Dim i As Integer = szukaj(linie, section, key)
        If i >= 0 Then
            ' A replaced line is rewritten as key=value, losing its original spacing and taking
            ' the caller's spelling of the key.
            linie(i) = key & "=" & value
        ElseIf i = -1 Then
            linie.Add("[" & section & "]")
            linie.Add(key & "=" & value)
        Else
            linie.Insert(-i - 2, key & "=" & value)
        End If
        File.WriteAllLines(plik, linie.ToArray(), System.Text.Encoding.Default)
    End Sub
End Class
