Imports System.Threading
''' <summary>
''' Searches every rule's site for a keyword through ClsSearch and adds a found book to the shelf.
''' </summary>
Public Class SearchBooK

    Private WithEvents MySearch As New ClsSearch

    Private Sub SearchBooK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Search_IsOff = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Queues one entry per rule in Temp/TempSearchBook.xml, then starts one thread per rule on the
    ''' shared ClsSearch, which takes the entries one at a time.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(关键字.Text) = "" Then
            MsgBox("关键字不能为空！", MsgBoxStyle.Exclamation, "警告")
            Exit Sub
        End If
        DataGridView1.Rows.Clear()
        Cfil.DelFile("Temp/TempSearchBook.xml")
        Dim Temp As New Clsxml("Temp/TempSearchBook.xml")
        Search_Taski = 0
        Dim MyReader As OleDb.OleDbDataReader = MyDs.Read("Select * From ActList Order By Yx Asc")
        Do While MyReader.Read
            Temp.AddAppNode("Search", MyReader("Name"), Trim(关键字.Text))
            Search_Taski += 1
        Loop
        MyReader.Close()
        Search_Thri = Search_Taski
        Search_IsOff = True
        For i As Integer = 1 To Search_Taski
            Dim SearchThr As New Thread(AddressOf MySearch.start)
            SearchThr.IsBackground = True
            SearchThr.Start()
        Next
    End Sub

    Private Sub MySearch_ReturnMsg(ByVal nReturn As ClsSearch.OutMsg) Handles MySearch.ReturnMsg
        DataGridView1.BeginInvoke(New System.EventHandler(AddressOf AddBook), New Object() {nReturn, System.EventArgs.Empty})
    End Sub

    Sub AddBook(ByVal TempBook As Object, ByVal e As System.EventArgs)
        DataGridView1.Rows.Add(TempBook.BookName, TempBook.BookAct, TempBook.BookUrl)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Search_IsOff = False
    End Sub

    ''' <summary>
    ''' Puts the selected book on the shelf as Book/&lt;folder&gt;/ and downloads it. The folder is the
    ''' book name made a valid XML name, as Temp/TempDownBook.xml takes it for an element name.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If DataGridView1.CurrentRow Is Nothing Then
            MsgBox("没有选中记录")
            Exit Sub
        End If
        Dim BookName As String = DataGridView1.CurrentRow.Cells("书名").Value
        Dim BookPath As String = Xml.XmlConvert.EncodeLocalName(Trim(BookName))
        If IO.Directory.Exists("Book/" & BookPath) Then
            MsgBox("书架上已有此书：" & BookName, MsgBoxStyle.Exclamation, "警告")
            Exit Sub
        End If
        Cfil.AddFolder("Book/" & BookPath & "/IMG")
        Cfil.CopyFile("Book.mdb", "Book/" & BookPath & "/Book.mdb")
        Dim BookConfig As New Clsxml("Book/" & BookPath & "/Config.xml")
        BookConfig.AddAppNode("书籍信息", "采集规则", DataGridView1.CurrentRow.Cells("规则").Value)
        BookConfig.AddAppNode("书籍信息", "书籍名称", Cfun.HtmlEncode(BookName))
        BookConfig.AddAppNode("书籍信息", "书籍地址", DataGridView1.CurrentRow.Cells("地址").Value)
        Main.UpBookOne(BookPath)
    End Sub
End Class
