''' <summary>
''' Base of the objects saved to the database: tracks whether they changed since they were loaded
''' or last saved. Derived classes widen IsDirty to include their children.
''' </summary>
Public Class SaveableObject

    Private m_IsDirty As Boolean = False

    ''' <summary>
    ''' Set once the object is filled; until then a loader is still setting its values.
    ''' </summary>
    Public Property IsLoaded As Boolean = False

    Public Overridable Property IsDirty As Boolean
        Get
            Return m_IsDirty
        End Get
        Protected Set(ByVal value As Boolean)
            m_IsDirty = value
        End Set
    End Property

    ''' <summary>
    ''' Called after a successful save. Clears only the object's own flag.
    ''' </summary>
    Public Sub MarkAsSaved()
        Me.IsDirty = False
    End Sub

End Class
