Imports System.IO
Imports 懒人读书

''' <summary>
''' The rules that searching and downloading cut pages with: ClsFunction, Clsxml and ClsFile.
''' </summary>
Public Class FunctionTests
    ''' <summary>
    ''' One ClsFunction serves the checks below; xUnit builds a new class instance for each Fact, so
    ''' no state carries from one Fact to the next.
    ''' </summary>
    Private Cfun As New ClsFunction

    <Fact>
    Public Sub Extract_takes_the_first_span_and_puts_the_markers_back_on_True()
        ' Two paragraphs show that Extract stops at the first closing marker after the first
        ' opening one, giving "一" rather than "一</p><p>二".
        Dim Page As String = "<p>一</p><p>二</p>"
        Assert.Equal("一", Cfun.Extract(Page, "<p>", "</p>", "False"))
        Assert.Equal("<p>一</p>", Cfun.Extract(Page, "<p>", "</p>", "True"))
        ' When neither marker occurs, the "True" form still returns the two markers around an
        ' empty span, not "Errr".
        Assert.Equal("<b></b>", Cfun.Extract(Page, "<b>", "</b>", "True"))
        ' A start marker of "*" is expected to yield "Errr" even though the end marker does occur.
        Assert.Equal("Errr", Cfun.Extract(Page, "*", "</p>", "False"))
    End Sub

    <Fact>
    Public Sub Replacing_repeats_until_nothing_is_left()
        ' Removing "ab" from "aabb" leaves "ab", which holds "ab" again, so the replacement has to
        ' repeat until nothing matches; a single pass would leave "ab".
        Assert.Equal("", Cfun.ReplaceStr("aabb", "ab", ""))
        Assert.Equal("a,b", Cfun.ReplaceSame("a,,,b", ","))
        ' Each span from "<!--" through "-->", markers included, becomes "-", so both comments go
        ' and "x-y-z" remains.
        Assert.Equal("x-y-z", Cfun.MsgStrGetRece("x<!--1-->y<!--2-->z", "<!--", "-->", "-"))
    End Sub

    <Fact>
    Public Sub Html_is_encoded_for_storage_and_decoded_back()
        Dim Stored As String = Cfun.HtmlEncode("<a href=""x"">A & B</a>" & vbLf & vbLf & "next" & vbLf & "line")
        ' Spaces, quotes, "&" and angle brackets become entities, two line feeds become "</P><P> "
        ' and one becomes "<BR> ". The space after those tags stays plain, so line feeds are
        ' replaced after spaces are encoded.
        Assert.Equal("&lt;a&nbsp;href=&quot;x&quot;&gt;A&nbsp;&amp;&nbsp;B&lt;/a&gt;</P><P> next<BR> line", Stored)
        ' HtmlDecode must undo every one of those steps exactly, giving back the original string.
        Assert.Equal("<a href=""x"">A & B</a>" & vbLf & vbLf & "next" & vbLf & "line", Cfun.HtmlDecode(Stored))
    End Sub

    <Fact>
    Public Sub BadWordReplace_applies_both_kinds_of_entry_of_a_filter_file()
        Directory.CreateDirectory("Temp")
        ' The file is deleted so Clsxml starts from an empty document and not from an earlier
        ' run's entries.
        File.Delete("Temp/filter.xml")
        Dim Filter As New Clsxml("Temp/filter.xml")
        ' F0 has a mode but no marker, and the expected result shows that such an entry changes
        ' nothing.
        Filter.AddAppNode("F0", "过滤方式", "直接替换")
        Filter.AddAppNode("F1", "过滤方式", "直接替换")
        Filter.AddAppNode("F1", "字符标识1", "广告")
        ' A 条件过滤 entry removes everything from 字符标识1 through 字符标识2, markers included; a 直接替换 entry
        ' removes only its one marker.
        Filter.AddAppNode("F2", "过滤方式", "条件过滤")
        Filter.AddAppNode("F2", "字符标识1", "<script>")
        Filter.AddAppNode("F2", "字符标识2", "</script>")
        ' 广告 is removed outright and the whole script element by its two markers, which leaves
        ' "正文尾".
        Assert.Equal("正文尾", Cfun.BadWordReplace("正广告文<script>x()</script>尾", "Temp/filter.xml"))
        ' A filter file that does not exist leaves the text as it was.
        Assert.Equal("正广告文", Cfun.BadWordReplace("正广告文", "Temp/none.xml"))
    End Sub

    <Fact>
    Public Sub Clsxml_finds_or_creates_nodes_and_deletes_them()
        Directory.CreateDirectory("Temp")
        File.Delete("Temp/t.xml")
        Dim Xml As New Clsxml("Temp/t.xml")
        Assert.True(Xml.AddAppNode("a", "b", "1"))
        ' Writing an existing key again replaces its value; the second instance reads "2", which
        ' also shows each AddAppNode saves to disk.
        Assert.True(Xml.AddAppNode("a", "b", "2"))
        Assert.True(Xml.AddAppNode("a", "c", "3"))
        Dim Again As New Clsxml("Temp/t.xml")
        Assert.Equal("2", Again.GetNodeXml("a", "b"))
        Assert.Equal("Errr", Again.GetNodeXml("a", "x"))
        Assert.True(Again.DelAppXml("a", "b"))
        ' DelAppXml removes one key, and the fresh read confirms the change was saved.
        Assert.Equal("Errr", New Clsxml("Temp/t.xml").GetNodeXml("a", "b"))
        Assert.True(Again.DelNodeXml("a"))
        ' DelNodeXml drops the whole section, so a second call finds nothing and returns False,
        ' and key "c" goes with the section.
        Assert.False(Again.DelNodeXml("a"))
        Assert.Equal("Errr", New Clsxml("Temp/t.xml").GetNodeXml("a", "c"))
    End Sub

    <Fact>
    Public Sub Text_files_are_saved_and_read_in_GB2312()
        Directory.CreateDirectory("Temp")
        Dim Cfil As New ClsFile
        Assert.True(Cfil.SaveTxt("Temp/t.txt", "第一行" & vbCrLf & "第二行", "GB2312"))
        ' "第一行" is three characters of two bytes each in GB2312, so the file's first six bytes
        ' must be exactly those, with nothing written before them.
        Assert.Equal(Text.Encoding.GetEncoding("GB2312").GetBytes("第一行"), File.ReadAllBytes("Temp/t.txt").Take(6))
        ' ReadTxt ends every line with vbCrLf, so the result has a trailing line break that was
        ' never saved.
        Assert.Equal("第一行" & vbCrLf & "第二行" & vbCrLf, Cfil.ReadTxt("Temp/t.txt", "GB2312"))
    End Sub
End Class
