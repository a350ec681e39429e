' Stand-in for the framework's System.Data.OracleClient: no Oracle server or client library can be
' had here, so each member the program calls hands on to MySqlConnector against MariaDB. Oracle's
' :name parameters are passed on as MySqlConnector's @name.
Imports System.Data
Imports System.Text.RegularExpressions
Imports MySqlConnector

Namespace System.Data.OracleClient

    Public Class OracleConnection
        Friend ReadOnly mConnection As MySqlConnection

        Public Sub New(ByVal connectionString As String)
            mConnection = New MySqlConnection(connectionString)
        End Sub

        Public Sub Open()
            mConnection.Open()
        End Sub

        Public Sub Close()
            mConnection.Close()
        End Sub
    End Class

    Public Class OracleCommand
        Private ReadOnly mCommand As New MySqlCommand
        Public ReadOnly Parameters As New OracleParameterCollection(mCommand.Parameters)

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OracleConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Property CommandText As String

        Public Property Connection As OracleConnection

        Friend Function Prepared() As MySqlCommand
            ' Every :word in the text, including inside quoted literals, is rewritten to @word in
            ' this stub, whereas the framework's provider leaves the command text as written.
            mCommand.CommandText = Regex.Replace(CommandText, ":(\w+)", "@$1")
            mCommand.Connection = Connection.mConnection
            Return mCommand
        End Function

        Public Function ExecuteReader() As OracleDataReader
            Return New OracleDataReader(Prepared().ExecuteReader())
        End Function
    End Class

    Public Class OracleParameterCollection
        Private ReadOnly mParameters As MySqlParameterCollection

        Friend Sub New(ByVal parameters As MySqlParameterCollection)
            mParameters = parameters
        End Sub

        ''' <summary>
        ''' Returns nothing in this stub, whereas the framework's AddWithValue returns the
        ''' OracleParameter it adds.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            mParameters.AddWithValue("@" & parameterName.TrimStart(":"c), value)
        End Sub
    End Class

    Public Class OracleDataReader
        Private ReadOnly mReader As MySqlDataReader

        Friend Sub New(ByVal reader As MySqlDataReader)
            mReader = reader
        End Sub

        Public Function Read() As Boolean
            Return mReader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return mReader(i)
            End Get
        End Property

        Public Sub Close()
            mReader.Close()
        End Sub
    End Class

    Public Class OracleDataAdapter
        Private ReadOnly mCommand As OracleCommand

        Public Sub New(ByVal selectCommand As OracleCommand)
            mCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return New MySqlDataAdapter(mCommand.Prepared()).Fill(dataTable)
        End Function
    End Class

End Namespace
