''' <summary>
''' Holds win, push and loss probabilities alongside an expected value, wager, payout and an integer
''' result, each as a plain field behind a get/set property. None is derived from another here, so
''' callers set and read them in whatever order they choose.
''' </summary>
Public Class WinProbability

    Private sngWinProb As Single
    Private sngPushProb As Single
    Private sngLossProb As Single
    Private sngWinExpect As Single
    ''' <summary>
    ''' Wager starts at 1 until a caller assigns another value.
    ''' </summary>
    Private sngWager As Single = 1
    Private sngPayout As Single
    Private iWinLossResult As Integer

    Public Property WinProb() As Single
        Get
            Return sngWinProb
        End Get
        Set(ByVal Value As Single)
            ' Any Single is stored as given, with no range check and no check that it sums with
            ' PushProb and LossProb.
            sngWinProb = Value
        End Set
    End Property
    Public Property PushProb() As Single
        Get
            Return sngPushProb
        End Get
        Set(ByVal Value As Single)
            sngPushProb = Value
        End Set
    End Property
    Public Property LossProb() As Single
        Get
            Return sngLossProb
        End Get
        Set(ByVal Value As Single)
            sngLossProb = Value
        End Set
    End Property
    Public Property WinExpect() As Single
        Get
            Return sngWinExpect
        End Get
        Set(ByVal Value As Single)
            ' Stored exactly as set; the class never computes this value from the probabilities,
            ' wager or payout.
            sngWinExpect = Value
        End Set
    End Property
    Public Property Wager() As Single
        Get
            Return sngWager
        End Get
        Set(ByVal Value As Single)
            sngWager = Value
        End Set
    End Property
    Public Property Payout() As Single
        Get
            Return sngPayout
        End Get
        Set(ByVal Value As Single)
            sngPayout = Value
        End Set
    End Property
    Public Property WinLossResult() As Integer
        Get
            Return iWinLossResult
        End Get
        Set(ByVal Value As Integer)
            iWinLossResult = Value
        End Set
    End Property

End Class
