' Stands in for System.Data.SqlClient talking to the maker's cloud SQL Server: the members the
' program calls, handing the T-SQL to the SQLite file named by Data Source (SqliteHandOn.vb). The
' cloud tables are in stubs/cloud.sql.

Namespace Global.System.Data.SqlClient

    Public Class SqlConnection
        Inherits Global.SqliteHandOn.HandOnConnection

        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString, Global.SqliteHandOn.Dialect.TSql)
        End Sub

    End Class

    Public Class SqlCommand
        Inherits Global.SqliteHandOn.HandOnCommand

        Public ReadOnly Property Parameters As SqlParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection)
            MyBase.New(cmdText, connection)
            Parameters = New SqlParameterCollection(Bound)
        End Sub

        ''' <summary>
        ''' The behavior argument is ignored here, unlike SqlClient, where
        ''' CommandBehavior.CloseConnection, for one, closes the connection when the reader closes.
        ''' </summary>
        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As SqlDataReader
            Dim reader As New SqlDataReader
            StartReader(reader)
            Return reader
        End Function

    End Class

    ''' <summary>Parameters bind to the @name markers of the same name.</summary>
    Public Class SqlParameterCollection

        Private ReadOnly _list As List(Of Global.SqliteHandOn.HandOnParameter)

        Friend Sub New(ByVal list As List(Of Global.SqliteHandOn.HandOnParameter))
            _list = list
        End Sub

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlParameter
            Dim p As New SqlParameter With {.ParameterName = parameterName, .Value = value}
            _list.Add(p)
            Return p
        End Function

        Default Public ReadOnly Property Item(ByVal parameterName As String) As SqlParameter
            Get
                For Each p As SqlParameter In _list
                    If String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase) Then Return p
                Next
                Throw New IndexOutOfRangeException("An SqlParameter with ParameterName '" & parameterName & "' is not contained by this SqlParameterCollection.")
            End Get
        End Property

    End Class

    Public Class SqlParameter
        Inherits Global.SqliteHandOn.HandOnParameter

        ''' <summary>
        ''' Direction is stored but never read when the command binds its parameters, so an Output
        ''' parameter gets no value back, unlike SqlClient.
        ''' </summary>
        Public Property Direction As ParameterDirection = ParameterDirection.Input

    End Class

    Public Class SqlDataReader
        Inherits Global.SqliteHandOn.HandOnReader

        Friend Sub New()
        End Sub

    End Class

End Namespace
