''' <summary>
''' Stores a show/hide flag and a width for each of nine parlay list columns, and converts all of
''' them to and from one comma-separated string through the ToString property. The string holds the
''' flag,width pairs in a fixed order, so the Get and Set blocks must use the same order.
''' </summary>
Public Class ParlayListColumnSettings
    Public Sub New()
    End Sub
    Public Property BetSize As Boolean = True
    Public Property Box As Boolean = False
    Public Property Edge As Boolean = True
    Public Property ExpectedWin As Boolean = False
    Public Property PayAverage As Boolean = True
    Public Property Payout As Boolean = True
    Public Property WinProb As Boolean = True
    Public Property GameDate As Boolean = False
    Public Property GameTime As Boolean = False
    Public Property BetSize_width As Integer = 48
    Public Property Box_width As Integer = 30
    Public Property Edge_width As Integer = 55
    Public Property ExpectedWin_width As Integer = 60
    Public Property PayAverage_width As Integer = 79
    Public Property Payout_width As Integer = 79
    Public Property WinProb_width As Integer = 58
    Public Property GameDate_width As Integer = 0
    Public Property GameTime_width As Integer = 0
    ''' <summary>
    ''' Get writes each column as a flag,width pair, and CInt(True) gives -1 in VB, so the defaults
    ''' produce "-1,48,0,30,-1,55,0,60,-1,79,-1,79,-1,58,0,0,0,0".
    ''' </summary>
    Public Property ToString
        Get
            Dim s As String
            s = CInt(BetSize) & "," & BetSize_width & "," & CInt(Box) & "," & Box_width & "," & CInt(Edge) & "," & Edge_width & ","
            s = s & CInt(ExpectedWin) & "," & ExpectedWin_width & "," & CInt(PayAverage) & "," & PayAverage_width & "," & CInt(Payout) & "," & Payout_width & ","
            s = s & CInt(WinProb) & "," & WinProb_width & "," & CInt(GameDate) & "," & GameDate_width & "," & CInt(GameTime) & "," & GameTime_width
            Return s
        End Get
        Set(value)
            ' Parts are assigned by position with implicit conversion, so "-1" or any nonzero
            ' number becomes True. A string with fewer than 18 parts raises an index error partway
            ' through, and the fields assigned before that point keep their new values.
            Dim s() As String = Split(value, ",")
            BetSize = s(0) : BetSize_width = s(1)
            Box = s(2) : Box_width = s(3)
            Edge = s(4) : Edge_width = s(5)
            ExpectedWin = s(6) : ExpectedWin_width = s(7)
            PayAverage = s(8) : PayAverage_width = s(9)
            Payout = s(10) : Payout_width = s(11)
            WinProb = s(12) : WinProb_width = s(13)
            GameDate = s(14) : GameDate_width = s(15)
            GameTime = s(16) : GameTime_width = s(17)
        End Set
    End Property
End Class
