''' <summary>
''' Holds one wager's description and game details, and turns its win and push probability strings
''' and payout odds into a stored win expectation. SetProbabilities reads PayoutOdds and
''' DefaultPointSpreadOdds, so both must be set before it is called; WinExpect and WinExpect_IsValid
''' then report what that call produced.
''' </summary>
Public Class PayoutOddsItem
    Private vPlayDescription As String
    Private bolWinExpect_IsValid As Boolean
    Private sWinExpect As Single

    Public Sub New(ByVal PlayDescription As String)
        vPlayDescription = PlayDescription
    End Sub
    Public ReadOnly Property Description As String
        Get
            Return vPlayDescription
        End Get
    End Property
    Public Property DateAndTime As DateTime
    Public Property ParentGame As String
    Public Property Sport As String
    Public Property Teams As String
    Public Property Status As String
    Public Sub SetProbabilities(ByVal WinProbability As String, ByVal PushProbability As String)
        WinProb = WinProbability
        PushProb = PushProbability
        ' The probability strings are stored before this check, so they keep even rejected input.
        If Not IsNumeric(WinProb) OrElse CSng(WinProb) <= 0 Then
            ' winning probability is not valid
            bolWinExpect_IsValid = False
            ' -1000 marks an invalid expectation; callers should test WinExpect_IsValid rather
            ' than rely on this value.
            sWinExpect = -1000
            Exit Sub
        End If

        Dim fWinProb As Single = CSng(WinProbability), fPushProb As Single = 0
        ' A blank or non-numeric push probability counts as zero, which selects the two-argument
        ' WinExpect below.
        If IsNumeric(PushProbability) Then fPushProb = CSng(PushProbability)
        Dim fPayoutOdds As Single
        ' Only positive odds are used, so "150" gives 1.5; "-110" or blank falls back to the
        ' default.
        If IsNumeric(PayoutOdds) AndAlso CSng(PayoutOdds) > 0 Then
            fPayoutOdds = CSng(PayoutOdds) / 100 'convert American odds format to Decimal format
        ElseIf DefaultPointSpreadOdds > 0 Then
            fPayoutOdds = DefaultPointSpreadOdds '0.9103 for plays of type PS and TP (point spreads and totals points)
        Else
            ' payout odds are not valid: does not have predefined default point-spread odds value, and it is not given
            bolWinExpect_IsValid = False
            sWinExpect = -1000
            Exit Sub
        End If
        bolWinExpect_IsValid = True
        If fPushProb = 0 Then
            sWinExpect = MyRoutines.WinExpect(fWinProb, fPayoutOdds)
        Else
            ' With a nonzero push chance, a zero default picks the three-argument overload;
            ' otherwise 0.9103 is passed as a fourth argument.
            If DefaultPointSpreadOdds = 0 Then
                sWinExpect = MyRoutines.WinExpect(fWinProb, fPushProb, fPayoutOdds)
            Else
                sWinExpect = MyRoutines.WinExpect(fWinProb, fPushProb, fPayoutOdds, 0.9103) 'push wager gets a refund
            End If
        End If
    End Sub

    Public Property PayoutOdds As String = ""
    Public Property DefaultPointSpreadOdds As Single = 0
    Public Property WinProb As String = ""
    Public Property PushProb As String = ""

    ''' <summary>
    ''' False until SetProbabilities finishes with valid input.
    ''' </summary>
    Public ReadOnly Property WinExpect_IsValid As Boolean
        Get
            Return bolWinExpect_IsValid
        End Get
    End Property
    Public ReadOnly Property WinExpect As Single
        Get
            Return sWinExpect
        End Get
    End Property
End Class
