''' <summary>
''' Plays: text typed into a tab and added, the play rows' status menu and X button,
''' Clear, Refresh and the play sorts; then the rules that turn typed text into plays.
''' </summary>
<TestFixture>
Public Class PlaysTests

    <Test>
    Public Sub PlaysAreAddedSetRemovedClearedAndSorted()
        Dim Tab As ProlineClass = TestSupport.LoadMainForm().ProlineClass
        Dim Seen As List(Of String) = TestSupport.Dialogs(Sub() TestSupport.AddPlays(Tab, "12v", "14h", "12UV", "abc", " 12V"))

        CollectionAssert.AreEqual({"abc is not a valid play description", "This entry has already been added to the list"}, Seen)
        CollectionAssert.AreEqual({" 12V ", " 14H ", " 12U - 12V "}, Descriptions(Tab))
        Assert.AreEqual(2, Tab.Plays(" 12U - 12V ").Count)
        Assert.AreEqual(3, Tab.pnlPlayList.Controls.Count)
        Assert.AreEqual("Plays  :  3", Tab.staTotalPlays.Text)

        ' The status menu of a play row.
        Dim Play As PlayItem = Tab.Plays(" 14H ")
        Play.mnuStatusKey.PerformClick()
        Assert.AreEqual(PlayItem.PlayStatus.Key, Play.Status)
        Assert.AreEqual("Keys :  1", Tab.staTotalKeys.Text)
        For Each Item As ToolStripMenuItem In {Play.mnuStatusFiller, Play.mnuStatusBlocked, Play.mnuStatusOTB, Play.mnuStatusNormal}
            Item.PerformClick()
            Assert.AreEqual(Item.Text, Play.Status.ToString)
        Next
        Assert.AreEqual("Keys :  0", Tab.staTotalKeys.Text)
        Play.mnuLock.PerformClick()
        Assert.IsTrue(Play.Locked)

        ' Edges typed into the rows; the context menu sorts by edge, the Plays menu by number.
        TestSupport.Price(Tab.Plays(" 12V "), "180", "50")
        TestSupport.Price(Tab.Plays(" 14H "), "200", "55")
        TestSupport.Price(Tab.Plays(" 12U - 12V "), "300", "40")
        Assert.AreEqual("+20.00", Tab.Plays(" 12U - 12V ").WinExpect)
        Tab.cmsPlays_SortByEdge.PerformClick()
        CollectionAssert.AreEqual({" 12U - 12V ", " 14H ", " 12V "}, Descriptions(Tab))
        Global.ProlineParlayMaker.My.MyProject.Forms.frmParlayMaker.mnuSortByNumber.PerformClick()
        Global.ProlineParlayMaker.My.MyProject.Forms.frmParlayMaker.mnuSortNow.PerformClick()
        CollectionAssert.AreEqual({" 12U - 12V ", " 12V ", " 14H "}, Descriptions(Tab))
        Assert.AreSame(Tab.Plays(0), Tab.pnlPlayList.Controls(0))

        ' The X button of a row removes its play; Refresh keeps the rest; Clear empties the list.
        TestSupport.Raise(Tab.Plays(" 12V ").btnClose, "Click", EventArgs.Empty)
        CollectionAssert.AreEqual({" 12U - 12V ", " 14H "}, Descriptions(Tab))
        TestSupport.Raise(Tab.cmdListRefresh, "Click", EventArgs.Empty)
        Assert.AreEqual(2, Tab.pnlPlayList.Controls.Count)
        Assert.AreEqual("Plays  :  2", Tab.staTotalPlays.Text)
        TestSupport.Raise(Tab.cmdListClear, "Click", EventArgs.Empty)
        Assert.AreEqual(0, Tab.Plays.Count)
        Assert.AreEqual(0, Tab.pnlPlayList.Controls.Count)
    End Sub

    <Test>
    Public Sub ConvertPlayItemFollowsEachProvinceAndLottery()
        ' Ontario Proline: plus sides, ties and totals; a combined total-and-side pick splits in
        ' two with the total first; three games at most.
        Assert.AreEqual("  7V+", PlaysCollection.ConvertPlayItem("Ontario", "Proline", "7v+"))
        Assert.AreEqual(" 12U - 12H ", PlaysCollection.ConvertPlayItem("Ontario", "Proline", "12hu"))
        Assert.AreEqual(" 12O - 12V+", PlaysCollection.ConvertPlayItem("Ontario", "Proline", "12V+O"))
        Assert.AreEqual("  5V - 12O - 12H ", PlaysCollection.ConvertPlayItem("Ontario", "Proline", "12HO-5v"))
        Assert.AreEqual("", PlaysCollection.ConvertPlayItem("Ontario", "Proline", "1v-2v-3v-4v"))
        Assert.AreEqual("", PlaysCollection.ConvertPlayItem("Ontario", "Proline", "7VP"))
        ' Western has no plus sides, Atlantic has VP and HP, British Columbia sides only.
        Assert.AreEqual("", PlaysCollection.ConvertPlayItem("Western", "Proline", "7v+"))
        Assert.AreEqual("  7O ", PlaysCollection.ConvertPlayItem("Western", "Proline", "7o"))
        Assert.AreEqual("  7HP", PlaysCollection.ConvertPlayItem("Atlantic", "Proline", "7hp"))
        Assert.AreEqual("", PlaysCollection.ConvertPlayItem("BritishColumbia", "Proline", "7u"))
        ' Other lotteries keep plain sorted order.
        Assert.AreEqual("  3H - 10V ", PlaysCollection.ConvertPlayItem("Ontario", "PointSpread", "10v-3h"))
        Assert.AreEqual("", PlaysCollection.ConvertPlayItem("Ontario", "PointSpread", "10t"))
        Assert.AreEqual(" 10U ", PlaysCollection.ConvertPlayItem("Western", "Totals", "10u"))
        Assert.AreEqual("  4O ", PlaysCollection.ConvertPlayItem("Ontario", "Props", "4o"))
        Assert.AreEqual("  4T ", PlaysCollection.ConvertPlayItem("Western", "Props", "4t"))
        Assert.AreEqual("", PlaysCollection.ConvertPlayItem("Western", "Props", "4o"))
    End Sub

    Private Shared Function Descriptions(ByVal Tab As ProlineClass) As List(Of String)
        Dim Result As New List(Of String)
        For Each Play As PlayItem In Tab.Plays
            Result.Add(Play.PlayDescription)
        Next
        Return Result
    End Function

End Class
