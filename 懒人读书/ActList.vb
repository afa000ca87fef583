' Lists the collection rules in the ActList table in ascending Yx order and manages them. Edit and
' add set TempStr before opening the ActConfig dialog; edit also sets TempID. Delete removes the
' rule's 采集规则.xml and its table row. Export copies the rule's ActConfig folder elsewhere, and
' import copies a chosen folder into ActConfig and registers it. The grid's rule name is used as
' the ActConfig folder name and as the table's Name key. Load_List rebuilds the grid and runs
' after each delete.
Imports System.Data.OleDb
Public Class ActList
    ''' <summary>
    ''' TempStr holds the mode ("编辑" or "新增") and TempID holds the selected rule name; both are
    ''' public and are set just before ActConfig is shown.
    ''' </summary>
    Public TempStr, TempID As String
    Private Sub ActList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub ActList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.DataGridView1.ReadOnly = True
        Call Load_List()
    End Sub
    Public Sub Load_List()
        ' Clearing columns as well as rows lets repeated calls rebuild the grid instead of
        ' appending duplicate columns.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Columns.Clear()
        Me.DataGridView1.Columns.Add("优先级", "优先级")
        Me.DataGridView1.Columns.Add("规则名称", "规则名称")
        Me.DataGridView1.Columns(0).Width = 50
        Me.DataGridView1.Columns(1).Width = 520
        ' Sorting is disabled so the rows keep the Yx order from the query.
        Me.DataGridView1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Me.DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        Dim MyReader As OleDbDataReader = SysFunction.MyDs.Read("Select * From ActList Order By Yx Asc")
        If MyReader.HasRows = True Then
            Me.Button1.Enabled = True
            Me.Button2.Enabled = True
            Me.Button4.Enabled = True
            Do While MyReader.Read
                Me.DataGridView1.Rows.Add(MyReader("Yx"), MyReader("Name"))
            Loop
        Else
            ' Edit, delete and export read CurrentRow, which is Nothing on an empty grid, so they
            ' are disabled here.
            Me.Button1.Enabled = False
            Me.Button2.Enabled = False
            Me.Button4.Enabled = False
        End If
        MyReader.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' This local variable shadows the public TempID field, so deleting leaves the field's
        ' value untouched.
        Dim TempID As String = Me.DataGridView1.CurrentRow.Cells("规则名称").Value
        If MessageBox.Show("记录删除后，将不能恢复！" & vbCrLf & "是否确认删除：" & TempID, "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            SysFunction.Cfil.DelFile(Application.StartupPath & "/ActConfig/" & TempID & "/采集规则.xml")
            ' Single quotes are doubled so a name containing a quote stays one SQL string literal.
            SysFunction.MyDs.Written("Delete From ActList Where Name='" & Replace(TempID, "'", "''") & "'")
            Call Load_List()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TempStr = "编辑"
        TempID = Me.DataGridView1.CurrentRow.Cells("规则名称").Value
        ' In VB, a String compared with = to Nothing is also true for "", so an empty name counts
        ' as no selection.
        If TempID = Nothing Then
            MsgBox("没有选中记录")
        Else
            ActConfig.ShowDialog()
        End If
    End Sub

    Private Sub 新增_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新增.Click
        TempStr = "新增"
        ActConfig.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.FolderBrowserDialog1.Description = "将采集规则：《" & Me.DataGridView1.CurrentRow.Cells("规则名称").Value & "导出到："
        Dim InputDir As DialogResult = Me.FolderBrowserDialog1.ShowDialog()
        If InputDir = Windows.Forms.DialogResult.OK Then
            ' Overwrite is True, so files already present in the target folder with the same rule
            ' name are replaced.
            My.Computer.FileSystem.CopyDirectory("ActConfig/" & Me.DataGridView1.CurrentRow.Cells("规则名称").Value, _
                                                 Me.FolderBrowserDialog1.SelectedPath & "/" & Me.DataGridView1.CurrentRow.Cells("规则名称").Value, True)
            MsgBox("规则导出完毕")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.FolderBrowserDialog1.Description = "请选定要导入的规则文件夹："
        Dim InputDir As DialogResult = Me.FolderBrowserDialog1.ShowDialog()
        ' SelectedPath is read even if the dialog was cancelled, but it is used only after the OK
        ' check below.
        Dim Tpath As String = Me.FolderBrowserDialog1.SelectedPath
        ' Takes the text after the last slash as the rule name, e.g. "/r/abc": length 6,
        ' last "/" at 3, Right(…, 3) gives "abc".
        Dim TFileName As String = Microsoft.VisualBasic.Right(Tpath, Microsoft.VisualBasic.Len(Tpath) - Microsoft.VisualBasic.InStrRev(Tpath, "/"))
        ' AndAlso shows the overwrite warning only when a folder was actually chosen.
        If InputDir = Windows.Forms.DialogResult.OK AndAlso MessageBox.Show("如果系统中已有相同名称的规则，旧规则将会被覆盖，是否继续导入规则：" & TFileName & " ！", "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            My.Computer.FileSystem.CopyDirectory(Tpath, "ActConfig/" & TFileName, True)
            ' A row is added only when the name is new, so re-importing an existing rule keeps its
            ' priority; new rules get Yx 2.
            If SysFunction.MyDs.Isrepeated("Select * From ActList Where Name='" & Replace(Trim(TFileName), "'", "''") & "'") = False Then
                SysFunction.MyDs.Written("Insert Into ActList(Name,Yx) Values('" & Replace(Trim(TFileName), "'", "''") & "',2)")
            End If
            MsgBox("规则导入完毕")
        End If
    End Sub
End Class
