Public Class ParlayItem
    Implements IComparable

    Dim MyParent As ParlaysCollection
    Dim bContainsKey As Boolean
    Dim colParlayItemGames As New Collection
    Dim colWinningParlays As New Collection
    Dim colParlayItems As New SortedList
    Dim colGameNumbers As New Collection
    Dim colPlayTypes As New Collection
    Dim colFillerItems As New Collection
    Dim vKey As String = ""
    Dim bIsValid As Boolean = True

    Sub New(ByRef Parent As ParlaysCollection)
        MyParent = Parent
    End Sub

    Sub New(ByRef Parent As ParlaysCollection, ByVal Description As String)
        MyParent = Parent
        _Description = Description

        Dim MyAry() As String = Split(_Description, "-")
        ' Count and PlayItemsCount both start at the number of dash-separated names.
        Count = MyAry.Length
        PlayItemsCount = Count
        For Each ParlayItemName As String In MyAry
            ' SortedList.Add throws on a repeated name.
            colParlayItems.Add(ParlayItemName, ParlayItemName)

            ' The first three characters are taken as the game number, and a shorter name
            ' throws.
            Dim GameNumber As String = ParlayItemName.Substring(0, 3)
            If colGameNumbers.Contains(GameNumber) = False Then
                colGameNumbers.Add(GameNumber, GameNumber)
            End If
        Next

    End Sub

    Property Description() As String = ""

    ReadOnly Property Key() As String
        Get
            Dim myKey As String = ""
            Dim de As IDictionaryEnumerator
            de = colParlayItems.GetEnumerator() 'create a DictionaryEntry Enumerator
            While de.MoveNext() 'loop thru the enumerator to the last entry
                Dim kvp As DictionaryEntry = de.Current
                myKey &= "-" & kvp.Value
            End While

            ' Picks come out in sorted-key order, so the same picks give the same Key in any
            ' add order. Mid drops the leading dash, and an item with no picks gives "".
            Return Mid(myKey, 2)
        End Get
    End Property

    Default ReadOnly Property Key_NoFiller(ByVal Index As Integer) As String
        Get
            ' Index is 1-based into the filler list; 0 or a value above FillerCount returns
            ' the whole Key.
            If Index = 0 OrElse Index > FillerCount Then Return Key

            Dim x As String = Key
            x = Replace(x, "-" & colFillerItems(Index), "")
            ' The second replace covers a filler at the start of the Key, where no dash
            ' precedes it.
            x = Replace(x, colFillerItems(Index) & "-", "")

            Return x

        End Get
    End Property

    Sub Add(ByVal BetItem As PlayItem, ByVal AllowSideTotalMix As Boolean, ByVal Province As String)
        ' Once the item is rejected, later picks are ignored, so it stays invalid.
        If bIsValid = False Then Return

        If BetItem.Status = PlayItem.PlayStatus.Blocked OrElse BetItem.Status = PlayItem.PlayStatus.OTB Then
            bIsValid = False
            Exit Sub
        End If

        Dim ThePlayDescription As String = MainPage.ConvertParlayDescriptionToKey(BetItem.PlayDescription)
        If BetItem.Status = PlayItem.PlayStatus.Filler Then
            colFillerItems.Add(ThePlayDescription, ThePlayDescription)
        End If
        ' The counts grow before the checks below. A rejected pick leaves them raised, but the
        ' item is then invalid.
        PlayItemsCount += 1
        Count += BetItem.Games.Length

        '' added when first doing the Atlantic Parlays product
        '' see the note for the procedure below, named colParlayItems
        If Province = "Atlantic" Then
            '' if we already have the game number in the list, 
            '' we do not accept this pick and exit
            For Each ILG As PlayItemGame In BetItem.Games
                ' For Atlantic, the pick's own GameNumber is checked against the stored
                ' numbers. These hold parent game numbers and the first three characters of
                ' names given to the constructor.
                If colGameNumbers.Contains(ILG.GameNumber) Then
                    bIsValid = False
                    Exit Sub
                End If
            Next
        ElseIf AllowSideTotalMix = False Then
            '' if we already have the game number in the list, 
            '' we do not accept this pick and exit
            For Each ILG As PlayItemGame In BetItem.Games
                ' Without side/total mixing, a second pick on the same parent game rejects the
                ' parlay.
                If colGameNumbers.Contains(ILG.ParentGameNumber) Then
                    bIsValid = False
                    Exit Sub
                End If
            Next
        End If

        For Each ILG As PlayItemGame In BetItem.Games
            Dim PlayTypeDescription As String = ""
            ' A description containing V, T or H is a side; anything else is a total. Each
            ' GameNumber may hold one side and one total.
            If ILG.Description.Contains("V") OrElse ILG.Description.Contains("T") OrElse ILG.Description.Contains("H") Then
                PlayTypeDescription = ILG.GameNumber & "Side"
                ' Contains is checked first because Collection.Add throws on a duplicate key.
                If colPlayTypes.Contains(PlayTypeDescription) Then
                    bIsValid = False
                    Exit Sub
                Else
                    colPlayTypes.Add(PlayTypeDescription, PlayTypeDescription)
                End If
            Else
                PlayTypeDescription = ILG.GameNumber & "Total"
                If colPlayTypes.Contains(PlayTypeDescription) Then
                    bIsValid = False
                    Exit Sub
                Else
                    colPlayTypes.Add(PlayTypeDescription, PlayTypeDescription)
                End If
            End If

            If colGameNumbers.Contains(ILG.ParentGameNumber) = False Then
                colGameNumbers.Add(ILG.ParentGameNumber, ILG.ParentGameNumber)
            End If

            ' Keeps the earliest real start time. The year test skips unset dates, whose
            ' default is year 1.
            If ILG.DateAndTime.Year > 2000 Then
                If dtDateAndTime.Year < 2000 OrElse ILG.DateAndTime < dtDateAndTime Then
                    dtDateAndTime = ILG.DateAndTime
                End If
            End If
        Next

        ' record each parlay item (not strings) (to detect more than one game from the same sports event)
        For Each item As PlayItemGame In BetItem.Games
            '' records the specific game number (for each future detection of duplicate games
            colParlayItems.Add(item.Description, item.Description)
        Next


        ' record each parlay item Game
        Dim Pair As New ParlayItemGame(ThePlayDescription)
        ' Pick chances arrive as percentages and are stored as fractions, e.g. 55 becomes
        ' 0.55.
        Pair.WinProb = BetItem.WinProb / 100
        Pair.PushProb = BetItem.PushProb / 100
        Pair.Payout = BetItem.PayoutOdds
        Pair.BetSizeAdjust = BetItem.BetSizeAdjust_AsSingle
        ' Insertion order fixes the 1-based index that position i of a pattern refers to. A
        ' repeated description key throws.
        colParlayItemGames.Add(Pair, ThePlayDescription, Nothing, Nothing)

        ' Once any pick has Key status, this stays True.
        bContainsKey = (bContainsKey Or (BetItem.Status = PlayItem.PlayStatus.Key))
    End Sub

    Sub SetPossiblePushCount()
        PossiblePushCount = 0
        For Each PlayItemPair As ParlayItemGame In colParlayItemGames
            If PlayItemPair.PushProb > 0 Then PossiblePushCount += 1
        Next
    End Sub

    ''' <summary>
    ''' Call this once, after every Add. PossiblePushCount must be set first, or the early exit
    ''' in CreateWinningCombosList skips the push patterns. A second call re-adds the all-win
    ''' pattern under the same key, and Collection.Add throws.
    ''' </summary>
    Sub CompleteParlayAnalysis()
        '' complete the parlayItem description
        Dim TempBetSizeAdjust As Single = 1
        ' The bet size factor is the product of each game's factor, e.g. 0.5 and 0.8 give 0.4.
        For Each PlayItemPair As ParlayItemGame In colParlayItemGames
            _Description &= "-" & PlayItemPair.GameDescription
            TempBetSizeAdjust *= PlayItemPair.BetSizeAdjust
        Next
        ' Drops the leading dash the loop adds.
        _Description = Mid(_Description, 2)
        BetSizeAdjust = TempBetSizeAdjust

        ' now prepare a list of each possible winning combinations 
        CreateWinningCombosList()

        '' set the price and probabilities for each of the winningCombo items
        If MyParent.PayoutPricesFixed = True Then
            ' Count is the number of games, not picks, since one pick may hold several games.
            ' Above 9 games the loss-return pricing applies.
            If Count > 9 Then
                '' handling 10, 11 and 12 games at the same time
                SetProbabilitiesForWinningComboItems_Pointspread_10games()
            Else
                '' Pointspreadparlays where prices depend on the number of matched games
                SetProbabilitiesForWinningComboItems_Pointspread()
            End If
        Else
            '' normal case: returned price affected by each individual game price
            SetProbabilitiesForWinningComboItems()
        End If

        '' determine the Winning probability and average Payout
        CombineWinningComboItems()
    End Sub

    Private Sub CreateWinningCombosList()

        '' create the first winning combo object (all wins)
        Dim ThePattern As String = New String("W"c, PlayItemsCount)
        Dim WinningComboItem As New ParlayItemCombo(ThePattern)
        colWinningParlays.Add(WinningComboItem, WinningComboItem.Description, Nothing, Nothing)
        ' With no possible push and under 10 games, the all-win pattern is the only outcome
        ' that returns money.
        If PossiblePushCount = 0 And Count < 10 Then Exit Sub

        '' Create the remaining possible winning combos list
        If Count < 10 Then
            FlipNextGameItem(ThePattern, 1)
        ElseIf Count = 10 Then
            FlipNextGameItem_Ps10(ThePattern, 1, 0, 0)
        ElseIf Count = 11 Then
            FlipNextGameItem_Ps11(ThePattern, 1, 0, 0)
        ElseIf Count = 12 Then
            FlipNextGameItem_Ps12(ThePattern, 1, 0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Each pick that can push branches into P and W, so the list ends with 2^PossiblePushCount
    ''' patterns, the all-win one included. Example: two pushable picks give WW, PW, PP and WP.
    ''' </summary>
    Private Sub FlipNextGameItem(ByVal CurrentWinResult As String, ByVal NextGameToCheck As Integer)
        If NextGameToCheck > PlayItemsCount Then Exit Sub
        Dim PlayItemPair As ParlayItemGame = colParlayItemGames(NextGameToCheck)
        If PlayItemPair.PushProb > 0 Then
            '' we have a possible winning combo - where the game results in PUSH (no money lost or won)
            Dim NewResult As String = CurrentWinResult
            Mid$(NewResult, NextGameToCheck, 1) = "P"
            Dim WinningComboItem As New ParlayItemCombo(NewResult)
            colWinningParlays.Add(WinningComboItem, WinningComboItem.Description, Nothing, Nothing)

            '' get the items for D (which is a copy of A but with the Next Game flipped to a L instead of a W)
            FlipNextGameItem(NewResult, NextGameToCheck + 1)
            '' also get the items for C (which is a copy of A with the WinStraight pattern changed for the rest of the games)
            FlipNextGameItem(CurrentWinResult, NextGameToCheck + 1)
        Else
            FlipNextGameItem(CurrentWinResult, NextGameToCheck + 1)
        End If
    End Sub

    ''' <summary>
    ''' Now, set the probabilities and payouts for each of the ParlayCombo items
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetProbabilitiesForWinningComboItems()
        For Each ParlayCombo As ParlayItemCombo In colWinningParlays
            Dim NewWinProb As Single = 1
            Dim NewPayout As Single = 1
            For iGame As Integer = 1 To PlayItemsCount
                Dim LineItem As ParlayItemGame = colParlayItemGames(iGame)
                If Mid$(ParlayCombo.Description, iGame, 1) = "W" Then
                    NewWinProb *= LineItem.WinProb
                    ' Only won picks multiply the price; a pushed pick counts as a factor of
                    ' 1. Example: odds of 1.9 and 2.0, with the second pushing, pay 1.9.
                    NewPayout *= LineItem.Payout
                Else
                    ' Patterns built for this path hold only W and P, so any other letter is
                    ' taken as a push.
                    NewWinProb *= LineItem.PushProb
                End If
            Next
            ParlayCombo.WinProb = NewWinProb
            ParlayCombo.Payout = NewPayout
        Next
        ' Item 1 is the all-win pattern, which CreateWinningCombosList adds first.
        Dim pi As ParlayItemCombo = colWinningParlays(1)
        Payout = pi.Payout
    End Sub

    Private Sub SetProbabilitiesForWinningComboItems_Pointspread()
        For Each ParlayCombo As ParlayItemCombo In colWinningParlays
            Dim NewWinProb As Single = 1

            Dim PushCount As Integer = 0
            For iGame As Integer = 1 To PlayItemsCount
                Dim ParlayItemGame As ParlayItemGame = colParlayItemGames(iGame)
                If Mid$(ParlayCombo.Description, iGame, 1) = "W" Then
                    NewWinProb *= ParlayItemGame.WinProb
                Else
                    PushCount += 1
                    NewWinProb *= ParlayItemGame.PushProb
                End If
            Next
            ParlayCombo.WinProb = NewWinProb
            If BoxAdditionalGame Then
                ' The price comes from the fixed table, indexed by the number of games that
                ' did not push. Example: 6 games with one push use entry 5.
                ParlayCombo.Payout = MyParent.PointSpreadPayouts_withBox(Count - PushCount)
                If OptimizeBoxing Then
                    ' The unboxed price is kept so CombineWinningComboItems can compare both
                    ' averages.
                    ParlayCombo.Payout_nobox = MyParent.PointSpreadPayouts(Count - PushCount)
                End If
            Else
                ParlayCombo.Payout = MyParent.PointSpreadPayouts(Count - PushCount)
            End If
        Next
        Payout = MyParent.PointSpreadPayouts(Count)
    End Sub

    Private Sub SetProbabilitiesForWinningComboItems_Pointspread_10games()
        '' added so we could add the 12 games for the new special spread price for 2 lost games with more than 11 games in list
        For Each ParlayCombo As ParlayItemCombo In colWinningParlays
            Dim NewWinProb As Single = 1
            Dim PushCount As Integer = 0
            Dim LossCount As Integer = 0
            For iGame As Integer = 1 To PlayItemsCount
                Dim ParlayItemGame As ParlayItemGame = colParlayItemGames(iGame)
                If Mid$(ParlayCombo.Description, iGame, 1) = "W" Then
                    NewWinProb *= ParlayItemGame.WinProb
                ElseIf Mid$(ParlayCombo.Description, iGame, 1) = "P" Then
                    PushCount += 1
                    NewWinProb *= ParlayItemGame.PushProb
                Else
                    LossCount += 1
                    NewWinProb *= ParlayItemGame.LossProb()
                End If
            Next

            ParlayCombo.WinProb = NewWinProb
            If LossCount = 0 Then
                '' no loss = win - regular price depending on the number of pushes
                ParlayCombo.Payout = MyParent.PointSpreadPayouts(Count - PushCount)
            ElseIf LossCount = 1 Then
                ' This counts the games that did not push. With one loss, the fixed return
                ' depends on this count and on the province, and only 10, 11 and 12 have a
                ' case.
                Select Case Count - PushCount
                    Case 10
                        '' special return for pointspreads with only 1 losing games
                        If MyParent.Province = "Western" Then
                            ParlayCombo.Payout = 10
                        Else
                            ParlayCombo.Payout = 20
                        End If
                    Case 11
                        '' special return for pointspreads with only 1 losing games
                        If MyParent.Province = "Western" Then
                            ParlayCombo.Payout = 15
                        Else
                            ParlayCombo.Payout = 30
                        End If
                    Case 12
                        '' special return for pointspreads with only 1 losing games
                        If MyParent.Province = "Western" Then
                            ParlayCombo.Payout = 20
                        Else
                            ParlayCombo.Payout = 50
                        End If
                End Select
            ElseIf PushCount = 0 And LossCount = 2 And Count = 12 Then
                If MyParent.Province = "Western" Then
                    ParlayCombo.Payout = 5
                Else
                    ParlayCombo.Payout = 10
                End If
            Else
                Stop
            End If
        Next
        Payout = MyParent.PointSpreadPayouts(Count)
    End Sub

    Private Sub CombineWinningComboItems()
        '' added a try/catch (did not work once, did not find why - not reproducing the error
        Dim PayInDollars As Single = 0
        Dim TotalWinProb As Single = 0
        Dim PayInDollarsOld_nobox As Single = 0

        Try
            For Each Line As ParlayItemCombo In colWinningParlays
                TotalWinProb += Line.WinProb
            Next

            ' TotalWinProb sums every listed pattern, including the one- and two-loss patterns
            ' with special returns, so it is the chance of any return, not only of a clean
            ' win.
            If TotalWinProb > 0 Then
                For Each Line As ParlayItemCombo In colWinningParlays
                    ' This is the probability-weighted average price of the returning
                    ' outcomes. Example: WW at 0.30 paying 3.6 and PW at 0.06 paying 1.9 give
                    ' a total of 0.36 and an average of (1.08 + 0.114) / 0.36 = 3.317.
                    PayInDollars += Line.Payout * (Line.WinProb / TotalWinProb)
                Next

                '' get a different result for Edge without boxing
                If OptimizeBoxing Then
                    For Each Line As ParlayItemCombo In colWinningParlays
                        PayInDollarsOld_nobox += Line.Payout_nobox * (Line.WinProb / TotalWinProb)
                    Next
                End If
            End If

            If OptimizeBoxing Then
                ' When the unboxed average is higher, boxing is turned off so the item reports
                ' the unboxed result. WinProb is the same either way.
                If PayInDollarsOld_nobox > PayInDollars Then
                    PayInDollars = PayInDollarsOld_nobox
                    BoxAdditionalGame = False
                End If
            End If
            WinProb = TotalWinProb
            PayoutAverage = PayInDollars

            If PayoutAverage > 0 AndAlso WinProb > 0 Then
                ' Edge is the expected return per unit staked, minus the stake, in percent.
                ' With the example above: (3.317 * 0.36 - 1) * 100 = 19.4.
                Edge = ((PayoutAverage * WinProb) - 1) * 100
            Else
                ' -999 marks an item with no average price or no chance of a return.
                Edge = -999
            End If
        Catch ex As Exception
            Stop
        End Try
    End Sub

    ''' <summary>
    ''' For 10 games this lists only the patterns the price table can price: any number of
    ''' pushes with no loss, or exactly one loss with no push. A push is tried only while
    ''' LossCount is 0, and a loss only while both counts are 0.
    ''' </summary>
    Private Sub FlipNextGameItem_Ps10(ByVal CurrentWinResult As String, ByVal NextGameToCheck As Integer, ByVal LossCount As Integer, ByVal PushCount As Integer)

        If NextGameToCheck > PlayItemsCount Then Exit Sub
        Dim PlayItemPair As ParlayItemGame = colParlayItemGames(NextGameToCheck)
        If PlayItemPair.PushProb > 0 Then
            '' we have a possible winning combo - where the game results in PUSH (no money lost or won)
            If LossCount = 0 Then
                '' for now, do not allow parlays with a push and then a loss (the next loss will return a win
                Dim NewResult As String = CurrentWinResult
                Mid$(NewResult, NextGameToCheck, 1) = "P"
                Dim WinningComboItem As New ParlayItemCombo(NewResult)
                colWinningParlays.Add(WinningComboItem, WinningComboItem.Description, Nothing, Nothing)
                '' cont the 'for game #13 as a push' case
                FlipNextGameItem_Ps10(NewResult, NextGameToCheck + 1, LossCount, PushCount + 1)
            End If
        End If
        ' A loss is tried at every pick, whether or not that pick can push.
        If LossCount = 0 AndAlso PushCount = 0 Then
            '' now that the 'for game xxx as a loss' case

            '' we first, create a new WinningClass for 'NewWinningSequence'
            Dim NewResult As String = CurrentWinResult
            Mid$(NewResult, NextGameToCheck, 1) = "L"
            Dim WinningComboItem As New ParlayItemCombo(NewResult)
            colWinningParlays.Add(WinningComboItem, WinningComboItem.Description, Nothing, Nothing)

            '' get the items for D (which is a copy of A but with the Next Game flipped to a L instead of a W)
            FlipNextGameItem_Ps10(NewResult, NextGameToCheck + 1, LossCount + 1, PushCount)
        End If
        '' only allow for 1 push
        FlipNextGameItem_Ps10(CurrentWinResult, NextGameToCheck + 1, LossCount, PushCount)
    End Sub

    ''' <summary>
    ''' For 11 games the patterns are pushes alone, or one loss with at most one push. A loss
    ''' may follow zero or one push, and a push may follow a loss only when no push came before
    ''' it.
    ''' </summary>
    Private Sub FlipNextGameItem_Ps11(ByVal CurrentWinResult As String, ByVal NextGameToCheck As Integer, ByVal LossCount As Integer, ByVal PushCount As Integer)

        If NextGameToCheck > PlayItemsCount Then Exit Sub
        Dim PlayItemPair As ParlayItemGame = colParlayItemGames(NextGameToCheck)
        If PlayItemPair.PushProb > 0 Then
            '' we have a possible winning combo - where the game results in PUSH (no money lost or won)
            If LossCount = 0 Or (LossCount = 1 And PushCount = 0) Then
                '' for now, do not allow parlays with a push and then a loss (the next loss will return a win
                Dim NewResult As String = CurrentWinResult
                Mid$(NewResult, NextGameToCheck, 1) = "P"
                Dim WinningComboItem As New ParlayItemCombo(NewResult)
                colWinningParlays.Add(WinningComboItem, WinningComboItem.Description, Nothing, Nothing)
                '' cont the 'for game #13 as a push' case
                FlipNextGameItem_Ps11(NewResult, NextGameToCheck + 1, LossCount, PushCount + 1)
            End If
        End If
        If LossCount = 0 AndAlso PushCount < 2 Then
            '' now that the 'for game xxx as a loss' case

            '' we first, create a new WinningClass for 'NewWinningSequence'
            Dim NewResult As String = CurrentWinResult
            Mid$(NewResult, NextGameToCheck, 1) = "L"
            Dim WinningComboItem As New ParlayItemCombo(NewResult)
            colWinningParlays.Add(WinningComboItem, WinningComboItem.Description, Nothing, Nothing)

            '' get the items for D (which is a copy of A but with the Next Game flipped to a L instead of a W)
            FlipNextGameItem_Ps11(NewResult, NextGameToCheck + 1, LossCount + 1, PushCount)
        End If
        '' only allow for 1 push
        FlipNextGameItem_Ps11(CurrentWinResult, NextGameToCheck + 1, LossCount, PushCount)
    End Sub

    ''' <summary>
    ''' For 12 games the patterns are pushes alone, one loss with up to two pushes as the tests
    ''' below permit, or two losses with no push. Two losses with no push is the only two-loss
    ''' case the 12-game pricing returns.
    ''' </summary>
    Private Sub FlipNextGameItem_Ps12(ByVal CurrentWinResult As String, ByVal NextGameToCheck As Integer, ByVal LossCount As Integer, ByVal PushCount As Integer)
        ' how handles both 1 and 2 games not played (LossCount an be either 1 or 2
        If NextGameToCheck > PlayItemsCount Then Exit Sub

        Dim PlayItemPair As ParlayItemGame = colParlayItemGames(NextGameToCheck)
        If PlayItemPair.PushProb > 0 Then
            '' we have a possible winning combo - where the game results in PUSH (no money lost or won)
            If LossCount = 0 Or (LossCount = 1 And PushCount < 2) Then
                '' for now, do not allow parlays with a push and then a loss (the next loss will return a win
                Dim NewResult As String = CurrentWinResult
                Mid$(NewResult, NextGameToCheck, 1) = "P"
                Dim WinningComboItem As New ParlayItemCombo(NewResult)
                colWinningParlays.Add(WinningComboItem, WinningComboItem.Description, Nothing, Nothing)
                '' cont the 'for game #13 as a push' case
                FlipNextGameItem_Ps12(NewResult, NextGameToCheck + 1, LossCount, PushCount + 1)
            End If
        End If
        If (LossCount = 0 And PushCount < 2) Or (LossCount = 1 And PushCount = 0) Then
            '' now that the 'for game xxx as a loss' case

            '' we first, create a new WinningClass for 'NewWinningSequence'
            Dim NewResult As String = CurrentWinResult
            Mid$(NewResult, NextGameToCheck, 1) = "L"
            Dim WinningComboItem As New ParlayItemCombo(NewResult)
            colWinningParlays.Add(WinningComboItem, WinningComboItem.Description, Nothing, Nothing)

            '' get the items for D (which is a copy of A but with the Next Game flipped to a L instead of a W)
            FlipNextGameItem_Ps12(NewResult, NextGameToCheck + 1, LossCount + 1, PushCount)
        End If
        '' only allow for 1 push
        FlipNextGameItem_Ps12(CurrentWinResult, NextGameToCheck + 1, LossCount, PushCount)

    End Sub

    ReadOnly Property Item(ByVal Index As Integer) As String
        Get
            ' Index is 1-based and follows sorted-key order, not add order.
            Return colParlayItems.GetByIndex(Index - 1)
        End Get
    End Property
    ReadOnly Property ContainsKey() As Boolean
        Get
            Return bContainsKey
        End Get
    End Property
    ReadOnly Property FillerCount() As Integer
        Get
            Return colFillerItems.Count
        End Get
    End Property
    Property IsValid() As Boolean
        Get
            Return bIsValid
        End Get
        Set(ByVal value As Boolean)
            bIsValid = value
        End Set
    End Property
    Property Count() As Integer
    Property PlayItemsCount() As Integer
    ReadOnly Property GameNumbersCount() As Integer
        Get
            Return colGameNumbers.Count
        End Get
    End Property
    Property Payout() As Single
    Property PayoutAverage() As Single
    ReadOnly Property Payout_AsString() As String
        Get
            If Payout > 0 Then
                Return MyRoutines.SFormat(Payout, "###0.00")
            Else
                ' A blank is returned in place of a missing price.
                Return Space(7)
            End If
        End Get
    End Property
    ReadOnly Property PayoutAverage_AsString() As String
        Get
            If PayoutAverage > 0 Then
                Return MyRoutines.SFormat(PayoutAverage, "###0.00")
            Else
                Return Space(7)
            End If
        End Get
    End Property
    Property WinProb() As Single
    ReadOnly Property WinProb_AsString() As String
        Get
            If WinProb > 0 Then
                ' Shown as a percentage, e.g. 0.3612 becomes 36.12.
                Return MyRoutines.SFormat(WinProb * 100, "##0.00")
            Else
                Return Space(6)
            End If
        End Get
    End Property
    Property Edge() As Single
    ReadOnly Property Edge_IsValid() As Boolean
        Get
            ' This tests the all-win Payout, not PayoutAverage.
            Return (WinProb > 0 And Payout > 0)
        End Get
    End Property
    ReadOnly Property Edge_AsString() As String
        Get
            If WinProb > 0 AndAlso Payout > 0 Then
                Return MyRoutines.SFormat(Edge, "+##0") & "%"
            Else
                Return Space(5)
            End If
        End Get
    End Property
    Property BetSize() As Single
    Property BetSizeExact() As Single
    Property BetSizeAdjust() As Single = 1
    ReadOnly Property BetSize_AsString() As String
        Get
            If BetSize > 0 Then
                Return (CStr(BetSize).PadLeft(5))
            Else
                Return Space(5)
            End If
        End Get
    End Property
    ReadOnly Property ContainsParlayItem(ByVal ParlayItemName As String) As Boolean
        Get
            Return colParlayItems.Contains(ParlayItemName)
        End Get
    End Property
    ReadOnly Property ContainsGameNumber(ByVal ParlayItemNumber As Integer) As Boolean
        Get
            '' This procedure is no longer used, but could be useful in the future
            Dim de As IDictionaryEnumerator
            de = colParlayItems.GetEnumerator() 'create a DictionaryEntry Enumerator
            While de.MoveNext() 'loop thru the enumerator to the last entry
                Dim kvp As DictionaryEntry = de.Current
                Dim GameNumber As Double = Val(kvp.Value)
                If GameNumber = ParlayItemNumber Then Return True
            End While
            Return False
        End Get
    End Property
    Property BoxAdditionalGame As Boolean = False
    Property OptimizeBoxing As Boolean = False
    Property PossiblePushCount() As Integer = 0
    Property DateAndTime() As Date
        Get
            Return dtDateAndTime
        End Get
        Set(ByVal value As Date)
            dtDateAndTime = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing is year 1, which the year test in Add treats as unset.
    ''' </summary>
    Dim dtDateAndTime As Date = Nothing

    Function ExpectedWinInDollars() As Single
        If Edge_IsValid Then
            ' Example: a BetSize of 50 at an Edge of 20 expects 10.
            Return BetSize * (Edge / 100)
        Else
            Return 0
        End If
    End Function

    Function ExpectedWinInDollars_AsString() As String
        If Edge_IsValid Then
            Dim ExpectedWinInDollars As Single = BetSize * (Edge / 100)
            ' Values under 100 in size show two decimals, right-aligned in 6 characters;
            ' larger values are rounded to whole numbers.
            If Math.Abs(ExpectedWinInDollars) < 100 Then
                Return RSet(FormatNumber(ExpectedWinInDollars, 2), 6)
            Else
                Return CStr(CInt(ExpectedWinInDollars)).PadLeft(6)
            End If
        Else
            Return Space(6)
        End If
    End Function

    ''' <summary>
    ''' Orders by Description only. obj must be a ParlayItem, or CType throws.
    ''' </summary>
    Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim Other As ParlayItem = CType(obj, ParlayItem)

        If (Other.Description = Description) Then
            Return 0
        ElseIf (Other.Description < Description) Then
            Return 1
        ElseIf (Other.Description > Description) Then
            Return -1
        End If
        Return -1

    End Function

End Class
