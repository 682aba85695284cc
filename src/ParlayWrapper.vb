Public Class ParlayItemGame
    Private vGameDescription As String
    Public Sub New(GameDescription As String)
        vGameDescription = GameDescription
    End Sub
#Region "Game-level Properties"
    Public ReadOnly Property GameDescription As String
        Get
            Return vGameDescription
        End Get
    End Property
    Public Property Payout As Single = 0
    Public Property BetSizeAdjust As Single = 1
#End Region
#Region "Selection-level Properties"
    Public Property WinProb As Single = 0
    Public Property PushProb As Single = 0
    ''' <summary>
    ''' Rescales the win chance so pushes are excluded, dividing by the non-push share; for example,
    ''' WinProb 0.45 with PushProb 0.1 gives 0.45 / 0.9 = 0.5.
    ''' </summary>
    Public Function WinProb_NoPush() As Single
        If WinProb = 0 Then Return 0
        If PushProb = 0 Then Return WinProb
        Dim RescaleFactor As Single = 1 - PushProb
        Return WinProb / RescaleFactor
    End Function
    ''' <summary>
    ''' Loss is whatever probability remains after win and push, so 0.45 win and 0.1 push give 0.45;
    ''' when WinProb is not above zero it returns 0, whatever PushProb holds.
    ''' </summary>
    Public Function LossProb() As Single
        If WinProb > 0 Then Return 1 - WinProb - PushProb
        Return 0
    End Function
#End Region
End Class

''' <summary>
''' The description is fixed at construction, while both payouts and WinProb start at 1.
''' </summary>
Public Class ParlayItemCombo
    Private vDescription As String
    Public Sub New(Description As String)
        vDescription = Description
    End Sub
    Public ReadOnly Property Description As String
        Get
            Return vDescription
        End Get
    End Property
    Public Property Payout As Single = 1
    Public Property Payout_nobox As Single = 1
    Public Property WinProb As Single = 1
End Class
