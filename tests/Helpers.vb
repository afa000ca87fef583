Imports System.IO
Imports System.Net
Imports 懒人读书

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A web site on loopback for one test: each path answers with its bytes, whatever the method, and
''' every other path with 404.
''' </summary>
Public Class Site
    Implements IDisposable

    Public ReadOnly Url As String
    Public Asked As New List(Of String)
    Public Delay As Integer
    Private Pages As New Dictionary(Of String, KeyValuePair(Of String, Byte()))
    Private Listener As New HttpListener

    Public Sub New()
        Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Url = "http://127.0.0.1:" & CType(Probe.LocalEndpoint, IPEndPoint).Port & "/"
        Probe.Stop()
        Listener.Prefixes.Add(Url)
        Listener.Start()
        Dim Server As New Threading.Thread(AddressOf Serve)
        Server.IsBackground = True
        Server.Start()
    End Sub

    ''' <summary>
    ''' A page in the given charset; "$site$" in it stands for the site's address.
    ''' </summary>
    Public Sub Add(ByVal Path As String, ByVal Html As String, Optional ByVal Charset As String = "gb2312")
        Pages(Path) = New KeyValuePair(Of String, Byte())("text/html; charset=" & Charset, Text.Encoding.GetEncoding(Charset).GetBytes(Html.Replace("$site$", Url)))
    End Sub

    Public Sub AddFile(ByVal Path As String, ByVal Data() As Byte)
        Pages(Path) = New KeyValuePair(Of String, Byte())("application/octet-stream", Data)
    End Sub

    Public Sub Remove(ByVal Path As String)
        Pages.Remove(Path)
    End Sub

    Private Sub Serve()
        Try
            Do
                Dim Context As HttpListenerContext = Listener.GetContext()
                Dim Path As String = Context.Request.Url.AbsolutePath.TrimStart("/"c)
                SyncLock Asked
                    Asked.Add(Context.Request.RawUrl.TrimStart("/"c))
                End SyncLock
                Threading.Thread.Sleep(Delay)
                If Pages.ContainsKey(Path) Then
                    Context.Response.ContentType = Pages(Path).Key
                    Context.Response.OutputStream.Write(Pages(Path).Value, 0, Pages(Path).Value.Length)
                Else
                    Context.Response.StatusCode = 404
                End If
                Context.Response.Close()
            Loop
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub
End Class

''' <summary>
''' Drives the program's modal windows as a user would: while Act runs on this thread, each message
''' box is noted in Said and answered with its first button, and each other window that opens is
''' handed once to Drive.
''' </summary>
Public Class Driver
    Public Said As New List(Of String)

    Private Handled As List(Of Form)
    Private Seen As New List(Of Form)
    Private Drive As Action(Of Form)

    Public Sub Run(ByVal Act As Action, Optional ByVal Drive As Action(Of Form) = Nothing)
        Handled = New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Me.Drive = Drive
        Dim Clock As Timer = Watch()
        Try
            Act()
        Finally
            Clock.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A timer that looks for new windows, and takes one on the tick after it was first seen, once
    ''' it has settled. A timer does not tick again until its handler returns, so
    ''' while a window is driven (and opens windows of its own) a new timer takes over.
    ''' </summary>
    Private Function Watch() As Timer
        Dim Clock As New Timer With {.Interval = 50}
        AddHandler Clock.Tick, AddressOf Look
        Clock.Start()
        Return Clock
    End Function

    Private Sub Look(ByVal sender As Object, ByVal e As EventArgs)
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not Open.Visible OrElse Handled.Contains(Open) Then Continue For
            If Not Seen.Contains(Open) Then
                Seen.Add(Open)
                Continue For
            End If
            Handled.Add(Open)
            If Open.GetType.Name = "MessageBoxForm" Then
                Said.Add(Field(Open, "msgbox_text"))
                CType(Field(Open, "buttons"), Button())(0).PerformClick()
            ElseIf Drive IsNot Nothing Then
                Dim Inner As Timer = Watch()
                Try
                    Drive(Open)
                Finally
                    Inner.Dispose()
                End Try
            End If
        Next
    End Sub

    Private Shared Function Field(ByVal Target As Object, ByVal Name As String) As Object
        Return Target.GetType.GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Target)
    End Function

    ''' <summary>
    ''' Pumps the window's messages until Done holds or the seconds pass.
    ''' </summary>
    Public Shared Function WaitFor(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Integer = 20) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Done() OrElse Now > Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Done()
    End Function
End Class

Public Module Setup

    ''' <summary>
    ''' A fresh run folder: no books, rules, settings or queues, and an empty rule table.
    ''' </summary>
    Public Sub Fresh()
        SysFunction.Search_IsOff = False
        SysFunction.Down_IsOff = "Stop"
        For Each Folder As String In {"Book", "ActConfig", "Temp", "Export"}
            If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Next
        Directory.CreateDirectory("Book")
        Directory.CreateDirectory("Temp/TempTXT")
        Directory.CreateDirectory("Temp/HtmlCode")
        File.Delete("Config.ini")
        SysFunction.MyDs.Open("DataDB.mdb")
        SysFunction.MyDs.Written("Delete From ActList")
    End Sub

    ''' <summary>
    ''' A rule for a site laid out as in Books: saved under the keys ActConfig writes.
    ''' </summary>
    Public Sub Rule(ByVal Name As String, ByVal Url As String, Optional ByVal Volumes As Boolean = True, Optional ByVal Preload As String = "False", Optional ByVal Yx As Integer = 2)
        SysFunction.MyDs.Written("Insert Into ActList(Name,Yx) Values('" & Name & "'," & Yx & ")")
        Directory.CreateDirectory("ActConfig/" & Name)
        Dim Xml As New Clsxml("ActConfig/" & Name & "/采集规则.xml")
        Dim Values() As String = {
            "搜索规则|搜索预加载|" & Preload, "搜索规则|超时时间|20000", "搜索规则|编码|GB2312", "搜索规则|搜书地址|" & Url & "search.html?q={$Key$}",
            "搜索规则|搜索列表开始|<ul>", "搜索规则|搜索列表结束|</ul>", "搜索规则|书籍分割|<li>", "搜索规则|书名开始|"">", "搜索规则|书名结束|</a>",
            "搜索规则|书页开始|href=""", "搜索规则|书页结束|"">",
            "书页规则|书页预加载|" & Preload, "书页规则|书页绝对地址|" & Url, "书页规则|书籍信息开始|<div id=info>", "书页规则|书籍信息结束|</div>",
            "书页规则|书籍名称开始|<h1>", "书页规则|书籍名称结束|</h1>", "书页规则|书籍作者开始|<b>", "书页规则|书籍作者结束|</b>",
            "书页规则|书籍封面开始|<img src=""", "书页规则|书籍封面结束|"">", "书页规则|书籍状态开始|<i>", "书页规则|书籍状态结束|</i>",
            "书页规则|书籍目录开始|<a href=""", "书页规则|书籍目录结束|"">", "书页规则|目录在同一页|False", "书页规则|书籍简介开始|<p>", "书页规则|书籍简介结束|</p>",
            "目录规则|目录预加载|" & Preload, "目录规则|目录绝对地址|" & Url, "目录规则|目录开始|<div id=list>", "目录规则|目录结束|</div>",
            "目录规则|使用分卷|" & Volumes, "目录规则|分卷分割|<h2>", "目录规则|卷名开始|^", "目录规则|卷名结束|</h2>", "目录规则|章节分割|<li>",
            "目录规则|章节名称开始|"">", "目录规则|章节名称结束|</a>", "目录规则|章节地址开始|href=""", "目录规则|章节地址结束|"">",
            "正文规则|章节预加载|" & Preload, "正文规则|正文绝对地址|" & Url, "正文规则|章节内容开始|<div id=text>", "正文规则|章节内容结束|</div>",
            "正文规则|TXT文件编码|GB2312", "正文规则|TXT调用开始|<script src=""", "正文规则|TXT调用结束|""></script>"}
        For Each Value As String In Values
            Dim Part() As String = Value.Split({"|"c}, 3)
            Xml.AddAppNode(Part(0), Part(1), Part(2))
        Next
    End Sub

    ''' <summary>
    ''' One book on a site: its page, a catalogue of two volumes (two chapters, then one) and the
    ''' chapters, each with a TXT part and a picture.
    ''' </summary>
    Public Sub Book(ByVal Site As Site)
        Site.Add("search.html", "<ul><li><a href=""book.html"">测试之书</a></li></ul>")
        Site.Add("book.html", "<div id=info><h1>测试之书</h1><b>张三</b><img src=""$site$cover.jpg""><i>连载中</i><a href=""list/index.html"">目录</a><p>一本书</p></div>")
        Site.Add("list/index.html", "<div id=list><h2>第一卷</h2><li><a href=""1.html"">第一章</a></li><li><a href=""2.html"">第二章</a></li><h2>第二卷</h2><li><a href=""3.html"">第三章</a></li></div>")
        For i As Integer = 1 To 3
            Site.Add("list/" & i & ".html", "<div id=text>正文" & i & "<script src=""$site$t" & i & ".txt""></script><img src=""$site$p.jpg""></div>")
            Site.Add("t" & i & ".txt", "附文" & i)
        Next
        Site.AddFile("cover.jpg", {1, 2, 3})
        Site.AddFile("p.jpg", {4, 5, 6})
    End Sub

    ''' <summary>
    ''' A book on the shelf as the search form adds it.
    ''' </summary>
    Public Sub Shelve(ByVal Folder As String, ByVal RuleName As String, ByVal Url As String)
        Directory.CreateDirectory("Book/" & Folder & "/IMG")
        File.Copy("Book.mdb", "Book/" & Folder & "/Book.mdb")
        Dim Config As New Clsxml("Book/" & Folder & "/Config.xml")
        Config.AddAppNode("书籍信息", "采集规则", RuleName)
        Config.AddAppNode("书籍信息", "书籍名称", "测试之书")
        Config.AddAppNode("书籍信息", "书籍地址", Url)
    End Sub

    ''' <summary>
    ''' Rows of a book's database as "Title|IsDown|IsImg|IsTxt|IsNew", by Sort.
    ''' </summary>
    Public Function Chapters(ByVal Folder As String) As List(Of String)
        Dim Rows As New List(Of String)
        Dim Db As New ClsAccess
        Db.Open("Book/" & Folder & "/Book.mdb")
        Dim Reader = Db.Read("Select * From BookList Order By Sort Asc")
        Do While Reader.Read
            Rows.Add(Reader("Title") & "|" & Reader("IsDown") & "|" & Reader("IsImg") & "|" & Reader("IsTxt") & "|" & Reader("IsNew"))
        Loop
        Reader.Close()
        Db.Close()
        Return Rows
    End Function
End Module
