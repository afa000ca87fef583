' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which Mono on Linux lacks.
' Compiled into 懒人读书, these types take the place of System.Data.OleDb's: only the members that
' ClsAccess, Main, ActList, ActConfig and ClsDownBook call. The work is handed on to SQLite through
' Mono.Data.Sqlite, so every .mdb file named by Data Source is a SQLite database.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend Db As SqliteConnection
        Private mConnectionString As String = ""

        Public Property ConnectionString() As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                Close()
                mConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Opens the file named by Data Source. A missing file fails as Jet does and creates nothing.
        ''' </summary>
        Public Sub Open()
            Dim File As String = ""
            For Each Part As String In Split(mConnectionString, ";")
                If Part.Trim.ToLower.StartsWith("data source=") Then File = Part.Substring(Part.IndexOf("=") + 1).Trim
            Next
            If Not IO.File.Exists(File) Then Throw New IO.FileNotFoundException("数据库不存在", File)
            ' WAL lets the window read a book while the download thread writes it; a locked file is
            ' waited on for up to 30 seconds.
            Db = New SqliteConnection("Data Source=" & File & ";Default Timeout=30;Journal Mode=WAL")
            Db.Open()
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then
                Db.Close()
                Db = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private Cmd As SqliteCommand

        Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
            Cmd = New SqliteCommand(CommandText, Connection.Db)
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Cmd.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Cmd.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataReader
        Private Reader As SqliteDataReader

        Friend Sub New(ByVal Reader As SqliteDataReader)
            Me.Reader = Reader
        End Sub

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return Reader(Name)
            End Get
        End Property

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class

End Namespace
