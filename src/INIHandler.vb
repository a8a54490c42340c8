Namespace INIHandler

    ''' <summary>
    ''' A plain INI file: [section] lines followed by key=value lines. Section and key names match
    ''' without regard to case. A missing file is read as empty, and Save creates the file, the
    ''' section and the key as needed.
    ''' </summary>
    Public Class INI
        ''' <summary>
        ''' Only the path is kept. Read and Save both load the file afresh, so nothing is cached and
        ''' changes made to the file elsewhere are seen on the next call.
        ''' </summary>
        Private ReadOnly myFileName As String

        Public Sub New(ByVal fileName As String)
            myFileName = fileName
        End Sub

        ''' <summary>
        ''' The value is everything after the first "=", trimmed, so the line "a = b=c" yields
        ''' "b=c".
        ''' </summary>
        Public Function Read(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
            Dim lines As List(Of String) = ReadLines()
            Dim i As Integer = FindKey(lines, section, key)
            If i < 0 Then Return defaultValue
            Return lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
        End Function

        ''' <summary>
        ''' The whole file is rewritten on each call. A found key's line becomes key=value in the
        ''' caller's casing, and its old spacing is lost.
        ''' </summary>
        Public Sub Save(ByVal section As String, ByVal key As String, ByVal value As String)
            Dim lines As List(Of String) = ReadLines()
            Dim i As Integer = FindKey(lines, section, key)
            If i >= 0 Then
                lines(i) = key & "=" & value
            Else
                Dim start As Integer = FindSection(lines, section)
                If start < 0 Then
                    lines.Add("[" & section & "]")
                    lines.Add(key & "=" & value)
                Else
                    Dim last As Integer = start
                    ' This walks to the last line before the next header. The new key therefore
                    ' goes after any blank lines that end the section.
                    Do While last + 1 < lines.Count AndAlso Not lines(last + 1).Trim().StartsWith("[")
                        last += 1
                    Loop
                    lines.Insert(last + 1, key & "=" & value)
                End If
            End If
            IO.File.WriteAllLines(myFileName, lines.ToArray())
        End Sub

        Private Function ReadLines() As List(Of String)
            If Not IO.File.Exists(myFileName) Then Return New List(Of String)
            Return New List(Of String)(IO.File.ReadAllLines(myFileName))
        End Function

        Private Shared Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
            For i As Integer = 0 To lines.Count - 1
                ' Headers are trimmed and matched without case. The first match wins, so a later
                ' duplicate section is never read or written.
                If String.Equals(lines(i).Trim(), "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Private Shared Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
            Dim start As Integer = FindSection(lines, section)
            If start < 0 Then Return -1
            For i As Integer = start + 1 To lines.Count - 1
                Dim line As String = lines(i).Trim()
                ' Reaching the next header means the key is absent from this section.
                If line.StartsWith("[") Then Exit For
                Dim eq As Integer = line.IndexOf("="c)
                ' Requiring eq > 0 skips lines that have no "=" and lines that start with "=",
                ' whose key would be empty.
                If eq > 0 AndAlso String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function
    End Class

End Namespace
