' Stand-in for kernel32's GetPrivateProfileString and WritePrivateProfileString, which Mono on Linux
' lacks. Clsini calls these two with the parameters of its old Declare lines; lpReturnedString comes
' back filled, as the API fills Getini's buffer. The file name is taken as given.
Module Kernel32

    ''' <summary>
    ''' Puts the key's value, or lpDefault when the file, section or key is missing, into the buffer,
    ''' cut to nSize-1 characters and ended by Chr(0). Returns the length put in.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim Value As String = lpDefault
        Dim Lines() As String = ReadIni(lpFileName)
        Dim Key As Integer = FindKey(Lines, lpApplicationName, lpKeyName)
        If Key >= 0 Then Value = Lines(Key).Substring(Lines(Key).IndexOf("=") + 1).Trim
        If Len(Value) > nSize - 1 Then Value = Left(Value, nSize - 1)
        lpReturnedString = Value & Chr(0) & Mid(lpReturnedString, Len(Value) + 2)
        Return Len(Value)
    End Function

    ''' <summary>
    ''' Adds or replaces the key, creating the file and the section as needed. Nonzero on success.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Try
            Dim Lines As New List(Of String)(ReadIni(lpFileName))
            Dim Key As Integer = FindKey(Lines.ToArray, lpApplicationName, lpKeyName)
            If Key >= 0 Then
                Lines(Key) = lpKeyName & "=" & lpString
            Else
                Dim Section As Integer = Lines.FindIndex(Function(s) s.Trim.ToLower = "[" & lpApplicationName.ToLower & "]")
                If Section < 0 Then
                    Lines.Add("[" & lpApplicationName & "]")
                    Section = Lines.Count - 1
                End If
                Dim Last As Integer = Section + 1
                Do While Last < Lines.Count AndAlso Not Lines(Last).Trim.StartsWith("[")
                    Last += 1
                Loop
                Lines.Insert(Last, lpKeyName & "=" & lpString)
            End If
            IO.File.WriteAllLines(lpFileName, Lines.ToArray)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Function ReadIni(ByVal FileName As String) As String()
        If IO.File.Exists(FileName) Then Return IO.File.ReadAllLines(FileName)
        Return New String() {}
    End Function

    ''' <summary>
    ''' The line of the key within the section, or -1. Names are compared without case, as Windows does.
    ''' </summary>
    Private Function FindKey(ByVal Lines() As String, ByVal Section As String, ByVal Key As String) As Integer
        Dim InSection As Boolean = False
        For i As Integer = 0 To Lines.Length - 1
            Dim Line As String = Lines(i).Trim
            If Line.StartsWith("[") Then
                InSection = (Line.ToLower = "[" & Section.ToLower & "]")
            ElseIf InSection AndAlso Line.Contains("=") AndAlso Line.Substring(0, Line.IndexOf("=")).Trim.ToLower = Key.ToLower Then
                Return i
            End If
        Next
        Return -1
    End Function

End Module
