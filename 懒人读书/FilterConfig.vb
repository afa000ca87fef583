''' <summary>
''' Dialog for adding or editing one entry of a filter category. The entry is saved as
''' Root/&lt;ID&gt;/过滤方式, 字符标识1 and 字符标识2 in StartupPath/ActConfig/&lt;rule name&gt;/&lt;category&gt;.xml.
''' </summary>
Public Class FilterConfig
    ''' <summary>
    ''' Copied from FilterList on Load. TempStr = "编辑" means edit mode, and TempID then holds the
    ''' entry's element name.
    ''' </summary>
    Dim TempStr, TempID, Etemp, EName As String
    Dim Temp As Clsxml

    Private Sub FilterConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub FilterConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TempStr = FilterList.TempStr
        TempID = FilterList.TempID
        Etemp = FilterList.Etemp
        EName = FilterList.EName
        过滤方式.SelectedIndex = 0
        过滤方式.DropDownStyle = ComboBoxStyle.DropDownList
        Temp = New Clsxml(Application.StartupPath & "/ActConfig/" & EName & "/" & Etemp & ".xml")
        If TempStr = "编辑" Then
            过滤方式.Text = Temp.GetNodeXml(TempID, "过滤方式")
            字符标识1.Text = Temp.GetNodeXml(TempID, "字符标识1")
            字符标识2.Text = Temp.GetNodeXml(TempID, "字符标识2")
        Else
            ' A new entry gets a fresh element name; the letter in front keeps it a valid XML name.
            Do
                TempID = "F" & Cfun.FormatName()
            Loop While Temp.GetNodeXml(TempID, "过滤方式") <> "Errr"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If 字符标识1.Text = "" Then
            MsgBox("字符标识1不能为空！", MsgBoxStyle.Exclamation, "警告")
        Else
            Cfil.AddFolder(Application.StartupPath & "/ActConfig/" & EName)
            Temp.AddAppNode(TempID, "过滤方式", 过滤方式.Text)
            Temp.AddAppNode(TempID, "字符标识1", 字符标识1.Text)
            Temp.AddAppNode(TempID, "字符标识2", 字符标识2.Text)
            FilterList.Load_List()
            Me.Close()
        End If
    End Sub
End Class
