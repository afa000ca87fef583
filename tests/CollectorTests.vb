Imports System.IO
Imports 懒人读书

''' <summary>
''' 采集器: the rule list, a rule's dialog and its filter lists, driven as the program opens them.
''' </summary>
Public Class CollectorTests
    ''' <summary>
    ''' xUnit builds a new instance of this class for each Fact, so every test gets its own Driver,
    ''' and the constructor's Fresh runs again before each test.
    ''' </summary>
    Private User As New Driver

    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>
    ''' Lists each rule as "Name:Yx", ordered by ascending priority, so an assertion on the result
    ''' checks the order as well as the contents. The reader is closed before the list is returned.
    ''' </summary>
    Private Function Rules() As List(Of String)
        Dim Names As New List(Of String)
        Dim Reader = SysFunction.MyDs.Read("Select * From ActList Order By Yx Asc")
        Do While Reader.Read
            Names.Add(Reader("Name") & ":" & Reader("Yx"))
        Loop
        Reader.Close()
        Return Names
    End Function

    ''' <summary>
    ''' Opens 采集器, selects the rule and hands each dialog that opens to Drive.
    ''' </summary>
    Private Sub OpenList(ByVal RuleName As String, ByVal Drive As Action(Of Form))
        Dim List As ActList = Global.懒人读书.My.MyProject.Forms.ActList
        ' User.Run gets two things: the action that shows the list modally, and a handler that it
        ' calls with each form that opens, the list itself and any dialog opened from it.
        User.Run(Sub() List.ShowDialog(), Sub(Open)
                                              If Open Is List Then
                                                  ' The rule is picked by its name in column 1. Drive
                                                  ' then acts on the row of the current cell.
                                                  For Each Row As DataGridViewRow In List.DataGridView1.Rows
                                                      If Row.Cells(1).Value = RuleName Then List.DataGridView1.CurrentCell = Row.Cells(1)
                                                  Next
                                              End If
                                              ' Drive runs while the list is still open, so its
                                              ' button presses reach a live form. Only after that
                                              ' does the list close, which ends ShowDialog.
                                              Drive(Open)
                                              If Open Is List Then List.Close()
                                          End Sub)
    End Sub

    <Fact>
    Public Sub A_new_rule_keeps_its_markers_and_boxes_and_is_listed_by_priority()
        Dim Listed As New List(Of String)
        Dim Added As Integer
        ' The first 新增 dialog arrives while Added is 0 and saves "后" with priority 5. The second
        ' dialog saves "新规则" with priority 1. Listing by Yx must therefore put 新规则 first, even
        ' though it was added last.
        OpenList("", Sub(Open)
                         If TypeOf Open Is ActList Then
                             Dim List As ActList = Open
                             List.新增.PerformClick()
                             ' A Boolean added to the List(Of String) becomes "True" or "False".
                             ' Here it records that the edit and delete buttons turn on once a
                             ' rule exists.
                             Listed.Add(List.Button1.Enabled And List.Button2.Enabled)
                             List.新增.PerformClick()
                             ' The grid is read after both additions. The expected {"新规则", "后"}
                             ' shows that it is reloaded in priority order too.
                             For Each Row As DataGridViewRow In List.DataGridView1.Rows
                                 Listed.Add(Row.Cells(1).Value)
                             Next
                         ElseIf TypeOf Open Is ActConfig And Added = 0 Then
                             Added += 1
                             CType(Open, ActConfig).规则名称.Text = "后"
                             CType(Open, ActConfig).优先级.Text = "5"
                             CType(Open, ActConfig).Button2.PerformClick()
                             Open.Close()
                         ElseIf TypeOf Open Is ActConfig Then
                             Dim Config As ActConfig = Open
                             Config.规则名称.Text = "新规则"
                             Config.超时时间.Text = "3000"
                             Config.优先级.Text = "1"
                             Config.搜书地址.Text = "http://127.0.0.1:9/s?q={$Key$}"
                             Config.章节分割.Text = "<li>"
                             Config.使用分卷.Checked = True
                             Config.包含分卷标签.Checked = True
                             Config.包含章链标签.Checked = True
                             Config.章节预加载.Checked = True
                             Config.Button2.PerformClick()
                             Config.Close()
                         End If
                     End Sub)
        Assert.Equal({"新规则:1", "后:5"}, Rules())
        Assert.Equal({"True", "新规则", "后"}, Listed)
        Assert.Contains("保存完毕！", User.Said)
        Dim Saved As New Clsxml("ActConfig/新规则/采集规则.xml")
        Assert.Equal("3000", Saved.GetNodeXml("搜索规则", "超时时间"))
        Assert.Equal("http://127.0.0.1:9/s?q={$Key$}", Saved.GetNodeXml("搜索规则", "搜书地址"))
        Assert.Equal("<li>", Saved.GetNodeXml("目录规则", "章节分割"))
        Assert.Equal("True", Saved.GetNodeXml("目录规则", "使用分卷"))
        Assert.Equal("True", Saved.GetNodeXml("目录规则", "包含分卷标签"))
        ' 包含章名标签 was never checked, so it is saved as "False". 书页预加载 at the end is likewise left
        ' untouched.
        Assert.Equal("False", Saved.GetNodeXml("目录规则", "包含章名标签"))
        Assert.Equal("True", Saved.GetNodeXml("目录规则", "包含章链标签"))
        Assert.Equal("True", Saved.GetNodeXml("正文规则", "章节预加载"))
        Assert.Equal("False", Saved.GetNodeXml("书页规则", "书页预加载"))
    End Sub

    <Fact>
    Public Sub A_rule_without_a_name_is_refused_and_nothing_is_saved()
        OpenList("", Sub(Open)
                         If TypeOf Open Is ActList Then
                             CType(Open, ActList).新增.PerformClick()
                         ElseIf TypeOf Open Is ActConfig Then
                             CType(Open, ActConfig).Button2.PerformClick()
                             Open.Close()
                         End If
                     End Sub)
        ' The refusal must be the only message, so no save or confirmation message may follow it.
        Assert.Equal({"规则名称不能为空！"}, User.Said)
        Assert.Empty(Rules())
        ' The assertion passes whether ActConfig was never created or exists but is empty.
        Assert.False(Directory.Exists("ActConfig") AndAlso Directory.GetDirectories("ActConfig").Length > 0)
    End Sub

    <Fact>
    Public Sub A_letter_in_the_timeout_empties_the_box_and_a_number_is_saved_after()
        Dim Left As String = Nothing
        OpenList("", Sub(Open)
                         If TypeOf Open Is ActList Then
                             CType(Open, ActList).新增.PerformClick()
                         ElseIf TypeOf Open Is ActConfig Then
                             Dim Config As ActConfig = Open
                             Config.规则名称.Text = "数字"
                             Config.超时时间.Text = "x"
                             ' The text is read straight after the letter is typed, which catches
                             ' the box emptying itself before the valid number is entered.
                             Left = Config.超时时间.Text
                             Config.超时时间.Text = "5000"
                             Config.Button2.PerformClick()
                             Config.Close()
                         End If
                     End Sub)
        Assert.Equal("", Left)
        Assert.Contains("超时时间只能是数字", User.Said)
        ' The priority box is never touched, so the 2 here is the value the dialog supplies on its
        ' own.
        Assert.Equal({"数字:2"}, Rules())
        Assert.Equal("5000", New Clsxml("ActConfig/数字/采集规则.xml").GetNodeXml("搜索规则", "超时时间"))
    End Sub

    <Fact>
    Public Sub Editing_shows_every_saved_field_and_keeps_a_change()
        Rule("规则甲", "http://127.0.0.1:9/", Yx:=3)
        Dim Shown As New List(Of String)
        OpenList("规则甲", Sub(Open)
                            If TypeOf Open Is ActList Then
                                CType(Open, ActList).Button1.PerformClick()
                            ElseIf TypeOf Open Is ActConfig Then
                                Dim Config As ActConfig = Open
                                ' Booleans such as ReadOnly and Checked become "True" or "False"
                                ' in the list. Apart from the name and priority 3, the expected
                                ' values are those that Rule set up.
                                Shown.AddRange({Config.规则名称.Text, Config.规则名称.ReadOnly, Config.优先级.Text, Config.超时时间.Text, Config.搜书地址.Text,
                                                Config.章节分割.Text, Config.使用分卷.Checked, Config.目录在同一页.Checked, Config.TXT调用结束.Text})
                                ' Only the priority and the chapter separator change. Afterwards
                                ' the table must hold 7 and the XML must hold "<dd>", with the
                                ' name still 规则甲.
                                Config.优先级.Text = "7"
                                Config.章节分割.Text = "<dd>"
                                Config.Button2.PerformClick()
                                Config.Close()
                            End If
                        End Sub)
        Assert.Equal({"规则甲", "True", "3", "20000", "http://127.0.0.1:9/search.html?q={$Key$}", "<li>", "True", "False", """></script>"}, Shown)
        Assert.Equal({"规则甲:7"}, Rules())
        Assert.Equal("<dd>", New Clsxml("ActConfig/规则甲/采集规则.xml").GetNodeXml("目录规则", "章节分割"))
    End Sub

    <Fact>
    Public Sub Deleting_asks_first_then_removes_the_rule()
        Rule("规则甲", "http://127.0.0.1:9/")
        Rule("规则乙", "http://127.0.0.1:9/")
        OpenList("规则甲", Sub(Open)
                            If TypeOf Open Is ActList Then CType(Open, ActList).Button2.PerformClick()
                        End Sub)
        ' The confirmation question, naming the rule, is the only message. After it, 规则甲 is gone
        ' from the table and its XML is gone from disk, while 规则乙 stays.
        Assert.Equal({"记录删除后，将不能恢复！" & vbCrLf & "是否确认删除：规则甲"}, User.Said)
        Assert.Equal({"规则乙:2"}, Rules())
        Assert.False(File.Exists("ActConfig/规则甲/采集规则.xml"))
    End Sub

    <Fact>
    Public Sub An_exported_rule_comes_back_on_import_with_priority_2()
        Dim Exportable As Boolean = True
        ' With no rules, only the list opens, so the cast is safe, and the export button is
        ' expected to be off.
        OpenList("", Sub(Open) Exportable = CType(Open, ActList).Button4.Enabled)
        Assert.False(Exportable)
        Rule("规则乙", "http://127.0.0.1:9/", Yx:=9)
        Directory.CreateDirectory("Export")
        Dim Folder As String = Path.GetFullPath("Export")
        OpenList("规则乙", Sub(Open)
                            ' This press has no folder set. Any form that it opens is closed
                            ' without being answered.
                            If TypeOf Open Is ActList Then CType(Open, ActList).Button4.PerformClick() Else Open.Close()
                        End Sub)
        OpenList("规则乙", Sub(Open)
                            If TypeOf Open Is ActList Then
                                CType(Open, ActList).FolderBrowserDialog1.SelectedPath = Folder
                                CType(Open, ActList).Button4.PerformClick()
                            Else
                                ' This time the folder is set, and every other form is confirmed
                                ' through its AcceptButton.
                                Open.AcceptButton.PerformClick()
                            End If
                        End Sub)
        Assert.True(File.Exists("Export/规则乙/采集规则.xml"))
        ' The table and ActConfig are emptied, so the import has to recreate both the row and the
        ' files.
        SysFunction.MyDs.Written("Delete From ActList")
        Directory.Delete("ActConfig", True)
        Dim Import As Action = Sub() OpenList("", Sub(Open)
                                                      If TypeOf Open Is ActList Then
                                                          CType(Open, ActList).FolderBrowserDialog1.SelectedPath = Folder & "/规则乙"
                                                          CType(Open, ActList).Button3.PerformClick()
                                                      Else
                                                          Open.AcceptButton.PerformClick()
                                                      End If
                                                  End Sub)
        Import()
        ' The rule was exported with priority 9 but comes back with 2. The exported priority is
        ' therefore not carried over.
        Assert.Equal({"规则导出完毕", "如果系统中已有相同名称的规则，旧规则将会被覆盖，是否继续导入规则：规则乙 ！", "规则导入完毕"}, User.Said)
        Assert.Equal({"规则乙:2"}, Rules())
        ' The table is changed to 4 between the two imports. The second import overwrites the
        ' files but keeps the existing row and its priority, and adds no second row.
        SysFunction.MyDs.Written("Update ActList Set Yx=4")
        Import()
        Assert.Equal({"规则乙:4"}, Rules())
        Assert.Equal("<li>", New Clsxml("ActConfig/规则乙/采集规则.xml").GetNodeXml("目录规则", "章节分割"))
    End Sub

    <Fact>
    Public Sub Filter_entries_are_added_edited_and_deleted_and_then_applied()
        Rule("规则丙", "http://127.0.0.1:9/")
        Dim Entries As New List(Of FilterConfig)
        Dim Grid As DataGridView = Nothing
        Dim Left As Integer
        OpenList("规则丙", Sub(Open)
                            If TypeOf Open Is ActList Then
                                CType(Open, ActList).Button1.PerformClick()
                            ElseIf TypeOf Open Is ActConfig Then
                                CType(Open, ActConfig).TabControl1.SelectedIndex = 2
                                CType(Open, ActConfig).章节链接过滤.PerformClick()
                                Open.Close()
                            ElseIf TypeOf Open Is FilterList Then
                                Dim List As FilterList = Open
                                Grid = List.DataGridView1
                                ' Three presses open three new-entry dialogs, entries 1 to 3.
                                ' Button2 on row 0 opens entry 4 to edit 广告. Button3 on row 2
                                ' deletes 多余, which leaves 2 rows.
                                List.Button1.PerformClick()
                                List.Button1.PerformClick()
                                List.Button1.PerformClick()
                                Grid.CurrentCell = Grid.Rows(0).Cells(0)
                                List.Button2.PerformClick()
                                Grid.CurrentCell = Grid.Rows(2).Cells(0)
                                List.Button3.PerformClick()
                                Left = Grid.Rows.Count
                                List.Close()
                            ElseIf TypeOf Open Is FilterConfig Then
                                Dim Entry As FilterConfig = Open
                                Entries.Add(Entry)
                                Select Case Entries.Count
                                    Case 1
                                        Entry.字符标识1.Text = "广告"
                                    Case 2
                                        Entry.过滤方式.Text = "条件过滤"
                                        Entry.字符标识1.Text = "<script>"
                                        Entry.字符标识2.Text = "</script>"
                                    Case 3
                                        ' Entry 3 is saved once while 字符标识1 is still empty. That
                                        ' produces the "字符标识1不能为空！" message, and it is saved again
                                        ' after filling in.
                                        Entry.Button1.PerformClick()
                                        Entry.字符标识1.Text = "多余"
                                    Case 4
                                        ' The edit appends the filter mode as it is shown in the
                                        ' dialog, so the stored text becomes "广告|" followed by
                                        ' that mode. That is the text the replacement input starts
                                        ' with.
                                        Entry.字符标识1.Text &= "|" & Entry.过滤方式.Text
                                End Select
                                ' Every entry dialog, including the edit, ends with Button1, which
                                ' saves it.
                                Entry.Button1.PerformClick()
                            End If
                        End Sub)
        Assert.Equal({"字符标识1不能为空！", "记录删除后，将不能恢复！"}, User.Said)
        Assert.Equal(2, Left)
        Dim Filter As String = "ActConfig/规则丙/章节地址过滤.xml"
        Dim Cfun As New ClsFunction
        ' The edited "广告|直接替换" entry and the <script>…</script> span, removed by its two markers,
        ' are both stripped. "多余" stays because its entry was deleted, which leaves "文多余".
        Assert.Equal("文多余", Cfun.BadWordReplace("广告|直接替换文<script>x</script>多余", Filter))
    End Sub
End Class
