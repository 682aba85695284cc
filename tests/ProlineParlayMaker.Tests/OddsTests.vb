''' <summary>
''' Payout odds: the odds feed is stubs/oddsfeed/server.py on a free loopback
''' port, reached as the http proxy, as the program reaches www.oddsfeed.example.
''' </summary>
<TestFixture>
Public Class OddsTests

    Private Shared ReadOnly EstZone As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("Eastern Standard Time")
    Private Feed As Diagnostics.Process

    <SetUp>
    Public Sub FreshOdds()
        MainPage.ProlinePayoutOdds = New PayoutOddsClass
        MainPage.LLECollection = New LleCollectionClass
    End Sub

    <TearDown>
    Public Sub BackToBasic()
        If Feed IsNot Nothing AndAlso Not Feed.HasExited Then Feed.Kill()
        Feed = Nothing
        MainPage.UserAccessLevel = MainPage.AccessLevels.Basic
        If IO.File.Exists(MainPage.PayoutOddsFile) Then IO.File.Delete(MainPage.PayoutOddsFile)
        FreshOdds()
    End Sub

    ' ---- the download and the odds file ----

    <Test>
    Public Sub DownloadOddsStoresTheFeedAndRefreshesTheTab()
        Dim Form As frmParlayMaker = RegisteredForm()
        AddPlay(Form, "7v")
        Dim Text As String = FeedText(Now)
        StartFeed(Text)

        Assert.IsEmpty(TestSupport.Dialogs(Sub() Form.mnuDownloadOdds.PerformClick()))

        StringAssert.StartsWith("Payout odds last update at", Form.ProlineClass.staStatusReport.Text)
        Assert.AreEqual(Text, IO.File.ReadAllText(MainPage.PayoutOddsFile))
        Assert.AreEqual("250", Form.ProlineClass.Plays("  7V ").txtPayout.Text)
        Assert.IsTrue(Form.ProlineClass.MyLleList("  7V -  8H -  9T "))
        Assert.AreEqual(1, Form.ProlineClass.lboxLLES.Items.Count)
    End Sub

    <Test>
    Public Sub AutoDownloadTimerDownloadsAndRearms()
        Dim Form As frmParlayMaker = RegisteredForm()
        Form.mnuAutoDownloadOdds.PerformClick()
        Assert.IsTrue(Form.timerAutoOddsUpdate.Enabled)
        StartFeed(FeedText(Now))

        Assert.IsEmpty(TestSupport.Dialogs(Sub() TestSupport.Raise(Form.timerAutoOddsUpdate, "Tick", EventArgs.Empty)))

        StringAssert.StartsWith("Payout odds last update at", Form.ProlineClass.staStatusReport.Text)
        ' Next tick 17 minutes after the feed's time.
        Assert.IsTrue(Form.timerAutoOddsUpdate.Enabled)
        Assert.That(Form.timerAutoOddsUpdate.Interval, Iz.InRange(15 * 60000, 17 * 60000))
    End Sub

    <Test>
    Public Sub StartReadsTodaysSavedOddsFile()
        ' As the start does once past the expiry check: today's saved file is read.
        Dim Form As frmParlayMaker = OddsLoadedForm()

        StringAssert.StartsWith("Payout odds last update at", Form.ProlineClass.staStatusReport.Text)
        Assert.AreEqual("180", MainPage.ProlinePayoutOdds("Ontario Proline")("  7H ").PayoutOdds)
        Assert.AreEqual(1, Form.ProlineClass.lboxLLES.Items.Count)
    End Sub

    <Test>
    Public Sub AddedPlaysTakePayoutWinProbAndGameFromTheOdds()
        Dim Form As frmParlayMaker = OddsLoadedForm()

        AddPlay(Form, "7v")
        AddPlay(Form, "9h-7v")

        Dim Straight As PlayItem = Form.ProlineClass.Plays("  7V ")
        Assert.AreEqual("250", Straight.txtPayout.Text)
        Assert.AreEqual("45.00", Straight.txtProbPc.Text)
        Assert.AreEqual("Nhl", Straight.Games(0).Sport)
        Assert.AreEqual("Toronto at Ottawa", Straight.Games(0).Teams)
        Assert.AreEqual(Today.AddMinutes(23 * 60 + 59), Straight.DateAndTime)
        ' Two games unpriced as a whole: the product of their payouts, 2.50 x 1.50.
        Assert.AreEqual("375", Form.ProlineClass.Plays("  7V -  9H ").txtPayout.Text)
    End Sub

    <Test>
    Public Sub NumberedPropsCardShowsItsNewTabItem()
        Dim Form As frmParlayMaker = OddsLoadedForm()

        Assert.IsTrue(Form.mnuAddNewTabProps_OLG_1.Available)
        Assert.AreEqual("Props Card 123", Form.mnuAddNewTabProps_OLG_1.Text)
        Assert.IsTrue(Form.mnuAddTabOntProps_1.Available)
        Assert.IsFalse(Form.mnuAddNewTabProps_OLG_2.Available)

        Form.mnuAddNewTabProps_OLG_1.PerformClick()

        Assert.AreEqual("OLG Ontario Props 123", Form.TabControl.SelectedTab.Text)
        Dim Card As ProlineClass = CType(Form.TabControl.SelectedTab.Controls(0), ProlineClass)
        Assert.AreEqual("123", Card.ProgramNumber)
        Assert.IsTrue(Card.MyPayoutList.Contains("  1O "))
    End Sub

    <Test>
    Public Sub GeneratePlayListWithItsOptions()
        Dim Form As frmParlayMaker = OddsLoadedForm()
        AddPlay(Form, "8v")
        AddPlay(Form, "9v+")
        Form.ProlineClass.dtStartTime.Value = Today.AddDays(3)
        For Each OptionItem As ToolStripMenuItem In {Form.mnuResetTimeFirst, Form.mnuRemoveStartedGames, Form.mnuTodayAsKey, Form.mnuSetNegativeEvAsFiller, Form.mnuExcludeWeakPluses, Form.mnuExcludeTeamPlayer}
            OptionItem.PerformClick()
        Next

        TestSupport.Raise(Form.ProlineClass.cmdGeneratePlayList, "Click", EventArgs.Empty)

        ' Started 8V removed; 7T under the minimum edge; 9V+ weaker than 9V, so not added, but
        ' kept as typed; the 10O-11U team player pair left out. Today's 7V is a key, today's 7H
        ' below even a filler.
        Dim Plays As PlaysCollection = Form.ProlineClass.Plays
        CollectionAssert.AreEquivalent({"  7H ", "  7V ", "  9H ", "  9V ", "  9V+", " 10O "}, Descriptions(Plays))
        Assert.AreEqual(PlayItem.PlayStatus.Key, Plays("  7V ").Status)
        Assert.AreEqual(PlayItem.PlayStatus.Filler, Plays("  7H ").Status)
        Assert.AreEqual(PlayItem.PlayStatus.Normal, Plays("  9V ").Status)

        Form.mnuClearListFirst.PerformClick()
        TestSupport.Raise(Form.ProlineClass.cmdGeneratePlayList, "Click", EventArgs.Empty)
        CollectionAssert.AreEquivalent({"  7H ", "  7V ", "  9H ", "  9V ", " 10O "}, Descriptions(Form.ProlineClass.Plays))
    End Sub

    ' ---- the rules they rest on ----

    <Test>
    Public Sub OddsNotDatedTodayAreNotUsed()
        Dim Form As frmParlayMaker = RegisteredForm()
        ' Every date in it, games too, is before today.
        StartFeed(FeedText(Now.AddDays(-2)))

        Assert.IsEmpty(TestSupport.Dialogs(Sub() Form.mnuDownloadOdds.PerformClick()))

        Assert.AreEqual("Today's lines are not yet available", Form.ProlineClass.staStatusReport.Text)
        Assert.IsFalse(IO.File.Exists(MainPage.PayoutOddsFile))
        ' An earlier day's saved file is read at start but not used.
        IO.File.WriteAllText(MainPage.PayoutOddsFile, FeedText(Now.AddDays(-2)))
        Form.DownloadOddsFromFile()
        Assert.AreEqual("Payout odds file has not been updated yet", Form.ProlineClass.staStatusReport.Text)
        Assert.AreEqual(0, MainPage.ProlinePayoutOdds("Ontario Proline").Count)
    End Sub

    <Test>
    Public Sub StoppedFeedGivesTheFailedMessage()
        Dim Form As frmParlayMaker = RegisteredForm()
        StartFeed(FeedText(Now))
        Feed.Kill()
        Feed.WaitForExit()

        Assert.IsEmpty(TestSupport.Dialogs(Sub() Form.mnuDownloadOdds.PerformClick()))

        Assert.AreEqual("Download from ixvoto failed", Form.ProlineClass.staStatusReport.Text)
        Assert.IsFalse(IO.File.Exists(MainPage.PayoutOddsFile))
        StringAssert.Contains("PayoutOdds Download Error", IO.File.ReadAllText(MainPage.ErrorLogFile))
    End Sub

    <Test>
    Public Sub BasicUsersGetNoDownloadAndTheTimerStops()
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm()
        Form.mnuAutoDownloadOdds.PerformClick()
        Assert.IsTrue(Form.timerAutoOddsUpdate.Enabled)

        Dim Seen As List(Of String) = TestSupport.Dialogs(Sub() TestSupport.Raise(Form.timerAutoOddsUpdate, "Tick", EventArgs.Empty))
        Assert.AreEqual({"Sorry this feature is only available for registered users"}, Seen)
        Assert.IsFalse(Form.timerAutoOddsUpdate.Enabled)

        Assert.IsEmpty(TestSupport.Dialogs(Sub() Form.mnuDownloadOdds.PerformClick()))
        Assert.AreEqual("Program running in basic mode only", Form.ProlineClass.staStatusReport.Text)
    End Sub

    <Test>
    Public Sub AGameWithoutFlagsKeepsItsOutcomesOpen()
        ' Game 7's flags close its outcomes; game 9 after it sends none.
        Dim Form As frmParlayMaker = RegisteredForm()
        IO.File.WriteAllText(MainPage.PayoutOddsFile, String.Join(vbCrLf, {Est(Now), "", "", "", "[Ontario Proline]",
            Game("7", "Nhl", "Toronto at Ottawa", Today.AddDays(1), "  7V ,250,45,0", "True,False,False,False"),
            Game("9", "Nfl", "Dallas at Denver", Today.AddDays(1), "  9V ,260,40,0", "")}))
        Form.DownloadOddsFromFile()

        Assert.AreEqual("OTB", MainPage.ProlinePayoutOdds("Ontario Proline")("  7V ").Status)
        Assert.AreEqual("", MainPage.ProlinePayoutOdds("Ontario Proline")("  9V ").Status)
    End Sub

    <Test>
    Public Sub GeneratePlayListSkipsOutcomesTheTabCannotTake()
        ' Western Proline has no plus outcomes: 5V+ is refused and the list stays empty.
        TestSupport.LoadMainForm()
        Global.ProlineParlayMaker.My.MySettings.Default.DefaultProvince = "Western"
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm(KeepSettings:=True)
        MainPage.UserAccessLevel = MainPage.AccessLevels.Registered
        IO.File.WriteAllText(MainPage.PayoutOddsFile, String.Join(vbCrLf, {Est(Now), "", "", "", "[Western Proline]",
            Game("5", "Nhl", "Toronto at Ottawa", Today.AddDays(1), "  5V+,280,45,0")}))
        Form.DownloadOddsFromFile()

        Dim Seen As List(Of String) = TestSupport.Dialogs(Sub() TestSupport.Raise(Form.ProlineClass.cmdGeneratePlayList, "Click", EventArgs.Empty))

        Assert.AreEqual({"  5V+ is not a valid play description"}, Seen)
        Assert.AreEqual(0, Form.ProlineClass.Plays.Count)
    End Sub

    ' ---- helpers ----

    ''' <summary>The main window after Load, with the test standing in for the licence check.</summary>
    Private Shared Function RegisteredForm() As frmParlayMaker
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm()
        MainPage.UserAccessLevel = MainPage.AccessLevels.Registered
        Return Form
    End Function

    ''' <summary>A Registered main window whose odds came from today's saved file.</summary>
    Private Shared Function OddsLoadedForm() As frmParlayMaker
        Dim Form As frmParlayMaker = RegisteredForm()
        IO.File.WriteAllText(MainPage.PayoutOddsFile, FeedText(Now))
        Form.DownloadOddsFromFile()
        Return Form
    End Function

    Private Shared Function Descriptions(ByVal Plays As PlaysCollection) As List(Of String)
        Dim Listed As New List(Of String)
        For Each Play As PlayItem In Plays
            Listed.Add(Play.PlayDescription)
        Next
        Return Listed
    End Function

    Private Shared Sub AddPlay(ByVal Form As frmParlayMaker, ByVal Text As String)
        Form.ProlineClass.txtPlays.Text = Text
        TestSupport.Raise(Form.ProlineClass.cmdListAdd, "Click", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Starts the stand-in feed serving a folder that holds FeedText at the URL's path, and points
    ''' this process's http proxy at it.
    ''' </summary>
    Private Sub StartFeed(ByVal FeedText As String)
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "oddsfeed-" & Guid.NewGuid().ToString("N"))
        Dim FeedFile As String = Folder & New Uri(MainPage.PayoutOddsUrl).AbsolutePath
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FeedFile))
        IO.File.WriteAllText(FeedFile, FeedText)

        Dim Root As String = IO.Path.GetFullPath(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", "..", ".."))
        Dim Start As New Diagnostics.ProcessStartInfo("python3", """" & IO.Path.Combine(Root, "stubs", "oddsfeed", "server.py") & """ """ & Folder & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Feed = Diagnostics.Process.Start(Start)
        Dim Port As String = Feed.StandardOutput.ReadLine()

        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)
        ' Mono reads http_proxy once per process; read it again for this server.
        Net.WebRequest.DefaultWebProxy = Net.WebRequest.GetSystemWebProxy()
    End Sub

    ''' <summary>
    ''' A feed as PayoutOddsClass.SetPayoutOdds and LleCollectionClass.UpdateLleLists read it,
    ''' dated by Stamp: timestamp (EST), three status lines, card sections whose game lines are
    ''' data fields " *|* " pay entries, then the LLE lists. Game times are set in local time.
    ''' Game 8 began yesterday, so it has started at any time of day (a start at today 00:00
    ''' counts as not started during the minute 00:00, as the start time is kept to the minute).
    ''' </summary>
    Private Shared Function FeedText(ByVal Stamp As Date) As String
        Dim Day As Date = Stamp.Date
        Dim Lines As New List(Of String) From {
            Est(Stamp), "Odds for today's cards", "All cards open", "No late changes",
            "[Ontario Proline]",
            Game("7", "Nhl", "Toronto at Ottawa", Day.AddMinutes(23 * 60 + 59), "  7V ,250,45,0 |   7T ,330,25,0 |   7H ,180,54,0"),
            Game("8", "Nba", "Boston at Miami", Day.AddHours(-1), "  8V ,200,55,0 |   8H ,190,45,0"),
            Game("9", "Nfl", "Dallas at Denver", Day.AddDays(1).AddHours(12), "  9V ,260,40,0 |   9V+,280,37,0 |   9H ,150,70,0"),
            Game("10", "Hks", "Matthews shots with Tavares", Day.AddDays(1).AddHours(19), " 10O ,180,60,0 |  10O - 11U ,300,40,0"),
            "[Ontario Props 123]",
            Game("1", "Nhl", "Matthews shots", Day.AddDays(1).AddHours(19), "  1O ,190,55,0 |   1U ,190,45,0"),
            "[LLE LISTS]",
            Format(Day, "MM-dd-yyyy"), "[Ontario Proline]", "7V-8H-9T"}
        Return String.Join(vbCrLf, Lines)
    End Function

    Private Shared Function Game(ByVal Number As String, ByVal Sport As String, ByVal Teams As String, ByVal Start As Date, ByVal Pays As String, Optional ByVal Flags As String = "False,False,False,False") As String
        Return String.Join(" | ", {Number, Sport, Teams, Est(Start), Number, "0", Number, "", Flags}) & " *|* " & Pays
    End Function

    Private Shared Function Est(ByVal LocalTime As Date) As String
        Return Format(TimeZoneInfo.ConvertTime(LocalTime, TimeZoneInfo.Local, EstZone), "MM-dd-yyyy HH:mm")
    End Function

End Class
