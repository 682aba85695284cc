' Holds every payout-odds tab (a PayoutOddsList), keyed as "Province LotteryType [card]", and
' refreshes them from a text feed. The constructor seeds a fixed set of tabs. SetPayoutOdds reads
' the feed in this order: the first line gives the generation time, the next three go to
' MainPage.ProgramStatus, each bracketed line selects or creates a tab and its matching LLE list,
' and each other line updates or creates PayoutOddsItem entries in that tab and marks some of them
' "OTB". The Add overload also fills a free Ontario Props menu slot on frmParlayMaker for each new
' card number. The update times are set only by SetPayoutOdds, and LastUpdateStatus reports on
' them.
Imports System.Globalization
Imports System.Collections.ObjectModel
Public Class PayoutOddsClass
    Inherits KeyedCollection(Of String, PayoutOddsList)

    Private vLastUpdateLocal As Date : Private dtLastCheckedLocal As Date
    Private vLastUpdateEST As Date : Private dtLastCheckedEST As Date

    ''' <summary>
    ''' Seeds twenty tabs through the base Add, because a single PayoutOddsList argument does not
    ''' match the three-string overload, so no menu slot is touched here. A list without a card
    ''' number gets a two-part key such as "Ontario Props".
    ''' </summary>
    Public Sub New()
        Dim BasePayoutOdds As PayoutOddsList

        BasePayoutOdds = New PayoutOddsList("Ontario", "Proline")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Ontario", "PointSpread", "Cbb")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Ontario", "PointSpread", "Cfb")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Ontario", "PointSpread", "Mlb")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Ontario", "PointSpread", "Nba")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Ontario", "PointSpread", "Nfl")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Ontario", "PointSpread", "Nhl")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Ontario", "Props")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Atlantic", "Proline")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Western", "Proline")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Western", "Totals")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Western", "PointSpread", "Baseball")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Western", "PointSpread", "Basketball")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Western", "PointSpread", "Football")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Western", "PointSpread", "Golf")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Western", "PointSpread", "Hockey")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("Western", "Props")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("BritishColumbia", "Proline")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("BritishColumbia", "Totals")
        Me.Add(BasePayoutOdds)

        BasePayoutOdds = New PayoutOddsList("BritishColumbia", "PointSpread")
        Me.Add(BasePayoutOdds)

    End Sub

    ''' <summary>
    ''' KeyedCollection's Add throws ArgumentException if the key already exists, and in that case
    ''' no menu work follows.
    ''' </summary>
    Overloads Sub Add(Province As String, LotteryType As String, Optional CardNumber As String = "")
        ' Overload to allow calling of the object's "Add" method with a cleaner looking set of parameters
        ' No return value is required here.
        Dim PayoutList As PayoutOddsList
        PayoutList = New PayoutOddsList(Province, LotteryType, CardNumber)
        MyBase.Add(PayoutList)
        If Province = "Ontario" And LotteryType = "Props" _
            And CardNumber <> "" Then
            ' Uses the first of the six Ontario Props menu slots whose Tag equals "". If all six
            ' are taken, the list is still added, but no menu item shows it.
            Dim MenuItem As ToolStripMenuItem = Nothing
            Dim TabMenuItem As ToolStripMenuItem = Nothing
            If frmParlayMaker.mnuAddNewTabProps_OLG_1.Tag = "" Then
                MenuItem = frmParlayMaker.mnuAddNewTabProps_OLG_1
                TabMenuItem = frmParlayMaker.mnuAddTabOntProps_1
            ElseIf frmParlayMaker.mnuAddNewTabProps_OLG_2.Tag = "" Then
                MenuItem = frmParlayMaker.mnuAddNewTabProps_OLG_2
                TabMenuItem = frmParlayMaker.mnuAddTabOntProps_2
            ElseIf frmParlayMaker.mnuAddNewTabProps_OLG_3.Tag = "" Then
                MenuItem = frmParlayMaker.mnuAddNewTabProps_OLG_3
                TabMenuItem = frmParlayMaker.mnuAddTabOntProps_3
            ElseIf frmParlayMaker.mnuAddNewTabProps_OLG_4.Tag = "" Then
                MenuItem = frmParlayMaker.mnuAddNewTabProps_OLG_4
                TabMenuItem = frmParlayMaker.mnuAddTabOntProps_4
            ElseIf frmParlayMaker.mnuAddNewTabProps_OLG_5.Tag = "" Then
                MenuItem = frmParlayMaker.mnuAddNewTabProps_OLG_5
                TabMenuItem = frmParlayMaker.mnuAddTabOntProps_5
            ElseIf frmParlayMaker.mnuAddNewTabProps_OLG_6.Tag = "" Then
                MenuItem = frmParlayMaker.mnuAddNewTabProps_OLG_6
                TabMenuItem = frmParlayMaker.mnuAddTabOntProps_6
            End If

            If Not IsNothing(MenuItem) Then
                MenuItem.Text = "Props Card " & CardNumber
                ' For card "7" this gives the text "Props Card 7" and the Tag "Ontario,Props,7". A
                ' non-empty Tag is what makes the slot count as taken on the next call.
                MenuItem.Tag = "Ontario,Props," & CardNumber
                MenuItem.Visible = True
                TabMenuItem.Text = "Props Card " & CardNumber
                TabMenuItem.Tag = "Ontario,Props," & CardNumber
                TabMenuItem.Visible = True
            End If
        End If
    End Sub

    ReadOnly Property LastUpdateLocal As Date
        Get
            Return vLastUpdateLocal
        End Get
    End Property

    ReadOnly Property LastUpdateEST As Date
        Get
            Return vLastUpdateEST
        End Get
    End Property

    Property LastCheckedLocal As Date
        Set(value As Date)
            dtLastCheckedLocal = value
        End Set
        Get
            Return dtLastCheckedLocal
        End Get
    End Property

    Property LastCheckedEST As Date
        Set(value As Date)
            dtLastCheckedEST = value
        End Set
        Get
            Return dtLastCheckedEST
        End Get
    End Property

    ''' <summary>
    ''' Basic access mode is checked first. Only the EST calendar dates are compared, so an update
    ''' at 23:30 EST yesterday reports "not updated yet" after EST midnight. A feed that has never
    ''' loaded leaves the default Date, which also reports "not updated yet".
    ''' </summary>
    ReadOnly Property LastUpdateStatus As String
        Get
            If MainPage.UserAccessLevel = MainPage.AccessLevels.Basic Then
                Return "Program running in basic mode only"
            ElseIf vLastUpdateEST.Date < MyTime.TimeNow.EST.Date Then
                Return "Payout odds file has not been updated yet"
            Else
                Return "Payout odds last update at  " & Format(LastUpdateLocal, "MM/dd  hh:mm tt")
            End If
        End Get
    End Property

    Protected Overrides Function GetKeyForItem(item As PayoutOddsList) As String
        Return item.Key
    End Function

    Public Sub SetPayoutOdds(PayoutData As String)
        Dim UpdateDateLctn = 0
        Dim PayoutItem As PayoutOddsItem
        Dim TabArray As String()
        Dim WorkingList As PayoutOddsList = Nothing
        ' vbNewLine is CR+LF. A feed that uses other line endings splits into fewer than five
        ' parts and is ignored.
        Dim Tabs() As String = Split(PayoutData, vbNewLine)

        If Tabs.Length < 5 Then Exit Sub
        MainPage.ProgramStatus(0) = Tabs(1)
        MainPage.ProgramStatus(1) = Tabs(2)
        MainPage.ProgramStatus(2) = Tabs(3)

        Try
            ' The first line of the file is the date and time (EST) the file was generated
            vLastUpdateEST = Date.ParseExact(Tabs(UpdateDateLctn).Trim, "MM-dd-yyyy HH:mm", CultureInfo.CurrentCulture)
            vLastUpdateLocal = MyTime.ZoneConvert.EstToLocal(vLastUpdateEST)
            dtLastCheckedLocal = Now()
            dtLastCheckedEST = MyTime.TimeNow.EST
        Catch ex As Exception
            Exit Sub
        End Try

        ' The loop also sees the timestamp and status lines. They are skipped because WorkingList
        ' is still Nothing until the first bracketed line.
        For Each s As String In Tabs
            If Mid(s, 1, 1) = "[" Then  ' New lottery type tab
                WorkingList = Nothing
                ' For "[Ontario Props 7]" the key is "Ontario Props 7". A missing key is added
                ' through the overload, so a new Props card also claims a menu slot.
                Dim ListKey = MyRoutines.PartBetween(s, "[", "]")  ' WorkingList Key
                If Not Contains(ListKey) Then ' Adds the key if it isn't found, and uses that as the reference
                    Dim KeyParts() As String = MyRoutines.Split(ListKey, " ", 3)
                    Add(KeyParts(0), KeyParts(1), KeyParts(2)) ' Add(Province, LotteryType, [CardNumber])
                End If
                WorkingList = Me.Item(ListKey)
                ' Keeps MainPage.LLECollection holding a list for every tab key seen in the feed.
                If Not MainPage.LLECollection.Contains(ListKey) Then ' Adds the key if it isn't found, and uses that as the reference
                    MainPage.LLECollection.Add(New LleList(ListKey))
                End If

            Else ' s is a new game line to process
                If IsNothing(WorkingList) Then Continue For ' s is a continuation of a previous line
                ' A game line is data fields separated by " | ", then " *|* ", then pay entries
                ' separated by " | ".
                Dim GameParts As String() = Split(s, " *|* ")
                If GameParts.Length < 2 Then Continue For ' OLG was faulty and sent a badly formed line
                Dim DataParts() As String = Split(GameParts(0), " | ")
                Dim PayParts() As String = Split(GameParts(1), " | ")

                ' Data field 0 is not read. A line with fewer than nine data fields, or with a
                ' date that does not match the format, throws here, and the exception is not
                ' caught in this method.
                Dim GameSport = DataParts(1).Trim
                Dim GameDescription = DataParts(2).Trim
                Dim GameDateAndTime As Date = Date.ParseExact(DataParts(3).Trim, "MM-dd-yyyy HH:mm", CultureInfo.CurrentCulture)
                GameDateAndTime = MyTime.ZoneConvert.EstToLocal(GameDateAndTime)
                Dim GameParentID = DataParts(4).Trim
                Dim BonusBets = DataParts(5).Trim
                Dim SplitKey = DataParts(6).Trim
                Dim ProlineTeams = DataParts(7).Trim
                Dim PropsFlags = DataParts(8).Trim

                ' PayParts index
                ' (H)alf game, 
                ' (U)Under, Un(D)er, (O)ver 
                ' Does it have payout or (X) status

                If WorkingList.Province = "Ontario" And WorkingList.LotteryType = "Props" Then GameDescription &= " (" & ProlineTeams & ")"
                ' With a game description of "A vs B" and a SplitKey of "X", a PointSpread item
                ' shows "A vs B (X)".
                If WorkingList.LotteryType = "PointSpread" Then GameDescription &= " (" & SplitKey & ")"
                If WorkingList.LotteryType = "Totals" Then GameDescription &= " (" & ProlineTeams & ")"

                ' The flags start False, so a missing or partly unreadable flags field leaves the
                ' unread flags off.
                Dim SubtractionBets As Boolean = False : Dim PlusItemExists As Boolean = False
                Dim SixOnlyOn As Boolean = False : Dim SevenOnlyOn As Boolean = False
                Try
                    ' The flags are read in this order: SubtractionBets, PlusItemExists,
                    ' SevenOnlyOn, SixOnlyOn. Any conversion failure is ignored, and the flags not
                    ' read stay False.
                    Dim FlagsArray() As String = Split(PropsFlags, ",", 4)

                    ' Split with a limit of 4 keeps any extra commas in the last part. CBool
                    ' accepts "True"/"False" or numeric text.
                    SubtractionBets = CBool(FlagsArray(0))
                    PlusItemExists = CBool(FlagsArray(1))
                    SevenOnlyOn = CBool(FlagsArray(2))
                    SixOnlyOn = CBool(FlagsArray(3))
                Catch ex As Exception
                End Try

                ' Each pay entry reads as Description,payout,value,value. Its description is the
                ' item key, so an existing item is updated in place rather than duplicated. Items
                ' missing from a newer feed stay in the list with their old values.
                For Each PayString As String In PayParts
                    If PayString.Trim = "" Then Continue For

                    TabArray = Split(PayString, ",")
                    If WorkingList.Contains(TabArray(0)) Then
                        PayoutItem = WorkingList.Item(TabArray(0))
                    Else
                        PayoutItem = New PayoutOddsItem(TabArray(0))
                        WorkingList.Add(PayoutItem)
                    End If
                    PayoutItem.DateAndTime = GameDateAndTime
                    PayoutItem.Sport = GameSport
                    ' This test looks at the whole pay entry, not only its description, for "O" or
                    ' "U".
                    If WorkingList.LotteryType = "Proline" _
                        AndAlso (PayString.Contains("O") Or PayString.Contains("U")) _
                        AndAlso ProlineTeams <> "" Then ' TOTALS CODING
                        PayoutItem.Teams = GameDescription & " (" & ProlineTeams & ")"
                    Else
                        PayoutItem.Teams = GameDescription
                    End If
                    PayoutItem.ParentGame = GameParentID
                    ' Resetting the status on every refresh keeps an "OTB" mark from an earlier
                    ' feed from carrying over when the flags clear.
                    PayoutItem.Status = "" ' empty string indicates availability before checking below

                    ' SubtractionBets marks every entry. Otherwise, for Proline, PlusItemExists
                    ' marks entries without O/U and SevenOnlyOn marks entries with O/U, so both
                    ' flags together mark all of them.
                    If SubtractionBets Then
                        PayoutItem.Status = "OTB"
                    Else
                        If SixOnlyOn And WorkingList.LotteryType = "PointSpread" Then PayoutItem.Status = "OTB"
                        If SevenOnlyOn And WorkingList.LotteryType = "Totals" Then PayoutItem.Status = "OTB"
                        If PlusItemExists And WorkingList.LotteryType = "Proline" Then
                            If Not (PayoutItem.Description.Contains("O") Or PayoutItem.Description.Contains("U")) Then
                                PayoutItem.Status = "OTB"
                            End If
                        End If
                        If SevenOnlyOn And WorkingList.LotteryType = "Proline" Then
                            If PayoutItem.Description.Contains("O") Or PayoutItem.Description.Contains("U") Then
                                PayoutItem.Status = "OTB"
                            End If
                        End If
                    End If

                    PayoutItem.PayoutOdds = TabArray(1).Trim
                    ' Fixed-price tabs take the province's default point-spread payout for the
                    ' item's sport.
                    If WorkingList.PayoutPricesFixed Then PayoutItem.DefaultPointSpreadOdds = MainPage.Provinces(WorkingList.Province).DefaultPointSpreadPayout(PayoutItem.Sport)
                    ' In Basic mode the probabilities are not set, so items keep whatever values
                    ' they had before.
                    If MainPage.UserAccessLevel = MainPage.AccessLevels.Basic Then Continue For

                    PayoutItem.SetProbabilities(TabArray(2).Trim, TabArray(3).Trim)

                Next

            End If
        Next
    End Sub

End Class ' list of game tabs
