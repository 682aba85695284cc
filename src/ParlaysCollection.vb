' Builds, sizes, sorts and reports the parlay tickets for one ProlineClass owner, held in a
' collection keyed by each parlay's Key. CreateList drives the flow: it clears the list, walks
' combinations of the owner's plays with IncrementPlayPicks and filters them in the Proline or
' point-spread builder. SetBetSizesNew then fills BetSizeExact by the chosen method and rounds it
' through FinalBetSize into BetSize. Sort rebuilds the collection in a new order and flips between
' ascending and descending when called again with the same option. The text list, clipboard copy
' and summary report read the finished list, and the summary also fills the per-game tallies in
' colAppearanceItems.
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Keyed by ParlayItem.Key through GetKeyForItem, so Contains and Add work on that key;
''' KeyedCollection.Add throws when the key is already present, which is why the builders check
''' Contains before adding.
''' </summary>
Public Class ParlaysCollection
    Inherits System.Collections.ObjectModel.KeyedCollection(Of String, ParlayItem)



#Region " Class Variables "

    ''' <summary>
    ''' Owner whose province, lottery type, form controls, plays and bet options are read
    ''' throughout; set once in the constructor.
    ''' </summary>
    Private MyParent As ProlineClass
    Public Province As String
    ''' <summary>
    ''' Lottery type copied from the owner; it chooses the Proline size filter and names the printed
    ''' file.
    ''' </summary>
    Private vLotteryType As String
    Public PayoutPricesFixed As Boolean 'True when lottery has set payoutprice
    ''' <summary>
    ''' These two arrays are filled from the province table only when PayoutPricesFixed is True;
    ''' otherwise they stay Nothing.
    ''' </summary>
    Public PointSpreadPayouts() As Single
    Public PointSpreadPayouts_withBox() As Single


    ''' <summary>
    ''' Running total written by the sizing routines; SetBetSizesNew recounts it from the final
    ''' rounded BetSize values.
    ''' </summary>
    Private iTotalWagersMade As Single

    Public Enum SortOptions
        StartTime
        ParlaySize
        Description
        Wager
        Payout
        WinProb
        Edge
        ExpectedWin
    End Enum
    ''' <summary>
    ''' Per-game tallies of AppearanceItem keyed by game description; rebuilt by SetAppearanceItems
    ''' and counted by ParlaySummaryReport.
    ''' </summary>
    Private colAppearanceItems As New Collection
    Private bLeaveBetSizeBlank As Boolean
    ''' <summary>
    ''' LastSortBy and bSortReversed together make a repeated Sort with the same option reverse the
    ''' order; bSortReversed True means the next sort with that option runs descending.
    ''' </summary>
    Private LastSortBy As SortOptions
    Private bSortReversed As Boolean
    ''' <summary>
    ''' Fewest games a Proline ticket may hold; set in the constructor and used as the lower bound
    ''' in the Proline builder and its filler cleanup.
    ''' </summary>
    Private iMinGamesAllowedOnTicket As Integer
    ''' <summary>
    ''' Shared, so setting it through DefaultSortMethod affects every instance.
    ''' </summary>
    Private Shared vDefaultSortMethod As SortOptions

#End Region


#Region " Class Construction and Properties "
    ''' <summary>
    ''' Copies the owner's province, lottery type and fixed-price flag into fields at construction;
    ''' the payout tables come from the province entry in MainPage.Provinces.
    ''' </summary>
    Public Sub New(ByRef MyParent As ProlineClass)
        Me.MyParent = MyParent
        Province = MyParent.Province
        vLotteryType = MyParent.LotteryType
        PayoutPricesFixed = MyParent.PayoutPricesFixed
        If PayoutPricesFixed Then
            PointSpreadPayouts = MainPage.Provinces(Province).PointSpreadPayouts(MyParent.ProgramNumber)
            PointSpreadPayouts_withBox = MainPage.Provinces(Province).PointSpreadPayouts_WithBox
        End If

        ' Default of three games; the next two lines lower it to two for the named provinces, and
        ' for Western only with the Totals lottery.
        iMinGamesAllowedOnTicket = 3
        If MyParent.Province = "Atlantic" Or MyParent.Province = "BritishColumbia" Then iMinGamesAllowedOnTicket = 2
        If MyParent.Province = "Western" And MyParent.LotteryType = "Totals" Then iMinGamesAllowedOnTicket = 2
    End Sub

    ''' <summary>
    ''' Lets the base collection index, find and reject parlays by ParlayItem.Key.
    ''' </summary>
    Protected Overrides Function GetKeyForItem(ByVal item As ParlayItem) As String
        Return item.Key
    End Function

    ''' <summary>
    ''' Reads the check state of the auto-sort menu item on the parlay form at each call.
    ''' </summary>
    Public Shared ReadOnly Property AutoSort() As Boolean
        Get
            Return frmParlayMaker.mnuParlayAutoSort.Checked
        End Get
    End Property

    Public Shared Property DefaultSortMethod() As SortOptions
        Get
            Return vDefaultSortMethod
        End Get
        Set(ByVal value As SortOptions)
            vDefaultSortMethod = value
        End Set
    End Property

    ''' <summary>
    ''' Clears the tallies and adds one AppearanceItem per distinct game description across all
    ''' plays, in first-seen order; counts start at zero and are filled by ParlaySummaryReport.
    ''' </summary>
    Public Sub SetAppearanceItems(ByVal Plays As PlaysCollection)
        Dim S As String
        Dim I As Integer
        Dim MyPlay As PlayItem
        Dim MyAI As AppearanceItem

        colAppearanceItems.Clear()
        For Each MyPlay In Plays
            For I = 0 To MyPlay.Count - 1
                S = MyPlay.Games(I).Description
                If Not colAppearanceItems.Contains(S) Then
                    MyAI = New AppearanceItem(S)
                    colAppearanceItems.Add(MyAI, S)
                End If
            Next
        Next MyPlay
    End Sub

    ''' <summary>
    ''' Tally for one game description: how many listed parlays include it and the summed bet size
    ''' of those parlays.
    ''' </summary>
    Private Class AppearanceItem
        Public Key As String
        Public Appearances As Integer = 0
        Public Wagers As Integer = 0
        Public Sub New(ByVal Key As String)
            Me.Key = Key
        End Sub
    End Class


    ''' <summary>
    ''' Sums BetSize over the list at each read instead of returning iTotalWagersMade; the running
    ''' sum is held in an Integer, and an empty list gives 0.
    ''' </summary>
    Public ReadOnly Property TotalWagersMade() As Single
        Get
            Dim I As Integer
            Dim MyParlay As ParlayItem

            I = 0
            For Each MyParlay In Me
                I += MyParlay.BetSize
            Next
            Return I
        End Get
    End Property

#End Region


#Region " Calculate Bet Sizes "


    ''' <summary>
    ''' Reads the sizing method and its inputs from the owner's controls, runs the matching routine
    ''' to fill BetSizeExact, then rounds each BetSizeExact through FinalBetSize into BetSize and
    ''' totals the rounded values.
    ''' </summary>
    Public Sub SetBetSizesNew()
        Dim MyParlay As ParlayItem
        Dim Bankroll As Single
        Dim BetByChoice As String
        Dim FixedBetSize As String
        Dim FixedTotal As String
        Dim KellyBetAdjust As String
        Dim KellyPresetTotal As String

        Bankroll = MainPage.Bankroll
        BetByChoice = MyParent.cboParlayBetSizes.Text
        FixedBetSize = MyParent.txtFixedBetSize.Text
        FixedTotal = MyParent.txtFixedTotalBets.Text
        KellyBetAdjust = MyParent.txtBetAdjustFactor.Text
        KellyPresetTotal = MyParent.txtKellyPresetTotal.Text
        iTotalWagersMade = 0

        ' Cleared on every call so only the blank option leaves the flag set.
        bLeaveBetSizeBlank = False
        Select Case BetByChoice
            Case "Leave Bets Blank"
                ' No sizing routine runs here; the final loop below still rounds whatever
                ' BetSizeExact each parlay already holds.
                bLeaveBetSizeBlank = True
            Case "By Fixed Bet Size"
                SetBetSizes_Fixed(FixedBetSize)
                ' Returns before the final loop, so fixed sizes skip FinalBetSize's minimum of 2
                ' and its rounding.
                Exit Sub
            Case "By Fixed Total Bets"
                SetBetSizes_PresetAmount(FixedTotal)
            Case "Kelly Criterion (PLP Method)"
                SetBetSizes_KellyPLP(Bankroll, KellyBetAdjust, KellyPresetTotal)
            Case "Kelly Criterion (Not Adjusted)"
                SetBetSizes_Kelly(Bankroll, KellyBetAdjust, KellyPresetTotal)
            ' An unrecognized choice sets nothing, and the final loop rounds the existing
            ' BetSizeExact values.
            Case Else

        End Select

        ' Recount from the rounded sizes, since the routines above total unrounded values and some
        ' of them reset the total after scaling.
        iTotalWagersMade = 0
        For Each MyParlay In Me
            MyParlay.BetSize = FinalBetSize(MyParlay.BetSizeExact)
            iTotalWagersMade += MyParlay.BetSize
        Next

    End Sub

    Private Sub SetBetSizes_Fixed(ByVal BetSize As String)
        Dim MyParlay As ParlayItem
        Dim BetSizeSng As Single

        ' Val reads the leading number of the text and gives 0 for non-numeric input, so a blank
        ' box gives every parlay a zero bet.
        BetSizeSng = Val(BetSize)
        iTotalWagersMade = 0
        For Each MyParlay In Me
            MyParlay.BetSizeExact = BetSizeSng
            MyParlay.BetSize = BetSizeSng
            iTotalWagersMade += BetSizeSng
        Next
    End Sub

    Private Sub SetBetSizes_PresetAmount(ByVal PresetTotal As String)
        Dim MyParlay As ParlayItem
        Dim BetSizeEach As Single

        BetSizeEach = 0
        ' Splits the preset total evenly across the parlays, e.g. 100 over 8 parlays gives 12.5
        ' each; non-numeric text gives 0 each, and CInt rounds a fractional total to a whole
        ' number first.
        If IsNumeric(PresetTotal) Then BetSizeEach = CInt(PresetTotal) / Me.Count()
        iTotalWagersMade = 0
        For Each MyParlay In Me
            MyParlay.BetSizeExact = BetSizeEach
            MyParlay.BetSize = BetSizeEach
            iTotalWagersMade += BetSizeEach
        Next
    End Sub

    Private Sub SetBetSizes_Kelly(ByVal Bankroll As Single, ByVal KellyBetAdjust As String, ByVal KellyPresetTotal As String)
        ' Put Kelly bet sizes into BetSizeExact for each Parlay.
        ' Then add them up and keep track of the total amount.
        Dim MyParlay As ParlayItem
        Dim MaxWagerSum As Integer
        Dim BetAdjustFactor As Single
        Dim AdjustMultiplier As Single

        ' A non-numeric or non-positive total turns the cap off (MaxWagerSum 0), and a non-numeric
        ' or non-positive factor becomes 1, which skips the adjustment step.
        If IsNumeric(KellyPresetTotal) AndAlso CInt(KellyPresetTotal) > 0 Then MaxWagerSum = CInt(KellyPresetTotal) Else MaxWagerSum = 0
        If IsNumeric(KellyBetAdjust) AndAlso CSng(KellyBetAdjust) > 0 Then BetAdjustFactor = CSng(KellyBetAdjust) Else BetAdjustFactor = 1


        iTotalWagersMade = 0
        For Each MyParlay In Me
            ' Base Kelly size from the parlay's edge, average payout and whole-dollar bankroll,
            ' scaled by the parlay's own BetSizeAdjust.
            MyParlay.BetSizeExact = MyRoutines.KellyBetSizeFromWinExpect(MyParlay.Edge, MyParlay.PayoutAverage, CInt(Bankroll)) * MyParlay.BetSizeAdjust
            iTotalWagersMade += MyParlay.BetSizeExact
        Next

        ' The adjustment comes before the cap so the cap is compared with the adjusted total.
        If BetAdjustFactor <> 1 Then
            iTotalWagersMade = 0
            For Each MyParlay In Me
                MyParlay.BetSizeExact *= BetAdjustFactor
                iTotalWagersMade += MyParlay.BetSizeExact
            Next
        End If

        ' Scales every bet by the same ratio so the sum meets the cap, e.g. a total of 500 with a
        ' cap of 200 multiplies each bet by 0.4; totals at or under the cap are left alone.
        If MaxWagerSum > 0 AndAlso MaxWagerSum < iTotalWagersMade Then
            'Scale down the bet amounts to add up to the desired MaxWagerSum
            ' Remember the bet amounts were already adjusted by the BetAdjustFactor if necessary.
            AdjustMultiplier = MaxWagerSum / iTotalWagersMade

            iTotalWagersMade = 0
            For Each MyParlay In Me
                MyParlay.BetSizeExact *= AdjustMultiplier
            Next
        End If

    End Sub
    ''' <summary>
    ''' Same Kelly sizing as SetBetSizes_Kelly, plus a step that limits the combined stake before
    ''' the adjust factor and the cap are applied.
    ''' </summary>
    Private Sub SetBetSizes_KellyPLP(ByVal Bankroll As Single, ByVal KellyBetAdjust As String, ByVal KellyPresetTotal As String)      'Kelly In Parlay Method
        Dim MyParlay As ParlayItem
        Dim MaxWagerSum As Integer
        Dim BetAdjustFactor As Single
        Dim AdjustMultiplier As Single

        If IsNumeric(KellyPresetTotal) AndAlso CInt(KellyPresetTotal) > 0 Then MaxWagerSum = CInt(KellyPresetTotal) Else MaxWagerSum = 0
        If IsNumeric(KellyBetAdjust) AndAlso CSng(KellyBetAdjust) > 0 Then BetAdjustFactor = CSng(KellyBetAdjust) Else BetAdjustFactor = 1

        iTotalWagersMade = 0
        For Each MyParlay In Me
            MyParlay.BetSizeExact = MyRoutines.KellyBetSizeFromWinExpect(MyParlay.Edge, MyParlay.PayoutAverage, CInt(Bankroll)) * MyParlay.BetSizeAdjust
            iTotalWagersMade += MyParlay.BetSizeExact
        Next
        ' An all-zero total leaves the bets at zero and avoids dividing by zero below; the caller
        ' still runs its rounding pass.
        If iTotalWagersMade = 0 Then Exit Sub  'Can't proceed anyway so exit

        ' Copies the sizes in list order and sorts them largest first for the limit calculation.
        Dim BetSizes(Me.Count - 1) As Single
        For I As Integer = 0 To Me.Count - 1
            BetSizes(I) = Me(I).BetSizeExact
        Next I
        Array.Sort(BetSizes)
        Array.Reverse(BetSizes)

        Dim userLimit As Single

        userLimit = 0
        ' The limit adds the largest bet in full, the second halved, the third divided by three
        ' and so on; for bets 30, 20 and 10 it is 30 + 10 + 3.33 = 43.33.
        For J As Integer = 0 To BetSizes.Length - 1
            userLimit = userLimit + (BetSizes(J) / (J + 1))
        Next J

        ' When the total exceeds the limit every bet is scaled by limit / total, keeping their
        ' ratios; in the example 60 exceeds 43.33, so each bet is multiplied by about 0.722,
        ' giving 21.67, 14.44 and 7.22.
        If iTotalWagersMade > userLimit Then
            Dim factor As Single
            factor = userLimit / iTotalWagersMade
            iTotalWagersMade = 0
            For Each MyParlay In Me
                With MyParlay
                    .BetSizeExact *= factor
                    iTotalWagersMade += .BetSizeExact
                End With
            Next
        End If


        If BetAdjustFactor <> 1 Then
            iTotalWagersMade = 0
            For Each MyParlay In Me
                MyParlay.BetSizeExact *= BetAdjustFactor
                iTotalWagersMade += MyParlay.BetSizeExact
            Next
        End If

        If MaxWagerSum > 0 AndAlso MaxWagerSum < iTotalWagersMade Then
            'Scale down the bet amounts to add up to the desired MaxWagerSum
            ' Remember the bet amounts were already adjusted by the BetAdjustFactor if necessary.
            AdjustMultiplier = MaxWagerSum / iTotalWagersMade

            iTotalWagersMade = 0
            For Each MyParlay In Me
                MyParlay.BetSizeExact *= AdjustMultiplier
            Next
        End If

    End Sub

    ''' <summary>
    ''' Turns an exact size into the whole-dollar bet stored in BetSize: zero or negative gives 0,
    ''' anything under 2 gives 2, and values above one billion are capped.
    ''' </summary>
    Private Function FinalBetSize(ByVal BetSize As Single) As Integer
        If BetSize <= 0 Then Return 0
        If BetSize < 2 Then Return 2
        If BetSize > 1000000000 Then Return 1000000000

        ' With CorrectBetSizes, 20 to 30 rounds to a multiple of 5 and other values above 10 to a
        ' multiple of 10, e.g. 23.4 gives 25 and 47 gives 50; the 20-to-30 case is tested first so
        ' it wins over Is > 10, and CInt rounds halves to even, so 45 gives 40.
        If MyParent.CorrectBetSizes Then
            ' Now round to the nearest 5 or the nearest 10.
            Select Case BetSize
                Case 20 To 30
                    BetSize = CInt(BetSize / 5) * 5
                Case Is > 10
                    BetSize = CInt(BetSize / 10) * 10
                Case Else
                    BetSize = CInt(BetSize)
            End Select
        End If

        ' Adding 0.3 before truncating rounds a fraction of 0.7 or more up, e.g. 23.7 gives 24
        ' while 23.6 gives 23; values already made whole above pass through unchanged.
        Return CInt(VB.Int(BetSize + 0.3))  'Round up.
    End Function


#End Region


#Region " Print and Copy Parlay List "

    ''' <summary>
    ''' Writes the list text to a file named after the lottery type in the player directory,
    ''' replacing any earlier file, then opens it with the system's default handler for .txt files.
    ''' </summary>
    Public Sub PrintParlayList()
        Dim FileName As String
        Dim sw As System.IO.StreamWriter

        FileName = MainPage.ProlinePlayerDirectory & vLotteryType & "_Parlays.txt"
        sw = New System.IO.StreamWriter(FileName)
        sw.Write(ParlayListToText())
        sw.Close()

        Process.Start(FileName)

    End Sub


    Public Sub CopyParlayList()
        ' Places the same text that PrintParlayList writes onto the clipboard.
        My.Computer.Clipboard.SetText(ParlayListToText())
    End Sub

    ''' <summary>
    ''' Builds a fixed-width text table: a dated title line, a header row and one row per parlay,
    ''' with columns present only where the list view's print settings enable them; header labels
    ''' and row fields are padded so the columns line up.
    ''' </summary>
    Private Function ParlayListToText() As String
        Dim MaxCount As Integer = 3
        Dim MyParlay As ParlayItem
        Dim ParlaysDescLength As Integer
        Dim ParlayList As String

        For Each MyParlay In Me
            If MyParlay.Count > MaxCount Then MaxCount = MyParlay.Count
        Next
        ' Allows six characters per game with a floor of three games, so 3 games give width 17 and
        ' 5 games give 29; LSet pads or cuts each description to this width.
        ParlaysDescLength = MaxCount * 6 - 1

        ParlayList = vLotteryType.ToUpper & " PARLAYS  " & Format(Now, "MMMM dd, yyyy  hh:mm tt") & ControlChars.NewLine
        If MyParent.ParlaysListView.PrintColumnDisplay.GameDate Then ParlayList += "Date  "
        If MyParent.ParlaysListView.PrintColumnDisplay.GameTime Then ParlayList += "Time  "
        If MyParent.ParlaysListView.PrintColumnDisplay.GameDate Or MyParent.ParlaysListView.PrintColumnDisplay.GameTime Then ParlayList += Space(2)
        ParlayList += LSet("Parlays", ParlaysDescLength) & Space(4)
        If MyParent.ParlaysListView.PrintColumnDisplay.Box Then ParlayList += " Box "
        If MyParent.ParlaysListView.PrintColumnDisplay.Payout Then ParlayList += " Payout" & Space(4)
        If MyParent.ParlaysListView.PrintColumnDisplay.PayAverage Then ParlayList += " PayAvg" & Space(4)
        If MyParent.ParlaysListView.PrintColumnDisplay.WinProb Then ParlayList += "WinProb" & Space(4)
        If MyParent.ParlaysListView.PrintColumnDisplay.Edge Then ParlayList += "PlEdge" & Space(4)
        If MyParent.ParlaysListView.PrintColumnDisplay.BetSize Then ParlayList += "  BetSize" & Space(3)
        If MyParent.ParlaysListView.PrintColumnDisplay.ExpectedWin Then ParlayList += " $$Exp"
        ParlayList += ControlChars.NewLine
        For Each MyParlay In Me
            Dim Line As String = ""
            ' Date and time are each six characters wide, matching the "Date  " and "Time  "
            ' headers.
            If MyParent.ParlaysListView.PrintColumnDisplay.GameDate Then Line += Format(MyParlay.DateAndTime, "MM/dd ")
            If MyParent.ParlaysListView.PrintColumnDisplay.GameTime Then Line += Format(MyParlay.DateAndTime, "HH:mm ")
            If MyParent.ParlaysListView.PrintColumnDisplay.GameDate Or MyParent.ParlaysListView.PrintColumnDisplay.GameTime Then Line += Space(2)
            Line += LSet(MyParlay.Description, ParlaysDescLength) & Space(4)
            If MyParent.ParlaysListView.PrintColumnDisplay.Box Then
                ' Parlays that box in an additional game get an asterisk; the column stays five
                ' characters wide either way.
                If MyParlay.BoxAdditionalGame Then
                    Line += "  *  "
                Else
                    Line += Space(5)
                End If
            End If
            If MyParent.ParlaysListView.PrintColumnDisplay.Payout Then Line += MyParlay.Payout_AsString & Space(4)
            If MyParent.ParlaysListView.PrintColumnDisplay.PayAverage Then Line += MyParlay.PayoutAverage_AsString & Space(4)
            If MyParent.ParlaysListView.PrintColumnDisplay.WinProb Then Line += " " & MyParlay.WinProb_AsString & Space(4)
            If MyParent.ParlaysListView.PrintColumnDisplay.Edge Then Line += " " & MyParlay.Edge_AsString & Space(4)
            If MyParent.ParlaysListView.PrintColumnDisplay.BetSize Then
                ' Zero bets print as blank space rather than $0, so a list sized with blank bets
                ' shows an empty column.
                If MyParlay.BetSize > 0 Then
                    Line += " " & RSet("$" & MyParlay.BetSize.ToString, 7)
                Else
                    Line += Space(9)
                End If
                Line += Space(4)
            End If
            If MyParent.ParlaysListView.PrintColumnDisplay.ExpectedWin Then Line += " " & MyParlay.ExpectedWinInDollars_AsString()
            ParlayList += Line & ControlChars.NewLine

        Next

        Return ParlayList
    End Function

#End Region


    ''' <summary>
    ''' Returns empty text for an empty list; otherwise it tallies parlay count and bet total by
    ''' number of games, the summed expected win, and for each game description the number of
    ''' parlays and dollars bet on it, then formats them as text lines.
    ''' </summary>
    Public Function ParlaySummaryReport() As String
        Dim TotalWagers, LegCount, I, OptionsFound As Integer
        Dim ExpectedWin As Single
        Dim AI As AppearanceItem
        Dim S As String


        If Me.Count() = 0 Then Return ""

        TotalWagers = 0
        ExpectedWin = 0

        ' Indexed directly by game count, 0 to 12.
        Dim ParlayCountByLegs(12) As Integer
        Dim BetSizeByLegs(12) As Integer

        ' Counts are reset on each call so repeated reports do not accumulate.
        For Each AI In colAppearanceItems
            AI.Appearances = 0
            AI.Wagers = 0
        Next AI

        S = ControlChars.NewLine
        Dim J As Integer
        Dim K As Integer
        Dim DescKey As String
        Dim AiNew, oldAI As AppearanceItem

        For Each objParlayItem As ParlayItem In Me
            TotalWagers += objParlayItem.BetSize
            ParlayCountByLegs(objParlayItem.Count) += 1
            BetSizeByLegs(objParlayItem.Count) += objParlayItem.BetSize
            ' Expected win is read back from its display string with Val.
            ExpectedWin += VB.Val(objParlayItem.ExpectedWinInDollars_AsString)
            K = objParlayItem.Count
            For J = 1 To K
                ' The item's default indexer gives the J-th game description, counted from 1; a
                ' description not added by SetAppearanceItems gets a new tally here.
                DescKey = objParlayItem.Item(J)
                If Not colAppearanceItems.Contains(DescKey) Then
                    AiNew = New AppearanceItem(DescKey)
                    colAppearanceItems.Add(AiNew, DescKey)
                End If

                oldAI = colAppearanceItems.Item(DescKey)
                oldAI.Appearances += 1
                oldAI.Wagers += objParlayItem.BetSize
            Next
        Next

        OptionsFound = 0
        ' Only game counts 2 to 12 are listed, e.g. 3 games, 10 parlays and $120 print as " 3 Tms
        ' 10    $120".
        For LegCount = 2 To 12
            If ParlayCountByLegs(LegCount) > 0 Then
                S += RSet(LegCount, 2) & " Tms " & RSet(ParlayCountByLegs(LegCount), 4) & RSet("$" & BetSizeByLegs(LegCount), 8) & ControlChars.NewLine
                OptionsFound += 1
            End If

        Next LegCount
        ' The total line appears only when more than one game count occurs.
        If OptionsFound > 1 Then
            S += "Total " & RSet(Me.Count, 5) & RSet("$" & TotalWagers, 8) & ControlChars.NewLine
        End If

        ' Amounts of 10,000 or more print without cents, e.g. 12345.6 as $12,346; smaller ones
        ' keep two decimals.
        If ExpectedWin >= 10000 Then
            S += ControlChars.NewLine & "Win Exp: $" & FormatNumber(ExpectedWin, 0, , TriState.True, TriState.True) & ControlChars.NewLine & ControlChars.NewLine
        Else
            S += ControlChars.NewLine & "Win Exp: $" & FormatNumber(ExpectedWin, 2, , TriState.True, TriState.True) & ControlChars.NewLine & ControlChars.NewLine
        End If


        ' Lists every tallied description in insertion order, including ones with zero
        ' appearances, with the count right-aligned to 6 and dollars to 8.
        For I = 1 To colAppearanceItems.Count
            S += colAppearanceItems.Item(I).key & RSet(colAppearanceItems.Item(I).Appearances, 6) & RSet("$" & colAppearanceItems.Item(I).Wagers, 8)
            S += ControlChars.NewLine
        Next

        Return S

    End Function

#Region "Leave Bet Size Blank Property"
    ''' <summary>
    ''' Exposes the flag SetBetSizesNew sets for the blank-bets option.
    ''' </summary>
    Public Property LeaveBetSizeBlank() As Boolean
        Get
            Return bLeaveBetSizeBlank
        End Get
        Set(ByVal value As Boolean)
            bLeaveBetSizeBlank = value
        End Set
    End Property

#End Region

#Region "List / Combo Sorts"
    ''' <summary>
    ''' Maps list column captions to sort options; any other caption leaves the order unchanged.
    ''' </summary>
    Public Sub Sort(ByVal SortMethod As String)

        Select Case SortMethod
            Case "Parlays"
                Sort(SortOptions.Description)
            Case "Wager"
                Sort(SortOptions.Wager)
            Case "Payout"
                Sort(SortOptions.Payout)
            Case "Prob"
                Sort(SortOptions.WinProb)
            Case "Edge"
                Sort(SortOptions.Edge)
            Case "$$ Exp"
                Sort(SortOptions.ExpectedWin)
        End Select
    End Sub

    ''' <summary>
    ''' Builds one string key per parlay in a SortedList, whose ascending key order becomes the new
    ''' order; each key ends with the description so ties fall back to description order, and keys
    ''' must be distinct because SortedList.Add rejects duplicates.
    ''' </summary>
    Public Sub Sort(ByVal SortMethod As SortOptions)
        Dim TempList As New SortedList, I As Integer
        Dim MyParlay As ParlayItem

        If Me.Count = 0 Then Exit Sub
        For Each MyParlay In Me
            Dim Key As String = ""
            Select Case SortMethod
                Case SortOptions.StartTime
                    Key = Format(MyParlay.DateAndTime, "yyyy-MM-dd HH:mm") & " " & MyParlay.Description
                Case SortOptions.ParlaySize
                    ' Game count is padded to two characters so 10 sorts after 9.
                    Key = MyParlay.Count.ToString.PadLeft(2) & " " & MyParlay.Description
                Case SortOptions.Description
                    Key = MyParlay.Description
                Case SortOptions.Wager
                    ' Subtracting from a large constant gives bigger bets smaller keys, so
                    ' ascending order lists the largest bets first, e.g. 200 gives 99800 and comes
                    ' before 50's 99950; padding keeps every number the same width.
                    Dim tmpStr As String = (100000 - CInt(MyParlay.BetSize)).ToString.PadLeft(10) 'Bug caught with CINT() end around MyParlay.BetSize
                    Key = tmpStr & MyParlay.Description
                Case SortOptions.Payout
                    ' Payout, win probability and edge use the same subtract-and-pad method so
                    ' larger values come first.
                    Dim tmpStr As String = FormatNumber(1000000 - MyParlay.Payout(), 2, , , ).PadLeft(12)
                    Key = tmpStr & MyParlay.Description
                Case SortOptions.WinProb
                    Dim tmpStr As String = FormatNumber(1000 - MyParlay.WinProb, 3, , , ).PadLeft(10)
                    Key = tmpStr & MyParlay.Description
                Case SortOptions.Edge
                    Dim tmpStr As String = FormatNumber(10000 - MyParlay.Edge(), 3, , , ).PadLeft(10)
                    ' The prefix puts positive edges first (space), then zero (X), then negative
                    ' (Z), each group ordered by the number that follows.
                    If MyParlay.Edge = 0 Then
                        tmpStr = "X" & tmpStr
                    ElseIf MyParlay.Edge < 0 Then
                        tmpStr = "Z" & tmpStr
                    Else
                        tmpStr = " " & tmpStr
                    End If
                    Key = tmpStr & MyParlay.Description
                Case SortOptions.ExpectedWin
                    ' Expected win uses the same subtraction and the same space, X and Z grouping
                    ' as edge.
                    Dim tmpStr As String = FormatNumber(1000000 - MyParlay.ExpectedWinInDollars(), 3, , , ).PadLeft(12)
                    If MyParlay.ExpectedWinInDollars = 0 Then
                        tmpStr = "X" & tmpStr
                    ElseIf MyParlay.ExpectedWinInDollars < 0 Then
                        tmpStr = "Z" & tmpStr
                    Else
                        tmpStr = " " & tmpStr
                    End If
                    Key = tmpStr & MyParlay.Description
            End Select

            TempList.Add(Key, MyParlay)
        Next

        ' The collection is emptied and refilled from the sorted list, so every parlay is re-added
        ' under its same key.
        Me.Clear()
        ' Same option as last time with the flag set: refill in descending key order and clear the
        ' flag, so a third call sorts ascending again.
        If LastSortBy = SortMethod AndAlso bSortReversed Then
            For I = TempList.Count - 1 To 0 Step -1
                Dim MyParlay2 As ParlayItem
                MyParlay2 = TempList.GetByIndex(I)
                Me.Add(MyParlay2)
            Next I
            bSortReversed = False
        Else
            For I = 0 To TempList.Count - 1
                Dim MyParlay3 As ParlayItem
                MyParlay3 = TempList.GetByIndex(I)
                Me.Add(MyParlay3)
            Next I
            ' Any other call sorts ascending and sets the flag for the next call with this option.
            LastSortBy = SortMethod
            bSortReversed = True
        End If
    End Sub

#End Region

#Region "Parlay List Creation Functions"

    ''' <summary>
    ''' Snapshot of the owner's plays and size flags taken by CreateList for the builders;
    ''' vParlayMinWinExpect is the lowest edge a parlay with a valid edge needs to be listed.
    ''' </summary>
    Private Plays As PlaysCollection
    Private vParlayMinWinExpect As Single
    Private bParlaySizeByPlays() As Boolean

    ''' <summary>
    ''' Rebuilds the list from scratch: earlier parlays are cleared, a builder fills it, bets are
    ''' sized, it is optionally sorted, and appearance tallies are rebuilt for the current plays.
    ''' </summary>
    Public Sub CreateList()
        Me.Clear()
        Plays = MyParent.Plays
        bParlaySizeByPlays = MyParent.ParlaySizeByPlays

        If IsNumeric(MyParent.ParlaysListView.txParlayMinEx.Text) Then
            vParlayMinWinExpect = CSng(MyParent.ParlaysListView.txParlayMinEx.Text)
        Else
            ' A non-numeric minimum becomes -10000, a floor far below the edges the test otherwise
            ' uses.
            vParlayMinWinExpect = -10000
        End If

        If MyParent.PayoutPricesFixed Then
            MakeParlayList_Pointspread()
        Else
            MakeParlayList_Proline()
        End If 'This is a very important function


        SetBetSizesNew()

        If ParlaysCollection.AutoSort Then
            ' Cleared so the automatic sort runs ascending rather than reversing an earlier sort.
            bSortReversed = False
            Sort(MainPage.ParlaysSortDefault)
        End If

        SetAppearanceItems(Plays)
        ' Cleared again after the automatic sort set it, so the user's next sort on that option is
        ' ascending instead of reversed.
        bSortReversed = False

    End Sub


    Private Sub MakeParlayList_Proline()
        If Plays.Count < 2 Then Exit Sub    'Not enough plays to make a parlay
        Dim iMinLegs As Integer
        ' Tries each size from 1 to the upper bound of the size flags, stopping once the size
        ' exceeds the number of plays; PointSpread and Totals build only checked sizes, while
        ' other lottery types try every size and leave the flag test to AddNewParlayItems_Proline.
        For iMinLegs = 1 To UBound(bParlaySizeByPlays, 1)
            If iMinLegs > Plays.Count Then
                Exit For
            End If 'No more parlays can be made.
            If vLotteryType = "PointSpread" Or vLotteryType = "Totals" Then
                If bParlaySizeByPlays(iMinLegs) Then AddNewParlayItems_Proline(iMinLegs)
            Else
                AddNewParlayItems_Proline(iMinLegs)
            End If
        Next iMinLegs

        ' Now remove any game with a larger number of games which has a filler that matches another game in the collection.
        Dim intParlaySize As Integer
        Dim _item As ParlayItem
        Dim intCollectionItem As Integer
        Dim intFillerItem As Integer
        Dim strTemp As String
        ' Runs from six games down to one above the ticket minimum, e.g. 6, 5 and 4 when the
        ' minimum is 3; a parlay with fillers is dropped when any filler value is also the key of
        ' a parlay in the collection.
        For intParlaySize = 6 To (iMinGamesAllowedOnTicket + 1) Step -1
            intCollectionItem = 0
            Do While intCollectionItem < Me.Count
                ' Only one item is removed at a time.  The items after it move down one place,
                ' so the same index is checked again without being incremented.
                _item = Item(intCollectionItem)
                If _item.Count = intParlaySize AndAlso _item.FillerCount > 0 Then
                    For intFillerItem = 1 To _item.FillerCount
                        ' If same filler item is also a game for the same collection item then remove this item
                        strTemp = _item(intFillerItem)
                        If Me.Contains(strTemp) Then
                            MyBase.Remove(_item)
                            Continue Do
                        End If
                    Next intFillerItem
                End If
                intCollectionItem += 1

            Loop
        Next intParlaySize


    End Sub
    ''' <summary>
    ''' Builds only the sizes whose flag is set, from 1 up to the number of plays.
    ''' </summary>
    Private Sub MakeParlayList_Pointspread()
        If Plays.Count < 2 Then Exit Sub    'Not enough plays to make a parlay
        For iMinLegs As Integer = 1 To UBound(bParlaySizeByPlays, 1)
            If iMinLegs > Plays.Count Then
                Exit Sub
            End If 'No more parlays can be made.
            If bParlaySizeByPlays(iMinLegs) Then AddNewParlayItems_Pointspread(iMinLegs)
        Next iMinLegs
    End Sub

    ''' <summary>
    ''' Enumerates every combination of ParlaySize plays in index order, turns each into a
    ''' ParlayItem and adds it only if it passes the validity, duplicate, late-entry, key, tie,
    ''' Ontario, ticket-size, size-flag and edge checks in that order.
    ''' </summary>
    Private Sub AddNewParlayItems_Proline(ByVal ParlaySize As Integer)
        Dim intLinkCount As Integer = MyParent.CountLinkedPlaysAs
        ' Index 0 is unused; positions 1 to ParlaySize hold zero-based play indexes.
        Dim SelPlays(ParlaySize) As Integer
        Dim bCheckEntire As Boolean
        Dim NewParlay As ParlayItem

        For x As Integer = 1 To ParlaySize
            SelPlays(x) = x - 1
        Next
        ' Starts one step before the first combination so the first IncrementPlayPicks gives 0, 1,
        ' ..., ParlaySize-1.
        SelPlays(ParlaySize) -= 1       ' To account for the Add routine
        ' With no key plays marked, every parlay passes the ContainsKey test below.
        bCheckEntire = (Plays.KeysCount = 0)  'Tells me if the Entire checkbox is checked in the list.
        Do
            IncrementPlayPicks(SelPlays)
            ' IncrementPlayPicks pushes the last index to Plays.Count once every combination has
            ' been produced.
            If SelPlays(ParlaySize) >= Plays.Count Then
                Exit Sub
            End If 'Done

            Dim iCount, iPlayItemsCount As Integer
            Dim bBetSizeAvailable As Boolean


            NewParlay = New ParlayItem(Me)
            For x As Integer = 1 To ParlaySize
                NewParlay.Add(Plays(SelPlays(x)), MyParent.AllowSideTotalMix, Province)
            Next


            If Not NewParlay.IsValid Then Continue Do
            If Me.Contains(NewParlay.Key) Then Continue Do   'Not new, already exists.
            If MyParent.MyLleList(NewParlay.Key) Then Continue Do  'Parlay is in the List of LateLateEntry Parlays
            If Not NewParlay.ContainsKey AndAlso Not bCheckEntire Then Continue Do
            If MyParent.FourTiesmax Then
                If MyRoutines.InstrCount(NewParlay.Description, "T") > 4 Then
                    Continue Do '5+ Ties not allowed
                End If
            End If

            ' Proline OLG will not let you make a bet with 1 system GameNumber.
            If MyParent.Province = "Ontario" AndAlso NewParlay.GameNumbersCount < 2 Then Continue Do

            ' The game count and the play count are read separately because the size-flag test
            ' below can use either.
            iCount = NewParlay.Count
            iPlayItemsCount = NewParlay.PlayItemsCount

            ' A ticket must hold between the province minimum and six games.
            If iCount > 6 OrElse iCount < iMinGamesAllowedOnTicket Then Continue Do

            bBetSizeAvailable = False 'True when at least one play size is specified in the PlaySizesByParlay() array.
            ' When CountLinkedPlaysAs is 1 the flag is checked by play count, when 2 by game
            ' count, otherwise any size from the play count up to the game count will do, e.g. 2
            ' plays making 4 games checks sizes 2, 3 and 4.
            If intLinkCount = 1 Then
                If bParlaySizeByPlays(iPlayItemsCount) Then bBetSizeAvailable = True
            ElseIf intLinkCount = 2 Then
                If bParlaySizeByPlays(iCount) Then bBetSizeAvailable = True
            Else
                For I As Integer = iPlayItemsCount To iCount
                    If bParlaySizeByPlays(I) Then
                        bBetSizeAvailable = True
                        Exit For
                    End If
                Next
            End If

            If Not bBetSizeAvailable Then Continue Do

            NewParlay.SetPossiblePushCount() 'call AFTER all the plays are added.
            ' Parlays whose edge is not valid are added without the minimum-edge test.
            NewParlay.CompleteParlayAnalysis()
            If NewParlay.Edge_IsValid Then
                If NewParlay.Edge >= vParlayMinWinExpect Then
                    Me.Add(NewParlay)
                End If
            Else
                Me.Add(NewParlay)
            End If
        Loop
    End Sub

    Private Sub AddNewParlayItems_Pointspread(ByVal ParlaySize As Integer)
        ' Whether this size boxes in an extra game, and whether boxing is optimized, is decided by
        ' the owner for the whole size.
        Dim bBoxing As Boolean = MyParent.BoxInAdditionalGame(ParlaySize)
        Dim bOptB As Boolean = MyParent.OptimizeBoxing
        Dim SelPlays(ParlaySize) As Integer
        Dim bCheckEntire As Boolean
        Dim NewParlay As ParlayItem

        For x As Integer = 1 To ParlaySize
            SelPlays(x) = x - 1
        Next
        SelPlays(ParlaySize) -= 1       ' To account for the Add routine
        bCheckEntire = (Plays.KeysCount = 0)
        Do
            IncrementPlayPicks(SelPlays)
            If SelPlays(ParlaySize) >= Plays.Count Then
                Exit Sub
            End If 'Done

            NewParlay = New ParlayItem(Me)
            For x As Integer = 1 To ParlaySize
                NewParlay.Add(Plays(SelPlays(x)), MyParent.AllowSideTotalMix, Province)
            Next

            If Not NewParlay.IsValid Then Continue Do
            If Me.Contains(NewParlay.Key) Then Continue Do   'Not new, already exists.
            If MyParent.MyLleList(NewParlay.Key) Then Continue Do  'Parlay is in the List of LateLateEntry Parlays
            If Not NewParlay.ContainsKey AndAlso Not bCheckEntire Then Continue Do

            NewParlay.SetPossiblePushCount() 'call AFTER all the plays are added.
            ' The box test counts legs that cannot push: more than five games box when fewer than
            ' 7 such legs remain, e.g. 6 games with no pushes; otherwise fewer than 3 are needed,
            ' so 3 games with 1 possible push box but 3 with none do not.
            If bBoxing Then     'Stop making box pick on parlays with at most 1 push
                If ParlaySize > 5 AndAlso (ParlaySize - NewParlay.PossiblePushCount) < 7 Then
                    NewParlay.BoxAdditionalGame = bBoxing
                ElseIf ParlaySize > 1 AndAlso (ParlaySize - NewParlay.PossiblePushCount) < 3 Then
                    NewParlay.BoxAdditionalGame = bBoxing
                End If

                ' Optimized boxing uses tighter limits, under 6 for more than four games and under
                ' 2 otherwise, e.g. 5 games with no pushes, or 2 games with 1 push.
                If bBoxing AndAlso bOptB Then     'Stop making box pick on parlays with at most 1 push
                    If ParlaySize > 4 AndAlso (ParlaySize - NewParlay.PossiblePushCount) < 6 Then
                        NewParlay.OptimizeBoxing = True
                    ElseIf ParlaySize > 1 AndAlso (ParlaySize - NewParlay.PossiblePushCount) < 2 Then
                        NewParlay.OptimizeBoxing = True
                    End If
                End If

            End If


            NewParlay.CompleteParlayAnalysis()
            If NewParlay.Edge_IsValid Then
                If NewParlay.Edge >= vParlayMinWinExpect Then
                    Me.Add(NewParlay)
                End If
            Else
                'All are added!  If the PLAY has only 1 system game, then the edge is a plus 100%.
                Me.Add(NewParlay)
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Advances the 1-based index array to the next combination in lexicographic order: the
    ''' rightmost index that can still move is incremented and the ones after it are reset to
    ''' consecutive values; with 5 plays and 3 picks, 0,1,4 becomes 0,2,3, and after 2,3,4 the last
    ''' index reaches 5, which tells the caller to stop.
    ''' </summary>
    Private Sub IncrementPlayPicks(ByRef PlayPicks() As Integer)
        For I As Integer = UBound(PlayPicks) To 1 Step -1
            PlayPicks(I) += 1
            For J As Integer = I + 1 To UBound(PlayPicks)
                PlayPicks(J) = PlayPicks(J - 1) + 1
            Next J
            If PlayPicks(UBound(PlayPicks)) < Plays.Count Then Exit For
        Next I
    End Sub

#End Region


End Class
