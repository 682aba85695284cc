''' <summary>
''' Tabs: the File menu's new-tab items, close, close others, rename, the title, Save As and
''' Open of a plays file, and the tabs, plays and options kept from one start to the next.
''' </summary>
<TestFixture>
Public Class TabsTests

    ''' <summary>
    ''' Loads the main window and makes its tab control's window, as showing the form does: only
    ''' then does a change of tab raise SelectedIndexChanged, which moves the form to that tab.
    ''' </summary>
    Private Shared Function LoadForm(Optional ByVal KeepSettings As Boolean = False) As frmParlayMaker
        ' KeepSettings is True only where a test reloads the window to check what an earlier close
        ' or settings change left behind.
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm(KeepSettings)
        ' Handle is read only for its side effect of creating the control's window; the number
        ' returned is thrown away.
        Form.TabControl.Handle.ToInt64()
        Return Form
    End Function

    ''' <summary>
    ''' Answers Mono's Open or Save dialog as a user does: types the path into its file name box
    ''' and presses Open or Save. Setting FileName and closing the dialog with DialogResult OK
    ''' gives Cancel under Mono, whose file dialog treats any close but its own button as Cancel.
    ''' </summary>
    Private Shared Function FileDialogAnswer(ByVal Path As String) As Action(Of Form)
        Return Sub(Dialog As Form)
                   For Each Box As Control In Dialog.Controls
                       ' The type test is exact, so only a plain ComboBox with an editable
                       ' DropDown style gets the path; subclasses and drop-down lists are skipped.
                       If Box.GetType() Is GetType(ComboBox) AndAlso CType(Box, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Box.Text = Path
                   Next
                   ' AcceptButton is the dialog's own Open or Save button, the only close this
                   ' file dialog accepts as a choice.
                   Dialog.AcceptButton.PerformClick()
               End Sub
    End Function

    Private Shared Function PageNames(ByVal Form As frmParlayMaker) As String
        Dim Names As New List(Of String)
        For Each Page As TabPage In Form.TabControl.TabPages
            Names.Add(Page.Text)
        Next
        ' Joining the page texts in tab order lets one assert check both the names and their
        ' order.
        Return String.Join("|", Names)
    End Function

    Private Shared Sub CloseForm(ByVal Form As frmParlayMaker)
        ' Raising FormClosing runs the form's closing handler, which the later reloads depend on
        ' for saved tabs and plays, without closing the window.
        TestSupport.Raise(Form, "FormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
    End Sub

    <TearDown>
    Public Sub RemoveSavedFiles()
        ' Saved plays and tab files from one test would otherwise be found by the next, for
        ' example by the load that restores tabs.
        For Each Pattern As String In New String() {"*.set", "*.dst", "LleList.txt"}
            For Each File As String In IO.Directory.GetFiles(MainPage.IxvoToDirectory, Pattern)
                IO.File.Delete(File)
            Next
        Next
        ' TabNamesInUse is shared, so without clearing it the next test's first tab would get a
        ' numbered name such as "(2)".
        MainPage.TabNamesInUse.Clear()
    End Sub

    <Test>
    Public Sub NewCloseAndRenameTabsFromTheFileMenu()
        Dim Form As frmParlayMaker = LoadForm()

        ' Each item adds a tab and selects it; the second Proline tab is numbered "(2)" because
        ' the first already holds that name.
        Form.mnuAddNewTabProline.PerformClick()
        Form.mnuAddNewTabPS_OLG_Nfl.PerformClick()
        Form.mnuAddNewTabProps_OLG_0.PerformClick()
        Form.mnuAddTabWestPS_hky.PerformClick()
        Form.mnuAddTabWestProps.PerformClick()
        Assert.AreEqual("OLG Ontario Proline|OLG Ontario Proline (2)|OLG Ontario PointSpread Nfl|OLG Ontario Props|WCLC Western PointSpread Hky|WCLC Western Props", PageNames(Form))
        Assert.AreEqual("WCLC Western Props", Form.ProlineClass.TabName)
        Assert.AreEqual("Proline Parlay Maker  [Props  Western]", Form.Text)

        ' Index 4 is the Western hockey tab; selecting it switches Form.ProlineClass and the
        ' title, which shows the program in capitals.
        Form.TabControl.SelectedIndex = 4
        Assert.AreEqual("Proline Parlay Maker  [HKY PointSpread  Western]", Form.Text)
        ' Props tabs hide the 2-play size; the tab after them shows it again.
        Assert.IsTrue(Form.mnuParlaySize2.Available)
        Assert.AreEqual("Hky", Form.ProlineClass.ProgramNumber)

        ' Dialogs runs the click and passes each dialog shown to the answer; Seen holds one entry
        ' per dialog, so exactly one appeared.
        Dim Seen As List(Of String) = TestSupport.Dialogs(Sub() Form.mnuRenameTab.PerformClick(),
            Sub(Dialog As Form)
                CType(Dialog, diaRenameTab).txtTabName.Text = "  Hockey  "
                CType(Dialog, diaRenameTab).OK_Button.PerformClick()
            End Sub)
        Assert.AreEqual(1, Seen.Count)
        ' The typed name is trimmed of its spaces, and the tab's file name follows the new name.
        Assert.AreEqual("Hockey", Form.TabControl.SelectedTab.Text)
        Assert.IsTrue(Form.ProlineClass.FileName.EndsWith("Hockey.set"))

        Form.TabControl.SelectedIndex = 0
        Form.mnuCloseTab.PerformClick()
        ' Closing the first tab leaves the next one, "(2)", as the current tab.
        Assert.AreEqual("OLG Ontario Proline (2)|OLG Ontario PointSpread Nfl|OLG Ontario Props|Hockey|WCLC Western Props", PageNames(Form))
        Assert.AreEqual("OLG Ontario Proline (2)", Form.ProlineClass.TabName)

        Form.TabControl.SelectedIndex = 1
        Assert.AreEqual("Proline Parlay Maker  [NFL PointSpread  Ontario]", Form.Text)
        Form.mnuCloseOtherTabs.PerformClick()
        Assert.AreEqual("OLG Ontario PointSpread Nfl", PageNames(Form))
        ' colProlineClasses shrinks with the tab pages, so Close Other Tabs leaves one entry.
        Assert.AreEqual(1, Form.colProlineClasses.Count)
        Form.mnuCloseTab.PerformClick()
        ' Closing the only tab still leaves one page, so the tab control is never empty.
        Assert.AreEqual(1, Form.TabControl.TabPages.Count)

        ' Long tab names, on by default, start with the lottery's id; short ones don't.
        Form.mnuUseLongTabNames.Checked = False
        Form.mnuAddTabWestProps.PerformClick()
        Assert.AreEqual("Western Props", Form.ProlineClass.TabName)
    End Sub


    <Test>
    Public Sub SaveAsWritesAPlaysFileThatOpenReadsIntoANewTab()
        Dim Form As frmParlayMaker = LoadForm()
        Dim Tab As ProlineClass = Form.ProlineClass
        TestSupport.AddPlays(Tab, "12v")
        TestSupport.AddPlays(Tab, "14h")
        ' The win probability is later compared with this row's own value rather than a fixed
        ' string.
        TestSupport.Price(Tab.Plays(0), "175", "60/5")
        Tab.Plays(1).mnuStatusKey.PerformClick()
        Tab.Plays(1).mnuLock.PerformClick()
        Form.mnuParlaySize4.PerformClick()
        Form.mnuCorrectBetSize.PerformClick()
        Dim Path As String = IO.Path.Combine(MainPage.IxvoToDirectory, "My_Plays.set")

        ' The list returned holds one entry per dialog shown, here only the Save As dialog.
        CollectionAssert.AreEqual({"Save As"}, TestSupport.Dialogs(Sub() Form.mnuSaveAs.PerformClick(), FileDialogAnswer(Path)))
        Assert.IsTrue(IO.File.Exists(Path))
        Form.mnuAddNewTabProline.PerformClick()
        CollectionAssert.AreEqual({"Open"}, TestSupport.Dialogs(Sub() Form.mnuOpen.PerformClick(), FileDialogAnswer(Path)))

        ' The opened file gets its own tab, named from the file name with the underscore read as a
        ' space: "My_Plays.set" becomes "My Plays".
        Assert.AreEqual("OLG Ontario Proline|OLG Ontario Proline (2)|My Plays", PageNames(Form))
        ' colProlineClasses counts from 1, so entry 3 is the third tab, the one just opened.
        Dim Opened As ProlineClass = Form.colProlineClasses(3)
        Assert.AreEqual(2, Opened.Plays.Count)
        Assert.AreEqual(" 12V ", Opened.Plays(0).PlayDescription)
        Assert.AreEqual(" 175", Opened.Plays(0).PayoutOdds_AsString)
        Assert.AreEqual(Tab.Plays(0).WinProb_AsString, Opened.Plays(0).WinProb_AsString)
        Assert.AreEqual(PlayItem.PlayStatus.Key, Opened.Plays(1).Status)
        Assert.IsTrue(Opened.Plays(1).Locked)
        Assert.IsTrue(Opened.ParlaySizeByPlays(4))
        Assert.IsTrue(Opened.CorrectBetSizes)
    End Sub

    <Test>
    Public Sub ClosingSavesTabsPlaysAndOptionsThatTheNextLoadRestores()
        Dim Form As frmParlayMaker = LoadForm()
        TestSupport.AddPlays(Form.ProlineClass, "12v")
        Form.mnuAddTabWestPS_hky.PerformClick()
        TestSupport.AddPlays(Form.ProlineClass, "7h")
        ' Parlay size and sort are chosen on the Western tab, which is current after it was added.
        Form.mnuParlaySize5.PerformClick()
        Form.mnuSortByEdge.PerformClick()
        Form.txtBankroll.Text = "750"
        CloseForm(Form)

        Form = LoadForm(KeepSettings:=True)
        Assert.AreEqual("OLG Ontario Proline|WCLC Western PointSpread Hky", PageNames(Form))
        ' Entry 2 is the second tab, the Western one.
        Dim Western As ProlineClass = Form.colProlineClasses(2)
        Assert.AreEqual(" 12V ", Form.ProlineClass.Plays(0).PlayDescription)
        Assert.AreEqual("  7H ", Western.Plays(0).PlayDescription)
        Assert.IsTrue(Western.ParlaySizeByPlays(5))
        Assert.IsTrue(Form.mnuSortByEdge.Checked)
        Assert.AreEqual("750", Form.txtBankroll.Text)
    End Sub


    <Test>
    Public Sub RequestNewTabNameNumbersNamesInUse()
        ' Clearing first makes the result independent of names left by other tests.
        MainPage.TabNamesInUse.Clear()
        Assert.AreEqual("OLG Ontario Proline", MainPage.RequestNewTabName("OLG Ontario Proline"))
        MainPage.TabNamesInUse.Add("OLG Ontario Proline", "OLG Ontario Proline")
        ' With the base name taken, the first free number from 2 up is added; once "(2)" is also
        ' taken the next request gives "(3)".
        Assert.AreEqual("OLG Ontario Proline (2)", MainPage.RequestNewTabName("OLG Ontario Proline"))
        MainPage.TabNamesInUse.Add("OLG Ontario Proline (2)", "OLG Ontario Proline (2)")
        Assert.AreEqual("OLG Ontario Proline (3)", MainPage.RequestNewTabName("OLG Ontario Proline"))
        ' A numbered name in use drops its number, then takes the next free one.
        Assert.AreEqual("OLG Ontario Proline (3)", MainPage.RequestNewTabName("OLG Ontario Proline (2)"))
        MainPage.TabNamesInUse.Remove("OLG Ontario Proline")
        ' "(2)" is in use, so its number is dropped; the base name is now free and is returned
        ' unnumbered.
        Assert.AreEqual("OLG Ontario Proline", MainPage.RequestNewTabName("OLG Ontario Proline (2)"))
        ' "(5)" is not in use, so it is returned as it stands.
        Assert.AreEqual("OLG Ontario Proline (5)", MainPage.RequestNewTabName("OLG Ontario Proline (5)"))
    End Sub

    <Test>
    Public Sub OpenLeavesOutTheTabsOwnFileOlderVersionsAndEarlierDays()
        Dim Form As frmParlayMaker = LoadForm()
        TestSupport.AddPlays(Form.ProlineClass, "12v")
        Dim Path As String = IO.Path.Combine(MainPage.IxvoToDirectory, "Kept.set")
        TestSupport.Dialogs(Sub() Form.mnuSaveAs.PerformClick(), FileDialogAnswer(Path))
        TestSupport.Dialogs(Sub() Form.mnuOpen.PerformClick(), FileDialogAnswer(Path))
        ' Opening the file the current tab itself saved adds no tab.
        Assert.AreEqual(1, Form.TabControl.TabPages.Count)

        Form.mnuAddNewTabProline.PerformClick()
        Dim Lines() As String = IO.File.ReadAllLines(Path)
        ' The first line holds the save date and the second a version; only these two lines are
        ' changed below.
        Dim Today As String = Lines(0)
        Lines(1) = "1.6.0.3"
        IO.File.WriteAllLines(Path, Lines)
        TestSupport.Dialogs(Sub() Form.mnuOpen.PerformClick(), FileDialogAnswer(Path))
        Assert.AreEqual(2, Form.TabControl.TabPages.Count)

        ' Yesterday's date, written in the MM-dd-yyyy form of the first line, keeps the file out
        ' even with version 1.6.0.4.
        Lines(0) = Format(MyTime.TimeNow.EST.Date.AddDays(-1), "MM-dd-yyyy")
        Lines(1) = "1.6.0.4"
        IO.File.WriteAllLines(Path, Lines)
        TestSupport.Dialogs(Sub() Form.mnuOpen.PerformClick(), FileDialogAnswer(Path))
        Assert.AreEqual(2, Form.TabControl.TabPages.Count)

        ' Versions compare part by part: 1.10 is later than 1.6.
        Lines(0) = Today
        Lines(1) = "1.10.0.0"
        IO.File.WriteAllLines(Path, Lines)
        TestSupport.Dialogs(Sub() Form.mnuOpen.PerformClick(), FileDialogAnswer(Path))
        Assert.AreEqual("OLG Ontario Proline|OLG Ontario Proline (2)|Kept", PageNames(Form))
        Assert.AreEqual(" 12V ", Form.colProlineClasses(3).Plays(0).PlayDescription)
    End Sub

    <Test>
    Public Sub LoadDropsTabsSavedOnEarlierDaysOrWithoutAFile()
        Dim Form As frmParlayMaker = LoadForm()
        Form.mnuAddTabWestProps.PerformClick()
        TestSupport.AddPlays(Form.ProlineClass, "3v")
        Form.TabControl.SelectedIndex = 0
        ' Closing the first Ontario tab leaves the Western Props tab first, so closing the form
        ' records Western as the first tab's province.
        Form.mnuCloseTab.PerformClick()
        Form.mnuAddNewTabProline.PerformClick()
        CloseForm(Form)

        Dim Saved As System.Collections.Specialized.StringCollection = Global.ProlineParlayMaker.My.MySettings.Default.ParlayClasses
        ' Each ParlayClasses entry is a comma-separated record for one tab; after splitting, field
        ' 3 is the path of the tab's file.
        Dim Western() As String = Saved(0).Split(","c)
        ' The first four fields are kept and every later field is replaced by yesterday's date, so
        ' the Western tab's entry reads as saved on an earlier day.
        Saved(0) = String.Join(",", Western, 0, 4) & "," & MyTime.TimeNow.EST.Date.AddDays(-1)
        ' Deleting the second tab's file leaves its entry without a file, the other case the load
        ' drops.
        IO.File.Delete(Saved(1).Split(","c)(3))
        Form = LoadForm(KeepSettings:=True)

        ' Nothing restored: one new tab for the first tab's province, which closing recorded.
        Assert.AreEqual("WCLC Western Proline", PageNames(Form))
        Assert.AreEqual(0, Form.ProlineClass.Plays.Count)
        ' Loading also deletes the file of the tab it drops for an earlier day.
        Assert.IsFalse(IO.File.Exists(Western(3)))
    End Sub


    <Test>
    Public Sub PlainNewTabItemsUseTheDefaultProvince()
        ' The first load sets up the settings, so the province change below is kept by the reload
        ' with KeepSettings.
        TestSupport.LoadMainForm()
        Global.ProlineParlayMaker.My.MySettings.Default.DefaultProvince = "BritishColumbia"
        Dim Form As frmParlayMaker = LoadForm(KeepSettings:=True)
        ' The plain new-tab items are shown for British Columbia, and the Ontario-only PointSpread
        ' item is hidden.
        Assert.IsTrue(Form.mnuAddNewTabPointSpread.Available)
        Assert.IsFalse(Form.mnuAddNewTabPS_OLG.Available)
        Form.mnuAddNewTabPointSpread.PerformClick()
        Form.mnuAddNewTabTotals.PerformClick()
        ' Each plain item adds a tab under the default province, named with the BC id.
        Assert.AreEqual("BC BritishColumbia Proline|BC BritishColumbia PointSpread|BC BritishColumbia Totals", PageNames(Form))
        ' British Columbia's Totals have fixed payouts, as every PointSpread does.
        Assert.IsTrue(Form.ProlineClass.PayoutPricesFixed)
        Assert.AreEqual("Proline Parlay Maker  [Totals  BritishColumbia]", Form.Text)
    End Sub

End Class
