' Stand-in for the Jet/Access OLE DB provider (System.Data.OleDb), which Mono does not implement.
' It is compiled into DralaRio, so the screens' OleDb names resolve here, and it hands every call
' on to MySqlConnector and the MariaDB database that the connection string names. As with Jet, the
' ? markers bind by position whatever name a parameter is given, and closing a connection discards
' a transaction that was not committed.
Imports MySqlConnector

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As New MySqlConnection
        Friend Transaction As OleDbTransaction
        Friend Reader As OleDbDataReader

        Public Property ConnectionString As String
            Get
                Return Inner.ConnectionString
            End Get
            Set(ByVal value As String)
                Inner.ConnectionString = value
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            If Reader IsNot Nothing Then Reader.Close()
            If Transaction IsNot Nothing Then Transaction.Rollback()
            Inner.Close()
        End Sub

        Public Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As OleDbTransaction
            Transaction = New OleDbTransaction(Me, Inner.BeginTransaction(isolationLevel))
            Return Transaction
        End Function
    End Class

    Public Class OleDbTransaction
        Private ReadOnly mConnection As OleDbConnection
        Friend ReadOnly Inner As MySqlTransaction

        Friend Sub New(ByVal connection As OleDbConnection, ByVal inner As MySqlTransaction)
            mConnection = connection
            Me.Inner = inner
        End Sub

        Public Sub Commit()
            Inner.Commit()
            mConnection.Transaction = Nothing
        End Sub

        Public Sub Rollback()
            mConnection.Transaction = Nothing
            Inner.Rollback()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ' The name is ignored: the value fills the next ? marker.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Function Prepare() As MySqlCommand
            Dim cmd As New MySqlCommand(CommandText, Connection.Inner)
            If Transaction IsNot Nothing Then cmd.Transaction = Transaction.Inner
            For Each v As Object In Parameters.Values
                cmd.Parameters.Add(New MySqlParameter With {.Value = v})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Prepare().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Connection.Reader = New OleDbDataReader(Connection, Prepare().ExecuteReader())
            Return Connection.Reader
        End Function
    End Class

    ' A forward-only reader. HasRows tells whether the result had any row, also after Read has
    ' consumed it; NULL reads as DBNull.
    Public Class OleDbDataReader
        Private ReadOnly mConnection As OleDbConnection
        Private ReadOnly mInner As MySqlDataReader
        Private ReadOnly mHasRows As Boolean

        Friend Sub New(ByVal connection As OleDbConnection, ByVal inner As MySqlDataReader)
            mConnection = connection
            mInner = inner
            mHasRows = inner.HasRows
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return mHasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return mInner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mInner(name)
            End Get
        End Property

        Public Sub Close()
            mInner.Close()
            If mConnection.Reader Is Me Then mConnection.Reader = Nothing
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As New OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand.CommandText = selectCommandText
            SelectCommand.Connection = selectConnection
        End Sub

        ' Fills the named table with typed columns, even when the query returns no row.
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using da As New MySqlDataAdapter(SelectCommand.Prepare())
                Return da.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

End Namespace
