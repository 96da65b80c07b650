' Stand-in for System.Data.OleDb: Mono's throws NotImplementedException and the OLE DB engine the
' site was written for cannot be had here. Only the members the site calls, each handing on to
' Mono.Data.Sqlite, which binds @name parameters by name.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Connection As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Connection = New SqliteConnection(connectionString)
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Connection.Dispose()
        End Sub

    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly Command As SqliteCommand
        Public ReadOnly Parameters As OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Command = New SqliteCommand(sql, connection.Connection)
            Parameters = New OleDbParameterCollection(Command)
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Command.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Command.Dispose()
        End Sub

    End Class

    Public Class OleDbParameterCollection

        Private ReadOnly Command As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            Me.Command = command
        End Sub

        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            Command.Parameters.AddWithValue(name, value)
        End Sub

    End Class

    Public Class OleDbDataReader

        Private ReadOnly Reader As SqliteDataReader
        Private OnRow As Boolean

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.Reader = reader
        End Sub

        Public Function Read() As Boolean
            OnRow = Reader.Read()
            Return OnRow
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Public Sub Close()
            Reader.Close()
        End Sub

        ''' <summary>The column's value, DBNull for NULL; the name is matched without regard to case.
        ''' As in OLE DB, there is no value before Read or after it has returned False.</summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                If Not OnRow Then Throw New InvalidOperationException("There is no current row.")
                Return Reader(name)
            End Get
        End Property

    End Class

End Namespace
