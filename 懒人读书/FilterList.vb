' A form that shows the filter rules stored in one XML file in a grid and lets the user add, edit
' or delete them. On load it takes the rule name and ETemp value from ActConfig, and Load_List
' turns each child of the Root element into a grid row. Delete removes the selected node through
' Clsxml and reloads the grid. Add and edit set the public TempStr and TempID fields, then open
' FilterConfig as a dialog.
Imports System.Xml
Public Class FilterList
    Public TempID, TempStr, Etemp, EName As String
    Private Sub FilterList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub FilterList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Etemp = ActConfig.ETemp
        EName = ActConfig.规则名称.Text
        Me.DataGridView1.ReadOnly = True
        Call Load_List()
    End Sub
    Sub Load_List()
        ' Any error is ignored and execution goes on with the next statement, so a missing or
        ' malformed file does not raise.
        On Error Resume Next

        ' Columns are cleared as well as rows, so repeated reloads do not add duplicate columns.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Columns.Clear()

        Me.DataGridView1.Columns.Add("ID", "ID")
        Me.DataGridView1.Columns.Add("过滤类型", "过滤类型")
        Me.DataGridView1.Columns.Add("字符标识1", "字符标识1")
        Me.DataGridView1.Columns.Add("字符标识2", "字符标识2")

        Me.DataGridView1.Columns(0).Width = 65
        Me.DataGridView1.Columns(1).Width = 65
        Me.DataGridView1.Columns(2).Width = 225
        Me.DataGridView1.Columns(3).Width = 225


        Dim xn As XmlNode '读取过滤规则
        Dim xdoc As New XmlDocument
        ' The file path is StartupPath/ActConfig/<rule name>/<Etemp>.xml. The delete handler
        ' builds the same path, so the two must stay in step.
        xdoc.Load(Application.StartupPath & "/ActConfig/" & EName & "/" & Etemp & ".xml")
        Dim xtor As XmlNodeList = xdoc.SelectSingleNode("Root").ChildNodes

        ' This local TempID shadows the public field, so reloading never changes the field.
        Dim TempID, FlInfo, FlInfo1, FlInfo2 As String

        For Each xn In xtor
            FlInfo = ""
            FlInfo1 = ""
            FlInfo2 = ""
            ' A rule's ID is its element name, not an attribute.
            TempID = xn.Name
            Dim xe3 As XmlNode
            Dim xe4 As XmlNodeList = xn.ChildNodes
            ' Children that are missing leave empty strings, and for a repeated child the last one
            ' wins.
            For Each xe3 In xe4
                If xe3.Name = "字符标识1" Then
                    FlInfo1 = xe3.InnerText
                End If
                If xe3.Name = "字符标识2" Then
                    FlInfo2 = xe3.InnerText
                End If
                If xe3.Name = "过滤方式" Then
                    FlInfo = xe3.InnerText
                End If
            Next
            Me.DataGridView1.Rows.Add(New Object() {TempID, FlInfo, FlInfo1, FlInfo2})
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If DataGridView1.CurrentRow IsNot Nothing AndAlso MessageBox.Show("记录删除后，将不能恢复！", "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
            Dim Temps As String
            ' The element name shown in the ID column identifies the node to delete.
            Temps = DataGridView1.CurrentRow.Cells("ID").Value
            Dim xmlhandle As New Clsxml(Application.StartupPath & "/ActConfig/" & EName & "/" & Etemp & ".xml")
            xmlhandle.DelNodeXml(Temps)
            Call Load_List()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TempStr = "编辑"
        If DataGridView1.CurrentRow Is Nothing Then
            TempID = Nothing
        Else
            TempID = DataGridView1.CurrentRow.Cells("ID").Value
        End If
        ' In VB, comparing a string to Nothing is also true for an empty string, so an empty ID
        ' counts as no selection.
        If TempID = Nothing Then
            MsgBox("没有选中记录")
        Else
            FilterConfig.ShowDialog()
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TempStr = "新增"
        FilterConfig.ShowDialog()
    End Sub

End Class
