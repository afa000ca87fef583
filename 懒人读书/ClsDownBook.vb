''' <summary>
''' Downloads queued books one at a time. The queue is the "down" node of Temp/TempDownBook.xml, and
''' each child element's name is the folder of one book under Book/.
''' </summary>
Public Class ClsDownBook
    ''' <summary>
    ''' DownDs is opened on Book/&lt;Path&gt;/Book.mdb by DownBookOne and closed there. DownBookVol,
    ''' DownBookList and DownBookBody all write through it, so they only work while DownBookOne has
    ''' it open.
    ''' </summary>
    Dim DownDs As New ClsAccess
    ''' <summary>
    ''' VolSort and SSort are only ever incremented and never reset here, so volume and chapter sort
    ''' positions keep counting up across every book one instance processes.
    ''' </summary>
    Dim VolSort As Integer = 1
    Dim SSort As Integer = 1
    ''' <summary>
    ''' Path is the folder name of the book being processed. Start sets it from the queue, and
    ''' DownBookOne, DownBookInfo and DownImgContent use it to build their file paths.
    ''' </summary>
    Dim Path As String
    ''' <summary>
    ''' All progress and error text leaves the class through this event. The methods themselves only
    ''' return "Errr", False or content.
    ''' </summary>
    Public Event ReturnMsg(ByVal nReturn As String)
    ''' <summary>
    ''' Processing runs while Down_IsOff equals IsStop, and stops when the queue file is missing or
    ''' the "down" node has no children left.
    ''' </summary>
    Public Sub Start(ByVal IsStop As String)
        ' The flag is checked again on every recursive call. If Down_IsOff changes (for example to
        ' "Stop") while IsStop holds a different value, the next call does nothing and the chain
        ' ends.
        If SysFunction.Down_IsOff = IsStop Then

        
        Try
            ' Dir returns an empty string when nothing matches, so a missing queue file ends
            ' processing without a message.
            If FileSystem.Dir("Temp/TempDownBook.xml") = "" Then
                Exit Sub
            End If
            Dim Tempconfig As New Xml.XmlDocument
            ' Load, dequeue and save happen under one lock so that two threads using this same
            ' instance cannot take the same entry. The lock only excludes code that locks this
            ' instance.
            SyncLock Me
                Tempconfig.Load("Temp/TempDownBook.xml")
                Dim rootNode As Xml.XmlNode = Tempconfig.SelectSingleNode("Root")
                Dim downNode As Xml.XmlNode = rootNode.SelectSingleNode("down")
                ' FirstChild makes the queue first-in, first-out in document order.
                Dim tempNode As Xml.XmlNode = downNode.FirstChild
                If tempNode Is Nothing Then
                    Exit Sub
                Else
                    Path = tempNode.Name
                    ' The entry is removed and saved before the book is downloaded. A book whose
                    ' download fails or throws is therefore not taken from the queue again.
                    downNode.RemoveChild(tempNode)
                    Tempconfig.Save("Temp/TempDownBook.xml")
                End If
            End SyncLock
            ' The next book is handled by recursion rather than a loop. Each queued book adds one
            ' stack frame until the queue is empty or the flag differs.
            DownBookOne()
            Start(IsStop)
        Catch ex As Exception
            ' Any exception, including one thrown inside DownBookOne, ends the whole chain and
            ' shows the error text with the current Path appended.
            MsgBox(ex.ToString & Path)
        End Try
        End If
    End Sub


    Private Sub DownBookOne()
        ' A queued folder without Config.xml is skipped silently, and Start moves on to the next
        ' entry.
        If FileSystem.Dir("Book/" & Path & "/Config.xml") = "" Then
        Else

            Dim XmlBook As New Clsxml("Book/" & Path & "/Config.xml")
            ' The rule name stored in the book's Config.xml selects ActConfig/<name>/采集规则.xml,
            ' which supplies every start/end marker used by the methods below.
            Dim ActName As String = XmlBook.GetNodeXml("书籍信息", "采集规则")
            Dim XmlAct As New Clsxml("ActConfig/" & ActName & "/采集规则.xml")
            Dim BookName As String = XmlBook.GetNodeXml("书籍信息", "书籍名称")
            Dim BookUrl As String = XmlBook.GetNodeXml("书籍信息", "书籍地址")
            ' DownBookInfo runs before the database is opened, so a failed book page returns
            ' "Errr" and exits with nothing to close.
            Dim BookListUrl As String = DownBookInfo(ActName, BookUrl, XmlBook, XmlAct)
            If BookListUrl = "Errr" Then
                Exit Sub
            End If
            ' The database is opened only after the page info succeeded. Both later exits close it
            ' (after a failed volume scan, and after the chapter loop).
            DownDs.Open("Book/" & Path & "/Book.mdb")
            Dim DownVol As Boolean = DownBookVol(BookName, BookListUrl, ActName, XmlAct)
            If DownVol = False Then
                DownDs.Close()
                Exit Sub
            End If
            ' 99 marks a chapter as pending and 11 as done. When AutoDownImg is "Yes", chapters
            ' whose text is done but whose images are still pending are selected again.
            Dim sql As String = "Select * From Booklist Where IsDown=99"
            If SysFunction.Cini.Getini("Config", "AutoDownImg", "Yes", "Config.ini") = "Yes" Then
                sql &= " Or IsImg=99"
            End If
            sql &= " Order By Sort Asc"
            Dim ReadBody As OleDb.OleDbDataReader = DownDs.Read(sql)
            If ReadBody.HasRows Then
                While ReadBody.Read
                    ' The flag is read before each chapter, so a stop takes effect between
                    ' chapters and the chapter in progress still finishes.
                    If SysFunction.Down_IsOff = "Stop" Then
                        Exit While
                    End If
                    RaiseEvent ReturnMsg("正在下载章节：" & ReadBody("Title"))
                    DownBookBody(ReadBody("ID"), ReadBody("Url"), ActName, XmlAct)

                End While

            End If
            ReadBody.Close()
            DownDs.Close()
        End If
    End Sub
    ''' <summary>
    ''' DownBookInfo fetches the book page, cuts out the info block and extracts name, author,
    ''' cover, status, list link and intro from that block alone. It writes them into the book's
    ''' Config.xml and returns the list URL, or "Errr" on fetch, cut or exception failure.
    ''' </summary>
    Private Function DownBookInfo(ByVal ActName As String, ByVal Url As String, ByVal Xmlbook As Clsxml, ByVal XmlAct As Clsxml) As String
        Dim TempCode As String
        Try
            ' A timeout value that CInt cannot convert throws here, and the handler below turns
            ' that into "Errr".
            TempCode = SysFunction.CCod.GetCode(Url, XmlAct.GetNodeXml("搜索规则", "编码"), CInt(XmlAct.GetNodeXml("搜索规则", "超时时间")), XmlAct.GetNodeXml("书页规则", "书页预加载"))
            If TempCode = "Errr" Then
                RaiseEvent ReturnMsg("网站连接超时！！")
                Return "Errr"
            Else
                TempCode = SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍信息开始"), XmlAct.GetNodeXml("书页规则", "书籍信息结束"), "False")
            End If
            If TempCode = "Errr" Then
                RaiseEvent ReturnMsg("源码截取出错")
                Return "Errr"
            End If
            ' Each field follows the same steps: Extract between its start and end markers
            ' (passing that field's 包含 setting), BadWordReplace with that field's filter file,
            ' then HtmlEncode. A failed field is only reported, and its value is still passed to
            ' AddAppNode below.
            Dim BookName1 As String = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍名称开始"), XmlAct.GetNodeXml("书页规则", "书籍名称结束"), XmlAct.GetNodeXml("书页规则", "包含书名标签")), "ActConfig/" & ActName & "/书籍名称过滤.xml"))
            If BookName1 = "Errr" Or BookName1 = "" Then
                RaiseEvent ReturnMsg("书籍名称：获取出错")
            Else
                RaiseEvent ReturnMsg("书籍名称：" & BookName1)
            End If
            Dim Author As String = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍作者开始"), XmlAct.GetNodeXml("书页规则", "书籍作者结束"), XmlAct.GetNodeXml("书页规则", "包含作者标签")), "ActConfig/" & ActName & "/书籍作者过滤.xml"))
            If Author = "Errr" Or Author = "" Then
                RaiseEvent ReturnMsg("书籍作者：获取出错")
            Else
                RaiseEvent ReturnMsg("书籍作者：" & Author)
            End If
            Dim FrontC As String = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍封面开始"), XmlAct.GetNodeXml("书页规则", "书籍封面结束"), XmlAct.GetNodeXml("书页规则", "包含封面标签")), "ActConfig/" & ActName & "/书籍封面过滤.xml"))
            If FrontC = "Errr" Or FrontC = "" Then
                RaiseEvent ReturnMsg("书籍封面：获取出错")
            Else
                ' If the cover download fails, the shared skin image is used. The stored cover
                ' path begins with a slash.
                If SysFunction.Cfil.DownWebFile(FrontC, "Book/" & Path & "/Frontc.jpg") = True Then
                    FrontC = "/Book/" & Path & "/Frontc.jpg"
                Else
                    FrontC = "/Skin/Frontc.jpg"
                End If
                RaiseEvent ReturnMsg("书籍封面：" & FrontC)
            End If
            Dim Zt As String = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍状态开始"), XmlAct.GetNodeXml("书页规则", "书籍状态结束"), XmlAct.GetNodeXml("书页规则", "包含状态标签")), "ActConfig/" & ActName & "/书籍状态过滤.xml"))
            If Zt = "Errr" Or Zt = "" Then
                RaiseEvent ReturnMsg("书籍状态：获取出错")
            Else
                RaiseEvent ReturnMsg("书籍状态：" & Zt)
            End If
            Dim BookListUrl As String
            ' When the rule says the chapter list is on the book page itself, the page URL is
            ' reused. Otherwise the list link is extracted from the info block.
            If XmlAct.GetNodeXml("书页规则", "目录在同一页") = "False" Then
                BookListUrl = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍目录开始"), XmlAct.GetNodeXml("书页规则", "书籍目录结束"), "False"), "ActConfig/" & ActName & "/书籍目录过滤.xml"))
            Else
                BookListUrl = Url
            End If


            If BookListUrl = "Errr" Or BookListUrl = "" Then
                RaiseEvent ReturnMsg("书籍列表地址：获取出错")
            Else
                ' The prefix is concatenated as is, with no slash inserted. For example, prefix
                ' "P/" and link "list.html" give "P/list.html". "Errr" is returned unchanged, and
                ' DownBookOne stops on it.
                If Not BookListUrl.ToLower.StartsWith("http://") And Not BookListUrl.ToLower.StartsWith("https://") Then BookListUrl = XmlAct.GetNodeXml("目录规则", "目录绝对地址") & BookListUrl
                RaiseEvent ReturnMsg("书籍列表地址：" & BookListUrl)
            End If
            Dim Intro As String = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍简介开始"), XmlAct.GetNodeXml("书页规则", "书籍简介结束"), XmlAct.GetNodeXml("书页规则", "包含简介标签")), "ActConfig/" & ActName & "/书籍简介过滤.xml"))
            If Intro = "Errr" Or Intro = "" Then
                RaiseEvent ReturnMsg("书籍简介：获取出错")
            Else
                RaiseEvent ReturnMsg("书籍简介：" & Intro)
            End If
            Xmlbook.AddAppNode("书籍信息", "书籍名称", BookName1)
            Xmlbook.AddAppNode("书籍信息", "书籍状态", Zt)
            Xmlbook.AddAppNode("书籍信息", "书籍作者", Author)
            Xmlbook.AddAppNode("书籍信息", "书籍简介", Intro)
            Xmlbook.AddAppNode("书籍信息", "书籍封面", FrontC)
            Xmlbook.AddAppNode("书籍信息", "目录地址", BookListUrl)
            Return BookListUrl

        Catch ex As Exception
            RaiseEvent ReturnMsg("书籍信息获取出错：" & ex.Message)
            Return "Errr"
        End Try
    End Function
    ''' <summary>
    ''' DownBookVol fetches the list page and cuts out the list block. It then splits the block into
    ''' volumes (or treats all of it as one volume), inserts or updates each volume row by title,
    ''' and passes each volume's text to DownBookList. It returns False on a bad URL, a failed fetch
    ''' or cut, or an exception.
    ''' </summary>
    Private Function DownBookVol(ByVal BookName As String, ByVal BookListUrl As String, ByVal ActName As String, ByVal XmlAct As Clsxml) As Boolean
        Dim TempCode As String
        Try
            ' An empty URL and a URL equal to the bare 目录绝对地址 prefix are both rejected before any
            ' request is made.
            If BookListUrl = "" Or BookListUrl = Nothing Or BookListUrl = XmlAct.GetNodeXml("目录规则", "目录绝对地址") Then
                RaiseEvent ReturnMsg("书籍目录地址异常，无法采集！")
                Return False
            End If
            TempCode = SysFunction.CCod.GetCode(BookListUrl, XmlAct.GetNodeXml("搜索规则", "编码"), CInt(XmlAct.GetNodeXml("搜索规则", "超时时间")), XmlAct.GetNodeXml("目录规则", "目录预加载"))
            If TempCode = "Errr" Then
                RaiseEvent ReturnMsg("网站连接超时！！")
                Return False
            Else
                TempCode = SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("目录规则", "目录开始"), XmlAct.GetNodeXml("目录规则", "目录结束"), "False")
            End If
            If TempCode = "Errr" Then
                RaiseEvent ReturnMsg("源码截取出错")
                Return False
            End If
            If XmlAct.GetNodeXml("目录规则", "使用分卷") = "True" Then
                ' Index 0 of the split holds the text before the first separator and is skipped.
                ' For example, "A|V1|V2" split on "|" processes only "V1" and "V2". With no
                ' separator present, UBound is 0 and no volume is read.
                Dim Vollist() As String = Split(TempCode, XmlAct.GetNodeXml("目录规则", "分卷分割"))
                For i As Integer = 1 To UBound(Vollist)
                    Dim VolName As String = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(Vollist(i), XmlAct.GetNodeXml("目录规则", "卷名开始"), XmlAct.GetNodeXml("目录规则", "卷名结束"), XmlAct.GetNodeXml("目录规则", "包含分卷标签")), "ActConfig/" & ActName & "/分卷名称过滤.xml"))
                    ' The book title, when there is one, is removed from volume names. Names that come
                    ' out empty are skipped without advancing VolSort.
                    If BookName <> "" And InStr(VolName, BookName) <> 0 Then
                        VolName = VolName.Replace(BookName, "")
                    End If
                    VolName = Trim(SysFunction.Cfun.ReplaceSame(VolName, " "))
                    If VolName = "" Then
                    ElseIf VolName = "Errr" Then
                        RaiseEvent ReturnMsg("获取分卷名称失败！！")
                    Else
                        ' The volume title is the key. A title already present only gets its Sort
                        ' updated, and a title repeated in the list keeps the later position.
                        If DownDs.Isrepeated("Select * From BookVol Where Title='" & SqlText(VolName) & "'") Then
                            DownDs.Written("Update BookVol Set Sort=" & VolSort & " where Title='" & SqlText(VolName) & "'")
                        Else
                            RaiseEvent ReturnMsg("发现新分卷：" & VolName)
                            DownDs.Written("Insert Into BookVol(Title,Sort) Values('" & SqlText(VolName) & "'," & VolSort & ")")
                        End If
                        ' Chapters are linked to their volume by this title text, which
                        ' DownBookList stores in VolID.
                        DownBookList(Vollist(i), VolName, BookListUrl, BookName, ActName, XmlAct)
                        VolSort += 1
                    End If
                Next

            Else
                ' Without volumes, one fixed volume titled 正文 is used, and VolSort is not advanced
                ' in this branch.
                If DownDs.Isrepeated("Select * From BookVol Where Title='正文'") Then
                    DownDs.Written("Update BookVol Set Sort=" & VolSort & " where Title='正文'")
                Else
                    RaiseEvent ReturnMsg("发现新分卷：正文")
                    DownDs.Written("Insert Into BookVol(Title,Sort) Values('正文'," & VolSort & ")")
                End If
                DownBookList(TempCode, "正文", BookListUrl, BookName, ActName, XmlAct)
            End If
            
            Return True
        Catch ex As Exception
            RaiseEvent ReturnMsg("书籍目录获取出错：" & ex.Message)
            Return False
        End Try

    End Function
    Public Sub DownBookList(ByVal TempCode As String, ByVal VolName As String, ByVal BookListUrl As String, ByVal BookName As String, ByVal ActName As String, ByVal XmlAct As Clsxml)
        ' The split works as for volumes: the text before the first chapter separator (index 0) is
        ' skipped.
        Dim Booklist() As String = Split(TempCode, XmlAct.GetNodeXml("目录规则", "章节分割"))
        For i As Integer = 1 To UBound(Booklist)

            Dim BodyName As String = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(Booklist(i), XmlAct.GetNodeXml("目录规则", "章节名称开始"), XmlAct.GetNodeXml("目录规则", "章节名称结束"), XmlAct.GetNodeXml("目录规则", "包含章名标签")), "ActConfig/" & ActName & "/章节名称过滤.xml"))
            ' The volume name and the book title are removed from chapter names. For example,
            ' volume "V1" and chapter "V1 Ch3" become " Ch3", which is then trimmed to "Ch3".
            If InStr(BodyName, VolName) <> 0 Then
                BodyName = BodyName.Replace(VolName, "")
            End If
            If BookName <> "" And InStr(BodyName, BookName) <> 0 Then
                BodyName = BodyName.Replace(BookName, "")
            End If
            BodyName = Trim(SysFunction.Cfun.ReplaceSame(BodyName, " "))
            If BodyName = "" Then
            ElseIf BodyName = "Errr" Then
                RaiseEvent ReturnMsg("获取章节名称失败！！")
            Else

                Dim BodyUrl As String = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(Booklist(i), XmlAct.GetNodeXml("目录规则", "章节地址开始"), XmlAct.GetNodeXml("目录规则", "章节地址结束"), XmlAct.GetNodeXml("目录规则", "包含章链标签")), "ActConfig/" & ActName & "/章节地址过滤.xml"))
                ' A link that could not be extracted gets no prefix, so the check below drops it.
                If BodyUrl = "Errr" Or BodyUrl = "" Then
                ElseIf InStr(BodyUrl, "/") <> 0 Then
                    ' A link containing "/" that is not absolute gets the 正文绝对地址 prefix. A bare
                    ' file name goes to the branch below.
                    If Not BodyUrl.ToLower.StartsWith("http://") And Not BodyUrl.ToLower.StartsWith("https://") Then BodyUrl = XmlAct.GetNodeXml("正文规则", "正文绝对地址") & BodyUrl
                Else
                    ' A bare file name is resolved against the list URL's directory. For example,
                    ' list "X/a/index.html" and link "5.html" give "X/a/5.html".
                    BodyUrl = Left(BookListUrl, InStrRev(BookListUrl, "/") - 1) & "/" & BodyUrl

                End If
                If BodyUrl = "Errr" Or BodyUrl = "" Then

                Else
                    ' The chapter title is the key for the whole book. An existing row gets a new
                    ' Sort and Url but keeps its IsDown value, so its downloaded content is not
                    ' fetched again. New rows start as pending for text and images, with IsNew set
                    ' to 11.
                    If DownDs.Isrepeated("Select * From BookList Where Title='" & SqlText(BodyName) & "'") Then
                        DownDs.Written("Update BookList Set Sort='" & SSort & "',Url='" & SqlText(BodyUrl) & "' where Title='" & SqlText(BodyName) & "'")
                    Else
                        RaiseEvent ReturnMsg("发现新章节：" & BodyName)
                        DownDs.Written("Insert Into BookList(Title,VolID,Sort,Url,IsImg,IsDown,IsNew) Values('" & SqlText(BodyName) & "','" & SqlText(VolName) & "'," & SSort & ",'" & SqlText(BodyUrl) & "','99','99','11')")
                    End If
                    ' SSort advances only for chapters that have a usable link.
                    SSort += 1
                End If


            End If
        Next

    End Sub
    ''' <summary>
    ''' DownBookBody fetches the chapter page through its own ClsGetWebCode and cuts out the
    ''' content. It optionally inlines TXT files and localizes images, then filters and encodes the
    ''' text and writes the row as done before the configured pause.
    ''' </summary>
    Public Sub DownBookBody(ByVal BodyID As Integer, ByVal BodyUrl As String, ByVal ActName As String, ByVal XmlAct As Clsxml)
        ' Each flag stays 99 when its step is turned off or fails, and becomes 11 only on success.
        ' With IsDownImg off, IsImg stays 99, so the chapter is selected again by the AutoDownImg
        ' query.
        Dim IsImg As Integer = 99
        Dim IsTxt As Integer = 99
        Dim DownCode As New ClsGetWebCode
        Dim TempCode As String = DownCode.GetCode(BodyUrl, XmlAct.GetNodeXml("搜索规则", "编码"), CInt(XmlAct.GetNodeXml("搜索规则", "超时时间")), XmlAct.GetNodeXml("正文规则", "章节预加载"))
        If TempCode = "Errr" Then
            RaiseEvent ReturnMsg("网站连接超时")
            Exit Sub
        End If
        ' On a failed fetch or cut the row is left untouched, so it stays IsDown=99 and is picked
        ' up on the next run.
        Dim BodyContent As String = SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("正文规则", "章节内容开始"), XmlAct.GetNodeXml("正文规则", "章节内容结束"), "False"), "ActConfig/" & ActName & "/章节内容过滤.xml")
        If BodyContent = "Errr" Or BodyContent = "" Then
            RaiseEvent ReturnMsg("源码截取出错")
            Exit Sub
        Else
            Try
                ' The TXT step runs first so that images inside inlined text files are also found
                ' by the image step.
                If SysFunction.Cini.Getini("Config", "IsDownTxt", "Yes", "Config.ini") = "Yes" Then
                    Dim TxtContent As String = DownTXTContent(BodyContent, ActName)
                    If TxtContent = "Errr" Then
                        RaiseEvent ReturnMsg("TXT下载出错")
                    Else
                        IsTxt = 11
                        BodyContent = TxtContent
                    End If
                End If
                If SysFunction.Cini.Getini("Config", "IsDownImg", "Yes", "Config.ini") = "Yes" Then
                    Dim ImgContemt As String = DownImgContent(BodyContent)
                    If ImgContemt = "Errr" Then
                        RaiseEvent ReturnMsg("图片下载出错")
                    Else
                        IsImg = 11
                        BodyContent = ImgContemt
                    End If
                End If
            Catch ex As Exception
                ' After an exception, BodyContent keeps whatever was last assigned to it, and the
                ' row is still written as done.
                RaiseEvent ReturnMsg("图文识别出错")
            End Try
            ' The content filter is applied a second time, to the result of the TXT and image
            ' steps, before HtmlEncode and storage.
            Dim BodyContent1 As String = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(BodyContent, "ActConfig/" & ActName & "/章节内容过滤.xml"))
            DownDs.Written("Update BookList Set IsDown=11,IsImg=" & IsImg & ",IsTxt=" & IsTxt & ",Content='" & SqlText(BodyContent1) & "' Where ID=" & BodyID)
            RaiseEvent ReturnMsg("下载完成")

            ' DownSleep is a pause in seconds between chapters, and "0" skips it. A value CInt
            ' cannot convert throws up to Start's handler.
            Dim time As String = SysFunction.Cini.Getini("Config", "DownSleep", "0", "Config.ini")
            If time <> "0" Then
                System.Threading.Thread.Sleep(CInt(time) * 1000)
            End If
        End If


    End Sub
    ''' <summary>
    ''' DownTXTContent finds each script tag whose src ends in .txt and downloads that file to
    ''' Temp/TempTXT. It reads the file with the configured encoding and deletes it, then puts the
    ''' file's text in place of the URL and strips the configured call markers. A failed download
    ''' returns "Errr", while an exception returns the text as replaced so far.
    ''' </summary>
    Public Function DownTXTContent(ByVal TempCode As String, ByVal ActName As String) As String

        Try
            ' Group 1 captures an optional quote, and \1 requires the same quote to close the
            ' value. Group 2 is the URL. (?is) makes matching case-insensitive and lets the dot
            ' cross line breaks.
            Dim g As New System.Text.RegularExpressions.Regex("(?is)<script.*?src=(['""]?)([^\s'"">]+\.(?:txt))\1[^>]*>")
            ' The match keeps the original input, so NextMatch walks the unmodified text even
            ' though TempCode is rewritten inside the loop.
            Dim m As System.Text.RegularExpressions.Match = g.Match(TempCode)
            While m.Success
                Dim XmlAct As New Clsxml("ActConfig/" & ActName & "/采集规则.xml")
                Dim Url As String = m.Groups(2).Value
                Dim LoadName As String = SysFunction.Cfun.FormatName
                If SysFunction.Cfil.DownWebFile(Url, "Temp/TempTXT/" & LoadName & ".txt") = True Then
                    Dim content As String = SysFunction.Cfil.ReadTxt("Temp/TempTXT/" & LoadName & ".txt", XmlAct.GetNodeXml("正文规则", "TXT文件编码"))
                    SysFunction.Cfil.DelFile("Temp/TempTXT/" & LoadName & ".txt")
                    ' Replace swaps every occurrence of the URL text. The surrounding script
                    ' markup is removed only through the two marker replacements that follow.
                    TempCode = TempCode.Replace(Url, content)
                    TempCode = SysFunction.Cfun.ReplaceStr(TempCode, XmlAct.GetNodeXml("正文规则", "TXT调用开始"), "")
                    TempCode = SysFunction.Cfun.ReplaceStr(TempCode, XmlAct.GetNodeXml("正文规则", "TXT调用结束"), "")
                Else
                    Return "Errr"
                End If
                m = m.NextMatch()
            End While
            Return TempCode
        Catch ex As Exception
            Return TempCode
        End Try
    End Function
    Public Function DownImgContent(ByVal TempCode As String) As String

        Try
            ' The same quote-matching pattern is used here, but for img tags with any src.
            Dim g As New System.Text.RegularExpressions.Regex("(?is)<img.*?src=(['""]?)([^\s'"">]+)\1[^>]*>")
            Dim m As System.Text.RegularExpressions.Match = g.Match(TempCode)
            While m.Success
                Dim Url As String = m.Groups(2).Value
                Dim LoadName As String = SysFunction.Cfun.FormatName
                If SysFunction.Cfil.DownWebFile(Url, "Book/" & Path & "/IMG/" & LoadName & ".jpg") = True Then
                    ' Every occurrence of the remote URL becomes a path that starts with the
                    ' literal "[$path$]" followed by /Book/<Path>/IMG/<name>.jpg.
                    TempCode = TempCode.Replace(Url, "[$path$]/Book/" & Path & "/IMG/" & LoadName & ".jpg")
                Else
                    ' One failed image makes the whole result "Errr". The caller then keeps the
                    ' content as it was before this step, and images already saved stay on disk.
                    Return "Errr"
                End If
                m = m.NextMatch()
            End While
            Return TempCode
        Catch ex As Exception
            Return "Errr"
        End Try
    End Function
    ''' <summary>
    ''' Single quotes are doubled for SQL string literals, so "It's" becomes "It''s". Nothing is
    ''' returned as is.
    ''' </summary>
    Private Shared Function SqlText(ByVal Value As String) As String
        If Value Is Nothing Then Return Value
        Return Value.Replace("'", "''")
    End Function
End Class
