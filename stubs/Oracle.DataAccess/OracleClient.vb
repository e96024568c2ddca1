' Stand-in for Oracle's data provider (Oracle.DataAccess.Client), which can't be had here. It keeps
' only the members the program calls and hands each one on to Npgsql and the local PostgreSQL server.
Namespace Oracle.DataAccess.Client

    ''' <summary>
    ''' Opens "User Id=…;Password=…;Data Source=…;" on PostgreSQL. An empty Data Source is this
    ''' machine, as Oracle's empty Data Source is the local database; otherwise it is host[:port].
    ''' The database is named after the user.
    ''' </summary>
    Public Class OracleConnection
        Implements IDisposable

        Friend Inner As New NpgsqlConnection
        Private _ConnectionString As String = ""

        Public Property ConnectionString As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal value As String)
                _ConnectionString = value
                Dim given As New Common.DbConnectionStringBuilder With {.ConnectionString = value}
                Dim pg As New NpgsqlConnectionStringBuilder With {.Host = "localhost"}
                Dim source As String = If(given.ContainsKey("Data Source"), CStr(given("Data Source")), "")
                If source <> "" Then
                    Dim parts() As String = source.Split(":"c)
                    pg.Host = parts(0)
                    If parts.Length > 1 Then pg.Port = CInt(parts(1))
                End If
                If given.ContainsKey("User Id") Then
                    pg.Username = CStr(given("User Id"))
                    pg.Database = pg.Username
                End If
                If given.ContainsKey("Password") Then pg.Password = CStr(given("Password"))
                ' Only User Id, Password and Data Source carry over, so pooling, timeout and the
                ' other keys that Oracle's provider honours are dropped.
                Inner.ConnectionString = pg.ConnectionString
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Run(Sub() Inner.Open())
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub

        ''' <summary>Later commands on this connection run inside the transaction, as Oracle's do.</summary>
        Public Function BeginTransaction() As OracleTransaction
            Return New OracleTransaction(Run(Function() Inner.BeginTransaction()))
        End Function

        ''' <summary>Errors from the server reach the caller as OracleException.</summary>
        Friend Shared Sub Run(ByVal work As Action)
            Run(Function()
                    work()
                    Return True
                End Function)
        End Sub

        Friend Shared Function Run(Of T)(ByVal work As Func(Of T)) As T
            Try
                Return work()
            Catch ex As NpgsqlException
                Throw New OracleException(ex)
            End Try
        End Function
    End Class

    Public Class OracleTransaction
        Private ReadOnly Inner As NpgsqlTransaction

        Friend Sub New(ByVal inner As NpgsqlTransaction)
            Me.Inner = inner
        End Sub

        Public Sub Commit()
            OracleConnection.Run(Sub() Inner.Commit())
        End Sub

        Public Sub Rollback()
            OracleConnection.Run(Sub() Inner.Rollback())
        End Sub
    End Class

    Public Class OracleCommand
        Friend Inner As New NpgsqlCommand
        Private _Connection As OracleConnection

        Public Property Connection As OracleConnection
            Get
                Return _Connection
            End Get
            Set(ByVal value As OracleConnection)
                _Connection = value
                Inner.Connection = value.Inner
            End Set
        End Property

        Public Property CommandText As String
            Get
                Return Inner.CommandText
            End Get
            Set(ByVal value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public ReadOnly Property Parameters As New OracleParameterCollection(Me)
    End Class

    Public Class OracleParameterCollection
        Private ReadOnly Command As OracleCommand

        Friend Sub New(ByVal command As OracleCommand)
            Me.Command = command
        End Sub

        ''' <summary>Binds the ":name" placeholder of the command's SQL.</summary>
        Public Sub Add(ByVal name As String, ByVal value As Object)
            ' Parameters bind by name here, whereas Oracle's command binds by position unless
            ' BindByName is set.
            Command.Inner.Parameters.AddWithValue(name, value)
        End Sub
    End Class

    Public Class OracleDataAdapter
        Friend Inner As New NpgsqlDataAdapter
        Private _SelectCommand As OracleCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal connection As OracleConnection)
            SelectCommand = New OracleCommand With {.CommandText = selectCommandText, .Connection = connection}
        End Sub

        Public Property SelectCommand As OracleCommand
            Get
                Return _SelectCommand
            End Get
            Set(ByVal value As OracleCommand)
                _SelectCommand = value
                Inner.SelectCommand = value.Inner
            End Set
        End Property

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            ' PostgreSQL folds unquoted names to lower case, so the filled tables get lower-case
            ' column names where Oracle would give upper case.
            Return OracleConnection.Run(Function() Inner.Fill(dataSet, srcTable))
        End Function

        ''' <summary>DBConcurrencyException passes as it is; server errors become OracleException.</summary>
        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return OracleConnection.Run(Function() Inner.Update(dataSet, srcTable))
        End Function
    End Class

    ''' <summary>Gives the adapter the insert, update and delete commands derived from its SELECT.</summary>
    Public Class OracleCommandBuilder
        Private ReadOnly Inner As NpgsqlCommandBuilder

        Public Sub New(ByVal adapter As OracleDataAdapter)
            Inner = New NpgsqlCommandBuilder(adapter.Inner)
        End Sub
    End Class

    Public Class OracleException
        Inherits Exception

        Public ReadOnly Property Errors As New OracleErrorCollection

        Friend Sub New(ByVal cause As NpgsqlException)
            MyBase.New(cause.Message, cause)
            ' The messages are PostgreSQL's and lack the ORA- number that starts Oracle's. Each
            ' error here carries only its message.
            Errors.Add(New OracleError(cause.Message))
            If cause.InnerException IsNot Nothing Then Errors.Add(New OracleError(cause.InnerException.Message))
        End Sub
    End Class

    Public Class OracleErrorCollection
        Inherits ObjectModel.Collection(Of OracleError)
    End Class

    Public Class OracleError
        Public ReadOnly Property Message As String

        Friend Sub New(ByVal message As String)
            Me.Message = message
        End Sub
    End Class

End Namespace
