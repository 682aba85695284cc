' Holds one play item for a game. The constructor splits the description text into a
' three-character game number and the remaining play type. Date, sport, teams and parent game
' number are set afterwards through properties. ParentGameNumber falls back to the item's own game
' number until one is assigned.
Imports Microsoft.VisualBasic

Public Class PlayItemGame
    Private dtDateAndTime As Date
    Private vDescription As String
    Private vSport As String
    Private vTeams As String
    Private vGameNumber As String
    Private vParentGameNumber As String
    Private vPlayType As String

    ''' <summary>
    ''' Description needs at least three characters or Substring throws. For example, "012Spread"
    ''' gives game number "012" and play type "Spread", and "012" alone gives an empty play type.
    ''' </summary>
    Sub New(ByVal Description As String)
        vDescription = Description
        vGameNumber = vDescription.Substring(0, 3)
        vPlayType = vDescription.Substring(3)
    End Sub

    Public ReadOnly Property Description() As String
        Get
            Return vDescription
        End Get
    End Property

    Public Property DateAndTime() As Date
        Get
            Return dtDateAndTime
        End Get
        Set(ByVal value As Date)
            dtDateAndTime = value
        End Set
    End Property

    Public ReadOnly Property GameNumber() As String
        Get
            Return vGameNumber
        End Get
    End Property

    Public ReadOnly Property PlayType() As String
        Get
            Return vPlayType
        End Get
    End Property

    Public Property ParentGameNumber() As String
        Get
            ' Only Nothing triggers the fallback, so an assigned empty string is returned as is.
            If Not IsNothing(vParentGameNumber) Then
                Return vParentGameNumber
            Else
                Return vGameNumber
            End If
        End Get
        Set(ByVal value As String)
            vParentGameNumber = value
        End Set
    End Property

    Public Property Sport() As String
        Get
            Return vSport
        End Get
        Set(ByVal value As String)
            vSport = value
        End Set
    End Property

    Public Property Teams() As String
        Get
            Return vTeams
        End Get
        Set(ByVal value As String)
            vTeams = value
        End Set
    End Property
End Class
