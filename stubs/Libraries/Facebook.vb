' Stands in for FB_Claim.Facebook, a social sign-in and wall-posting service (not available):
' nobody can sign in, so it never has permission to post.

Namespace FB_Claim

    Public Class Facebook

        Public Property Token As String = ""
        Public Property InsightLink As String = ""

        Public Sub New(ByVal appId As String)
        End Sub

        ''' <summary>No sign-in is possible, so there is no user name.</summary>
        Public ReadOnly Property username As String
            Get
                Return ""
            End Get
        End Property

        Public ReadOnly Property CanPostOnWall As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Asks the user to sign in and grant posting; the service can't be reached, so it is refused.</summary>
        Public Function GetFBPermission() As Boolean
            Return False
        End Function

        ''' <summary>Without permission nothing is posted.</summary>
        Public Sub PostOnWall(ByVal link As String, ByVal name As String, ByVal message As String, ByVal caption As String, ByVal description As String, ByVal picture As String)
        End Sub

    End Class

End Namespace
