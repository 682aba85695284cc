Public Class PlayItem
    ' represents one proposed play, for class UCDailyGames
    ' contains info for formatting display and for sending values back to Main Form for processing

    Private strWinExpect As String = ""
    ' win expect is a string, not single, because of the format
    Private vPlayDescription As String = ""
    ' holds original play description string
    Private vStatus As PlayStatus = PlayStatus.Normal

    Private strPayoutOdds As String = ""
    Private sngPayoutOdds As Single = 0  ' payout odds, not including initial stake, as a multiplier - eg 1.75 ... as user gives as a percentage, eg 0.75
    Private sngWinProb As Single = 0
    Private sngPushProb As Single = 0
    Private sngLossProb As Single = 0
    Private sBetSizeAdjust As Single = 1.0
    Private vWinProbAdjust As Single = 1.0

    Private oGames() As PlayItemGame

    Private dtDateAndTime As Date
    ' full date/time of earliest game

    Private UseDefaultPayout As Boolean
    Private sDefaultPayout As Single

    Private vToolTipText As String

    ' ============================================== Constructor ======================================================
    Public Sub New(ByVal PlayText As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        vPlayDescription = PlayText

        ' Parse PlayText to determine game No.s and type (note that BetPlay type has already been broken out from pricing data)
        ' eg Play:  37T-38T   -   37T-           25-      25-IP    25-     

        ' break the play into its component datapoints               
        Dim PlayDataArray() As String
        ' Split on an empty string still returns one empty element, so the single-game branch
        ' below runs and shows a blank label. oGames then stays Nothing.
        PlayDataArray = Split(PlayText, "-")

        If PlayText <> "" Then
            ' There is one PlayItemGame per dash-separated part, in the same order as
            ' PlayDataArray.
            ReDim oGames(PlayDataArray.Length - 1)
            For i = 0 To PlayDataArray.Length - 1
                oGames(i) = New PlayItemGame(PlayDataArray(i))
            Next
        End If

        ' now break into text lines for the control display
        ' and deal with all the wierd cases 9Dec11

        If PlayDataArray.Length = 1 Then ' play has only one game
            lblPlayDescription.Text = PlayDataArray(0)
        ElseIf PlayDataArray.Length = 2 Then ' play has two games, but does not change games for the play type
            lblPlayDescription.Text = PlayDataArray(0)
            lblPlayDescription2.Text = PlayDataArray(1)
        ElseIf PlayDataArray.Length > 2 Then

            ' With three or more parts only the first three are used for the labels; any extra
            ' parts still become games.
            If oGames(0).GameNumber = oGames(1).GameNumber Then
                ' first 2 games are the same, so show as a single - allows for a third alternate text
                lblPlayDescription.Left = 9
                lblPlayDescription.Text = PlayDataArray(0).TrimEnd & oGames(1).PlayType
                lblPlayDescription2.Text = PlayDataArray(2)

            ElseIf oGames(1).GameNumber = oGames(2).GameNumber Then
                ' second pair are same, 2nd game is start of line 2
                lblPlayDescription2.Left = 9
                lblPlayDescription.Text = PlayDataArray(0)
                lblPlayDescription2.Text = PlayDataArray(1).TrimEnd & oGames(2).PlayType

            Else
                ' 3 games - however they are different
                Dim gName As String

                ' GameNumber is compared numerically, so "sequential" means the second game number
                ' is exactly one more than the first.
                If oGames(0).GameNumber = oGames(1).GameNumber - 1 Then
                    '1st and 2nd play are sequential
                    lblPlayDescription.Font = New Font("Microsoft Sans Serif", 7, FontStyle.Bold)
                    lblPlayDescription.Left = 5
                    ' This shifts the smaller 7pt font down two pixels so it lines up with the 9pt
                    ' text it replaces.
                    lblPlayDescription.Top += 2
                    gName = PlayDataArray(0).Trim & "-" & PlayDataArray(1).Trim
                    ' This centres short combined names by shifting right 4 pixels per missing
                    ' character. For example, "25-26" has 5 characters, so Left becomes 5 + (7 -
                    ' 5) * 4 = 13.
                    If gName.Length < 7 Then
                        lblPlayDescription.Left += (7 - gName.Length) * 4
                    End If
                    lblPlayDescription.Text = gName
                    lblPlayDescription2.Text = PlayDataArray(2)

                Else
                    ' if not sequential, then 2nd and 3rd must be
                    lblPlayDescription2.Font = New Font("Microsoft Sans Serif", 7, FontStyle.Bold)
                    lblPlayDescription2.Left = 5
                    lblPlayDescription2.Top += 2
                    gName = PlayDataArray(1).Trim & "-" & PlayDataArray(2).Trim
                    If gName.Length < 7 Then
                        lblPlayDescription2.Left += (7 - gName.Length) * 4
                    End If
                    lblPlayDescription.Text = PlayDataArray(0)
                    lblPlayDescription2.Text = gName
                End If


            End If


        End If

        ' This clears the sample "+10.05" text set in the designer.
        lblWinExpect.Text = ""

    End Sub

    ' ============================================== Public Methods =================================================
    Public Sub RedrawLayoutForFixedOdds() ' gives user space to enter multiple win (or win/push) probabilities
        ' hide pay
        ' shift probs to left
        ' make probs box wider

        lblPayout.Visible = False
        txtPayout.Visible = False

        lblProb.Location = New System.Drawing.Point(64, 11)
        lblProb.Text = "Win Probs"

        txtProbPc.Location = New System.Drawing.Point(124, 8)
        txtProbPc.Size = New System.Drawing.Size(80, 20)

    End Sub
    Public ReadOnly Property PlayDescription() As String
        ' Play Description is string passed to control contstructor
        ' Example:  "17-IT2-IP3-EP1" 
        Get
            Return vPlayDescription
        End Get
    End Property

    Public Sub SetToolTip()
        ' builds tooltip text for each game in play 

        Dim s(oGames.Length - 1)
        For i = 0 To oGames.Length - 1
            ' Every game description must be at least 4 characters long, or Substring throws.
            s(i) = oGames(i).Description.Substring(0, 4)
            If Not IsNothing(oGames(i).Sport) Then s(i) &= "  " & oGames(i).Sport
            If Not IsNothing(oGames(i).DateAndTime) Then s(i) &= Format(oGames(i).DateAndTime, "  MM-dd  hh:mm tt")
            If Not IsNothing(oGames(i).Teams) Then s(i) &= "  " & oGames(i).Teams
        Next

        ' The tooltip has one line per game, in play order.
        vToolTipText = Join(s, vbNewLine)

        ToolTip.SetToolTip(lblPlayDescription, vToolTipText)
        ToolTip.SetToolTip(lblPlayDescription2, vToolTipText)

    End Sub

    ' ========================================== Properties ====================================================
    Public ReadOnly Property Games() As PlayItemGame()
        ' array of games (and database respective IDs) contained in play
        Get
            Return oGames
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Return oGames.Length
        End Get
    End Property

    ''' <summary>
    ''' Setting Status in code only updates the button. KeyCountChanged is raised only from the menu
    ''' click.
    ''' </summary>
    Public Property Status() As PlayStatus 'set by menu, not by keyboard
        Get
            Return vStatus
        End Get
        Set(value As PlayStatus)
            vStatus = value
            Select Case vStatus
                Case PlayStatus.Normal
                    btnGameStatus.Image = mnuStatusNormal.Image
                    btnGameStatus.Text = mnuStatusNormal.Text
                Case PlayStatus.Key
                    btnGameStatus.Image = mnuStatusKey.Image
                    btnGameStatus.Text = mnuStatusKey.Text
                Case PlayStatus.Filler
                    btnGameStatus.Image = mnuStatusFiller.Image
                    btnGameStatus.Text = mnuStatusFiller.Text
                Case PlayStatus.Blocked
                    btnGameStatus.Image = mnuStatusBlocked.Image
                    btnGameStatus.Text = mnuStatusBlocked.Text
                Case PlayStatus.OTB
                    btnGameStatus.Image = mnuStatusOTB.Image
                    btnGameStatus.Text = mnuStatusOTB.Text
            End Select
        End Set
    End Property

    Public Enum PlayStatus
        Normal
        Key
        Filler
        Blocked
        OTB ' market
    End Enum

    Public Property DateAndTime() As Date
        Get
            Return dtDateAndTime
        End Get
        Set(value As Date)
            dtDateAndTime = value
        End Set
    End Property

    Public Property Locked() As Boolean
        Get
            Return bLocked
        End Get
        Set(value As Boolean)
            bLocked = value
            If bLocked Then
                txtPayout.ForeColor = Color.Red
                txtProbPc.ForeColor = Color.Red
            Else
                txtPayout.ForeColor = Color.Black
                txtProbPc.ForeColor = Color.Black
            End If
        End Set
    End Property

    Public ReadOnly Property BetSizeAdjust_AsSingle() As Single
        Get
            Return sBetSizeAdjust
        End Get
    End Property
    Public Property BetSizeAdjust_AsString() As String
        Get
            ' Values of zero or below, and the neutral 1.0, read back as blank so the box stays
            ' empty when no adjustment applies.
            If sBetSizeAdjust <= 0 Or sBetSizeAdjust = 1 Then
                Return ""
            Else
                Return sBetSizeAdjust
            End If
        End Get
        Set(value As String)
            ' Anything non-numeric, zero or below, or exactly 1 resets the multiplier to 1 and
            ' blanks the box.
            If IsNumeric(value) AndAlso CSng(value) > 0 AndAlso CSng(value) <> 1 Then
                sBetSizeAdjust = CSng(value)
                txtBetAdjust.Text = sBetSizeAdjust
            Else
                sBetSizeAdjust = 1
                txtBetAdjust.Text = ""
            End If
        End Set
    End Property

    Public ReadOnly Property PayoutOdds() As Single
        Get
            Return sngPayoutOdds
        End Get
    End Property
    Public Property PayoutOdds_AsString() As String
        Get
            If strPayoutOdds = "" Then
                ' Blank and short values are padded to 4 characters so columns line up; longer
                ' values are not truncated.
                Return Space(4)
            Else
                Return strPayoutOdds.PadLeft(4)
            End If

        End Get
        Set(value As String)
            If IsNumeric(value) Then
                strPayoutOdds = value.Trim
                ' The user types a percentage, so "175" gives a multiplier of 1.75. IsValid then
                ' needs a value above 1, which means an entry above 100 when no default payout is
                ' set.
                sngPayoutOdds = CSng(value) / 100
            Else
                strPayoutOdds = ""
                sngPayoutOdds = 0
            End If

            ' delayed display - this prob be moved to the click event
            txtPayout.Text = strPayoutOdds

        End Set
    End Property
    Public Property DefaultPayoutOdds() As Single
        Get
            Return sDefaultPayout
        End Get
        Set(value As Single)
            sDefaultPayout = value
            ' A later value of zero or below does not reset UseDefaultPayout once it is True.
            If sDefaultPayout > 0 Then UseDefaultPayout = True
        End Set
    End Property

    Public Property WinProb_AsString() As String

        Get
            ' Six spaces keep the column width when there is no win probability.
            If sngWinProb <= 0 Then
                Return Space(6)
            ElseIf sngPushProb <= 0 Then
                Return MyRoutines.SFormat(sngWinProb, "##0.00")
            Else
                Return MyRoutines.SFormat(sngWinProb, "##0.00") & "/" & MyRoutines.SFormat(sngPushProb, "##0.00")
            End If
        End Get

        Set(value As String)
            ' user can enter one or two probs separated by a push between 
            ' this version does not allow for entry of losing odds, as after redesign that is redundant
            ' data entry treated the same as with prop bets; computer does the calculations

            Dim strProb As String = ""
            Dim strPushProb As String = ""

            If value.Contains("/") Then
                strProb = MyRoutines.PartBefore(value, "/")
                strPushProb = MyRoutines.PartAfter(value, "/")

            Else
                strProb = value

            End If

            ' the win prob always should be input; if push prob not entered we will set to zero
            If IsNumeric(strProb) AndAlso CSng(strProb) > 0 Then
                sngWinProb = CSng(strProb)

                ' A push probability is kept only alongside a positive win probability; otherwise
                ' both are cleared.
                If IsNumeric(strPushProb) AndAlso CSng(strPushProb) > 0 Then
                    sngPushProb = CSng(strPushProb)
                    ' With fixed odds both values show two decimals with a spaced slash, otherwise
                    ' one decimal each.
                    If DefaultPayoutOdds > 0 Then ' if fixed odds, show with two decimal places, which %'s are input 2 decimas only
                        txtProbPc.Text = MyRoutines.SFormat(sngWinProb, "##0.00").Trim & " / " & MyRoutines.SFormat(sngPushProb, "##0.00").Trim
                    Else
                        txtProbPc.Text = MyRoutines.SFormat(sngWinProb, "##0.0").Trim & "/" & MyRoutines.SFormat(sngPushProb, "##0.0").Trim
                    End If
                Else
                    sngPushProb = 0
                    txtProbPc.Text = MyRoutines.SFormat(sngWinProb, "##0.00").Trim

                End If

            Else
                sngWinProb = 0
                sngPushProb = 0
                txtProbPc.Text = ""

            End If


        End Set
    End Property
    Public ReadOnly Property WinProb() As Single
        Get
            Return sngWinProb
        End Get
    End Property
    Public ReadOnly Property PushProb() As Single
        Get
            Return sngPushProb
        End Get
    End Property
    Public Sub SetWinExpect() ' expected % winnings of this play if we win, as multiple of bet
        ' called when win prob or payout changed
        If Not IsValid Then
            strWinExpect = ""
            lblWinExpect.Text = ""
        Else
            Dim sWinExpect As Single
            Dim sPayout As Single
            ' first determine the payout odds
            If sngPayoutOdds > 0 Then
                sPayout = sngPayoutOdds
            ElseIf sDefaultPayout > 0 Then
                sPayout = sDefaultPayout
            Else
                strWinExpect = ""
                lblWinExpect.Text = ""
                Exit Sub
            End If

            ' This branch tests sDefaultPayout, not which payout was picked. A push with both an
            ' entered payout and a default payout therefore still gets the 0.9103 factor.
            If PushProb = 0 Then ' there is no push
                sWinExpect = MyRoutines.WinExpect(WinProb, sPayout)
            ElseIf sDefaultPayout = 0 Then
                sWinExpect = MyRoutines.WinExpect(WinProb, PushProb, sPayout)
            Else
                ' per MLB Parlay card, we have con rate of 0.9103 for 10 for 11
                sWinExpect = MyRoutines.WinExpect(WinProb, PushProb, sPayout, 0.9103)
            End If

            ' The Single is converted to a string and formatted by the WinExpect setter.
            WinExpect = sWinExpect
        End If
    End Sub
    Public Property WinExpect() As String

        Get
            Return strWinExpect
        End Get

        Set(ByVal value As String)
            ' Non-numeric values, and values below -999, blank the display.
            If IsNumeric(value) = False OrElse CSng(value) < -999 Then
                strWinExpect = ""
                lblWinExpect.Text = ""
            Else
                ' For example, 10.048 becomes "10.05" and then "+10.05". Zero and negative values
                ' get no plus sign. PadLeft(6) right-aligns the text in the fixed-width Courier
                ' label.
                strWinExpect = FormatNumber(value, 2)
                If CSng(strWinExpect) > 0 Then strWinExpect = "+" & strWinExpect
                lblWinExpect.Text = strWinExpect.Trim.PadLeft(6)
            End If

        End Set

    End Property

    ''' <summary>
    ''' These events are Shared, so every subscriber hears every item. KeyCountChanged passes the
    ''' item itself, while ItemClosed passes only its description string.
    ''' </summary>
    Public Shared Event KeyCountChanged(sender As PlayItem)
    Public Shared Event ItemClosed(sender As String)

    Private Shared Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' item is closed when entire card is retested

        ' notify MainForm that item is deleted, so it can do cleanup
        Dim oSender As PlayItem = sender.parent
        RaiseEvent ItemClosed(oSender.PlayDescription) ' passes to MainForm back the play text (not game name and type but all of it)

    End Sub

    Public ReadOnly Property IsValid() As Boolean

        ' one has both probability in range and payout odds...or)
        Get
            ' With a default payout only a positive win probability is needed. Otherwise the
            ' entered payout must also be above 1.
            If UseDefaultPayout And WinProb > 0 Then
                Return True
            Else
                Return WinProb > 0 And PayoutOdds > 1
            End If
        End Get
    End Property

    ' =============================================== Private Methods ============================================

    Dim bLocked As Boolean

    Private Sub txtPayout_LostFocus(sender As Object, e As System.EventArgs) Handles txtPayout.LostFocus
        PayoutOdds_AsString = txtPayout.Text

        SetWinExpect()
    End Sub

    Private Sub txtProbPc_LostFocus(sender As Object, e As System.EventArgs) Handles txtProbPc.LostFocus
        WinProb_AsString = txtProbPc.Text

        SetWinExpect()

    End Sub
    ''' <summary>
    ''' The expected return is not recalculated when the bet adjustment changes.
    ''' </summary>
    Private Sub txtBetAdjust_LostFocus(sender As Object, e As System.EventArgs) Handles txtBetAdjust.LostFocus
        ' don;t update other values here

        BetSizeAdjust_AsString = txtBetAdjust.Text

    End Sub

    ''' <summary>
    ''' This re-applies the same text to both labels on mouse leave.
    ''' </summary>
    Private Sub lblPlayDescription_MouseLeave(sender As Object, e As System.EventArgs) Handles lblPlayDescription.MouseLeave, lblPlayDescription2.MouseLeave
        ' move tooltip back to parent control, otherwise it  shows all the time 

        ToolTip.SetToolTip(lblPlayDescription, vToolTipText)
        ToolTip.SetToolTip(lblPlayDescription2, vToolTipText)

    End Sub

    Private Sub mnuStatusNormal_Click(sender As Object, e As System.EventArgs) Handles mnuStatusNormal.Click, _
        mnuStatusKey.Click, mnuStatusFiller.Click, mnuStatusBlocked.Click, mnuStatusOTB.Click

        Dim mnu As ToolStripItem = sender
        btnGameStatus.Image = mnu.Image
        btnGameStatus.Text = mnu.Text ' just in case a text change is useful

        ' Status is chosen by the menu item's Text, so renaming an item breaks the mapping.
        ' Unmatched text still changes the button image but leaves vStatus as it was.
        Select Case mnu.Text
            Case "Normal"
                vStatus = PlayStatus.Normal
            Case "Key"
                vStatus = PlayStatus.Key
            Case "Filler"
                vStatus = PlayStatus.Filler
            Case "Blocked"
                vStatus = PlayStatus.Blocked
            Case "OTB"
                vStatus = PlayStatus.OTB
        End Select

        ' notify MainForm to update key count
        RaiseEvent KeyCountChanged(Me)

    End Sub

    Private Sub mnuLock_Click(sender As Object, e As System.EventArgs) Handles mnuLock.Click

        ' The Locked setter changes only the text colour of the payout and probability boxes.
        Locked = Not Locked
    End Sub

End Class
