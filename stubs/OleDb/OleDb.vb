' Stand-in for System.Data.OleDb with the Jet 4.0 provider, neither of which Mono has: the members
' that frmPaleta, frmReplace and frmMouline call, handed on to SQLite through Mono.Data.Sqlite.
' The program compiles it in, so that its names win over System.Data's.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        VarChar = 200
    End Enum

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Me.New(New SqliteConnection(Translate(connectionString)))
        End Sub

        Friend Sub New(ByVal sqlite As SqliteConnection)
            Me.Sqlite = sqlite
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        ''' <summary>The Jet connection string's Data Source, with "\" turned into this system's separator.</summary>
        Friend Shared Function Translate(ByVal jet As String) As String
            Dim fisier = Regex.Match(jet, "Data Source\s*=\s*'?([^';]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Return "Data Source=" & fisier.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function
    End Class

    Public Class OleDbParameter
        Private ReadOnly sqlite As SqliteParameter

        Friend Sub New(ByVal sqlite As SqliteParameter)
            Me.sqlite = sqlite
        End Sub

        ''' <summary>Converted to the parameter's type when the command executes, as Jet does.</summary>
        Public Property Value() As Object
            Get
                Return sqlite.Value
            End Get
            Set(ByVal value As Object)
                sqlite.Value = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' As with Jet, parameters bind by position whatever their names: the n-th one added is @pn,
    ''' which OleDbCommand puts in the place of the n-th "?" or "@name" of the SQL.
    ''' </summary>
    Public Class OleDbParameterCollection
        Private ReadOnly command As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            Me.command = command
        End Sub

        ''' <summary>
        ''' Any type but Integer binds as a string here, and the name is kept nowhere, whereas
        ''' System.Data.OleDb keeps both the OleDbType and the ParameterName.
        ''' </summary>
        Public Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Return Adauga(New SqliteParameter(UrmatorulNume(), If(type = OleDbType.Integer, DbType.Int32, DbType.String)))
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Return Adauga(New SqliteParameter(UrmatorulNume(), value))
        End Function

        Private Function UrmatorulNume() As String
            Return "@p" & (command.Parameters.Count + 1)
        End Function

        Private Function Adauga(ByVal p As SqliteParameter) As OleDbParameter
            command.Parameters.Add(p)
            Return New OleDbParameter(p)
        End Function
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Sqlite As SqliteCommand

        Public Sub New()
            Me.New(New SqliteCommand())
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.New(New SqliteCommand(Jet(commandText), connection.Sqlite))
        End Sub

        Friend Sub New(ByVal sqlite As SqliteCommand)
            Me.Sqlite = sqlite
        End Sub

        ''' <summary>
        ''' Jet's SQL as SQLite takes it: the n-th "?" or "@name" becomes @pn, and @@IDENTITY the
        ''' key of the row last inserted on the connection.
        ''' </summary>
        Friend Shared Function Jet(ByVal sql As String) As String
            Dim n = 0
            Return Regex.Replace(sql.Replace("@@IDENTITY", "last_insert_rowid()"), "\?|@\w+",
                                 Function(m)
                                     n += 1
                                     Return "@p" & n
                                 End Function)
        End Function

        Public Property CommandText() As String
            Get
                Return Sqlite.CommandText
            End Get
            Set(ByVal value As String)
                Sqlite.CommandText = Jet(value)
            End Set
        End Property

        ''' <summary>
        ''' Each read wraps the SQLite connection in a new OleDbConnection, so the result is never
        ''' the same object that was set, unlike System.Data.OleDb.
        ''' </summary>
        Public Property Connection() As OleDbConnection
            Get
                Return New OleDbConnection(Sqlite.Connection)
            End Get
            Set(ByVal value As OleDbConnection)
                Sqlite.Connection = value.Sqlite
            End Set
        End Property

        ''' <summary>
        ''' Each read gives a new collection over the same SQLite parameters, unlike
        ''' System.Data.OleDb, which keeps one collection per command. Anything added through it
        ''' still lands on the command.
        ''' </summary>
        Public ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return New OleDbParameterCollection(Sqlite)
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Sqlite.ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Sqlite.ExecuteScalar()
        End Function
    End Class

    Public Class OleDbRowUpdatedEventArgs
        Inherits Common.RowUpdatedEventArgs

        Friend Sub New(ByVal e As Common.RowUpdatedEventArgs)
            MyBase.New(e.Row, e.Command, e.StatementType, e.TableMapping)
        End Sub

        Public Shadows ReadOnly Property Command() As OleDbCommand
            Get
                Return New OleDbCommand(CType(MyBase.Command, SqliteCommand))
            End Get
        End Property
    End Class

    Public Delegate Sub OleDbRowUpdatedEventHandler(ByVal sender As Object, ByVal e As OleDbRowUpdatedEventArgs)

    Public Class OleDbDataAdapter
        Friend ReadOnly Sqlite As SqliteDataAdapter

        Public Event RowUpdated As OleDbRowUpdatedEventHandler

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            Sqlite = New SqliteDataAdapter(OleDbCommand.Jet(selectCommandText), OleDbConnection.Translate(selectConnectionString))
            AddHandler Sqlite.RowUpdated, Sub(s, e) RaiseEvent RowUpdated(Me, New OleDbRowUpdatedEventArgs(e))
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Sqlite.Fill(dataSet, srcTable)
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Sqlite.Update(dataSet, srcTable)
        End Function

        ''' <summary>
        ''' Read-only here, unlike System.Data.OleDb, where SelectCommand can also be set.
        ''' </summary>
        Public ReadOnly Property SelectCommand() As OleDbCommand
            Get
                Return New OleDbCommand(Sqlite.SelectCommand)
            End Get
        End Property

        ''' <summary>
        ''' InsertCommand, UpdateCommand and DeleteCommand can only be set here, unlike
        ''' System.Data.OleDb, where they can also be read.
        ''' </summary>
        Public WriteOnly Property InsertCommand() As OleDbCommand
            Set(ByVal value As OleDbCommand)
                Sqlite.InsertCommand = value.Sqlite
            End Set
        End Property

        Public WriteOnly Property UpdateCommand() As OleDbCommand
            Set(ByVal value As OleDbCommand)
                Sqlite.UpdateCommand = value.Sqlite
            End Set
        End Property

        Public WriteOnly Property DeleteCommand() As OleDbCommand
            Set(ByVal value As OleDbCommand)
                Sqlite.DeleteCommand = value.Sqlite
            End Set
        End Property
    End Class

    ''' <summary>Gives the adapter the INSERT, UPDATE and DELETE that its Update needs.</summary>
    Public Class OleDbCommandBuilder
        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Dim builder As New SqliteCommandBuilder(adapter.Sqlite)
        End Sub
    End Class

End Namespace
