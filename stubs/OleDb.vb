' 替身（stand-in）：Jet 数据库引擎（Microsoft.Jet.OLEDB.4.0）只在 Windows 上有，Mono 的 OleDb 也没有实现。
' 这里只提供程序调用到的 OleDb 成员，把 SQL 交给 SQLite（Mono.Data.Sqlite）执行。
' 连接串中的 Data Source 指向 PaibaziCld.mdb（一个 SQLite 文件），'\' 换成 '/'；'?' 参数按位置绑定。
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend SqliteConn As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim strFile As String = ""
            For Each strPart As String In connectionString.Split(";"c)
                Dim intEq As Integer = strPart.IndexOf("="c)
                If intEq > 0 AndAlso strPart.Substring(0, intEq).Trim().ToLowerInvariant() = "data source" Then
                    strFile = strPart.Substring(intEq + 1).Trim().Replace("\", "/")
                End If
            Next
            ' Only the Data Source key is read, and every other key, such as Provider, is dropped.
            ' The file is opened read-only and must already exist, unlike a Jet OLE DB connection,
            ' which can also write.
            SqliteConn = New SqliteConnection("Data Source=" & strFile & ";FailIfMissing=True;Read Only=True")
        End Sub

        Public Sub Open()
            SqliteConn.Open()
        End Sub

        Public Sub Close()
            SqliteConn.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            SqliteConn.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly mCommand As SqliteCommand
        Public ReadOnly Parameters As OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            mCommand = New SqliteCommand(cmdText, connection.SqliteConn)
            Parameters = New OleDbParameterCollection(mCommand)
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(mCommand.ExecuteReader())
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly mCommand As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            mCommand = command
        End Sub

        '参数没有名字，按 '?' 的先后位置绑定
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqliteParameter
            Dim p As New SqliteParameter()
            p.Value = value
            mCommand.Parameters.Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly mReader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            mReader = reader
        End Sub

        Public Function Read() As Boolean
            Return mReader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return mReader.GetValue(ordinal)
            End Get
        End Property

        Public Sub Close()
            mReader.Close()
        End Sub
    End Class

End Namespace
