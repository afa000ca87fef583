''' <summary>
''' Dialog for creating or editing one scraping rule. The rule's name and priority go to the ActList
''' table, and every other field goes to StartupPath/ActConfig/&lt;rule name&gt;/采集规则.xml.
''' </summary>
Public Class ActConfig
    ''' <summary>
    ''' TempStr holds the mode copied from ActList, where "编辑" means edit an existing rule. TempID
    ''' holds the rule name to edit. Both are read only in Load.
    ''' </summary>
    Dim TempStr, TempID As String
    ''' <summary>
    ''' Each filter button sets this to a filter category name just before FilterList is shown. It
    ''' is Public, so it can be read from outside this form.
    ''' </summary>
    Public ETemp As String
    ''' <summary>
    ''' After disposal, reopening the form through its default instance gives a fresh form, so Load
    ''' runs again and reads the current ActList.TempStr and TempID.
    ''' </summary>
    Private Sub ActConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the mode and name from ActList and sets up both encoding combos. In edit mode it
    ''' fills every control from the ActList row and the rule's XML file. In any other mode the
    ''' controls keep their designer state.
    ''' </summary>
    Private Sub ActConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TempStr = ActList.TempStr
        TempID = ActList.TempID
        ' Both encoding combos start on their first item and accept only list entries, so a new
        ' rule is saved with the first listed encoding unless the user picks another.
        TXT文件编码.SelectedIndex = 0
        TXT文件编码.DropDownStyle = ComboBoxStyle.DropDownList
        编码.SelectedIndex = 0
        编码.DropDownStyle = ComboBoxStyle.DropDownList
        ' Only edit mode reads stored data. The name box is locked because Save uses the name both
        ' as the ActList key and as the folder name, so a changed name would save to a different
        ' row and folder.
        If TempStr = "编辑" Then
            Dim TempDR As OleDb.OleDbDataReader, Temp As Clsxml
            规则名称.Text = TempID
            规则名称.ReadOnly = True

            ' Single quotes are doubled to fit inside the SQL literal; for example, ab'c becomes
            ' ab''c.
            TempDR = MyDs.Read("Select * From ActList where Name='" & Replace(TempID, "'", "''") & "'")
            ' If no row matches, the priority box stays empty, and Save then refuses to continue
            ' until a number is entered.
            If TempDR.HasRows Then
                TempDR.Read()
                优先级.Text = TempDR.Item("Yx") & ""
            End If
            TempDR.Close()


            ' Uses the same StartupPath/ActConfig/<name>/采集规则.xml path that Save writes to.
            Temp = New Clsxml(Application.StartupPath & "/ActConfig/" & TempID & "/采集规则.xml")
            ' Flags are stored as the strings "True" and "False". Only an exact "True" ticks the
            ' box, and any other value leaves it as the designer set it.
            If Temp.GetNodeXml("搜索规则", "搜索预加载") = "True" Then 搜索预加载.Checked = True
            超时时间.Text = Temp.GetNodeXml("搜索规则", "超时时间")
            编码.Text = Temp.GetNodeXml("搜索规则", "编码")
            搜书地址.Text = Temp.GetNodeXml("搜索规则", "搜书地址")
            搜索列表开始.Text = Temp.GetNodeXml("搜索规则", "搜索列表开始")
            搜索列表结束.Text = Temp.GetNodeXml("搜索规则", "搜索列表结束")
            书籍分割.Text = Temp.GetNodeXml("搜索规则", "书籍分割")
            书名开始.Text = Temp.GetNodeXml("搜索规则", "书名开始")
            书名结束.Text = Temp.GetNodeXml("搜索规则", "书名结束")
            书页开始.Text = Temp.GetNodeXml("搜索规则", "书页开始")
            书页结束.Text = Temp.GetNodeXml("搜索规则", "书页结束")

            If Temp.GetNodeXml("书页规则", "书页预加载") = "True" Then 书页预加载.Checked = True
            书页绝对地址.Text = Temp.GetNodeXml("书页规则", "书页绝对地址")
            书籍信息开始.Text = Temp.GetNodeXml("书页规则", "书籍信息开始")
            书籍信息结束.Text = Temp.GetNodeXml("书页规则", "书籍信息结束")
            书籍名称开始.Text = Temp.GetNodeXml("书页规则", "书籍名称开始")
            书籍名称结束.Text = Temp.GetNodeXml("书页规则", "书籍名称结束")
            If Temp.GetNodeXml("书页规则", "包含书名标签") = "True" Then 包含书名标签.Checked = True
            书籍作者开始.Text = Temp.GetNodeXml("书页规则", "书籍作者开始")
            书籍作者结束.Text = Temp.GetNodeXml("书页规则", "书籍作者结束")
            If Temp.GetNodeXml("书页规则", "包含作者标签") = "True" Then 包含作者标签.Checked = True
            书籍封面开始.Text = Temp.GetNodeXml("书页规则", "书籍封面开始")
            书籍封面结束.Text = Temp.GetNodeXml("书页规则", "书籍封面结束")
            If Temp.GetNodeXml("书页规则", "包含封面标签") = "True" Then 包含封面标签.Checked = True
            书籍状态开始.Text = Temp.GetNodeXml("书页规则", "书籍状态开始")
            书籍状态结束.Text = Temp.GetNodeXml("书页规则", "书籍状态结束")
            If Temp.GetNodeXml("书页规则", "包含状态标签") = "True" Then 包含状态标签.Checked = True
            书籍目录开始.Text = Temp.GetNodeXml("书页规则", "书籍目录开始")
            书籍目录结束.Text = Temp.GetNodeXml("书页规则", "书籍目录结束")
            If Temp.GetNodeXml("书页规则", "目录在同一页") = "True" Then 目录在同一页.Checked = True
            书籍简介开始.Text = Temp.GetNodeXml("书页规则", "书籍简介开始")
            书籍简介结束.Text = Temp.GetNodeXml("书页规则", "书籍简介结束")
            If Temp.GetNodeXml("书页规则", "包含简介标签") = "True" Then 包含简介标签.Checked = True

            If Temp.GetNodeXml("目录规则", "目录预加载") = "True" Then 目录预加载.Checked = True
            目录绝对地址.Text = Temp.GetNodeXml("目录规则", "目录绝对地址")
            分卷分割.Text = Temp.GetNodeXml("目录规则", "分卷分割")
            If Temp.GetNodeXml("目录规则", "使用分卷") = "True" Then 使用分卷.Checked = True
            目录开始.Text = Temp.GetNodeXml("目录规则", "目录开始")
            目录结束.Text = Temp.GetNodeXml("目录规则", "目录结束")
            卷名开始.Text = Temp.GetNodeXml("目录规则", "卷名开始")
            卷名结束.Text = Temp.GetNodeXml("目录规则", "卷名结束")
            If Temp.GetNodeXml("目录规则", "包含分卷标签") = "True" Then 包含分卷标签.Checked = True
            章节分割.Text = Temp.GetNodeXml("目录规则", "章节分割")
            章名开始.Text = Temp.GetNodeXml("目录规则", "章节名称开始")
            章名结束.Text = Temp.GetNodeXml("目录规则", "章节名称结束")
            If Temp.GetNodeXml("目录规则", "包含章名标签") = "True" Then 包含章名标签.Checked = True
            章链开始.Text = Temp.GetNodeXml("目录规则", "章节地址开始")
            章链结束.Text = Temp.GetNodeXml("目录规则", "章节地址结束")
            If Temp.GetNodeXml("目录规则", "包含章链标签") = "True" Then 包含章链标签.Checked = True


            If Temp.GetNodeXml("正文规则", "章节预加载") = "True" Then 章节预加载.Checked = True
            正文绝对地址.Text = Temp.GetNodeXml("正文规则", "正文绝对地址")
            章节内容开始.Text = Temp.GetNodeXml("正文规则", "章节内容开始")
            章节内容结束.Text = Temp.GetNodeXml("正文规则", "章节内容结束")
            ' The stored text is assigned to a list-only combo, so the value should be one of its
            ' listed encodings.
            TXT文件编码.Text = Temp.GetNodeXml("正文规则", "TXT文件编码")
            TXT调用开始.Text = Temp.GetNodeXml("正文规则", "TXT调用开始")
            TXT调用结束.Text = Temp.GetNodeXml("正文规则", "TXT调用结束")
        End If
    End Sub

    ''' <summary>
    ''' Checks the required fields, then updates or inserts the ActList row. It makes sure the rule
    ''' folder exists and writes every field to the XML file under the same section and key names
    ''' Load reads. Last, it refreshes ActList's list.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The fields are checked in order, and only the first empty one is reported, so nothing is
        ' written until all three are filled.
        If 规则名称.Text = "" Then
            MsgBox("规则名称不能为空！", MsgBoxStyle.Exclamation, "警告")

        ElseIf 超时时间.Text = "" Then
            MsgBox("超时时间不能为空！", MsgBoxStyle.Exclamation, "警告")

        ElseIf 优先级.Text = "" Then
            MsgBox("优先级不能为空！", MsgBoxStyle.Exclamation, "警告")

        Else
            ' When Isrepeated is True for the trimmed name, the existing row is updated; otherwise
            ' a new row is inserted. This keeps one row per name across repeated saves.
            If MyDs.Isrepeated("Select * From ActList Where Name='" & Replace(Trim(规则名称.Text), "'", "''") & "'") Then
                ' 优先级 only holds numeric text, but IsNumeric accepts decimals. CInt rounds "2.6"
                ' to 3 and rounds halves to even, so "2.5" becomes 2. A value outside the Integer
                ' range throws.
                MyDs.Written("Update ActList Set Name='" & Replace(Trim(规则名称.Text), "'", "''") & "' ,Yx=" & CInt(优先级.Text) & " where Name='" & Replace(Trim(规则名称.Text), "'", "''") & "'")
            Else
                MyDs.Written("Insert Into ActList(Name,Yx) Values('" & Replace(Trim(规则名称.Text), "'", "''") & "'," & CInt(优先级.Text) & ")")
            End If
            ' The folder is created before the XML file at that path is written to.
            Cfil.AddFolder(Application.StartupPath & "/ActConfig/" & Trim(规则名称.Text))
            Dim Temp = New Clsxml(Application.StartupPath & "/ActConfig/" & Trim(规则名称.Text) & "/采集规则.xml")
            ' Each checkbox is written as the literal "True" or "False" to match Load's comparison
            ' with "True".
            If 搜索预加载.Checked Then
                Temp.AddAppNode("搜索规则", "搜索预加载", "True")
            Else
                Temp.AddAppNode("搜索规则", "搜索预加载", "False")
            End If
            ' Values in the search section are trimmed. The other sections below are saved exactly
            ' as typed, so leading or trailing spaces in their start and end markers are kept.
            Temp.AddAppNode("搜索规则", "超时时间", Trim(超时时间.Text))
            Temp.AddAppNode("搜索规则", "编码", Trim(编码.Text))
            Temp.AddAppNode("搜索规则", "搜书地址", Trim(搜书地址.Text))
            Temp.AddAppNode("搜索规则", "搜索列表开始", Trim(搜索列表开始.Text))
            Temp.AddAppNode("搜索规则", "搜索列表结束", Trim(搜索列表结束.Text))
            Temp.AddAppNode("搜索规则", "书籍分割", Trim(书籍分割.Text))
            Temp.AddAppNode("搜索规则", "书名开始", Trim(书名开始.Text))
            Temp.AddAppNode("搜索规则", "书名结束", Trim(书名结束.Text))
            Temp.AddAppNode("搜索规则", "书页开始", Trim(书页开始.Text))
            Temp.AddAppNode("搜索规则", "书页结束", Trim(书页结束.Text))


            If 书页预加载.Checked Then
                Temp.AddAppNode("书页规则", "书页预加载", "True")
            Else
                Temp.AddAppNode("书页规则", "书页预加载", "False")
            End If
            If Microsoft.VisualBasic.Right(书页绝对地址.Text, 1) <> "/" Then 书页绝对地址.Text = 书页绝对地址.Text & "/"
            Temp.AddAppNode("书页规则", "书页绝对地址", 书页绝对地址.Text)
            Temp.AddAppNode("书页规则", "书籍信息开始", 书籍信息开始.Text)
            Temp.AddAppNode("书页规则", "书籍信息结束", 书籍信息结束.Text)
            Temp.AddAppNode("书页规则", "书籍名称开始", 书籍名称开始.Text)
            Temp.AddAppNode("书页规则", "书籍名称结束", 书籍名称结束.Text)
            If 包含书名标签.Checked Then
                Temp.AddAppNode("书页规则", "包含书名标签", "True")
            Else
                Temp.AddAppNode("书页规则", "包含书名标签", "False")
            End If
            Temp.AddAppNode("书页规则", "书籍作者开始", 书籍作者开始.Text)
            Temp.AddAppNode("书页规则", "书籍作者结束", 书籍作者结束.Text)
            If 包含作者标签.Checked Then
                Temp.AddAppNode("书页规则", "包含作者标签", "True")
            Else
                Temp.AddAppNode("书页规则", "包含作者标签", "False")
            End If
            Temp.AddAppNode("书页规则", "书籍封面开始", 书籍封面开始.Text)
            Temp.AddAppNode("书页规则", "书籍封面结束", 书籍封面结束.Text)
            If 包含封面标签.Checked Then
                Temp.AddAppNode("书页规则", "包含封面标签", "True")
            Else
                Temp.AddAppNode("书页规则", "包含封面标签", "False")
            End If
            Temp.AddAppNode("书页规则", "书籍状态开始", 书籍状态开始.Text)
            Temp.AddAppNode("书页规则", "书籍状态结束", 书籍状态结束.Text)
            If 包含状态标签.Checked Then
                Temp.AddAppNode("书页规则", "包含状态标签", "True")
            Else
                Temp.AddAppNode("书页规则", "包含状态标签", "False")
            End If
            Temp.AddAppNode("书页规则", "书籍目录开始", 书籍目录开始.Text)
            Temp.AddAppNode("书页规则", "书籍目录结束", 书籍目录结束.Text)
            If 目录在同一页.Checked Then
                Temp.AddAppNode("书页规则", "目录在同一页", "True")
            Else
                Temp.AddAppNode("书页规则", "目录在同一页", "False")
            End If
            Temp.AddAppNode("书页规则", "书籍简介开始", 书籍简介开始.Text)
            Temp.AddAppNode("书页规则", "书籍简介结束", 书籍简介结束.Text)
            If 包含简介标签.Checked Then
                Temp.AddAppNode("书页规则", "包含简介标签", "True")
            Else
                Temp.AddAppNode("书页规则", "包含简介标签", "False")
            End If

            ' The catalogue section follows. Its keys must stay in step with the reads in Load,
            ' since a renamed key here would read back as empty or unchecked.
            If 目录预加载.Checked Then
                Temp.AddAppNode("目录规则", "目录预加载", "True")
            Else
                Temp.AddAppNode("目录规则", "目录预加载", "False")
            End If
            Temp.AddAppNode("目录规则", "目录绝对地址", 目录绝对地址.Text)
            Temp.AddAppNode("目录规则", "分卷分割", 分卷分割.Text)
            If 使用分卷.Checked Then
                Temp.AddAppNode("目录规则", "使用分卷", "True")
            Else
                Temp.AddAppNode("目录规则", "使用分卷", "False")
            End If
            Temp.AddAppNode("目录规则", "目录开始", 目录开始.Text)
            Temp.AddAppNode("目录规则", "目录结束", 目录结束.Text)
            Temp.AddAppNode("目录规则", "卷名开始", 卷名开始.Text)
            Temp.AddAppNode("目录规则", "卷名结束", 卷名结束.Text)
            If 包含分卷标签.Checked Then
                Temp.AddAppNode("目录规则", "包含分卷标签", "True")
            Else
                Temp.AddAppNode("目录规则", "包含分卷标签", "False")
            End If
            Temp.AddAppNode("目录规则", "章节分割", 章节分割.Text)
            ' The XML keys 章节名称开始/结束 and 章节地址开始/结束 are fed by the controls 章名 and 章链, and Load
            ' maps them back the same way.
            Temp.AddAppNode("目录规则", "章节名称开始", 章名开始.Text)
            Temp.AddAppNode("目录规则", "章节名称结束", 章名结束.Text)
            If 包含章名标签.Checked Then
                Temp.AddAppNode("目录规则", "包含章名标签", "True")
            Else
                Temp.AddAppNode("目录规则", "包含章名标签", "False")
            End If
            Temp.AddAppNode("目录规则", "章节地址开始", 章链开始.Text)
            Temp.AddAppNode("目录规则", "章节地址结束", 章链结束.Text)
            If 包含章链标签.Checked Then
                Temp.AddAppNode("目录规则", "包含章链标签", "True")
            Else
                Temp.AddAppNode("目录规则", "包含章链标签", "False")
            End If

            ' The body section follows, with the same True/False convention for its flag.
            If 章节预加载.Checked Then
                Temp.AddAppNode("正文规则", "章节预加载", "True")
            Else
                Temp.AddAppNode("正文规则", "章节预加载", "False")
            End If
            Temp.AddAppNode("正文规则", "正文绝对地址", 正文绝对地址.Text)
            Temp.AddAppNode("正文规则", "章节内容开始", 章节内容开始.Text)
            Temp.AddAppNode("正文规则", "章节内容结束", 章节内容结束.Text)
            Temp.AddAppNode("正文规则", "TXT文件编码", TXT文件编码.Text)
            Temp.AddAppNode("正文规则", "TXT调用开始", TXT调用开始.Text)
            Temp.AddAppNode("正文规则", "TXT调用结束", TXT调用结束.Text)
            ' Reloads ActList's list so a new rule or a changed priority shows there after saving.
            ActList.Load_List()
            ' The message appears only after the database row and every XML node have been
            ' written.
            MsgBox("保存完毕！")
        End If

    End Sub

    ''' <summary>
    ''' Each filter button sets ETemp, then shows FilterList modally. ShowDialog blocks until
    ''' FilterList closes, so ETemp keeps this value for the whole time that dialog is open.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ETemp = "书籍名称过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ETemp = "书籍地址过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ETemp = "书籍名称过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ETemp = "书籍作者过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ETemp = "书籍封面过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ETemp = "书籍状态过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ETemp = "书籍目录过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ETemp = "书籍简介过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub 分卷名称过滤_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 分卷名称过滤.Click
        ETemp = "分卷名称过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub 章节名称过滤_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 章节名称过滤.Click
        ETemp = "章节名称过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub 章节链接过滤_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 章节链接过滤.Click
        ' The button named 章节链接过滤 sets the category 章节地址过滤, which follows the 章节地址 naming used by
        ' the XML keys.
        ETemp = "章节地址过滤"
        FilterList.ShowDialog()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ETemp = "章节内容过滤"
        FilterList.ShowDialog()
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which disposes the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any text IsNumeric rejects empties the whole box, not just the bad character. This also runs
    ''' when Load fills the box from XML, so a stored non-numeric timeout appears empty. IsNumeric
    ''' accepts values such as "1.5".
    ''' </summary>
    Private Sub 超时时间_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 超时时间.TextChanged
        If Not IsNumeric(超时时间.Text) Then
            超时时间.Text = ""
            MsgBox("超时时间只能是数字")
        End If
    End Sub

    ''' <summary>
    ''' Same check as the timeout box. A decimal such as "3.7" passes here and is rounded by CInt
    ''' when the rule is saved.
    ''' </summary>
    Private Sub 优先级_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 优先级.TextChanged
        If Not IsNumeric(优先级.Text) Then
            优先级.Text = ""
            MsgBox("优先级只能是数字")
        End If
    End Sub

    ''' <summary>
    ''' Puts the {$Key$} token at the caret in the search-address box, replacing any selected text,
    ''' so it lands exactly where the cursor is.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        搜书地址.SelectedText = "{$Key$}"
    End Sub
End Class
