Imports System.IO
Imports 懒人读书

''' <summary>
''' 搜书: the search form over ClsSearch, and a found book put on the shelf.
''' </summary>
Public Class SearchTests
    ''' <summary>
    ''' The Driver answers message boxes and drives the search window; Said collects the text of
    ''' every box shown during the test.
    ''' </summary>
    Private User As New Driver

    Public Sub New()
        ' Each test begins with empty folders, no Config.ini and an empty rule table.
        Fresh()
    End Sub

    ''' <summary>
    ''' Opens 搜书, searches for Key and hands the form to Act once the search has run.
    ''' </summary>
    Private Sub Search(ByVal Key As String, ByVal Act As Action(Of SearchBooK))
        ' ShowDialog blocks inside Run, so the Driver's timer hands the visible form to the
        ' lambda. Button1 starts the search, Act waits on it, and Close lets ShowDialog and Run
        ' return.
        User.Run(Sub() Global.懒人读书.My.MyProject.Forms.SearchBooK.ShowDialog(), Sub(Window)
                                                                                      Dim Form As SearchBooK = Window
                                                                                      Form.关键字.Text = Key
                                                                                      Form.Button1.PerformClick()
                                                                                      Act(Form)
                                                                                      Form.Close()
                                                                                  End Sub)
    End Sub

    ''' <summary>
    ''' Rows read "name|rule|address" and are sorted, so the order in which rules finish does not
    ''' matter.
    ''' </summary>
    Private Function Found(ByVal Form As SearchBooK) As List(Of String)
        Dim Rows As New List(Of String)
        For Each Row As DataGridViewRow In Form.DataGridView1.Rows
            Rows.Add(Row.Cells(0).Value & "|" & Row.Cells(1).Value & "|" & Row.Cells(2).Value)
        Next
        Rows.Sort()
        Return Rows
    End Function

    <Fact>
    Public Sub A_keyword_lists_the_books_of_every_rule()
        Using First As New Site, Second As New Site
            Book(First)
            ' The list mixes a relative link, an entry with no href and an absolute "$site$" link;
            ' only the two linked books are expected back.
            Second.Add("search.html", "<ul><li><a href=""b.html"">乙书</a></li><li><b class=""x"">无链书</a></li><li><a href=""$site$c.html"">丙书</a></li></ul>")
            Rule("甲", First.Url)
            Rule("乙", Second.Url, Yx:=1)
            ' Nothing on this site is served, so rule 丙 is expected to fail and add no rows while
            ' the other two rules still finish.
            Rule("丙", "http://127.0.0.1:9/")
            Dim Rows As List(Of String) = Nothing
            Dim Ended As Boolean
            Search("书", Sub(Form)
                            ' The wait ends only when no search thread is left and at least three
                            ' rows have arrived.
                            Ended = Driver.WaitFor(Function() SysFunction.Search_Thri = 0 AndAlso Form.DataGridView1.Rows.Count >= 3)
                            Application.DoEvents()
                            Rows = Found(Form)
                        End Sub)
            Assert.True(Ended)
            ' The relative "b.html" is joined to the second site's address, while the absolute
            ' c.html address is kept as it is.
            Assert.Equal({"丙书|乙|" & Second.Url & "c.html", "乙书|乙|" & Second.Url & "b.html", "测试之书|甲|" & First.Url & "book.html"}, Rows)
            ' The keyword is sent percent-encoded in the rule's GB2312 charset, and the first site
            ' is asked exactly once.
            Assert.Equal({"search.html?q=%ca%e9"}, First.Asked)
            ' Search_IsOff is False again once the search has completed.
            Assert.False(SysFunction.Search_IsOff)
        End Using
    End Sub

    <Fact>
    Public Sub An_empty_keyword_is_refused_and_stop_ends_the_search()
        Using Web As New Site
            Book(Web)
            Rule("甲", Web.Url)
            ' A one-second delay keeps the single request open, so stop is pressed while the
            ' search is still running.
            Web.Delay = 1000
            Dim Rows As New List(Of String)
            ' The empty keyword is submitted first; the Driver clicks away the refusal, and the
            ' lambda then types a real keyword.
            Search("", Sub(Form)
                           Form.关键字.Text = "书"
                           Form.Button1.PerformClick()
                           Driver.WaitFor(Function() Web.Asked.Count = 1, 5)
                           Form.Button2.PerformClick()
                           ' A condition that is never true simply pumps messages for two seconds,
                           ' giving late results the chance to appear if stopping had not worked.
                           Driver.WaitFor(Function() False, 2)
                           Rows = Found(Form)
                       End Sub)
            Assert.Equal({"关键字不能为空！"}, User.Said)
            ' Only the one request was made, no row was added and the thread count is back to
            ' zero.
            Assert.Equal(1, Web.Asked.Count)
            Assert.Empty(Rows)
            Assert.Equal(0, SysFunction.Search_Thri)
        End Using
    End Sub

    <Fact>
    Public Sub A_found_book_goes_on_the_shelf_once_and_downloads()
        Using Web As New Site
            Book(Web)
            Rule("甲", Web.Url)
            ' Main is shown first because the test afterwards waits on SysFunction.DBookThr, so
            ' shelving a found book is expected to start its download.
            Dim Window As Main = Global.懒人读书.My.MyProject.Forms.Main
            Window.Show()
            Search("测试", Sub(Form)
                             Driver.WaitFor(Function() Form.DataGridView1.Rows.Count = 1)
                             Form.DataGridView1.CurrentCell = Form.DataGridView1.Rows(0).Cells(0)
                             Form.Button3.PerformClick()
                             ' The second press finds the book already on the shelf, and its
                             ' message is the only one expected.
                             Form.Button3.PerformClick()
                         End Sub)
            Assert.True(Driver.WaitFor(Function() Not SysFunction.DBookThr.IsAlive))
            Window.Close()
            Assert.Equal({"书架上已有此书：测试之书"}, User.Said)
            Assert.True(Directory.Exists("Book/测试之书/IMG"))
            Dim Config As New Clsxml("Book/测试之书/Config.xml")
            Assert.Equal({"甲", "测试之书", Web.Url & "book.html"}, {Config.GetNodeXml("书籍信息", "采集规则"), Config.GetNodeXml("书籍信息", "书籍名称"), Config.GetNodeXml("书籍信息", "书籍地址")})
            Assert.Equal({"第一章|11|11|11|11", "第二章|11|11|11|11", "第三章|11|11|11|11"}, Chapters("测试之书"))
        End Using
    End Sub
End Class
