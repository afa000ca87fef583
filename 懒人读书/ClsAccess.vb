' Wraps one shared OleDbConnection to an Access database file. Open sets the Jet connection string
' and opens it, and Read, Written and Isrepeated all run their SQL on that same connection. Close
' closes and disposes it. Open must succeed before any query runs; a failed open only shows a
' message box, so later calls then throw or return False.
Imports System.Data.OleDb

Public Class ClsAccess

    Public Conn As New OleDbConnection

    Dim cmd As OleDbCommand
    Public ds As New DataSet
    Public Sub Open(ByVal DBName As String)
        Dim Str As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + DBName
        Conn.ConnectionString = Str
        Try
            Conn.Open()
        Catch
            MsgBox("数据库打开失败！" + DBName, MsgBoxStyle.Exclamation, "警告")
        End Try
    End Sub

    Public Function Close() As Boolean
        Try
            Conn.Close()
            Conn.Dispose()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function Read(ByVal strSQL As String) As OleDbDataReader
        ' If the query fails, its exception reaches the caller.
        Dim readCmd As New OleDbCommand(strSQL, Conn)
        Return readCmd.ExecuteReader
    End Function

    ''' <summary>
    ''' Any error gives False without its reason, and the affected-row count is dropped, so an
    ''' UPDATE matching no rows still returns True.
    ''' </summary>
    Public Function Written(ByVal cmdText As String) As Boolean
        Try
            Dim mycmd As OleDbCommand = New OleDbCommand(cmdText, Conn)
            mycmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function Isrepeated(ByVal sqlStr As String) As Boolean
        ' The reader is closed again, so it does not stay open on the shared connection.
        Dim Reader As OleDbDataReader = Read(sqlStr)
        ' True when the query returns at least one row.
        Isrepeated = Reader.HasRows
        Reader.Close()
    End Function
End Class
