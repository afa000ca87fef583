Imports System.IO
Imports 懒人读书

''' <summary>
''' 更新, 停止, reading and the shelf, through Main and ClsDownBook as the program joins them.
''' </summary>
Public Class ShelfTests
    Implements IDisposable

    ''' <summary>
    ''' The program's default Main instance. Start opens it and Dispose closes it, so no window
    ''' outlives its test.
    ''' </summary>
    Private Window As Main

    Public Sub New()
        Fresh()
    End Sub

    Private Sub Start()
        ' Start runs after rules, shelves and settings are in place, because showing Main may read
        ' them, and with AutoUpBook it begins updating at once.
        Window = Global.懒人读书.My.MyProject.Forms.Main
        Window.Show()
    End Sub

    ''' <summary>
    ''' Clicks a toolbar button, or runs Act, and waits for the download to end.
    ''' </summary>
    Private Sub Download(ByVal Act As Action)
        Act()
        ' IsAlive alone could be false before the thread has even begun; also requiring the
        ' closing message in the log rules that out.
        Assert.True(Driver.WaitFor(Function() Not SysFunction.DBookThr.IsAlive AndAlso Window.TextBox1.Text.Contains("书籍下载结束")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Window IsNot Nothing Then Window.Close()
    End Sub

    ''' <summary>
    ''' A second book on another site: no volumes, chapter links with a folder in them, and an entry
    ''' without a link.
    ''' </summary>
    Private Sub Plain(ByVal Web As Site)
        ' none.jpg is never served, so book 二 is expected to fall back to /Skin/Frontc.jpg.
        Web.Add("book.html", "<div id=info><h1>无卷之书</h1><b>李四</b><img src=""$site$none.jpg""><i>完本</i><a href=""list.html"">目录</a><p>二</p></div>")
        ' The chapter links carry a "c/" folder and are resolved against the rule's absolute
        ' address; the entry without a link is dropped, which leaves two chapters.
        Web.Add("list.html", "<div id=list><li><a href=""c/1.html"">开篇</a></li><li><a href=""c/2.html"">终章</a></li><li><b class=""x"">无链</a></li></div>")
        Web.Add("c/1.html", "<div id=text>甲</div>")
        Web.Add("c/2.html", "<div id=text>乙</div>")
    End Sub

    ''' <summary>
    ''' Book 一 on the first site (rule 甲) and book 二 on the second (rule 乙, no volumes), with the
    ''' window open.
    ''' </summary>
    Private Sub TwoBooks(ByVal First As Site, ByVal Second As Site)
        Book(First)
        Plain(Second)
        Rule("甲", First.Url)
        ' With volumes turned off, the chapters are expected to go into a single volume named 正文,
        ' as the log shows later.
        Rule("乙", Second.Url, Volumes:=False)
        Shelve("一", "甲", First.Url & "book.html")
        Shelve("二", "乙", Second.Url & "book.html")
        Start()
    End Sub

    <Fact>
    Public Sub Updating_fetches_every_book_and_reports_each_step()
        Using First As New Site, Second As New Site
            TwoBooks(First, Second)
            Download(Sub() Window.导航_更新.PerformClick())
            Dim Config As New Clsxml("Book/一/Config.xml")
            ' For example, the cover is saved as /Book/一/Frontc.jpg, and the catalogue address is
            ' the href "list/index.html" joined to First.Url.
            Assert.Equal({"测试之书", "张三", "连载中", "一本书", "/Book/一/Frontc.jpg", First.Url & "list/index.html"},
                         {"书籍名称", "书籍作者", "书籍状态", "书籍简介", "书籍封面", "目录地址"}.Select(Function(Key) Config.GetNodeXml("书籍信息", Key)))
            Assert.Equal("/Skin/Frontc.jpg", New Clsxml("Book/二/Config.xml").GetNodeXml("书籍信息", "书籍封面"))
            ' Each flag column reads 11 once the chapter, its TXT part and its picture have all
            ' been fetched and the chapter is still unread.
            Assert.Equal({"第一章|11|11|11|11", "第二章|11|11|11|11", "第三章|11|11|11|11"}, Chapters("一"))
            Assert.Equal({"开篇|11|11|11|11", "终章|11|11|11|11"}, Chapters("二"))
            Dim Db As New ClsAccess
            Db.Open("Book/一/Book.mdb")
            Dim Row = Db.Read("Select * From BookList Where Title='第三章'")
            Row.Read()
            Assert.Equal("第二卷", Row("VolID"))
            ' The chapter text comes first and the TXT part is appended to it. Picture addresses
            ' are rewritten under the [$path$] marker, which reading later expands.
            Assert.StartsWith("正文3附文3", Row("Content"))
            Assert.Contains("[$path$]/Book/一/IMG/", Row("Content"))
            Db.Close()
            ' All three chapters point to the same p.jpg, yet three files are expected: one for
            ' each chapter, with the cover kept outside IMG.
            Assert.Equal(3, Directory.GetFiles("Book/一/IMG").Length)
            ' Both books write into one log, so book 二's author and its 正文 volume appear alongside
            ' book 一's lines.
            For Each Message As String In {"书籍名称：测试之书", "书籍作者：李四", "发现新分卷：第二卷", "发现新分卷：正文", "发现新章节：终章", "正在下载章节：第三章", "下载完成", "书籍下载结束"}
                Assert.Contains(Message, Window.TextBox1.Text)
            Next
            ' The chapters of book 二 are requested under c/, relative to the rule's address rather
            ' than to list.html.
            Assert.Contains("c/1.html", Second.Asked)
            Assert.Contains("c/2.html", Second.Asked)
            Assert.True(Window.导航_更新.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub A_second_update_takes_only_the_new_chapters()
        Using Web As New Site
            Book(Web)
            Rule("甲", Web.Url)
            Shelve("一", "甲", Web.Url & "book.html")
            Start()
            Download(Sub() Window.导航_更新.PerformClick())
            ' The catalogue now has a fourth chapter, 第四章, and list/4.html serves it with no TXT
            ' part or picture.
            Web.Add("list/index.html", "<div id=list><h2>第一卷</h2><li><a href=""1.html"">第一章</a></li><li><a href=""2.html"">第二章</a></li><h2>第二卷</h2><li><a href=""3.html"">第三章</a></li><li><a href=""4.html"">第四章</a></li></div>")
            Web.Add("list/4.html", "<div id=text>正文4</div>")
            ' Requests and the log are cleared, so only the second update's traffic is checked.
            Web.Asked.Clear()
            Window.TextBox1.Clear()
            Download(Sub() Window.导航_更新.PerformClick())
            Assert.Equal({"第一章|11|11|11|11", "第二章|11|11|11|11", "第三章|11|11|11|11", "第四章|11|11|11|11"}, Chapters("一"))
            Assert.DoesNotContain("发现新章节：第一章", Window.TextBox1.Text)
            Assert.Contains("发现新章节：第四章", Window.TextBox1.Text)
            ' The second update fetches only the book page, the cover, the catalogue and the new
            ' chapter. Chapters already marked done are not fetched again, and neither are their
            ' TXT parts or pictures.
            Assert.Equal({"book.html", "cover.jpg", "list/index.html", "list/4.html"}, Web.Asked)
        End Using
    End Sub

    <Fact>
    Public Sub Stop_ends_the_download_after_the_chapter_in_progress()
        Using Web As New Site
            Book(Web)
            Rule("甲", Web.Url)
            Shelve("一", "甲", Web.Url & "book.html")
            Start()
            ' Each request takes 300 ms, so stop arrives while 第一章 is still being fetched.
            Web.Delay = 300
            Download(Sub()
                         Window.导航_更新.PerformClick()
                         Driver.WaitFor(Function() Window.TextBox1.Text.Contains("正在下载章节：第一章"))
                         Window.导航_停止.PerformClick()
                     End Sub)
            ' 第一章 finishes fully. The two chapters not reached keep 99 for IsDown and IsImg, an
            ' empty IsTxt and 11 for IsNew.
            Assert.Equal({"第一章|11|11|11|11", "第二章|99|99||11", "第三章|99|99||11"}, Chapters("一"))
            Assert.True(Window.导航_更新.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub A_chapter_keeps_its_pending_flags_for_a_part_it_could_not_fetch()
        Using Web As New Site
            Book(Web)
            ' Chapter two's TXT part now returns 404, and chapter three points to a picture that
            ' does not exist.
            Web.Remove("t2.txt")
            Web.Add("list/3.html", "<div id=text>正文3<img src=""$site$gone.jpg""></div>")
            Rule("甲", Web.Url)
            Shelve("一", "甲", Web.Url & "book.html")
            Start()
            ' UpBookOne updates the named book directly, without using the toolbar.
            Download(Sub() Window.UpBookOne("一"))
            ' Each failure sets only its own flag to 99: IsTxt for 第二章 and IsImg for 第三章. Every
            ' other step still completes.
            Assert.Equal({"第一章|11|11|11|11", "第二章|11|11|99|11", "第三章|11|99|11|11"}, Chapters("一"))
            Assert.Contains("TXT下载出错", Window.TextBox1.Text)
            Assert.Contains("图片下载出错", Window.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_off_keep_pictures_and_TXT_parts_on_the_site()
        Using Web As New Site
            Book(Web)
            Rule("甲", Web.Url)
            Shelve("一", "甲", Web.Url & "book.html")
            ' The settings are written before Start so that Main reads them.
            SysFunction.Cini.Writeini("Config", "IsDownImg", "No", "Config.ini")
            SysFunction.Cini.Writeini("Config", "IsDownTxt", "No", "Config.ini")
            SysFunction.Cini.Writeini("Config", "AutoDownImg", "No", "Config.ini")
            Start()
            Download(Sub() Window.UpBookOne("一"))
            Web.Asked.Clear()
            Download(Sub() Window.UpBookOne("一"))
            ' IsDown is 11, while IsImg and IsTxt stay at 99 and IMG stays empty. The second run
            ' does not fetch list/1.html again, so with AutoDownImg set to No those pending
            ' picture flags cause no refetch.
            Assert.Equal({"第一章|11|99|99|11", "第二章|11|99|99|11", "第三章|11|99|99|11"}, Chapters("一"))
            Assert.Empty(Directory.GetFiles("Book/一/IMG"))
            Assert.DoesNotContain("list/1.html", Web.Asked)
        End Using
    End Sub

    <Fact>
    Public Sub Updating_one_book_leaves_the_others()
        Using Web As New Site
            Book(Web)
            Rule("甲", Web.Url)
            Shelve("一", "甲", Web.Url & "book.html")
            Shelve("二", "甲", Web.Url & "book.html")
            Dim Config As New Clsxml("Book/二/Config.xml")
            ' Book 二 is given an empty name; updating it is still expected to fetch its three
            ' chapters, while book 一, at the same address, gets no rows.
            Config.AddAppNode("书籍信息", "书籍名称", "")
            Start()
            Download(Sub() Window.UpBookOne("二"))
            Assert.Equal(3, Chapters("二").Count)
            Assert.Empty(Chapters("一"))
        End Using
    End Sub

    <Fact>
    Public Sub The_shelf_lists_books_and_a_book_is_read_chapter_by_chapter()
        Using Web As New Site
            Book(Web)
            Rule("甲", Web.Url)
            Shelve("一", "甲", Web.Url & "book.html")
            Start()
            Download(Sub() Window.UpBookOne("一"))
            Window.LoadBookShelf()
            ' The shelf page uses absolute cover paths under StartupPath and opens a book by
            ' calling ShowBookPage with its folder name.
            Assert.Contains(Application.StartupPath & "/Book/一/Frontc.jpg", Window.内容.DocumentText)
            Assert.Contains("window.external.ShowBookPage('一')", Window.内容.DocumentText)
            Assert.Contains("张三", Window.内容.DocumentText)

            Window.ShowBookPage("一")
            Assert.Contains("<div class=Vol>第二卷</div>", Window.内容.DocumentText)
            ' Unread chapters get class New, and each link calls ShowBookContent with the
            ' chapter's Sort and the folder name.
            Assert.Contains("<a class=New href=""javascript:window.external.ShowBookContent(2,'一');"">第二章</a>", Window.内容.DocumentText)
            Dim Grid As DataGridView = Window.BookList
            ' Volume headings are rows of the grid too, so row 2 is 第二章; its bold font marks it as
            ' unread.
            Assert.Equal({"第一卷", "第一章", "第二章", "第二卷", "第三章"}, Grid.Rows.Cast(Of DataGridViewRow).Select(Function(Row) CStr(Row.Cells("章节名称").Value)))
            Assert.True(Grid.Rows(2).DefaultCellStyle.Font.Bold)

            Window.ShowBookContent(2, "一")
            Dim Page As String = Window.内容.DocumentText
            Assert.Contains("正文2附文2", Page)
            ' [$path$] is expanded to StartupPath, so the saved picture is shown from the book's
            ' IMG folder.
            Assert.Contains("<img src=""" & Application.StartupPath & "/Book/一/IMG/", Page)
            Assert.Contains("window.external.ShowBookContent(1,'一')", Page)
            Assert.Contains("window.external.ShowBookContent(3,'一')", Page)
            Assert.False(Grid.Rows(2).DefaultCellStyle.Font.Bold)
            ' Reading the chapter clears its bold font and sets IsNew to 99.
            Assert.Equal("第二章|11|11|11|99", Chapters("一")(1))

            Press(Keys.Right)
            Assert.Contains("正文3", Window.内容.DocumentText)
            Press(Keys.Left)
            Press(Keys.Left)
            ' Left steps back by Sort; on the first chapter, the previous link leads back to the
            ' book page.
            Assert.Contains("正文1", Window.内容.DocumentText)
            Assert.Contains("window.external.ShowBookPage('一')", Window.内容.DocumentText)

            Grid.CurrentCell = Grid.Rows(4).Cells("章节名称")
            ' OnClick is called through reflection in place of a mouse click; row 4 is 第三章.
            Grid.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, {EventArgs.Empty})
            Assert.Contains("正文3", Window.内容.DocumentText)
        End Using
    End Sub

    <Fact>
    Public Sub Titles_show_as_text_and_the_keys_and_the_grid_stay_inside_the_book()
        Using First As New Site, Second As New Site
            TwoBooks(First, Second)
            ' One title contains markup, and an empty third volume heading closes the list.
            First.Add("list/index.html", "<div id=list><h2>第一卷</h2><li><a href=""1.html"">第一章</a></li><li><a href=""2.html"">第二章<i>新</i></a></li><h2>第二卷</h2><li><a href=""3.html"">第三章</a></li><h2>第三卷</h2></div>")
            Download(Sub() Window.导航_更新.PerformClick())
            Window.ShowBookPage("一")
            ' The title is HTML-escaped, so its tags show as text.
            Assert.Contains(">第二章&lt;i&gt;新&lt;/i&gt;</a>", Window.内容.DocumentText)
            Dim Grid As DataGridView = Window.BookList
            Grid.CurrentCell = Grid.Rows(Grid.Rows.Count - 1).Cells("章节名称")
            Grid.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, {EventArgs.Empty})
            ' Clicking a volume row that has no chapters opens nothing, and the current row stays
            ' on that row.
            Assert.Equal("第三卷", Grid.CurrentRow.Cells("章节名称").Value)

            Window.ShowBookContent(2, "一")
            Assert.Contains("<h2>第二章&lt;i&gt;新&lt;/i&gt;</h2>", Window.内容.DocumentText)
            Window.ShowBookContent(3, "一")
            Window.ShowBookContent(1, "二")
            ' After book 二's first chapter, the keys stay inside book 二: Left stays on 开篇 and
            ' Right stops at 终章, even though a chapter of book 一 was read last.
            Press(Keys.Left)
            Assert.Contains("甲", Window.内容.DocumentText)
            Press(Keys.Right)
            Press(Keys.Right)
            Assert.Contains("乙", Window.内容.DocumentText)
        End Using
    End Sub

    Private Sub Press(ByVal Key As Keys)
        ' This raises PreviewKeyDown on the browser control through reflection, as a real key
        ' press would.
        Window.内容.GetType.GetMethod("OnPreviewKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window.内容, {New PreviewKeyDownEventArgs(Key)})
    End Sub

    <Fact>
    Public Sub DelBook_takes_a_book_off_the_shelf()
        ' These addresses are never contacted; only the folders and the shelf page matter here.
        Shelve("一", "甲", "http://127.0.0.1:9/")
        Shelve("二", "甲", "http://127.0.0.1:9/")
        Start()
        Window.DelBook("一")
        Assert.Equal({"二"}, Directory.GetDirectories("Book").Select(Function(Folder) Path.GetFileName(Folder)))
        Assert.DoesNotContain("('一')", Window.内容.DocumentText)
        Assert.Contains("('二')", Window.内容.DocumentText)
    End Sub

    <Fact>
    Public Sub With_automatic_updates_saved_the_start_updates_every_book()
        Using Web As New Site
            Book(Web)
            Rule("甲", Web.Url)
            Shelve("一", "甲", Web.Url & "book.html")
            SysFunction.Cini.Writeini("Config", "AutoUpBook", "Yes", "Config.ini")
            Start()
            ' With AutoUpBook set to Yes, showing Main starts the update by itself, so Download
            ' only waits.
            Download(Sub() Return)
            Assert.Equal(3, Chapters("一").Count)
        End Using
    End Sub
End Class
