' Holds program-wide state: one shared instance of each helper class, stop flags and counters for
' search and download work, and the book being shown. SelectTXT colours matches in a RichTextBox.
Imports System
Module SysFunction

    Public Show_MainPage As String
    Public Show_MainList As String
    Public Show_BookName As String
    Public Show_BookUpID As Integer
    Public Show_BookPath As String
    Public Show_BookDownID As Integer
    Public DBookThr As System.Threading.Thread '下载线程
    Public MyDs As New ClsAccess
    Public Cfun As New ClsFunction
    Public Cfil As New ClsFile
    Public CCod As New ClsGetWebCode
    Public Cini As New Clsini
    Public Search_IsOff As Boolean = False '全局停止变量
    Public Search_Thri As Integer = 0 '线程数
    Public Search_Taski As Integer = 0 '任务数
    Public Down_IsOff As String = "Stop"

    Public Sub SysClose()
        MyDs.Close()
    End Sub

    Public Sub SelectTXT(ByVal TxtBox As RichTextBox, ByVal Str As String, ByVal Colors As System.Drawing.Color, ByVal IsOne As Boolean)
        Dim pstn As Long
Again:
        ' InStr is 1-based and ignores case, so SelectionStart is pstn - 1. Each search resumes
        ' one character after the start of the last match, and IsOne stops after the first match.
        pstn = InStr(pstn + 1, TxtBox.Text, Str, CompareMethod.Text)
        If pstn <> 0 Then
            TxtBox.SelectionStart = pstn - 1
            TxtBox.SelectionLength = Len(Str)
            TxtBox.SelectionColor = Colors
            If IsOne Then Exit Sub
            GoTo Again
        End If
    End Sub

End Module
