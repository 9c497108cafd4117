' Stand-in for clsINI of the maker's Controlli_Dratefen library: reads and writes plain INI text files.
Namespace Controlli

    Public Module clsINI

        ''' <summary>Returns the value of key in section, or def when the file, section or key is missing.</summary>
        Public Function INI_LEGGI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal def As String) As String
            If Not IO.File.Exists(file) Then Return def
            Dim inSection As Boolean = False
            For Each line As String In IO.File.ReadAllLines(file)
                Dim t As String = line.Trim()
                If Header(t) IsNot Nothing Then
                    inSection = Same(Header(t), section)
                ElseIf inSection AndAlso Same(KeyOf(t), key) Then
                    Return t.Substring(t.IndexOf("=") + 1).Trim()
                End If
            Next
            Return def
        End Function

        ''' <summary>Writes or replaces key in section, creating the section, the file and its folder.</summary>
        Public Sub INI_SCRIVI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
            Dim dir As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(file))
            IO.Directory.CreateDirectory(dir)
            Dim lines As New List(Of String)
            If IO.File.Exists(file) Then lines.AddRange(IO.File.ReadAllLines(file))
            Dim entry As String = key & "=" & value
            Dim sectionStart As Integer = -1
            Dim sectionEnd As Integer = lines.Count
            For i As Integer = 0 To lines.Count - 1
                Dim t As String = lines(i).Trim()
                If Header(t) IsNot Nothing Then
                    If sectionStart >= 0 Then
                        sectionEnd = i
                        Exit For
                    End If
                    If Same(Header(t), section) Then sectionStart = i
                ElseIf sectionStart >= 0 AndAlso Same(KeyOf(t), key) Then
                    lines(i) = entry
                    IO.File.WriteAllLines(file, lines)
                    Return
                End If
            Next
            If sectionStart < 0 Then
                lines.Add("[" & section & "]")
                lines.Add(entry)
            Else
                ' After the section's last non-blank line.
                Do While sectionEnd - 1 > sectionStart AndAlso lines(sectionEnd - 1).Trim() = ""
                    sectionEnd -= 1
                Loop
                lines.Insert(sectionEnd, entry)
            End If
            IO.File.WriteAllLines(file, lines)
        End Sub

        ''' <summary>The section name of a trimmed "[name]" line, or Nothing.</summary>
        Private Function Header(ByVal t As String) As String
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then Return t.Substring(1, t.Length - 2).Trim()
            Return Nothing
        End Function

        ''' <summary>The key of a trimmed "key=value" line, or Nothing.</summary>
        Private Function KeyOf(ByVal t As String) As String
            If t.Contains("=") Then Return t.Substring(0, t.IndexOf("=")).Trim()
            Return Nothing
        End Function

        ''' <summary>Section and key names compare without case.</summary>
        Private Function Same(ByVal name As String, ByVal wanted As String) As Boolean
            Return name IsNot Nothing AndAlso String.Equals(name, wanted, StringComparison.OrdinalIgnoreCase)
        End Function

    End Module

End Namespace
