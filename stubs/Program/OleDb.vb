' Stands in for System.Data.OleDb with the Access/Jet engine (Mono has no OleDb): the members the
' program calls, handing the Jet SQL to SQLite files that keep the .mdb names (SqliteHandOn.vb).

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits Global.SqliteHandOn.HandOnConnection

        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString, Global.SqliteHandOn.Dialect.Jet)
        End Sub

        ''' <summary>The tables, or the columns of the table named in restrictions(2).</summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            If schema = OleDbSchemaGuid.Tables Then Return Sqlite.GetSchema("Tables")
            Return Sqlite.GetSchema("Columns", Array.ConvertAll(restrictions, Function(r) If(r Is Nothing, Nothing, r.ToString)))
        End Function

    End Class

    Public Class OleDbCommand
        Inherits Global.SqliteHandOn.HandOnCommand

        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            MyBase.New(cmdText, connection)
            Parameters = New OleDbParameterCollection(Bound)
        End Sub

        Public Function ExecuteReader(Optional ByVal behavior As CommandBehavior = CommandBehavior.Default) As OleDbDataReader
            Dim reader As New OleDbDataReader
            StartReader(reader)
            Return reader
        End Function

    End Class

    ''' <summary>Parameters bind to the ? markers in the order they are added; names are ignored.</summary>
    Public Class OleDbParameterCollection

        Private ReadOnly _list As List(Of Global.SqliteHandOn.HandOnParameter)

        Friend Sub New(ByVal list As List(Of Global.SqliteHandOn.HandOnParameter))
            _list = list
        End Sub

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            _list.Add(p)
            Return p
        End Function

        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName}
            _list.Add(p)
            Return p
        End Function

    End Class

    Public Class OleDbParameter
        Inherits Global.SqliteHandOn.HandOnParameter
    End Class

    Public Class OleDbDataReader
        Inherits Global.SqliteHandOn.HandOnReader

        Friend Sub New()
        End Sub

    End Class

    Public Enum OleDbType
        [Date] = 7
    End Enum

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
        Public Shared ReadOnly Columns As New Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d")
    End Class

End Namespace
