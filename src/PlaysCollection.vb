' Holds the plays a user builds for one parent ProlineClass, keyed by a normalized play
' description so that the same legs typed in any order map to one entry. Text passed to Add is
' validated and normalized by the shared ConvertPlayItem for the parent's province and lottery
' type. It is then wrapped in a PlayItem, placed as the next stacked row, optionally filled from
' the parent's payout list by AddPayoutValue, and stored. GeneratePlayList pulls candidates from
' that payout list and sends them back through Add, so they follow the same validation and
' duplicate rules.
Imports System.Collections.ObjectModel

''' <summary>
''' Lookups work by description string or by position. The key is read from the item when it is
''' inserted, so a play's PlayDescription must not change while the play is stored.
''' </summary>
Public Class PlaysCollection
    Inherits KeyedCollection(Of String, PlayItem)

    ''' <summary>
    ''' Its KeyCountChanged and ItemClosed events are handled by KeyCountChanged and Remove below.
    ''' It is built from empty text and is not added to the collection.
    ''' </summary>
    Private WithEvents PlayItemEvents As New PlayItem("")

    Private MyParent As ProlineClass
    ''' <summary>
    ''' These are copied from the parent once in the constructor, so later changes on the parent do
    ''' not reach validation or filtering here.
    ''' </summary>
    Private vProvince As String
    Private vLotteryType As String
    Private vProgramNumber As String

    ''' <summary>
    ''' The parent's payout list, used for odds, times and win probabilities. It can be Nothing,
    ''' which the single-game path and the whole-play lookup in AddPayoutValue check before using
    ''' it.
    ''' </summary>
    Private PayoutOdds As PayoutOddsList

    ''' <summary>
    ''' ErrorCode is True when text was rejected, with the reason in the description. A successful
    ''' add raises it with False and an empty string.
    ''' </summary>
    Public Event PlayItemAdded(ByVal ErrorCode As Boolean, ByVal ErrorDescritpion As String)
    Public Event KeysChanged()

    ''' <summary>
    ''' Raised by Remove and Clear so the panel can redraw its rows.
    ''' </summary>
    Public Event PlayPanelRefresh()

    Public Sub New(ByRef MyParent As ProlineClass)
        Me.MyParent = MyParent
        vProvince = MyParent.Province
        vLotteryType = MyParent.LotteryType
        vProgramNumber = MyParent.ProgramNumber
        PayoutOdds = MyParent.MyPayoutList
    End Sub

    ''' <summary>
    ''' The key comes from the normalized text handed to the PlayItem constructor in Add.
    ''' </summary>
    Protected Overrides Function GetKeyForItem(ByVal item As PlayItem) As String
        Return item.PlayDescription
    End Function

    ''' <summary>
    ''' Reads the auto-sort menu item on the frmParlayMaker form, so the value follows the menu at
    ''' the moment it is read.
    ''' </summary>
    Public Shared ReadOnly Property AutoSort() As Boolean
        Get
            Return frmParlayMaker.mnuAutoSort.Checked
        End Get
    End Property

    ''' <summary>
    ''' Raises PlayItemAdded on every exit except blank input, which is ignored without an event.
    ''' </summary>
    Public Overloads Sub Add(ByVal PlayItemText As String)
        If PlayItemText.Trim = "" Then
            Exit Sub
        End If
        Dim CorrectedPlayItemText As String = ConvertPlayItem(PlayItemText)
        If CorrectedPlayItemText = "" Then
            RaiseEvent PlayItemAdded(True, PlayItemText & " is not a valid play description")
            Exit Sub
        End If
        Dim NewPlayItem As New PlayItem(CorrectedPlayItemText)
        If MyParent.PayoutPricesFixed Then
            NewPlayItem.RedrawLayoutForFixedOdds()
            NewPlayItem.DefaultPayoutOdds = MyParent.DefaultPointSpreadPayout
            ' Fixed-price plays drop the third entry of the status drop-down, which requires the
            ' button to have at least three entries.
            NewPlayItem.btnGameStatus.DropDownItems.RemoveAt(2)
        End If

        ' The duplicate check runs on the normalized description, so '12V-7H' and '7h-12v'
        ' collide.
        If Me.Contains(NewPlayItem.PlayDescription) Then
            RaiseEvent PlayItemAdded(True, "This entry has already been added to the list")
            Exit Sub
        End If

        ' The row index is the count before this item is added. With Count 3 and Height 20, Top is
        ' 60.
        NewPlayItem.Top = Me.Count * NewPlayItem.Height
        ' The evenness test uses the count before adding. Count 2 gives 1 = CInt(1), so the row is
        ' Khaki. Count 3 gives 1.5 against CInt(1.5) = 2, so the row is DarkKhaki.
        Dim bIsEven As Boolean = ((Me.Count / 2) = CInt(Me.Count / 2))
        If bIsEven Then
            NewPlayItem.BackColor = Color.Khaki
        Else
            NewPlayItem.BackColor = Color.DarkKhaki
        End If

        ' Only AutoFillPayouts triggers filling here, while RefreshValues also fills when only
        ' AutoFillWinProbs is set.
        If My.Settings.AutoFillPayouts Then
            AddPayoutValue(NewPlayItem)
        End If
        MyBase.Add(NewPlayItem)
        RaiseEvent PlayItemAdded(False, "")

    End Sub

    ''' <summary>
    ''' Copies game details, OTB status, odds and win probabilities from the payout list onto a
    ''' play, then recomputes its win expectation and tooltip. A single-game play is looked up by
    ''' play description. A multi-game play is looked up per leg and then as a whole, falling back
    ''' to the product of the leg odds.
    ''' </summary>
    Private Sub AddPayoutValue(ByVal Play As PlayItem)

        'set the time of the play to that of the earliest game
        Play.DateAndTime = Play.Games(0).DateAndTime

        If Play.Count = 1 Then
            'if only one game in this play then it is a straight pick or teaser
            'set the game date to the one in the payout odds list
            'set the play date to that game date
            If Not IsNothing(PayoutOdds) Then
                If PayoutOdds.Contains(Play.PlayDescription) Then

                    Dim PayoutItem As PayoutOddsItem = PayoutOdds(Play.PlayDescription)

                    Play.DateAndTime = PayoutItem.DateAndTime
                    Play.Games(0).DateAndTime = PayoutItem.DateAndTime
                    Play.Games(0).Sport = PayoutItem.Sport
                    Play.Games(0).ParentGameNumber = PayoutItem.ParentGame
                    Play.Games(0).Teams = PayoutItem.Teams

                    'Set OTB if necessary
                    If PayoutItem.Status = "OTB" Then
                        Play.Status = PlayItem.PlayStatus.OTB
                    End If

                    'add the payout value only if set in the settings
                    If My.Settings.AutoFillPayouts AndAlso Not Play.Locked Then
                        ' Non-numeric odds text leaves the play's earlier payout in place instead
                        ' of clearing it.
                        If IsNumeric(PayoutItem.PayoutOdds) Then
                            Play.PayoutOdds_AsString = PayoutItem.PayoutOdds
                        End If
                    End If

                    'set win probabilities when first adding plays
                    'This code will bomb out if not logged in as an advanced user
                    If MainPage.UserAccessLevel <> MainPage.AccessLevels.Basic Then
                        ' The push probability is appended after a slash only when it is numeric;
                        ' win 52 and push 3 give '52/3'.
                        If My.Settings.AutoFillWinProbs AndAlso Not Play.Locked Then
                            If IsNumeric(PayoutItem.WinProb) Then
                                If IsNumeric(PayoutItem.PushProb) Then
                                    Play.WinProb_AsString = PayoutItem.WinProb & "/" & PayoutItem.PushProb
                                Else
                                    Play.WinProb_AsString = PayoutItem.WinProb
                                End If
                            End If
                        End If
                    End If

                End If
            End If
        Else
            'more than one game in the play, is a parlay or non-simple simple part
            Dim Payout As Single = 1.0
            Dim WinProb As Single = 1.0
            ' Payout starts at 1.0 and is multiplied by each leg's odds divided by 100. Legs of
            ' 180 and 200 give 1.8 * 2.0 = 3.6. A missing or non-numeric leg sets it to 0, and
            ' later multiplications keep it at 0.
            For Each Game As PlayItemGame In Play.Games
                If PayoutOdds.Contains(Game.Description) Then

                    Dim PayoutItem As PayoutOddsItem = PayoutOdds(Game.Description)

                    'set game info per payoutlist
                    Game.DateAndTime = PayoutItem.DateAndTime
                    Game.Sport = PayoutItem.Sport
                    Game.ParentGameNumber = PayoutItem.ParentGame
                    Game.Teams = PayoutItem.Teams

                    'Set OTB if necessary
                    If PayoutItem.Status = "OTB" Then
                        ' A single OTB leg marks the whole play OTB.
                        Play.Status = PlayItem.PlayStatus.OTB
                    End If

                    'calculate payout
                    Dim strPayoutItem As String = PayoutItem.PayoutOdds
                    If IsNumeric(strPayoutItem) Then
                        Payout *= CInt(strPayoutItem) / 100
                    Else
                        Payout = 0
                    End If

                Else
                    Payout = 0
                End If
            Next

            'this should only ever execute on odds for todays parlays because start/stop time
            'may be adjusted after posting, all other plays should end up in PayoutOddsList
            'set play time to earliest time in games
            Play.DateAndTime = Play.Games(0).DateAndTime
            ' The first game's time is only a starting value; the loop keeps the earliest time
            ' among all games.
            For Each Game As PlayItemGame In Play.Games
                If (Game.DateAndTime < Play.DateAndTime) Then
                    Play.DateAndTime = Game.DateAndTime
                End If
            Next

            ' An entry for the whole play takes priority over the computed product of leg odds.
            If Not IsNothing(PayoutOdds) AndAlso PayoutOdds.Contains(Play.PlayDescription) Then
                'enter payout per below
                Dim PayoutItem As PayoutOddsItem = PayoutOdds(Play.PlayDescription)
                If My.Settings.AutoFillPayouts And Not Play.Locked Then
                    If IsNumeric(PayoutItem.PayoutOdds) Then
                        Play.PayoutOdds_AsString = PayoutItem.PayoutOdds
                    End If
                End If

                'set win probabilities when first adding plays
                'This code will bomb out if not logged in as an advanced user
                If MainPage.UserAccessLevel <> MainPage.AccessLevels.Basic Then
                    If My.Settings.AutoFillWinProbs AndAlso Not Play.Locked Then
                        If IsNumeric(PayoutItem.WinProb) Then
                            ' Unlike the single-game path, no push probability is appended here.
                            Play.WinProb_AsString = PayoutItem.WinProb
                        End If
                    End If
                End If
            Else
                ' A product zeroed by a missing leg is not written. A product of 3.6 is stored as
                ' CInt(360), i.e. '360'.
                If Payout > 1 And My.Settings.AutoFillPayouts And Not Play.Locked Then
                    Play.PayoutOdds_AsString = CStr(CInt(Payout * 100))
                End If
            End If
        End If
        ' These run even when no payout entry matched, so they reflect whatever values the play
        ' now holds.
        Play.SetWinExpect()
        Play.SetToolTip()
    End Sub

    ''' <summary>
    ''' Forwards the change as KeysChanged so listeners can reread KeysCount.
    ''' </summary>
    Private Sub KeyCountChanged(ByVal sender As PlayItem) Handles PlayItemEvents.KeyCountChanged
        RaiseEvent KeysChanged()
    End Sub

    ''' <summary>
    ''' Shadows the base Remove to take a description. An unknown description does nothing and
    ''' raises no event.
    ''' </summary>
    Public Shadows Sub Remove(ByVal PlayDescription As String) Handles PlayItemEvents.ItemClosed
        If Contains(PlayDescription) Then
            MyBase.Remove(MyBase.Item(PlayDescription))
            RaiseEvent PlayPanelRefresh()
        End If
    End Sub
    ''' <summary>
    ''' Shadows the base Clear so that clearing also raises PlayPanelRefresh.
    ''' </summary>
    Public Shadows Sub Clear()
        MyBase.Clear()
        RaiseEvent PlayPanelRefresh()
    End Sub

    ''' <summary>
    ''' Computed on each read with one pass over all plays.
    ''' </summary>
    Public ReadOnly Property KeysCount() As Integer
        Get
            Dim Result As Integer = 0
            For Each item As PlayItem In Me
                If item.Status = PlayItem.PlayStatus.Key Then Result += 1
            Next
            Return Result
        End Get
    End Property

    Private Function ConvertPlayItem(ByVal PlayText As String) As String
        Return ConvertPlayItem(vLotteryType, PlayText)
    End Function

    ''' <summary>
    ''' Returns the canonical description of a play, or an empty string when it is rejected.
    ''' Compound legs are expanded into two legs and the total is limited to three. Each leg's
    ''' suffix is checked against what the lottery type and province allow. Legs are padded to a
    ''' fixed width and sorted, so the order they were typed in does not matter.
    ''' </summary>
    Public Shared Function ConvertPlayItem(ByVal Province As String, _
                                    ByVal LotteryType As String, ByVal PlayText As String) As String
        PlayText = Trim(PlayText.ToUpper)
        If PlayText = "" Then Return ""
        Dim Games() As String = PlayText.Split(CChar("-"))
        For GameIndex As Integer = 0 To Games.Length - 1
            Dim Number As String = ""
            Dim UnVp As String = ""
            MyRoutines.SplitToNumberAndText(Games(GameIndex), _
                                            Number, UnVp)
            UnVp = UnVp.Trim
            If IsNumeric(Number) = False Then Return ""
            Select Case UnVp
                ' '12UV+' becomes '12U -12V+'; the U stays on the first leg and is removed from
                ' the second. The space before the hyphen is dropped by the Trim in the second
                ' pass.
                Case "UV", "UV+", "UT", "UH", "UH+", "VU", "V+U", "TU", "HU", "H+U"
                    'remove unwanted characters
                    Games(GameIndex) = Number & "U -" & Number & Replace(UnVp, "U", "")
                Case "OV", "OV+", "OT", "OH", "OH+", "VO", "V+O", "TO", "HO", "H+O"
                    'remove unwanted characters
                    Games(GameIndex) = Number & "O -" & Number & Replace(UnVp, "O", "")
            End Select
        Next
        ' Rejoining and splitting again turns each expanded pair into two separate legs before
        ' they are counted.
        PlayText = Join(Games, "-")

        'This section needs better error checking  !!
        'Seems to be okay for basic stuff !!
        Games = PlayText.Split(CChar("-"))

        'limit plays to three games
        If Games.Length > 3 Then
            ' The limit applies after expansion: '1UV-2V' is three legs and passes, while
            ' '1UV-2UV' is four and is rejected.
            Return "" 'tooManyGames
        End If
        For GameIndex As Integer = 0 To Games.Length - 1
            Dim Number As String = ""
            Dim UnVp As String = ""
            MyRoutines.SplitToNumberAndText(Games(GameIndex), _
                                            Number, UnVp)
            UnVp = UnVp.Trim
            If IsNumeric(Number) = False Then Return ""

            ' CInt drops leading zeros and RSet right-aligns the number in three characters, so
            ' '012' becomes ' 12'.
            Number = RSet(CStr(CInt(Number)), 3)
            ' An unknown lottery type or a disallowed suffix rejects the whole play. LSet pads the
            ' suffix to two characters, so '12V' becomes ' 12V ' and each leg is five characters
            ' wide.
            Select Case LotteryType
                Case "Proline"
                    If Province = "Ontario" Then
                        Select Case UnVp
                            Case "V+", "V", "T", "H", "H+", "O", "U"
                                Games(GameIndex) = Number & LSet(UnVp, 2)
                            Case Else
                                Return "" 'badbetCombos
                        End Select
                    ElseIf Province = "Western" Then
                        Select Case UnVp
                            Case "V", "T", "H", "O", "U"
                                Games(GameIndex) = Number & LSet(UnVp, 2)
                            Case Else
                                Return "" 'badbetCombos
                        End Select
                    ElseIf Province = "Atlantic" Then
                        Select Case UnVp
                            Case "V", "T", "H", "O", "U", "VP", "HP"
                                Games(GameIndex) = Number & LSet(UnVp, 2)
                            Case Else
                                Return "" 'badbetCombos
                        End Select
                    Else
                        Select Case UnVp
                            Case "V", "T", "H"
                                Games(GameIndex) = Number & LSet(UnVp, 2)
                            Case Else
                                Return "" 'badbetCombos
                        End Select
                    End If
                Case "Totals"
                    Select Case UnVp
                        Case "O", "U"
                            Games(GameIndex) = Number & LSet(UnVp, 2)
                        Case Else
                            Return "" 'badbetCombos
                    End Select
                Case "PointSpread"
                    Select Case UnVp
                        Case "V", "H"
                            Games(GameIndex) = Number & LSet(UnVp, 2)
                        Case Else
                            Return ""
                    End Select
                Case "Props"
                    If Province = "Western" Then 'is western
                        Select Case UnVp
                            Case "V", "T", "H"
                                Games(GameIndex) = Number & LSet(UnVp, 2)
                            Case Else
                                Return "" 'badbetCombos
                        End Select
                    Else 'this is for ontario atl and quebec
                        Select Case UnVp
                            Case "O", "U"
                                Games(GameIndex) = Number & LSet(UnVp, 2)
                            Case Else
                                Return "" 'badbetCombos
                        End Select
                    End If
                Case Else
                    Return "" 'badbetCombos
            End Select

        Next

        'Sort three or less game plays
        Array.Sort(Games)

        ' Sorting gives any typing order of the same legs one description. Only Proline gets the
        ' reordering below.
        If Not LotteryType = "Proline" Then Return Join(Games, "-")
        If Games.Length > 1 Then
            'check for same game # and put U side of game before O side of game
            If (Val(Games(0)) = Val(Games(1))) Then
                ' If the later of two same-numbered legs is an O or U leg, they swap so that leg
                ' comes first: ' 12H ' then ' 12O ' becomes ' 12O - 12H '. Val reads 12 from
                ' either leg because it skips the leading spaces.
                If (Games(1).Contains("O") OrElse Games(1).Contains("U")) Then
                    Dim Temp As String = Games(1)
                    Games(1) = Games(0)
                    Games(0) = Temp
                End If
            End If
            'check again for parlay and then for same game as simple part and put U side of game before O side of game
            If Games.Length > 2 Then
                ' The same check is applied to the second and third legs of a three-leg play.
                If (Val(Games(1)) = Val(Games(2))) Then
                    If (Games(2).Contains("O") OrElse Games(2).Contains("U")) Then
                        Dim Temp As String = Games(2)
                        Games(2) = Games(1)
                        Games(1) = Temp
                    End If
                End If
            End If
        End If
        Return Join(Games, "-")
    End Function

    Private Function ConvertPlayItem(ByVal LotteryType As String, ByVal PlayText As String) As String
        Return ConvertPlayItem(vProvince, LotteryType, PlayText)
    End Function

    ''' <summary>
    ''' Re-runs AddPayoutValue on every play. Nothing happens when both auto-fill settings are off.
    ''' </summary>
    Public Overloads Sub RefreshValues()
        For Each Play As PlayItem In Me
            If My.Settings.AutoFillPayouts Or My.Settings.AutoFillWinProbs Then
                AddPayoutValue(Play)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps plays whose time is at or after StartTime, so a play at exactly StartTime stays.
    ''' Survivors return through the base Add, so PlayItemAdded is not raised and their Top and
    ''' BackColor are not reassigned.
    ''' </summary>
    Public Sub RemoveStartedItems(ByVal StartTime As Date)

        ' Survivors are gathered first because the collection cannot change while it is being
        ' enumerated.
        Dim ItemsLeft As New Collection
        For Each Play As PlayItem In Me
            If Play.DateAndTime >= StartTime Then
                'Not started yet
                ItemsLeft.Add(Play)
            End If
        Next

        ' This class's Clear, so PlayPanelRefresh is raised once before the survivors are put
        ' back.
        Clear()
        For Each item As PlayItem In ItemsLeft
            MyBase.Add(item)
        Next

    End Sub

    ''' <summary>
    ''' Adds the payout list's candidates for MinWinExpect and StartTime that are not already
    ''' present, filtering by sport for PointSpread. New plays are marked Key or Filler according to
    ''' the settings.
    ''' </summary>
    Public Overloads Sub GeneratePlayList(ByVal MinWinExpect As String, ByVal StartTime As Date)

        Dim PayoutPlays As Collection = PayoutOdds.GeneratePlayList(MinWinExpect, StartTime)
        ' Existing plays are refreshed first so their times follow the current payout list.
        RefreshValues() 'set new updated times

        For Each Play As PayoutOddsItem In PayoutPlays

            ' This compares the raw payout description; Add repeats the check after normalization.
            If Me.Contains(Play.Description) Then
                'do nothing
            Else
                'do not add games of other sports to the list for specific provinces
                If vLotteryType = "PointSpread" Then
                    ' Ontario keeps only plays whose sport equals the program number, and also
                    ' accepts Cfl plays under an Nfl program. Western maps each program to its
                    ' sports; for example, Bkt accepts Nba and Cbb. Any other program or province
                    ' is not filtered.
                    If vProvince = "Ontario" Then
                        'HACK FOR ONTARIO CFL ON NFL
                        If Play.Sport = "Cfl" And vProgramNumber = "Nfl" Then
                        Else
                            If Not Play.Sport = vProgramNumber Then Continue For
                        End If
                    ElseIf vProvince = "Western" Then
                        If vProgramNumber = "Ftb" Then
                            If Not Play.Sport = "Nfl" And Not Play.Sport = "Cfl" And Not Play.Sport = "Cfb" Then
                                Continue For
                            End If
                        ElseIf vProgramNumber = "Bkt" Then
                            If Not Play.Sport = "Nba" And Not Play.Sport = "Cbb" Then Continue For
                        ElseIf vProgramNumber = "Bbl" Then
                            If Not Play.Sport = "Mlb" And Not Play.Sport = "Bbl" Then Continue For
                        ElseIf vProgramNumber = "Hky" Then
                            If Not Play.Sport = "Nhl" And Not Play.Sport = "Hky" Then Continue For
                        ElseIf vProgramNumber = "Glf" Then
                            If Not Play.Sport = "Glf" Then Continue For
                        End If
                    End If
                End If

                Dim CountBefore As Integer = Count
                Add(Play.Description)
                ' Add appends, so the new play is the last item; a play it refuses adds nothing.
                If Count = CountBefore Then Continue For
                Dim NewPlay As PlayItem = Item(Count - 1)
                'Set key if starts today and option is set in settings
                If My.Settings.GplSetTodayAsKey Then
                    ' The play's time was taken from the payout list by Add only when
                    ' AutoFillPayouts is on.
                    If NewPlay.DateAndTime.Date = Today.Date Then
                        NewPlay.Status = PlayItem.PlayStatus.Key
                    End If
                End If
                'Set filler if negative EV
                If Not MyParent.PayoutPricesFixed AndAlso My.Settings.GplSetNegativeEvAsFiller Then
                    ' Uses the payout entry's WinExpect. Because this runs after the Key check, a
                    ' play starting today with WinExpect 0 or less ends up as Filler.
                    If Play.WinExpect <= 0 Then NewPlay.Status = PlayItem.PlayStatus.Filler
                End If
            End If
        Next
    End Sub

End Class
