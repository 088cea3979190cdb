Imports System.Data.OleDb

''' <summary>
''' A building (or unit, "Building|Unit") of an estimate: its row in Buildings and its top-level
''' rooms. Offsets are not in Rooms; each room loads its own.
''' </summary>
Public Class clsBuilding
    Inherits SaveableObject

    Public Name As String = ""
    Public Sequence As Integer = 0
    ''' <summary>
    ''' Keyed by room name, in Sequence order.
    ''' </summary>
    Public Rooms As New Collection
    Public WA As Single = 0 'Wall Area of all rooms
    Public CA As Single = 0 'Ceiling Area of all rooms
    Public FA As Single = 0 'Floor Area of all rooms
    Public PFA As Single = 0 'Perimeter Feet of all rooms
    Public PCA As Single = 0 'Perimeter Ceiling of all rooms
    Public WCA As Single = 0 'Wall/Ceiling Area of all rooms

    Public Sub New()
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' The building counts as changed when it or any of its rooms is.
    ''' </summary>
    Public Overrides Property IsDirty As Boolean
        Get
            For Each r As clsRoom In Rooms
                If r.IsDirty Then Return True
            Next

            Return MyBase.IsDirty
        End Get
        Protected Set(ByVal value As Boolean)
            MyBase.IsDirty = value
        End Set
    End Property

    ''' <summary>
    ''' Reloads Rooms from the Rooms table: the rows of this building without a Parent. Each room
    ''' loads its own openings, fixtures, offsets and tasks.
    ''' </summary>
    Public Sub Load(ByVal Project As clsProject)
        Dim strSQL As String = ""

        Rooms.Clear()
        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                strSQL = "SELECT [Sequence],RoomName FROM Rooms WHERE ProjectName=? AND Building=? AND Parent=? ORDER BY Sequence"
                Dim cm As New OleDbCommand(strSQL, cn)
                cm.Parameters.AddWithValue("@ProjectName", Project.ProjectName)
                cm.Parameters.AddWithValue("@Building", Name)
                cm.Parameters.AddWithValue("@Parent", "")
                Dim dr As OleDbDataReader = cm.ExecuteReader(CommandBehavior.Default)
                While dr.Read
                    Dim r As New clsRoom
                    r.Index = dr.Item("Sequence")
                    r.Name = dr.Item("RoomName")
                    r.Load(Project.ProjectName, Name)
                    Rooms.Add(r, r.Name)
                End While
                dr.Close()
                dr = Nothing
            Catch ex As Exception

            End Try
        End Using

        IsDirty = False
    End Sub

    ''' <summary>
    ''' Sums the rooms' figures as they stand; the rooms are not recalculated here.
    ''' </summary>
    Public Sub Calculate()
        WA = 0
        CA = 0
        FA = 0
        PFA = 0
        PCA = 0
        WCA = 0
        For Each r As clsRoom In Rooms
            WA += r.W
            CA += r.C
            FA += r.F
            PFA += r.PF
            PCA += r.PC
            WCA += r.WC
        Next
    End Sub

End Class
