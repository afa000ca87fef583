Imports System.Threading
Imports System.Web

''' <summary>
''' Main window of the reader. It shows the bookshelf, one book's table of contents, or a single
''' chapter in the 内容 browser, building each page from a Skin/淡墨 template by filling its [$...$]
''' placeholders. Each book lives in Book/&lt;folder&gt;/, with Config.xml for its details and
''' Book.mdb for its BookVol volumes and BookList chapters. The form is the browser's
''' ObjectForScripting, so generated links reach ShowBookContent through window.external; the side
''' grid BookList and the arrow keys call the same method. Show_MainPage records the current view,
''' and Show_BookPath, Show_BookUpID and Show_BookDownID carry the neighbouring chapters from one
''' ShowBookContent call to the next key press. Downloads are queued in Temp/TempDownBook.xml, and
''' DownBook starts one only while Down_IsOff is "Stop", replacing it with a fresh token that the
''' worker checks.
''' </summary>
Public Class Main

#Region "主程序"
    Private Sub Main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SysClose()
    End Sub

    ''' <summary>
    ''' 载入
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This lets DownStart, which runs on a worker thread, switch the 导航_更新 and 导航_停止 buttons
        ' directly.
        CheckForIllegalCrossThreadCalls = False '跨线程操作

        导航_停止.Visible = False
        内容.ObjectForScripting = Me
        内容.Navigate("about:blank")
        内容.WebBrowserShortcutsEnabled = False

        ' BookList_Click and the arrow-key handler check this value, so it must be set before any
        ' page is shown.
        Show_MainPage = "BookShelf"

        '预加载数据
        MyDs.Open("DataDB.mdb")
        ' ReadTxt, SaveTxt and other file helpers expect these folders; AddFolder does not fail if
        ' they already exist.
        Cfil.AddFolder(Application.StartupPath & "/Temp/TempTXT")
        Cfil.AddFolder(Application.StartupPath & "/Temp/HtmlCode")
        ' Pending window messages are processed here, before the shelf is built and any automatic
        ' update starts.
        My.Application.DoEvents()

        LoadBookShelf()
        ' Only the exact value "Yes" starts updating every book at startup.
        If Cini.Getini("Config", "AutoUpBook", "No", "Config.ini") = "Yes" Then UpBookAll()
    End Sub
#End Region

    ''' <summary>
    ''' The menu item takes half of the width left after 170 pixels; for example, a 970-pixel menu
    ''' gives 400.
    ''' </summary>
    Private Sub 主界面_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        目前正在浏览ToolStripMenuItem.Width = (MenuStrip1.Width - 170) / 2
    End Sub


    ''' <summary>
    ''' 导航按钮_采集器
    ''' </summary>
    Private Sub 导航_采集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_采集.Click
        ActList.ShowDialog()
    End Sub

    ''' <summary>
    ''' 导航按钮_搜书
    ''' </summary>
    Private Sub 导航_搜书_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_搜书.Click
        SearchBooK.ShowDialog()
    End Sub

    ''' <summary>
    ''' 导航按钮_过滤
    ''' </summary>
    Private Sub 导航_过滤_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' 导航按钮_书架
    ''' </summary>
    Private Sub 导航_书架_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_书架.Click
        LoadBookShelf()
    End Sub


    ''' <summary>
    ''' 导航按钮_更新
    ''' </summary>
    Private Sub 导航_更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_更新.Click
        UpBookAll()
    End Sub

    ''' <summary>
    ''' 导航按钮_停止
    ''' </summary>
    Private Sub 导航_停止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_停止.Click
        ' Changing Down_IsOff makes it differ from the token DownStart was given, so its loop
        ' stops launching work; it also lets DownBook start a new run.
        Down_IsOff = "Stop"
        '删除下载暂存文件
        Cfil.DelFile(Application.StartupPath & "/Temp/TempDownBook.xml")
    End Sub

    ''' <summary>
    ''' 导航按钮_系统设置
    ''' </summary>
    Private Sub 导航_设置_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_设置.Click
        SysConfig.ShowDialog()
    End Sub

#Region "更新书籍"
    ''' <summary>
    ''' 更新所有书籍
    ''' </summary>
    Public Sub UpBookAll()
        ' Every folder under Book is queued by its folder name; SearchBooK makes these names valid
        ' XML names because the queue uses them as element names.
        Dim dir As New IO.DirectoryInfo("Book")
        Dim book As Clsxml = New Clsxml("Temp/TempDownBook.xml")
        For Each NewDir As IO.DirectoryInfo In dir.GetDirectories()

            book.AddAppNode("down", NewDir.Name, "down")
        Next
        ' If a run is already active, DownBook returns at once, so the only effect is the queued
        ' entries.
        DownBook()
    End Sub

    ''' <summary>
    ''' 更新单本书籍
    ''' </summary>
    Public Sub UpBookOne(ByVal path As String)
        ' This queue file is the same one UpBookAll fills; it is deleted when a run ends or is
        ' stopped.
        Dim down As Clsxml = New Clsxml("Temp/TempDownBook.xml")
        down.AddAppNode("down", path, "down") '把数据写入到缓冲文件中，
        DownBook()
    End Sub

    ''' <summary>
    ''' 采集小说
    ''' </summary>
    Public Sub DownBook()
        Try
            If Down_IsOff <> "Stop" Then Return '暂时解决多次点确定只执行一遍下载
            ' The new token is stored in Down_IsOff before the thread starts, so DownStart's first
            ' check against its IsStop argument succeeds.
            DBookThr = New Thread(AddressOf DownStart)
            DBookThr.IsBackground = True
            Down_IsOff = Cfun.FormatName()
            DBookThr.Start(Down_IsOff)

            导航_更新.Visible = False
            导航_停止.Visible = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' 下载书籍
    ''' </summary>
    Private Sub DownStart(ByVal IsStop As String)
        ' Runs on the background thread started by DownBook; IsStop is that run's token.
        Try
            Dim i As Integer
            i = 0
            Do
                ' A press of 导航_停止, or a newer token, ends the launching loop.
                If Down_IsOff <> IsStop Then Exit Do
                ' DownThr has a single slot and the loop ends once i is above 0, so exactly one
                ' MyDown.Start thread is launched per run.
                DownThr(i) = New Thread(AddressOf MyDown.Start)
                DownThr(i).IsBackground = True
                DownThr(i).Start(IsStop)
                i += 1
            Loop Until i > 0

            ' Waits for the worker, so the lines below run only after MyDown.Start has returned.
            For n As Integer = 0 To 0
                DownThr(n).Join()
            Next

            ' Resetting to "Stop" lets the next DownBook call start; the finished queue file is
            ' removed.
            Down_IsOff = "Stop"
            Cfil.DelFile(Application.StartupPath & "/Temp/TempDownBook.xml")

            导航_更新.Visible = True
            导航_停止.Visible = False

            ' BeginInvoke posts SetStatus to the UI thread, passing the text as the sender
            ' argument.
            TextBox1.BeginInvoke(New System.EventHandler(AddressOf SetStatus), New Object() {"书籍下载结束", System.EventArgs.Empty})


            If Show_MainPage = "BookShelf" Then Me.BeginInvoke(New MethodInvoker(AddressOf LoadBookShelf)) '书架在界面线程重新载入
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Array of length one, matching the single index used in DownStart.
    ''' </summary>
    Private DownThr(0) As Thread
    ''' <summary>
    ''' WithEvents connects ReturnMsg to the handler below; the event is raised on the download
    ''' thread.
    ''' </summary>
    Private WithEvents MyDown As New ClsDownBook
    Private Sub MyDown_ReturnMsg(ByVal nReturn As String) Handles MyDown.ReturnMsg
        ' The message is posted to the UI thread, not appended here.
        TextBox1.BeginInvoke(New System.EventHandler(AddressOf SetStatus), New Object() {nReturn, System.EventArgs.Empty})
    End Sub

    Sub SetStatus(ByVal TempStatus As Object, ByVal e As System.EventArgs)
        ' Each status text is HTML-decoded and ends with its own line break.
        TextBox1.AppendText(Cfun.HtmlDecode(TempStatus.ToString))
        TextBox1.AppendText(vbCrLf)
    End Sub
#End Region

#Region "显示书架"
    ''' <summary>
    ''' 显示书架
    ''' </summary>
    Public Sub LoadBookShelf()
        Show_MainPage = "BookShelf"
        目前正在浏览ToolStripMenuItem.Text = "目前正在浏览：藏书架"
        Dim BookShelfCode As String
        ' Both templates are read as GB2312; BookShelfBook.html is one book's card and is repeated
        ' for each folder.
        BookShelfCode = Cfil.ReadTxt("Skin/淡墨/BookShelf.html", "GB2312")
        Dim BookListCode As String
        BookListCode = Cfil.ReadTxt("Skin/淡墨/BookShelfBook.html", "GB2312")

        Dim dir As New IO.DirectoryInfo("Book")
        Dim ShelfBook As String = ""
        For Each NewDir As IO.DirectoryInfo In dir.GetDirectories()
            Dim bookconfig As Clsxml = New Clsxml("Book/" & NewDir.Name & "/Config.xml")
            ' The card is appended first, then placeholders are replaced across the whole string.
            ' Earlier cards are already filled, so only the new card changes; with folders A and
            ' B, B's "[$封面$]" is the only one left when B is processed.
            ShelfBook = ShelfBook & Cfun.ReplaceStr(BookListCode, "[$书籍名称$]", bookconfig.GetNodeXml("书籍信息", "书籍名称"))
            ShelfBook = Cfun.ReplaceStr(ShelfBook, "[$封面$]", bookconfig.GetNodeXml("书籍信息", "书籍封面"))
            ShelfBook = Cfun.ReplaceStr(ShelfBook, "[$书籍作者$]", bookconfig.GetNodeXml("书籍信息", "书籍作者"))
            ShelfBook = Cfun.ReplaceStr(ShelfBook, "[$书籍状态$]", bookconfig.GetNodeXml("书籍信息", "书籍状态"))
            ShelfBook = Cfun.ReplaceStr(ShelfBook, "[$书籍路径$]", NewDir.Name)
        Next
        BookShelfCode = BookShelfCode.Replace("[$书籍列表$]", ShelfBook)
        ' [$path$] lets templates point to files under the application folder.
        BookShelfCode = Cfun.ReplaceStr(BookShelfCode, "[$path$]", Application.StartupPath)
        内容.DocumentText = BookShelfCode
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' 显示书籍
    ''' </summary>
    Public Sub ShowBookPage(ByVal Path As String)
        Show_MainPage = "BookList"
        Dim BookHtmlCode As String
        ' Every placeholder filled here also passes through the HtmlDecode at 474, so entities in
        ' these values are decoded once more.
        BookHtmlCode = Cfil.ReadTxt(Application.StartupPath & "/Skin/淡墨/BookPage.html", "GB2312") '读取模板
        Dim bookconfig As Clsxml = New Clsxml(Application.StartupPath & "/Book/" & Path & "/Config.xml")
        目前正在浏览ToolStripMenuItem.Text = "目前正在浏览：书籍-" & bookconfig.GetNodeXml("书籍信息", "书籍名称")
        BookHtmlCode = Cfun.ReplaceStr(BookHtmlCode, "[$书籍名称$]", bookconfig.GetNodeXml("书籍信息", "书籍名称"))
        Show_BookName = bookconfig.GetNodeXml("书籍信息", "书籍名称")
        BookHtmlCode = Cfun.ReplaceStr(BookHtmlCode, "[$作者$]", bookconfig.GetNodeXml("书籍信息", "书籍作者"))
        BookHtmlCode = Cfun.ReplaceStr(BookHtmlCode, "[$内容简介$]", bookconfig.GetNodeXml("书籍信息", "书籍简介"))
        BookHtmlCode = Cfun.ReplaceStr(BookHtmlCode, "[$状态$]", bookconfig.GetNodeXml("书籍信息", "书籍状态"))
        BookHtmlCode = Cfun.ReplaceStr(BookHtmlCode, "[$封面$]", bookconfig.GetNodeXml("书籍信息", "书籍封面"))

        ' Each book has its own database, opened per call and closed at 472.
        Dim DB As New ClsAccess
        DB.Open(Application.StartupPath & "/Book/" & Path & "/Book.mdb")

        Dim Vol As OleDb.OleDbDataReader = DB.Read("Select * From BookVol Order by Sort Asc")
        Dim booklist As String
        '标题作为文字输出：整页最后还要解码一次，所以编码两次
        booklist = "<div class=BookList>"
        If Vol.HasRows = True Then
            Do While Vol.Read = True
                ' A title stored as "A&lt;B" decodes to "A<B", is encoded twice to "A&amp;lt;B",
                ' and after the page-wide decode becomes "A&lt;B", which the browser shows as A<B.
                booklist = booklist & "<div class=Vol>" & HttpUtility.HtmlEncode(HttpUtility.HtmlEncode(Cfun.HtmlDecode(Vol.Item("Title")))) & "</div>"
                ' Chapters are linked to volumes by title; doubled quotes keep a title like O'Neil
                ' a valid literal, 'O''Neil'.
                Dim List As OleDb.OleDbDataReader = DB.Read("Select * From BookList Where VolID='" & Replace(CStr(Vol.Item("Title")), "'", "''") & "' Order by Sort Asc")
                If List.HasRows = True Then
                    Do While List.Read = True
                        ' IsNew 11 marks an unread chapter; ShowBookContent sets it to '99' when
                        ' the chapter is opened.
                        If List.Item("IsNew") = 11 Then
                            booklist = booklist & "<a class=New "
                        Else
                            booklist = booklist & "<a class=Old "
                        End If
                        ' The link calls ShowBookContent on this form through ObjectForScripting,
                        ' passing the chapter ID and book folder.
                        booklist = booklist & "href=""javascript:window.external.ShowBookContent(" & List.Item("ID") & ",'" & Path & "');"">" & HttpUtility.HtmlEncode(HttpUtility.HtmlEncode(Cfun.HtmlDecode(List.Item("Title")))) & "</a>"
                    Loop
                Else
                    booklist = booklist & "<div class=Vol>没有章节！</div>"
                End If
                List.Close()
            Loop
        End If
        booklist = booklist & "</div>"
        BookHtmlCode = Cfun.ReplaceStr(BookHtmlCode, "[$书籍目录$]", booklist)


        Vol.Close()
        DB.Close()
        BookHtmlCode = BookHtmlCode.Replace("[$path$]", Application.StartupPath) '同样是应用程序目录路径.修改html代码再输出到浏览器.
        内容.DocumentText = HttpUtility.HtmlDecode(BookHtmlCode)
        ' The side grid is filled with the same volumes and chapters.
        LoadBookList(Path)
        TextBox1.Focus()
    End Sub
#End Region

#Region "显示书籍内容"
    ''' <summary>
    ''' 显示书籍内容
    ''' </summary>
    ''' <param name="ID">文章ID</param>
    ''' <param name="Path">文章目录</param>
    Public Sub ShowBookContent(ByVal ID As Integer, ByVal Path As String)
        ' Kept for the arrow keys, which pass it back with the neighbour IDs.
        Show_BookPath = Path
        Show_MainPage = "BookContent"
        Dim HtmlCode As String
        HtmlCode = Cfil.ReadTxt("Skin/淡墨/Content.html", "GB2312")


        Dim dbc As New ClsAccess
        dbc.Open("Book/" & Path & "/Book.mdb")
        Dim BookCont As OleDb.OleDbDataReader = dbc.Read("Select * From BookList Where ID=" & ID)
        If BookCont.HasRows = True Then
            BookCont.Read()
            ' A null field leaves its placeholder in the page unchanged.
            If BookCont.Item("Title") IsNot DBNull.Value Then
                HtmlCode = Cfun.ReplaceStr(HtmlCode, "[$章节名称$]", HttpUtility.HtmlEncode(Cfun.HtmlDecode(BookCont.Item("Title"))))
            End If
            目前正在浏览ToolStripMenuItem.Text = Show_BookName & " - " & Cfun.HtmlDecode(BookCont.Item("Title"))
            If BookCont.Item("Content") IsNot DBNull.Value Then
                HtmlCode = Cfun.ReplaceStr(HtmlCode, "[$章节内容$]", Cfun.HtmlDecode(BookCont.Item("Content")))
            End If

        Else '本书没有这一章（如第一章再按左键），不换页
            BookCont.Close()
            dbc.Close()
            Exit Sub
        End If

        ' The previous chapter has the largest Sort below the current one and the next has the
        ' smallest Sort above it. With sorts 1, 2, 3, 5 and current 3, these are 2 and 5.
        Dim BookUpID As OleDb.OleDbDataReader = dbc.Read("Select * From BookList Where Sort<" & BookCont.Item("Sort") & " Order By Sort Desc")
        If BookUpID.HasRows = True Then
            BookUpID.Read()
            Show_BookUpID = BookUpID.Item("ID")
            HtmlCode = Cfun.ReplaceStr(HtmlCode, "[$上章ID$]", "ShowBookContent(" & BookUpID.Item("ID") & ",'" & Path & "')")
        Else
            ' An ID of 0 matches no row, so Left on the first chapter reaches the early exit
            ' above, while the page link leads back to the book page.
            Show_BookUpID = 0
            HtmlCode = Cfun.ReplaceStr(HtmlCode, "[$上章ID$]", "ShowBookPage('" & Path & "')")
        End If
        BookUpID.Close()

        Dim BookDownID As OleDb.OleDbDataReader = dbc.Read("Select * From BookList Where Sort>" & BookCont.Item("Sort") & " Order By Sort Asc")
        If BookDownID.HasRows = True Then
            BookDownID.Read()
            Show_BookDownID = BookDownID.Item("ID")
            HtmlCode = Cfun.ReplaceStr(HtmlCode, "[$下章ID$]", "ShowBookContent(" & BookDownID.Item("ID") & ",'" & Path & "')")
        Else
            Show_BookDownID = 0
            HtmlCode = Cfun.ReplaceStr(HtmlCode, "[$下章ID$]", "ShowBookPage('" & Path & "')")
        End If
        BookDownID.Close()
        HtmlCode = Cfun.ReplaceStr(HtmlCode, "[$书籍地址$]", Path)

        BookCont.Close()
        ' After this update the chapter no longer reads as 11, so the next LoadBookList or
        ' ShowBookPage shows it as read.
        dbc.Written("Update BookList Set IsNew='99' where ID=" & ID)
        dbc.Close()
        HtmlCode = HtmlCode.Replace("[$path$]", Application.StartupPath) '同样是应用程序目录路径.修改html代码再输出到浏览器.
        内容.DocumentText = HtmlCode '输出到浏览器
        Dim i As Integer = 0
        ' The grid's ID cells hold the values added by LoadBookList and are compared as text with
        ' the opened ID; the matching row is restyled and selected.
        For i = 0 To BookList.Rows.Count - 1 '标记已读
            If BookList.Rows(i).Cells("ID").Value = CStr(ID) Then
                BookList.Rows(i).Cells("状态").Value = "Old"
                BookList.Rows(i).DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)
                BookList.Rows(i).Selected = True
            End If
        Next
        内容.Select() '获取焦点

    End Sub
#End Region

#Region "书籍列表"
    ''' <summary>
    '''载入书籍列表
    ''' </summary>
    Private Sub LoadBookList(ByVal Path As String)
        BookList.Rows.Clear()
        Dim dbc As New ClsAccess
        dbc.Open(Application.StartupPath & "/Book/" & Path & "/Book.mdb")
        Dim Vol As OleDb.OleDbDataReader = dbc.Read("Select * From BookVol Order by Sort Asc")
        If Vol.HasRows Then
            Do While Vol.Read = True
                ' Columns are blank, title, status, ID and folder; volume rows get status "Vol"
                ' and an empty ID.
                BookList.Rows.Add(New Object() {"", Cfun.HtmlDecode(Vol.Item("Title")), "Vol", "", ""})
                Dim List As OleDb.OleDbDataReader = dbc.Read("Select * From BookList Where VolID='" & Replace(CStr(Vol.Item("Title")), "'", "''") & "' Order by Sort Asc")
                If List.HasRows = True Then
                    Do While List.Read = True
                        If List.Item("IsNew") = 11 Then
                            BookList.Rows.Add(New Object() {"", Cfun.HtmlDecode(List.Item("Title")), "New", List.Item("ID"), Path})
                        Else
                            BookList.Rows.Add(New Object() {"", Cfun.HtmlDecode(List.Item("Title")), "Old", List.Item("ID"), Path})
                        End If
                    Loop
                Else
                End If
                List.Close()
            Loop
        End If
        Vol.Close()
        dbc.Close()
        ShowBookList()
    End Sub

    ''' <summary>
    ''' 高亮未读
    ''' </summary>
    Private Sub ShowBookList()
        Dim i As Integer = 0
        For i = 0 To BookList.Rows.Count - 1
            ' Unread chapters are bold, and volume headers are larger on a sky-blue background.
            If BookList.Rows(i).Cells("状态").Value = "New" Then
                BookList.Rows(i).DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Bold)
            End If
            If BookList.Rows(i).Cells("状态").Value = "Vol" Then
                BookList.Rows(i).DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 10, FontStyle.Regular)
                BookList.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.SkyBlue
            End If

        Next
        ' The selection on row 0 is cleared after the list is rebuilt.
        If BookList.Rows.Count > 0 Then BookList.Rows(0).Selected = False
    End Sub

    ''' <summary>
    ''' 删除书籍
    ''' </summary>
    Public Function DelBook(ByVal BookPath As String) As Boolean
        ' Any error is skipped, so the shelf is reloaded even if deletion fails; the function's
        ' result is never assigned.
        On Error Resume Next
        Cfil.DelFolder("Book/" & BookPath)
        LoadBookShelf()
    End Function

    ''' <summary>
    ''' 书籍列表点击
    ''' </summary>
    Private Sub BookList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookList.Click
        ' The grid only holds chapters after a book page has been shown.
        If Show_MainPage = "BookShelf" Then Exit Sub
        ' Clicking a volume header moves the selection to the row below it, if there is one.
        If BookList.CurrentRow.Cells("状态").Value = "Vol" Then
            BookList.Rows(BookList.CurrentCell.RowIndex).Selected = False
            If BookList.CurrentCell.RowIndex + 1 < BookList.Rows.Count Then BookList.Rows(BookList.CurrentCell.RowIndex + 1).Selected = True
        Else
            Dim ID, Path As String
            ID = BookList.CurrentRow.Cells("ID").Value
            Path = BookList.CurrentRow.Cells("Path").Value
            ' In VB an empty string equals Nothing, so rows with an empty ID are skipped.
            If ID <> Nothing Then
                ShowBookContent(ID, Path)
                BookList.Rows(BookList.CurrentCell.RowIndex).DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)
                BookList.Rows(BookList.CurrentCell.RowIndex).Cells("状态").Value = "Old"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The timer stops on its first tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
    End Sub

#End Region

#Region "控制"
    ''' <summary>
    ''' 快捷键
    ''' </summary>
    Private Sub 内容_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles 内容.PreviewKeyDown
        ' The arrow keys only work in chapter view and use the neighbour IDs saved by the last
        ' ShowBookContent call.
        If Show_MainPage = "BookContent" Then
            If e.KeyCode = Keys.Left Then '左
                ShowBookContent(Show_BookUpID, Show_BookPath)
            End If
            If e.KeyCode = Keys.Right Then '右
                ShowBookContent(Show_BookDownID, Show_BookPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' LoadBookShelf and ShowBookPage focus TextBox1, and this handler passes the focus on to the
    ''' browser so key presses reach 内容.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        内容.Focus() '焦点转移到浏览器组件
    End Sub

#End Region

End Class
