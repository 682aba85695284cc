<TestFixture>
Public Class HelpPrintTests

    <Test>
    Public Sub AboutAndWhatsNewShowTheProgramsText()
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm()
        Dim Shown As New List(Of String)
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
        TestSupport.AddPlays(Tab, "1v", "2v", "3v")
        For Each Play As PlayItem In Tab.Plays
            TestSupport.Price(Play, "180", "60")
        Next
        TestSupport.Raise(Tab.ParlaysListView.cmdParlay, "Click", EventArgs.Empty)
        ' Print columns: payout and win probability only.
        For Each Item As ToolStripMenuItem In Form.mnuCopyPrintOptions.DropDownItems
            If Item.Checked <> (Item Is Form.mnuOptionsPayout OrElse Item Is Form.mnuOptionsWinProb) Then Item.PerformClick()
        Next

        ' Mono 6.8 writes the list, then fails to hand it to the desktop (mono/mono#19836).
        Try
            Form.mnuPrint.PerformClick()
        Catch ex As ComponentModel.Win32Exception
        End Try

        Dim Printed As String = MainPage.ProlinePlayerDirectory & "Proline_Parlays.txt"
        Dim Lines() As String = IO.File.ReadAllLines(Printed)
        Assert.That(Lines(0), Does.StartWith("PROLINE PARLAYS  "))
        Assert.AreEqual("Parlays".PadRight(17) & Space(4) & " Payout" & Space(4) & "WinProb" & Space(4), Lines(1))
        Assert.AreEqual("  1V -  2V -  3V " & Space(4) & "   5.83" & Space(4) & "  21.60" & Space(4), Lines(2))
        Assert.AreEqual(3, Lines.Length)
    End Sub

End Class
