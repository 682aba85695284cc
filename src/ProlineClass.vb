' Hosts one lottery tab: a docked control that builds its plays, parlays, parlay list view and
' printer control for one province, lottery type and optional program number, and handles their
' events in its own panels. The constructor sets per-type defaults first, then the access-level
' layout, then loads any saved default settings, so each later step overrides the earlier ones.
' The default-settings file and the plays file share one fixed sequence of setting lines, so
' WriteUserSettings and ReadUserSettings must stay line-for-line in step. Plays and parlays are
' saved and loaded as comma-separated rows after that settings block. Sorting rebuilds the Plays
' collection, and the panel is redrawn from it afterwards.
Option Strict Off

Imports System.IO
Imports System.ComponentModel

Public Class ProlineClass
    'Declare custom event
    Public Event TabNameChanged(ByVal OldName As String, ByVal NewName As String)

    'Private vars
    Private vProvince As String
    Private vLotteryType As String
    ''' <summary>
    ''' Trimmed in the constructor; an empty value means the tab has no program number, which
    ''' changes the payout id, the default-settings file name and the tab name.
    ''' </summary>
    Private vProgramNumber As String = ""

    Private vTabName As String
    ''' <summary>
    ''' Path used by SavePlaysFile when it is given no name; the TabName setter recomputes it and
    ''' SavePlaysFile replaces it when given an explicit path.
    ''' </summary>
    Private vFilename As String = ""
    Private vDefaultSettingsFile As String
    ''' <summary>
    ''' EST calendar date at construction; SavePlaysFile refuses to write once the current EST date
    ''' differs from it.
    ''' </summary>
    Private PlayFileDateEst As Date


    'Declare public variables
    Public WithEvents Plays As PlaysCollection
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below (PlayItemAdded, PlayPanelRefresh,
    ''' KeysChanged, ParlayListChanged) are bound to these instances.
    ''' </summary>
    Public WithEvents Parlays As ParlaysCollection
    Public WithEvents ParlaysListView As ParlaysListView
    Public WithEvents PrintControl As PrinterControl
    Public MyPayoutList As PayoutOddsList
    Public MyLleList As LleList

    ''' <summary>
    ''' Indexed by number of plays in a parlay, so entry n flags whether n-play parlays are wanted;
    ''' SetDefaultsForLotteryType resizes it, and entry 0 is never read back from a settings file.
    ''' </summary>
    Private bParlaySizeByPlays(12) As Boolean

    Private vParlayMinWinExpect As Single
    Private bAllowSideTotalMix As Boolean
    Private bCorrectBetSizes As Boolean
    Private iCountLinkedPlaysAs As Integer

    'Printing Variables
    Private bTicketPrintEnabled As Boolean
    ''' <summary>
    ''' Set only for Ontario or Western Proline tabs in SetDefaultsForLotteryType.
    ''' </summary>
    Public FourTiesmax As Boolean

    ''' <summary>
    ''' True for every PointSpread tab and for British Columbia Totals; RefreshPlaysPanel then locks
    ''' each play's payout box and gives it the default point-spread payout.
    ''' </summary>
    Private bPayoutPricesFixed As Boolean
    Private sDefaultPointSpreadPayout As Single

    Private colAppearanceItems As Collection

#Region "Control Initializations"

    ''' <summary>
    ''' Order matters here: the fields must be set before the Province and LotteryType properties
    ''' are read, and Plays, Parlays, ParlaysListView and PrintControl must exist before the
    ''' defaults and saved settings are applied, because those steps write to them.
    ''' </summary>
    Public Sub New(ByVal ProvinceName As String, ByVal LotteryType As String, Optional ByVal ProgramNumber As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Dock = DockStyle.Fill

        vProvince = ProvinceName
        vLotteryType = LotteryType.Trim
        vProgramNumber = ProgramNumber.Trim

        PlayFileDateEst = MyTime.TimeNow.EST.Date

        ' Default payout for this province and program number, copied onto plays when payout
        ' prices are fixed.
        sDefaultPointSpreadPayout = Provinces(vProvince).DefaultPointSpreadPayout(vProgramNumber)

        ' Id shared with other tabs through the global payout and LLE collections; e.g. "Ontario",
        ' "Proline" and no program number give "Ontario Proline " trimmed to "Ontario Proline".
        Dim PayoutId As String = (vProvince & " " & vLotteryType & " " & vProgramNumber).Trim
        ' An entry is created only when no list exists under this id; otherwise the stored entry
        ' is reused by this tab.
        If Not ProlinePayoutOdds.Contains(PayoutId) Then
            ProlinePayoutOdds.Add(New PayoutOddsList(PayoutId))
        End If
        MyPayoutList = ProlinePayoutOdds(PayoutId)

        If Not LLECollection.Contains(PayoutId) Then
            LLECollection.Add(New LleList(PayoutId))
        End If
        MyLleList = LLECollection(PayoutId)

        ' And binds tighter than Or in VB, so this reads as PointSpread, or (BritishColumbia and
        ' Totals).
        If vLotteryType = "PointSpread" Or vProvince = "BritishColumbia" And vLotteryType = "Totals" Then
            bPayoutPricesFixed = True
        End If

        Plays = New PlaysCollection(Me)
        Parlays = New ParlaysCollection(Me)
        ParlaysListView = New ParlaysListView(Me)

        ' The list view is hosted inside pnlListView rather than on the control itself.
        pnlListView.Controls.Add(Me.ParlaysListView)

        PrintControl = New PrinterControl(Me)

        ' Ticket printing needs Premium access on an Ontario tab that is not Props; otherwise the
        ' print tab page is removed, although PrintControl still exists and its settings are still
        ' written and read.
        If UserAccessLevel = AccessLevels.Premium AndAlso Province = "Ontario" AndAlso LotteryType <> "Props" Then
            bTicketPrintEnabled = True
            tabPrint.Controls.Add(PrintControl)
        Else
            tcPrint.TabPages.Remove(tabPrint)
        End If

        ' The lottery-type defaults run before the access-level layout, which relies on
        ' grpBoxGames.Visible as set here, and before the saved settings, which override these
        ' values.
        SetDefaultsForLotteryType()
        SetDefaultsForAccessLevel()

        SetDefaultUserSettings()

        ' Applied after the saved settings so a stored value cannot switch side/total mixing on
        ' for Props or PointSpread.
        If vLotteryType = "Props" Or vLotteryType = "PointSpread" Then bAllowSideTotalMix = False

        Dim TabNumberString As String = ""
        ' With long tab names on, the province's LottoId is prefixed, e.g. "<LottoId> Ontario
        ' Proline".
        If frmParlayMaker.mnuUseLongTabNames.Checked Then
            TabNumberString = Provinces(vProvince).LottoId & " "
        End If

        Dim TabDescription As String
        TabDescription = TabNumberString & vProvince & " " & vLotteryType
        If ProgramNumber <> "" Then TabDescription &= " " & ProgramNumber
        ' Assigning through the property lets MainPage settle the final name and also sets the
        ' window text and the default .set path.
        TabName = TabDescription

        staProvince.Text = vProvince
        staLotteryType.Text = vLotteryType
        staAccessLevel.Text = "User Access Level:  " & UserAccessLevel.ToString
        staStatusReport.Text = ProlinePayoutOdds.LastUpdateStatus

        Me.RefreshLleList()

    End Sub

    ''' <summary>
    ''' Sets the defaults that depend on province and lottery type: visible groups, parlay size
    ''' range, default start time, minimum win expectations, bet-size choice and the path of the
    ''' default-settings file.
    ''' </summary>
    Private Sub SetDefaultsForLotteryType()

        CountLinkedPlaysAs = 1

        If Province = "Ontario" AndAlso LotteryType = "PointSpread" Then
            grpBoxGames.Visible = True
        Else
            grpBoxGames.Visible = False
            ' Hiding the games box gives its space to the play list; SetDefaultsForAccessLevel
            ' adds its 35 only when the box is still visible, so the space is never added twice.
            grpPlayItems.Height += 35
        End If

        ' ReDim x(n) gives n + 1 entries, indices 0 to n, so n is the largest parlay size; e.g.
        ' Atlantic allows up to 8 plays. Atlantic is tested first, so an Atlantic Proline tab
        ' still gets 8.
        If Province = "Atlantic" Then
            ReDim bParlaySizeByPlays(8)
        ElseIf LotteryType = "Proline" Or vLotteryType = "Props" Then
            ReDim bParlaySizeByPlays(6)
        ElseIf Province = "Western" Then
            If LotteryType = "Totals" Then
                ReDim bParlaySizeByPlays(10)
            Else
                ReDim bParlaySizeByPlays(12)
            End If
        Else
            If LotteryType = "Totals" Then
                ReDim bParlaySizeByPlays(6)
            ElseIf Province = "Ontario" Then
                ReDim bParlaySizeByPlays(12)
            Else
                ReDim bParlaySizeByPlays(9)
            End If
        End If
        ' Mixes vProvince and the Province property, which return the same field.
        If (vProvince = "Ontario" OrElse Province = "Western") AndAlso vLotteryType = "Proline" Then FourTiesmax = True


        Dim DefaultTime As String
        ' Formatting to minutes and parsing back drops the seconds, so the default start time is
        ' the current minute.
        DefaultTime = Format(Now(), "MMMM-dd-yyyy HH:mm")
        dtStartTime.Value = CDate(DefaultTime)


        If vLotteryType = "PointSpread" Then
            txtMinPlayWinEx.Text = "-7"
        Else
            txtMinPlayWinEx.Text = "-3"
        End If

        ' Clears every size flag before the single default size is switched on below.
        For i = 0 To bParlaySizeByPlays.Length - 1
            ParlaySizeByPlays(i) = False
        Next

        ' Default parlay size: 2 for Atlantic, 4 and 5 for Ontario PointSpread, 4 for Western
        ' PointSpread, 3 for everything else; each index is within the array sizes set above.
        If vProvince = "Atlantic" Then
            ParlaySizeByPlays(2) = True
        ElseIf vProvince = "Ontario" And vLotteryType = "PointSpread" Then
            ParlaySizeByPlays(4) = True
            ParlaySizeByPlays(5) = True
        ElseIf vProvince = "Western" And vLotteryType = "PointSpread" Then
            ParlaySizeByPlays(4) = True
        Else
            ParlaySizeByPlays(3) = True
        End If

        ' Bet-size option index 3 and a parlay minimum win expect of 5 are the starting values
        ' before saved settings are applied.
        cboParlayBetSizes.SelectedIndex = 3
        ParlaysListView.txParlayMinEx.Text = "5"

        'get user default settings filename
        If (vProvince = "Ontario" Or vProvince = "Western") AndAlso vLotteryType = "PointSpread" Then
            vDefaultSettingsFile = Path.Combine(ProlinePlayerDirectory, vProvince & "_" & vLotteryType & "_" & vProgramNumber & ".dst")
        Else
            vDefaultSettingsFile = Path.Combine(ProlinePlayerDirectory, vProvince & "_" & vLotteryType & ".dst")
        End If
    End Sub

    ''' <summary>
    ''' Adjusts the layout for the user's access level; it must run after SetDefaultsForLotteryType
    ''' because it reads the visibility that method set.
    ''' </summary>
    Private Sub SetDefaultsForAccessLevel()
        If grpBoxGames.Visible AndAlso UserAccessLevel = AccessLevels.Basic Then
            grpBoxGames.Visible = False
            grpPlayItems.Height += 35
        End If

        ' Precedence again: hidden for Basic users, or for Ontario Props tabs with no program
        ' number.
        If UserAccessLevel = AccessLevels.Basic Or vProvince = "Ontario" And vLotteryType = "Props" And vProgramNumber = "" Then
            grpGenerateList.Visible = False
            grpPlayItems.Height += 34
        End If

        ' Visible box games default to boxing 2-team and 6-team parlays; when the group is hidden,
        ' boxing is forced off so BoxInAdditionalGame returns False.
        If grpBoxGames.Visible Then
            mnuBox2Teams.Checked = True
            mnuBox6Teams.Checked = True
        Else
            chkBoxGames.Checked = False
        End If
    End Sub

    Private Sub SetDefaultUserSettings()
        ' Any exception while reading is discarded, so settings applied before the failing line
        ' stay in place and the rest keep their defaults.
        If My.Computer.FileSystem.FileExists(vDefaultSettingsFile) Then
            Try
                ReadDefaultSettingsFile()
            Catch ex As Exception
            End Try
        End If

    End Sub

#End Region

#Region "Default Settings File"

    Private Sub ReadDefaultSettingsFile()
        Dim Reader As New StreamReader(vDefaultSettingsFile)

        ' The first line holds the writing program's version and is skipped.
        Reader.ReadLine() 'version number
        Try
            ReadUserSettings(Reader)
        Finally
            Reader.Close()
        End Try
    End Sub

    Public Sub WriteDefaultSettingsFile()
        Dim Writer As New StreamWriter(vDefaultSettingsFile)

        ' Writes the version line that ReadDefaultSettingsFile skips, followed by the same
        ' settings block the plays file embeds.
        Writer.WriteLine(My.Application.Info.Version.ToString)
        WriteUserSettings(Writer)

        Writer.Close()
    End Sub


#End Region

#Region "User Settings"

    ''' <summary>
    ''' Writes exactly 57 lines; blank lines are placeholders that ReadUserSettings skips by
    ''' position, so a new setting should take over a blank line here and the same line in
    ''' ReadUserSettings.
    ''' </summary>
    Private Sub WriteUserSettings(ByVal Wr As StreamWriter)
        Dim tmpString As String

        'evaluation settings
        Wr.WriteLine()   'analyses expert tab
        Wr.WriteLine()   'analyses probability tab
        Wr.WriteLine()   'parlay maker bet_distribution tab
        Wr.WriteLine()   'parlay maker quinella page
        Wr.WriteLine()

        ' Booleans are written with CInt, so True is stored as -1 and False as 0.
        Wr.WriteLine(CInt(AllowSideTotalMix))   'pc standard evaluation settings
        Wr.WriteLine(CInt(CorrectBetSizes))   'pc kelly setting
        ' Box options line: checkbox, skip-for-2, optimize, then five padding zeros; e.g. box on,
        ' skip off, optimize on gives "-1,0,-1,0,0,0,0,0".
        Wr.WriteLine(CInt(chkBoxGames.Checked).ToString & "," & CInt(mnuSkipBoxFor2Wager.Checked).ToString & "," & CInt(mnuOptimizeBox.Checked).ToString & ",0,0,0,0,0")
        ' Field n holds the box flag for n-team parlays for n from 2 to 8; fields 0 and 1 are
        ' always 0.
        tmpString = "0,0," & CInt(mnuBox2Teams.Checked).ToString & "," & CInt(mnuBox3Teams.Checked).ToString & "," & CInt(mnuBox4Teams.Checked).ToString & "," & CInt(mnuBox5Teams.Checked).ToString & "," & CInt(mnuBox6Teams.Checked).ToString & "," & CInt(mnuBox7Teams.Checked).ToString & "," & CInt(mnuBox8Teams.Checked).ToString & ",0,0,0,0,0"
        Wr.WriteLine(tmpString)
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()


        'parlay maker settings
        Dim tmpArray(ParlaySizeByPlays.Length - 1) As String
        ' Writes one field per array entry, including index 0, so the line length follows the
        ' array size chosen for this province and type.
        For i = 0 To ParlaySizeByPlays.Length - 1 'the result at 0 index is never stored. Should be always blank
            tmpArray(i) = CStr(CInt(ParlaySizeByPlays(i)))
        Next
        Wr.WriteLine(Join(tmpArray, ","))   'max parlay size
        Wr.WriteLine(CountLinkedPlaysAs)
        Wr.WriteLine()  'Correlation Max

        Wr.WriteLine()  'previous min win expect
        ' Column layouts are stored as the strings the list view produces and are given back to it
        ' on read.
        Wr.WriteLine(ParlaysListView.PanelColumnsDisplay.ToString)   'panel column display array
        Wr.WriteLine(ParlaysListView.PrintColumnDisplay.ToString)   'print list view column width array
        Wr.WriteLine()

        Wr.WriteLine(txtMinPlayWinEx.Text)
        Wr.WriteLine()  'plays panel start time
        Wr.WriteLine()  'UseTeamNames
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine(cboParlayBetSizes.SelectedIndex)
        Wr.WriteLine(txtFixedBetSize.Text)
        Wr.WriteLine(txtFixedTotalBets.Text)
        Wr.WriteLine(txtBetAdjustFactor.Text)
        Wr.WriteLine(txtKellyPresetTotal.Text)
        Wr.WriteLine() 'regular wager
        Wr.WriteLine() 'straight wager
        Wr.WriteLine() 'parlay wager
        Wr.WriteLine() 'Kelly Check
        Wr.WriteLine() 'fixed bet size option
        Wr.WriteLine(ParlaysListView.txParlayMinEx.Text)
        Wr.WriteLine()  'parlay minimum probability
        Wr.WriteLine() 'parlay minimum probability
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()


        'printing settings
        Wr.WriteLine(PrintControl.PrinterName)
        Wr.WriteLine(CStr(PrintControl.MaxTicketPayout))
        Wr.WriteLine(PrintControl.cboPrintHowMany.SelectedIndex)
        Wr.WriteLine(PrintControl.txtPrintHowMany.Text)
        Wr.WriteLine(CInt(PrintControl.TicketPrintRandom))   'PrintInRandomOrder
        Wr.WriteLine(CInt(PrintControl.SkipFirstLine))   'SkidFirstLine

        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()
        Wr.WriteLine()
    End Sub

    ''' <summary>
    ''' Reads the 57-line block written by WriteUserSettings in the same order; with Option Strict
    ''' Off, lines assigned directly to Boolean or Integer settings are converted implicitly and
    ''' throw on text that will not convert, such as a blank line.
    ''' </summary>
    Private Sub ReadUserSettings(ByVal Reader As StreamReader)

        'evaluation settings
        Reader.ReadLine()   'analyses expert tab
        Reader.ReadLine()   'analyses probability tab
        Reader.ReadLine()   'parlay maker bet_distribution tab
        Reader.ReadLine()   'parlay maker quinella page
        Reader.ReadLine()
        ' A stored "-1" converts to True and "0" to False.
        AllowSideTotalMix = Reader.ReadLine
        CorrectBetSizes = Reader.ReadLine

        Dim tmpString As String = Reader.ReadLine
        ' Only the first three fields are used; each is applied only when numeric, so a malformed
        ' field leaves that option unchanged.
        Dim tmpArray = MyRoutines.Split(tmpString, ",", 5)

        If IsNumeric(tmpArray(0)) Then chkBoxGames.Checked = CBool(tmpArray(0))
        If IsNumeric(tmpArray(1)) Then mnuSkipBoxFor2Wager.Checked = CBool(tmpArray(1))
        If IsNumeric(tmpArray(2)) Then mnuOptimizeBox.Checked = CBool(tmpArray(2))

        tmpString = Reader.ReadLine
        ' Fields 2 to 8 map to the 2-team to 8-team box menu items.
        tmpArray = MyRoutines.Split(tmpString, ",", 12)
        If IsNumeric(tmpArray(2)) Then mnuBox2Teams.Checked = CBool(tmpArray(2))
        If IsNumeric(tmpArray(3)) Then mnuBox3Teams.Checked = CBool(tmpArray(3))
        If IsNumeric(tmpArray(4)) Then mnuBox4Teams.Checked = CBool(tmpArray(4))
        If IsNumeric(tmpArray(5)) Then mnuBox5Teams.Checked = CBool(tmpArray(5))
        If IsNumeric(tmpArray(6)) Then mnuBox6Teams.Checked = CBool(tmpArray(6))
        If IsNumeric(tmpArray(7)) Then mnuBox7Teams.Checked = CBool(tmpArray(7))
        If IsNumeric(tmpArray(8)) Then mnuBox8Teams.Checked = CBool(tmpArray(8))

        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()


        'parlay maker settings
        Dim tmpArray2() As String = Split(Reader.ReadLine, ",")
        For i = 1 To ParlaySizeByPlays.Length - 1    'the result at 0 index is never stored. Should be always false
            If i > tmpArray2.Length - 1 Then Exit For
            ParlaySizeByPlays(i) = CBool(tmpArray2(i))
        Next
        CountLinkedPlaysAs = Reader.ReadLine
        Reader.ReadLine()
        Reader.ReadLine()

        Dim PanelColumnsString As String = Reader.ReadLine    'Panel column width
        Dim PrintColumnString As String = Reader.ReadLine    'print list view column width array
        ' Both stored strings are handed back before ResetListViewColumns so the columns are
        ' rebuilt from the loaded layout.
        ParlaysListView.PanelColumnsDisplay.ToString = PanelColumnsString
        ParlaysListView.PrintColumnDisplay.ToString = PrintColumnString
        ParlaysListView.ResetListViewColumns()

        Reader.ReadLine()
        txtMinPlayWinEx.Text = Reader.ReadLine.Trim   'minimum win expect for plays panel
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
        ' The string is converted implicitly, so a blank or non-numeric line throws here.
        cboParlayBetSizes.SelectedIndex = Reader.ReadLine
        txtFixedBetSize.Text = Reader.ReadLine
        txtFixedTotalBets.Text = Reader.ReadLine.Trim
        txtBetAdjustFactor.Text = Reader.ReadLine.Trim
        txtKellyPresetTotal.Text = Reader.ReadLine.Trim
        Reader.ReadLine() 'regular wager
        Reader.ReadLine() 'straight wager
        Reader.ReadLine() 'parlay wager
        Reader.ReadLine() 'kelly check
        Reader.ReadLine() 'fixed bet size option

        ParlaysListView.txParlayMinEx.Text = Reader.ReadLine.Trim   'minimum win expect for parlay list
        Reader.ReadLine()  'parlay minimum probability
        Reader.ReadLine()  'parlay minimum probability
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()


        'printing settings
        PrintControl.PrinterName = Reader.ReadLine.Trim   'standard printer choice
        ' Val turns a blank or non-numeric line into 0, so these printing lines read as 0 or False
        ' instead of throwing.
        PrintControl.MaxTicketPayout = CInt(Val(Reader.ReadLine))   'max single ticket payout, quebec only
        PrintControl.cboPrintHowMany.SelectedIndex = CInt(Val(Reader.ReadLine))   'print how many tickets
        PrintControl.txtPrintHowMany.Text = Reader.ReadLine   'txt print how many
        PrintControl.TicketPrintRandom = CBool(Val(Reader.ReadLine))   'PrintInRandomOrder
        PrintControl.SkipFirstLine = CBool(Val(Reader.ReadLine))   'SkidFirstLine

        If bTicketPrintEnabled Then

        End If

        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
        Reader.ReadLine()
    End Sub
#End Region

    Public ReadOnly Property Province() As String
        Get
            Province = vProvince
        End Get
    End Property

    Public ReadOnly Property LotteryType() As String
        Get
            LotteryType = vLotteryType
        End Get
    End Property

    Public ReadOnly Property ProgramNumber() As String
        Get
            ProgramNumber = vProgramNumber
        End Get
    End Property

    Public ReadOnly Property ProgramSport() As String
        Get
            ProgramSport = vProgramNumber
        End Get
    End Property

    Public ReadOnly Property PayoutPricesFixed() As Boolean
        Get
            PayoutPricesFixed = bPayoutPricesFixed
        End Get
    End Property

    Public ReadOnly Property DefaultPointSpreadPayout() As Single
        Get
            DefaultPointSpreadPayout = sDefaultPointSpreadPayout
        End Get
    End Property


    ''' <summary>
    ''' Setting the name goes through MainPage.RequestNewTabName, and the stored name may differ
    ''' from the requested one; the window text and default .set path follow the stored name.
    ''' </summary>
    Public Property TabName() As String
        Get
            TabName = vTabName
        End Get
        Set(ByVal value As String)

            vTabName = MainPage.RequestNewTabName(value)

            Me.Text = vTabName

            ' Spaces become underscores, e.g. "Ontario Proline" gives Ontario_Proline.set in the
            ' player directory; OpenPlaysFile reverses this mapping.
            vFilename = Path.Combine(ProlinePlayerDirectory, vTabName.Replace(" ", "_") & ".set")

        End Set
    End Property

    Public ReadOnly Property FileName() As String
        Get
            FileName = vFilename
        End Get
    End Property

#Region "Open / Save Files"

    ''' <summary>
    ''' Writes a header, the user-settings block, the date settings, then one row per play and one
    ''' per parlay; OpenPlaysFile reads the same layout back by position and by the list markers.
    ''' </summary>
    Public Sub SavePlaysFile(Optional ByVal FileToSave As String = "")

        ' Does nothing once the EST day has changed since the tab was created.
        If PlayFileDateEst.Date <> MyTime.TimeNow.EST.Date Then Exit Sub

        If FileToSave = "" Then
            'save the file using the last save filename
            FileToSave = vFilename
        Else
            'set the new filename
            vFilename = FileToSave
        End If

        ' Play values are refreshed first so the rows written below hold current figures.
        Plays.RefreshValues()

        Dim Writer As New StreamWriter(FileToSave)
        Dim DateOfFile As String = Format(MyTime.TimeNow.EST, "MM-dd-yyyy")
        Writer.WriteLine(DateOfFile)
        Writer.WriteLine(My.Application.Info.Version.ToString)
        Writer.WriteLine(Province)
        Writer.WriteLine(LotteryType)
        Writer.WriteLine(vProgramNumber)

        ' Five blank lines plus the "USER SETTINGS" marker are the six lines OpenPlaysFile skips
        ' before reading the settings block.
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine("USER SETTINGS")
        WriteUserSettings(Writer)

        ' The marker is the single line OpenPlaysFile skips after ReadUserSettings, and the start
        ' time is written to the minute in the format it parses.
        Writer.WriteLine("DATE SETTINGS")
        Writer.WriteLine(Format(dtStartTime.Value, "MM-dd-yyyy HH:mm"))
        Writer.WriteLine(txtBoxedGame.Text)
        ' Ten blank lines plus the "PLAY LIST" marker are the eleven lines OpenPlaysFile skips
        ' before the play rows.
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine()
        Writer.WriteLine("PLAY LIST")

        ' Each row has six comma-separated fields: description, payout, win probability, status,
        ' bet-size adjustment and locked (-1 or 0); the reader splits on commas and uses fields by
        ' position.
        For Each Play As PlayItem In Plays
            Writer.Write(Play.PlayDescription & ",")
            Writer.Write(Play.PayoutOdds_AsString & ",")
            Writer.Write(Play.WinProb_AsString & ",")
            Writer.Write(CInt(Play.Status) & ",")
            Writer.Write(Play.BetSizeAdjust_AsString & ",")
            Writer.Write(CInt(Play.Locked))
            Writer.WriteLine()
        Next

        ' This marker ends the play rows on reading; parlay rows follow until the end of the file
        ' or a blank line.
        Writer.WriteLine("PARLAY LIST")

        ' Each row has nine fields, ending with the parlay's date and time in MM-dd-yyyy HH:mm.
        For Each Parlay As ParlayItem In Parlays
            Writer.Write(Parlay.Description & ",")
            Writer.Write(Parlay.Payout & ",")
            Writer.Write(Parlay.PayoutAverage & ",")
            Writer.Write(Parlay.WinProb & ",")
            Writer.Write(Parlay.BetSize & ",")
            Writer.Write(Parlay.BetSizeAdjust & ",")
            Writer.Write(Parlay.PossiblePushCount & ",")
            Writer.Write(CInt(Parlay.BoxAdditionalGame) & ",")
            Writer.Write(Format(Parlay.DateAndTime, "MM-dd-yyyy HH:mm"))
            Writer.WriteLine()
        Next

        Writer.Close()
    End Sub

    ''' <summary>
    ''' Loads a file written by SavePlaysFile into this tab, adding its plays and parlays and then
    ''' renaming the tab after the file.
    ''' </summary>
    Public Sub OpenPlaysFile(ByVal FileToOpen As String)
        Dim Reader As New StreamReader(FileToOpen)
        Try
            Dim ReadLine As String

            Dim DateOfFile As String = Reader.ReadLine
            Dim VersionNumberString As String = Reader.ReadLine   'version number
            ' These locals shadow the fields of the same names; the header values are read only to
            ' move past them, and the tab keeps its own province, type and program number.
            Dim vProvince As String = Reader.ReadLine().Trim
            Dim vLotteryType As String = Reader.ReadLine().Trim
            Dim vProgramNumber As String = Reader.ReadLine().Trim

            'make this compatible soon as later versions are made
            If New Version(VersionNumberString) < New Version("1.5.3.0") Then
                Reader.Close()

            Else
                'load in each item on the play list from the file
                Dim DateOfFileEst As Date = Date.ParseExact(DateOfFile, "MM-dd-yyyy", System.Globalization.CultureInfo.CurrentCulture)

                Reader.ReadLine()  'reserved
                Reader.ReadLine()  'reserved
                Reader.ReadLine()  'reserved
                Reader.ReadLine()  'reserved
                Reader.ReadLine()  'reserved
                Reader.ReadLine()  'reserved

                ' Shares the 57-line settings block with the default-settings file, so the line
                ' counts around it must match SavePlaysFile.
                ReadUserSettings(Reader)

                Reader.ReadLine()  'reserved

                ReadLine = Reader.ReadLine
                ' The stored time is used only when IsDate accepts the text, and a start time
                ' already in the past is moved up to now.
                If IsDate(ReadLine) Then dtStartTime.Value = Date.ParseExact(ReadLine, "MM-dd-yyyy HH:mm", System.Globalization.CultureInfo.CurrentCulture)
                If dtStartTime.Value < Now() Then
                    dtStartTime.Value = Now()
                End If
                ' Drops the seconds; e.g. opening at 20:15:42 with an earlier stored time gives a
                ' start time of 20:15:00.
                dtStartTime.Value = dtStartTime.Value.AddSeconds(-dtStartTime.Value.Second)

                txtBoxedGame.Text = Reader.ReadLine  'boxing game price

                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()
                Reader.ReadLine()

                'load each item on the play list
                Do
                    ReadLine = Reader.ReadLine

                    ' In VB, comparing a string with Nothing also matches an empty string, so a
                    ' blank line ends the play rows as well as the end of the file.
                    If ReadLine = Nothing Then
                        Exit Do
                    ElseIf ReadLine = "PARLAY LIST" Then
                        Exit Do
                    End If

                    Dim tmpStr() As String = ReadLine.Split(",")
                    ' Plays.Add receives only the description, and the last item in Plays is then
                    ' taken as the new play to receive the remaining fields.
                    Plays.Add(tmpStr(0))
                    Dim newPlay As PlayItem = Plays(Plays.Count - 1)

                    newPlay.PayoutOdds_AsString = tmpStr(1)
                    newPlay.WinProb_AsString = tmpStr(2)
                    newPlay.Status = CInt(tmpStr(3))
                    newPlay.BetSizeAdjust_AsString = tmpStr(4).Trim
                    newPlay.Locked = CBool(tmpStr(5))
                    ' The win expectation is recalculated after payout and probability have been
                    ' loaded.
                    newPlay.SetWinExpect()

                Loop

                'load each item into the parlay list
                Do
                    ReadLine = Reader.ReadLine

                    ' The parlay rows run to the end of the file or the first blank line.
                    If ReadLine = Nothing Then
                        Exit Do
                    End If

                    Dim tmpStr() As String = ReadLine.Split(",")

                    'add each parlay item to the parlay list
                    Dim NewParlayItem As New ParlayItem(Parlays, tmpStr(0))
                    With NewParlayItem
                        .Payout = CSng(tmpStr(1))
                        .PayoutAverage = CSng(tmpStr(2))
                        .WinProb = CSng(tmpStr(3))
                        ' Edge is the percentage gain per unit staked; e.g. average payout 2.5 and
                        ' win probability 0.5 give (1.25 - 1) * 100 = 25. It is left unset here
                        ' unless both values are positive.
                        If .WinProb > 0 AndAlso .PayoutAverage > 0 Then
                            .Edge = (.PayoutAverage * .WinProb - 1) * 100
                        End If
                        .BetSize = CSng(tmpStr(4))
                        .BetSizeAdjust = CSng(tmpStr(5))
                        .PossiblePushCount = CInt(tmpStr(6))
                        .BoxAdditionalGame = CBool(tmpStr(7))
                        .DateAndTime = Date.ParseExact(tmpStr(8), "MM-dd-yyyy HH:mm", System.Globalization.CultureInfo.CurrentCulture)


                    End With

                    Parlays.Add(NewParlayItem)
                Loop

                Reader.Close()

                ' e.g. Ontario_Proline.set becomes "Ontario Proline", which passes through the
                ' TabName setter and so also resets the default save path.
                TabName = Path.GetFileNameWithoutExtension(FileToOpen).Replace("_", " ")
                ' Appearance items are recomputed from the loaded plays before both panels are
                ' redrawn.
                Parlays.SetAppearanceItems(Plays)
                RefreshPlaysPanel()
                ParlaysListView.RefreshPanel()

            End If
        Finally
            Reader.Close()
        End Try

    End Sub

#End Region

#Region "Parlay Settings"

    Public Property AllowSideTotalMix() As Boolean
        Get
            AllowSideTotalMix = bAllowSideTotalMix
        End Get
        Set(ByVal value As Boolean)
            bAllowSideTotalMix = value
        End Set
    End Property

    Public Property CountLinkedPlaysAs() As Integer
        Get
            CountLinkedPlaysAs = iCountLinkedPlaysAs
        End Get
        Set(ByVal value As Integer)
            iCountLinkedPlaysAs = value
        End Set
    End Property

    Public Property CorrectBetSizes() As Boolean
        Get
            CorrectBetSizes = bCorrectBetSizes
        End Get
        Set(ByVal value As Boolean)
            bCorrectBetSizes = value
        End Set
    End Property

#End Region

#Region "Box Additional Games"

    ''' <summary>
    ''' Reads the checkbox directly, so it always matches what is on screen.
    ''' </summary>
    Public ReadOnly Property BoxGamesOn() As Boolean
        Get
            BoxGamesOn = chkBoxGames.Checked
        End Get
    End Property

    ''' <summary>
    ''' Returns False when boxing is off; otherwise the menu flag for parlay sizes 2 to 8. Any other
    ''' size matches no case and also returns False.
    ''' </summary>
    Public Function BoxInAdditionalGame(ByVal ParlaySize As Integer) As Boolean
        If chkBoxGames.Checked = False Then
            BoxInAdditionalGame = False
        Else
            Select Case ParlaySize
                Case 2
                    BoxInAdditionalGame = mnuBox2Teams.Checked
                Case 3
                    BoxInAdditionalGame = mnuBox3Teams.Checked
                Case 4
                    BoxInAdditionalGame = mnuBox4Teams.Checked
                Case 5
                    BoxInAdditionalGame = mnuBox5Teams.Checked
                Case 6
                    BoxInAdditionalGame = mnuBox6Teams.Checked
                Case 7
                    BoxInAdditionalGame = mnuBox7Teams.Checked
                Case 8
                    BoxInAdditionalGame = mnuBox8Teams.Checked
            End Select
        End If
    End Function

    Public ReadOnly Property OptimizeBoxing() As Boolean
        Get
            OptimizeBoxing = mnuOptimizeBox.Checked
        End Get
    End Property

    Public ReadOnly Property SkipBoxFor2Wager() As Boolean
        Get
            SkipBoxFor2Wager = mnuSkipBoxFor2Wager.Checked
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Returns the array itself rather than a copy, so writes through this property, such as those
    ''' in SetDefaultsForLotteryType, change the stored flags.
    ''' </summary>
    Public ReadOnly Property ParlaySizeByPlays() As Boolean()
        Get
            ParlaySizeByPlays = bParlaySizeByPlays
        End Get
    End Property

#Region "Play Panel"

    Private Sub cmdListAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdListAdd.Click

        ' The raw text goes to Plays.Add, and the box is cleared and refocused whether or not the
        ' entry was accepted.
        Plays.Add(txtPlays.Text)

        txtPlays.Text = ""
        txtPlays.Focus()
    End Sub

    ''' <summary>
    ''' On an error the message is shown and the panel is left unchanged; otherwise the newest play
    ''' is added to the panel.
    ''' </summary>
    Private Sub PlayItemAdded(ByVal ErrorCode As Boolean, ByVal ErrorDescription As String) Handles Plays.PlayItemAdded
        If ErrorCode = True Then
            MessageBox.Show(ErrorDescription, "Input Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        SuspendLayout()

        ' Scrolling back to the origin first keeps the new control's position from being offset by
        ' the current scroll amount, because WinForms places child controls relative to the
        ' scrolled view.
        pnlPlayList.AutoScrollPosition = New Point(0, 0)
        pnlPlayList.Controls.Add(Plays(Plays.Count - 1))

        ResumeLayout()
        staTotalPlays.Text = "Plays  :  " & Plays.Count
        staTotalKeys.Text = "Keys :  " & Plays.KeysCount
    End Sub

    ''' <summary>
    ''' Rebuilds the play panel from the collection order, stacking items one height apart with
    ''' alternating colours; the sort and clear handlers call it after reordering or emptying Plays.
    ''' </summary>
    Public Sub RefreshPlaysPanel() Handles Plays.PlayPanelRefresh
        Plays.RefreshValues()

        pnlPlayList.Controls.Clear()

        SuspendLayout()

        Dim PlayItemIndex As Integer = 0
        For Each PlayItem As PlayItem In Plays
            If PayoutPricesFixed Then
                PlayItem.txtPayout.Enabled = False
                PlayItem.DefaultPayoutOdds = sDefaultPointSpreadPayout
            End If
            PlayItem.Top = PlayItemIndex * PlayItem.Height
            ' True for even indices: index 2 gives 1 = CInt(1), but index 3 gives 1.5 against
            ' CInt(1.5) = 2, so items 0, 2, 4 are Khaki and 1, 3, 5 DarkKhaki.
            Dim OddPlayItem As Boolean = ((PlayItemIndex / 2) = CInt(PlayItemIndex / 2))

            If OddPlayItem Then
                PlayItem.BackColor = System.Drawing.Color.Khaki
            Else
                PlayItem.BackColor = System.Drawing.Color.DarkKhaki
            End If
            pnlPlayList.Controls.Add(PlayItem)

            PlayItemIndex += 1
        Next

        ResumeLayout()

        staTotalPlays.Text = "Plays  :  " & Plays.Count
        staTotalKeys.Text = "Keys :  " & Plays.KeysCount

        txtPlays.Text = ""
    End Sub

    Private Sub cmdListClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdListClear.Click, cmsPlays_Clear.Click
        Plays.Clear()
        RefreshPlaysPanel()
    End Sub

    Private Sub cmdListRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdListRefresh.Click, cmsPlays_Refresh.Click

        RefreshPlaysPanel()

        staStatusReport.Text = ProlinePayoutOdds.LastUpdateStatus
    End Sub

    Private Sub PlayItemKeys_CountChanged() Handles Plays.KeysChanged
        staTotalKeys.Text = "Keys :  " & Plays.KeysCount
    End Sub

#End Region

#Region "Print Summary Report"

    Private Sub btnRefreshSummary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefreshSummary.Click

        txtParlaySummary.Text = Parlays.ParlaySummaryReport

    End Sub

#End Region

#Region "Generate Play List"

    ''' <summary>
    ''' Runs the play-list generator under the Gpl settings: it can clear the list, reset the start
    ''' time to the current minute, and drop games that have already started before generating, then
    ''' sorts if AutoSort is on.
    ''' </summary>
    Private Sub cmdGeneratePlayList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGeneratePlayList.Click

        Me.Cursor = Cursors.WaitCursor

        SuspendLayout()

        'Clear Plays List
        If My.Settings.GplClearFirst = True Then
            Plays.Clear()
        End If

        If My.Settings.GplResetTimeFirst = True Then
            Dim DefaultTime = Format(Now(), "MMMM-dd-yyyy HH:mm")
            dtStartTime.Value = CDate(DefaultTime)
        End If

        If My.Settings.GplRemoveStartedGames = True Then
            Plays.RemoveStartedItems(dtStartTime.Value)
        End If

        ' The minimum win expect is passed as the raw text of the box, together with the current
        ' start time.
        Plays.GeneratePlayList(txtMinPlayWinEx.Text, dtStartTime.Value)

        If PlaysCollection.AutoSort = True Then
            Me.Sort()
        End If

        RefreshPlaysPanel()
        staStatusReport.Text = ProlinePayoutOdds.LastUpdateStatus

        ResumeLayout()
        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Sorting Functions"

    Private Sub cmsPlays_SortByTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPlays_SortByTime.Click
        Sort(MainPage.PlaysSortOptions.ByTime)
        RefreshPlaysPanel()
    End Sub

    Private Sub cmsPlays_SortByNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPlays_SortByNumber.Click
        Sort(MainPage.PlaysSortOptions.ByNumber)
        RefreshPlaysPanel()
    End Sub

    Private Sub cmsPlays_SortByEdge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPlays_SortByEdge.Click
        Sort(MainPage.PlaysSortOptions.ByEdge)
        RefreshPlaysPanel()
    End Sub

    Public Sub Sort()
        Sort(MainPage.PlaysSortMethod)
    End Sub

    ''' <summary>
    ''' Sorts through a SortedList of string keys and then re-adds the same PlayItem objects to the
    ''' cleared collection; the panel is not redrawn here, so callers follow with RefreshPlaysPanel.
    ''' </summary>
    Private Sub Sort(ByVal SortMethod As MainPage.PlaysSortOptions)
        If Plays.Count < 2 Then Exit Sub

        Dim SortedKeys As New SortedList

        For Each Play As PlayItem In Plays
            Dim SortKey As String
            If SortMethod = MainPage.PlaysSortOptions.ByNumber Then
                SortKey = Play.PlayDescription
            ElseIf SortMethod = MainPage.PlaysSortOptions.ByEdge Then
                If IsNumeric(Play.WinExpect) Then
                    Dim Win As Single = Play.WinExpect
                    If Win >= 0 Then
                        ' Values are padded to seven characters so longer numbers sort after
                        ' shorter ones as text, e.g. "   5.00" before "  12.00"; the reverse pass
                        ' below then puts the higher edge first.
                        SortKey = "+" & FormatNumber(Win, 2).PadLeft(7) & " " & Play.PlayDescription
                    Else
                        ' Negative edges are stored as 500 minus their size, so -2 gives 498.00
                        ' and -10 gives 490.00; read in reverse, -2 comes before -10.
                        SortKey = "-" & FormatNumber(500 - Math.Abs(Win), 2).PadLeft(7) & " " & Play.PlayDescription
                    End If
                Else
                    SortKey = Space(8) & " " & Play.PlayDescription
                End If
            Else
                ' A year-first timestamp sorts chronologically as plain text, with the description
                ' breaking ties.
                SortKey = Format(Play.DateAndTime, "yyyy MM dd HH:mm") & " " & Play.PlayDescription
            End If
            ' SortedList.Add throws on a repeated key, so two plays with the same description and
            ' the same sort value would stop the sort here.
            SortedKeys.Add(SortKey, Play)
        Next

        Plays.Clear()

        If SortMethod = MainPage.PlaysSortOptions.ByEdge Then
            ' Edge order is read from the highest key down so the best edges come first; the other
            ' sort orders are read ascending.
            For i = SortedKeys.Count - 1 To 0 Step -1
                Plays.Add(CType(SortedKeys.GetByIndex(i), PlayItem))
            Next
        Else
            For i = 0 To SortedKeys.Count - 1
                Plays.Add(CType(SortedKeys.GetByIndex(i), PlayItem))
            Next
        End If

    End Sub

#End Region

#Region "Parlay List"

    Public ReadOnly Property TicketPrintEnabled() As Boolean
        Get
            TicketPrintEnabled = bTicketPrintEnabled
        End Get
    End Property

    Private Sub ParlayList_Changed() Handles ParlaysListView.ParlayListChanged
        ' The print list is reset only when ticket printing is enabled for this tab.
        If bTicketPrintEnabled Then
            If Not IsNothing(PrintControl) Then PrintControl.ResetPrintList(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "LLE List"

    ''' <summary>
    ''' Rebuilds the list box from the values of the shared LLE list for this payout id.
    ''' </summary>
    Public Sub RefreshLleList()
        lboxLLES.Items.Clear()
        For Each ParlayString As Collections.DictionaryEntry In MyLleList.LleParlays
            lboxLLES.Items.Add(ParlayString.Value)
        Next
    End Sub

    Private Sub btnLleAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLleAdd.Click
        Dim NewLle As String = txtNewLle.Text.Trim
        txtNewLle.Text = ""
        If NewLle = "" Then Exit Sub
        ' Pasted text is split on line breaks so each line is added as its own entry.
        Dim NewParlays() As String = Split(NewLle, vbNewLine)
        For Each Lle As String In NewParlays
            MyLleList.Add(Lle)
        Next
        RefreshLleList()
    End Sub

    Private Sub mnuRemoveItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveItems.Click
        ' SelectedItems is read while the list box is unchanged; the list box is only rebuilt
        ' after every selected entry has been removed from MyLleList.
        Dim RemoveList As ListBox.SelectedObjectCollection = lboxLLES.SelectedItems
        For Each Lle As String In RemoveList
            MyLleList.Remove(Lle)
        Next
        RefreshLleList()
    End Sub

    Private Sub mnuClearLleList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearLleList.Click
        MyLleList.Clear()
        RefreshLleList()
    End Sub

#End Region

End Class
