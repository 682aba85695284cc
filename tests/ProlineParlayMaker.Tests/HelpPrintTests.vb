''' <summary>
''' Drives the main window through its menus. It checks the text the About and What's New dialogs
''' show, the file that Print writes with the chosen columns, and the targets that printing and the
''' help links hand to the desktop opener. Dialogs are caught by TestSupport.Dialogs and answered by
''' a callback. The opener runs as its own process and writes each target to opened.txt, which
''' OpenedTargets polls. Tests delete that file before acting so that only their own targets are
''' counted.
''' </summary>
<TestFixture>
Public Class HelpPrintTests

    <Test>
    Public Sub AboutAndWhatsNewShowTheProgramsText()
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm()
        Dim Shown As New List(Of String)
        ' Collects the text of every control on the dialog, then closes it so the menu click can
        ' return.
        Dim Read As Action(Of Form) =
            Sub(Dialog)
                For Each Item As Control In Dialog.Controls
                    Shown.Add(Item.Text)
                Next
                Dialog.Close()
            End Sub

        TestSupport.Dialogs(Sub() Form.mnuAbout.PerformClick(), Read)
        TestSupport.Dialogs(Sub() Form.mnuWhatsNew.PerformClick(), Read)

        CollectionAssert.Contains(Shown, "Version 1.6.0.4")
        CollectionAssert.Contains(Shown, "Proline Parlay Maker")
        Assert.IsTrue(Shown.Exists(Function(Text) Text.StartsWith("Proline Parlay Maker 1.6.0.4") AndAlso Text.Contains("Make Parlay List")))
    End Sub

    <Test>
    Public Sub PrintWritesTheListInTheChosenColumns()
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm()
        Dim Tab As ProlineClass = Form.ProlineClass
        ' Each play is priced at 180 and 60%, so the only three-play parlay pays 1.8^3 = 5.832 and
        ' wins 0.6^3 = 21.6%.
        TestSupport.AddPlays(Tab, "1v", "2v", "3v")
        For Each Play As PlayItem In Tab.Plays
            TestSupport.Price(Play, "180", "60")
        Next
        TestSupport.Raise(Tab.ParlaysListView.cmdParlay, "Click", EventArgs.Empty)
        ' Print columns: payout and win probability only.
        For Each Item As ToolStripMenuItem In Form.mnuCopyPrintOptions.DropDownItems
            ' Clicks only the items whose checked state is wrong. Payout and WinProb end up
            ' checked and every other option ends up unchecked.
            If Item.Checked <> (Item Is Form.mnuOptionsPayout OrElse Item Is Form.mnuOptionsWinProb) Then Item.PerformClick()
        Next

        ' Starts the opener's record empty, so the single target read back comes from Print.
        IO.File.Delete(OpenedFile)
        Form.mnuPrint.PerformClick()

        Dim Printed As String = MainPage.ProlinePlayerDirectory & "Proline_Parlays.txt"
        Dim Lines() As String = IO.File.ReadAllLines(Printed)
        Assert.That(Lines(0), Does.StartWith("PROLINE PARLAYS  "))
        ' The header pads "Parlays" to 17 characters, and each column is 7 wide followed by four
        ' spaces.
        Assert.AreEqual("Parlays".PadRight(17) & Space(4) & " Payout" & Space(4) & "WinProb" & Space(4), Lines(1))
        Assert.AreEqual("  1V -  2V -  3V " & Space(4) & "   5.83" & Space(4) & "  21.60" & Space(4), Lines(2))
        ' The file holds the title, the header and the one parlay.
        Assert.AreEqual(3, Lines.Length)
        Dim FullPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "IxvoTo", "Proline_Parlays.txt")
        CollectionAssert.AreEqual({FullPath}, OpenedTargets(1))
    End Sub

    <Test>
    Public Sub HelpLinksReachTheDesktopOpener()
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm()
        IO.File.Delete(OpenedFile)

        Form.mnuWebSupport.PerformClick()
        Form.mnuBugReport.PerformClick()
        Form.mnuProlinePlayer.PerformClick()

        ' The links may reach the opener in any order, so only the set of targets is compared.
        CollectionAssert.AreEquivalent({"http://www.parlayhelp.example/Downloads/ParlayMaker/ProlineParlayMaker.htm", "mailto:support@parlayhelp.example", "http://www.parlayhelp.example/"}, OpenedTargets(3))
    End Sub

    ''' <summary>Where the desktop opener's stand-in (stubs/opener/xdg-open) writes each target it is given.</summary>
    Private Shared ReadOnly OpenedFile As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "opened.txt")

    ''' <summary>
    ''' The targets that the opener was given, once Count of them are written: the opener runs
    ''' apart from the program, so it is waited for, 10 seconds at most.
    ''' </summary>
    Private Shared Function OpenedTargets(ByVal Count As Integer) As String()
        Dim Targets() As String = {}
        ' 100 tries 100 ms apart cap the wait at about 10 seconds. After that, whatever was read
        ' is returned and the assertion reports the shortfall.
        For Wait As Integer = 1 To 100
            If IO.File.Exists(OpenedFile) Then Targets = IO.File.ReadAllLines(OpenedFile)
            If Targets.Length >= Count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return Targets
    End Function

End Class
