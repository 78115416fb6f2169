' Stand-in for SQL Server Compact's System.Data.SqlServerCe: only the members that etekaf calls.
' It hands the work on to SQLite through Mono.Data.Sqlite, so Data.sdf stays one database file.
Imports System.Data
Imports System.Data.Common
Imports System.IO
Imports System.Text
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeException
        Inherits DbException

        ''' <summary>SQL Server Compact's HResult for a primary key or other integrity violation.</summary>
        Public Const IntegrityViolation As Integer = -2147217873
        ''' <summary>E_FAIL, which SQL Server Compact gives for other errors.</summary>
        Public Const Failure As Integer = -2147467259

        Public Sub New(ByVal message As String, ByVal hresult As Integer)
            MyBase.New(message, hresult)
        End Sub

        ''' <summary>Runs a call into SQLite and turns its errors into SqlCeException.</summary>
        Friend Shared Function Wrap(Of T)(ByVal work As Func(Of T)) As T
            Try
                Return work()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, If(ex.ErrorCode = SQLiteErrorCode.Constraint, IntegrityViolation, Failure))
            End Try
        End Function
    End Class

    Public Class SqlCeConnection
        Implements IDisposable

        Private _sqlite As SqliteConnection

        Public Property ConnectionString As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Friend ReadOnly Property IsOpen As Boolean
            Get
                Return _sqlite IsNot Nothing
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If _sqlite Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
                Return _sqlite
            End Get
        End Property

        ''' <summary>
        ''' Opens the file named by "Data Source=", reading "\" as the path separator. As in SQL Server
        ''' Compact, a missing file is an error rather than a new empty database.
        ''' </summary>
        Public Sub Open()
            If _sqlite IsNot Nothing Then Return
            Dim path As String = Nothing
            For Each part As String In ConnectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    path = pair(1).Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            If path Is Nothing OrElse Not File.Exists(path) Then
                Throw New SqlCeException("The database file cannot be found: " & path, SqlCeException.Failure)
            End If
            Dim connection As New SqliteConnection("Data Source=" & path)
            SqlCeException.Wrap(Function()
                                    connection.Open()
                                    Return True
                                End Function)
            _sqlite = connection
        End Sub

        Public Sub Close()
            If _sqlite Is Nothing Then Return
            _sqlite.Dispose()
            _sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class SqlCeCommand

        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As SqlCeConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return SqlCeException.Wrap(Function()
                                           Using command As SqliteCommand = CreateSqlite()
                                               Return command.ExecuteNonQuery()
                                           End Using
                                       End Function)
        End Function

        ''' <summary>The first column of the first row; DBNull for a NULL value and Nothing for no row.</summary>
        Public Function ExecuteScalar() As Object
            Return SqlCeException.Wrap(Function()
                                           Using command As SqliteCommand = CreateSqlite()
                                               Return command.ExecuteScalar()
                                           End Using
                                       End Function)
        End Function

        Friend Function CreateSqlite() As SqliteCommand
            Return New SqliteCommand(WithoutNationalPrefix(CommandText), Connection.Sqlite)
        End Function

        ''' <summary>
        ''' SQLite rejects SQL Server's national literals, so N'abc' becomes 'abc'. Only an N that stands
        ''' alone before a quote outside a literal is dropped: name='N''x' keeps its text.
        ''' </summary>
        Friend Shared Function WithoutNationalPrefix(ByVal sql As String) As String
            Dim result As New StringBuilder(sql.Length)
            Dim inLiteral As Boolean = False
            For i As Integer = 0 To sql.Length - 1
                Dim c As Char = sql(i)
                If c = "'"c Then
                    inLiteral = Not inLiteral
                ElseIf Not inLiteral AndAlso (c = "N"c OrElse c = "n"c) AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "'"c _
                    AndAlso (i = 0 OrElse Not (Char.IsLetterOrDigit(sql(i - 1)) OrElse sql(i - 1) = "_"c)) Then
                    Continue For
                End If
                result.Append(c)
            Next
            Return result.ToString()
        End Function
    End Class

    Public Class SqlCeDataAdapter

        Public Property SelectCommand As SqlCeCommand

        ''' <summary>Opens a closed connection for the query and closes it again, as ADO.NET adapters do.</summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim connection As SqlCeConnection = SelectCommand.Connection
            Dim opened As Boolean = Not connection.IsOpen
            If opened Then connection.Open()
            Try
                Return SqlCeException.Wrap(Function()
                                               Using command As SqliteCommand = SelectCommand.CreateSqlite()
                                                   Using adapter As New SqliteDataAdapter(command)
                                                       Return adapter.Fill(dataTable)
                                                   End Using
                                               End Using
                                           End Function)
            Finally
                If opened Then connection.Close()
            End Try
        End Function
    End Class

End Namespace
