''' <summary>
''' Reads and writes INI file values through the Windows GetPrivateProfileString and
''' WritePrivateProfileString functions. Reads reuse one 256-character buffer, and Getini returns
''' the buffer text before its first null character.
''' </summary>
Public Class Clsini

    Private BKchrstr As String '存放字符串
    Public Sub New() '长度设置为256字节
        BKchrstr = LSet(BKchrstr, 256)
    End Sub

    Public Function Getini(ByVal Section As String, ByVal appName As String, ByVal lpDefault As String, ByVal fileName As String) As String
        GetPrivateProfileString(Section, appName, lpDefault, BKchrstr, Len(BKchrstr), fileName)
        Return Left(BKchrstr, InStr(BKchrstr, Chr(0)) - 1)
    End Function

    Public Function Writeini(ByVal Section As String, ByVal appName As String, ByVal lpDefault As String, ByVal fileName As String) As Long
        Return WritePrivateProfileString(Section, appName, lpDefault, fileName)
    End Function

End Class
