' Works through a queue of pending book searches kept in Temp/TempSearchBook.xml. start takes the
' first child of Root/Search under a lock, removes it and saves the file. It then runs that search
' and calls itself until the queue is empty. Each entry's element name picks a rule folder under
' ActConfig, and its text is the search key. SearchBookOne fetches and splits the results page
' using that folder's rules, and raises ReturnMsg once for each book it finds.
Imports System.Text

Public Class ClsSearch

    Public Event ReturnMsg(ByVal nReturn As OutMsg)

    Structure OutMsg

        Dim BookName As String

        Dim BookAct As String

        Dim BookUrl As String

    End Structure

    Public OutStr As OutMsg

    Sub start()
        Dim doc As System.Xml.XmlDocument
        Dim TempBookAct, TempBookKey As String

        ' Returns at once while SysFunction.Search_IsOff is False; SearchBookOne checks the same
        ' flag before each book, so a change to it also stops a search partway through its list.
        If SysFunction.Search_IsOff = False Then Exit Sub
        Try

            If Dir("Temp/TempSearchBook.xml") = "" Then Exit Sub

            doc = New System.Xml.XmlDocument

            ' The lock covers reading, removing and saving, so callers sharing this instance can't
            ' take the same entry; the search itself runs outside the lock.
            SyncLock (Me)
                doc.Load("Temp/TempSearchBook.xml")

                Dim objRoot As System.Xml.XmlNode = doc.SelectSingleNode("Root")
                Dim objSearch As System.Xml.XmlNode = objRoot.SelectSingleNode("Search")

                Dim ObjFirstChild As System.Xml.XmlNode = objSearch.FirstChild
                ' An empty Search node ends the recursion.
                If ObjFirstChild Is Nothing Then Exit Sub
                TempBookAct = ObjFirstChild.Name
                TempBookKey = ObjFirstChild.InnerText

                objSearch.RemoveChild(ObjFirstChild)


                doc.Save("Temp/TempSearchBook.xml")
            End SyncLock

            SearchBookOne(TempBookAct, TempBookKey)
            ' Each entry taken counts down once, however SearchBookOne ended.
            Threading.Interlocked.Decrement(SysFunction.Search_Thri)
            ' Recursion adds one stack frame per queued entry.
            start()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub SearchBookOne(ByVal ActName As String, ByVal SearchKey As String)

        Dim XmlAct As Clsxml = New Clsxml("ActConfig/" & ActName & "/采集规则.xml")

        Dim SearchUrl, RStr As String

        ' The key is trimmed and URL-encoded in the encoding named by the rule's 编码 entry, then
        ' put in place of {$Key$}.
        SearchUrl = XmlAct.GetNodeXml("搜索规则", "搜书地址").Replace("{$Key$}", System.Web.HttpUtility.UrlEncode(Trim(SearchKey), System.Text.Encoding.GetEncoding(XmlAct.GetNodeXml("搜索规则", "编码"))))

        RStr = SysFunction.CCod.GetCode(SearchUrl, XmlAct.GetNodeXml("搜索规则", "编码"), CInt(XmlAct.GetNodeXml("搜索规则", "超时时间")), XmlAct.GetNodeXml("搜索规则", "搜索预加载"))

        ' "Errr" is the failure marker from GetCode and Extract; on it this search yields nothing.
        If RStr = "Errr" Then Exit Sub

        RStr = SysFunction.Cfun.Extract(RStr, XmlAct.GetNodeXml("搜索规则", "搜索列表开始"), XmlAct.GetNodeXml("搜索规则", "搜索列表结束"), "False")

        If RStr = "Errr" Then Exit Sub

        Dim Bookarr() As String

        Bookarr = Split(RStr, XmlAct.GetNodeXml("搜索规则", "书籍分割"))

        Dim mi As Integer, BookName, BookUrl As String

        For mi = 0 To UBound(Bookarr)

            If SysFunction.Search_IsOff = False Then Exit Sub

            BookName = SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(Bookarr(mi), XmlAct.GetNodeXml("搜索规则", "书名开始"), XmlAct.GetNodeXml("搜索规则", "书名结束"), "False"), "ActConfig/" & ActName & "/书籍名称过滤.xml")

            If BookName = "Errr" Or BookName = "" Then GoTo NextOne

            BookUrl = SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(Trim(Bookarr(mi)), XmlAct.GetNodeXml("搜索规则", "书页开始"), XmlAct.GetNodeXml("搜索规则", "书页结束"), "False"), "ActConfig/" & ActName & "/书籍地址过滤.xml")

            If BookUrl = "Errr" Or BookUrl = "" Then GoTo NextOne

            If BookUrl.ToLower.StartsWith("http://") = False And BookUrl.ToLower.StartsWith("https://") = False Then BookUrl = XmlAct.GetNodeXml("书页规则", "书页绝对地址") & BookUrl

            Call SetStatus(BookName, ActName, BookUrl)
NextOne:
        Next

    End Sub

    ''' <summary>
    ''' OutStr is overwritten for each book, but the structure is passed ByVal, so each handler gets
    ''' its own copy.
    ''' </summary>
    Private Sub SetStatus(ByVal TempBookName As String, ByVal TempBookAct As String, ByVal TempBookUrl As String)
        OutStr.BookName = TempBookName
        OutStr.BookAct = TempBookAct
        OutStr.BookUrl = TempBookUrl
        RaiseEvent ReturnMsg(OutStr)
    End Sub

End Class
