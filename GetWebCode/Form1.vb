Imports System.IO

Public Class Form1

    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs once at startup: takes the address from the Temp file, loads it in the hidden browser,
    ''' writes the page body back into Temp and closes; under On Error Resume Next a failing step is
    ''' skipped rather than stopping the run.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Dir returns an empty string when Temp is absent, so End stops the program before
        ' anything is read.
        If Dir(Application.StartupPath & "/Temp") = "" Then
            End
        End If
        Dim HtmlStr1 As String
        Dim HtmlStr2 As String
        HtmlStr1 = ReadTxt(Application.StartupPath & "/Temp", "GB2312")
        HtmlStr2 = GetCode(HtmlStr1)
        ' Without a page body (no page, or it failed to load) Temp keeps the address, which the
        ' caller takes for a failure.
        If HtmlStr2 <> "" Then SaveTxt(Application.StartupPath & "/Temp", HtmlStr2, "GB2312")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deleting the file first means append mode starts from an empty file; each vbCrLf-separated
    ''' piece gets its own WriteLine, so "a" &amp; vbCrLf &amp; "b" is saved as two lines, each
    ''' ending in a line break.
    ''' </summary>
    Public Sub SaveTxt(ByVal strFilePath As String, ByVal strText As String, TempENG As String) '保存txt
        If Dir(strFilePath) <> "" Then File.Delete(strFilePath)
        Dim writer As New System.IO.StreamWriter(strFilePath, True, System.Text.Encoding.GetEncoding(TempENG))
        Dim strarray() As String
        Dim i As Integer
        strarray = Split(strText, vbCrLf)
        For i = 0 To UBound(strarray)
            writer.WriteLine(strarray(i))
        Next
        writer.Close()
    End Sub

    Public Function ReadTxt(ByVal strFilePath As String, TempENG As String) As String '读txt
        Dim file As System.IO.StreamReader
        Dim StrTemp As String = ""
        file = New System.IO.StreamReader(strFilePath, System.Text.Encoding.GetEncoding(TempENG))
        ' Appends vbCrLf to every line; an empty file gives "".
        Do Until file.EndOfStream
            Dim lineContents As String = file.ReadLine
            StrTemp += lineContents & vbCrLf
        Loop
        file.Close()

        Return StrTemp
    End Function

    Public Function GetCode(ByVal Url As String) As String '返回HTML
        WebBrowser1.IsWebBrowserContextMenuEnabled = False
        WebBrowser1.ScriptErrorsSuppressed = True
        ' Navigate returns before the page loads; the loop below pumps messages so that
        ' DocumentCompleted or the timer can set IsLoadOK.
        WebBrowser1.Navigate(Url)
        IsLoadOK = False
        ' 180000 ms is a three-minute cap; when it passes, Timer1_Tick ends the wait whether or
        ' not the page finished.
        Timer1.Interval = 180000
        Timer1.Start()

        Do While IsLoadOK = False
            My.Application.DoEvents()
        Loop
        ' If there is no document body, this throws, and the caller's On Error Resume Next leaves
        ' its result empty.
        Return WebBrowser1.Document.Body.InnerHtml
    End Function

    Private IsLoadOK As Boolean

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        If e.Url.ToString.Trim <> WebBrowser1.Url.ToString.Trim Then
            '嵌入的窗体可能会出现DocumentCompleted事件，将跳过这些事件
        ElseIf WebBrowser1.ReadyState <> WebBrowserReadyState.Complete Then
            '页面尚未加载完成
            Exit Sub
        Else
            '页面已经加载完成
            IsLoadOK = True
        End If
    End Sub

    Private Sub WebBrowser1_NewWindow(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        e.Cancel = True '禁止弹出IE窗体
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Timeout path: ends the wait in GetCode without the page having completed.
        IsLoadOK = True
    End Sub
End Class
