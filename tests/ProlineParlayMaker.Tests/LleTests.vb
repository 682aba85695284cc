''' <summary>
''' The LLE list: parlays typed into a tab's LLE box, removed, cleared, and kept in
''' LleList.txt from one start to the next.
''' </summary>
<TestFixture>
Public Class LleTests

    ''' <summary>
    ''' Joins the list box entries in display order with "|" so that a whole list is compared in one
    ''' assertion.
    ''' </summary>
    Private Shared Function Items(ByVal Tab As ProlineClass) As String
        Dim Lines As New List(Of String)
        For Each Item As String In Tab.lboxLLES.Items
            Lines.Add(Item)
        Next
        Return String.Join("|", Lines)
    End Function

    ''' <summary>
    ''' Joins the stored parlays in the order LleParlays enumerates them.
    ''' </summary>
    Private Shared Function Parlays(ByVal List As LleList) As String
        Dim Lines As New List(Of String)
        For Each Entry As System.Collections.DictionaryEntry In List.LleParlays
            Lines.Add(CStr(Entry.Value))
        Next
        Return String.Join("|", Lines)
    End Function

    ''' <summary>
    ''' LLECollection is shared, so each list is emptied and the saved files removed. The next test
    ''' then starts with no LLE parlays in memory or on disk.
    ''' </summary>
    <TearDown>
    Public Sub ClearLists()
        For Each List As LleList In MainPage.LLECollection
            List.Clear()
        Next
        ' Closing the form also wrote each tab's files.
        For Each Pattern As String In New String() {"*.set", "*.dst", "LleList.txt"}
            For Each File As String In IO.Directory.GetFiles(MainPage.IxvoToDirectory, Pattern)
                IO.File.Delete(File)
            Next
        Next
    End Sub

    <Test>
    Public Sub AddRemoveAndClearTheLleListWhichCloseSavesAndLoadReads()
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm()
        Dim Tab As ProlineClass = Form.ProlineClass
        ' Three parlays typed on separate lines, in lower case, with games out of order within one
        ' of them.
        Tab.txtNewLle.Text = "12v-14h" & vbCrLf & "3u-5o-7v" & vbCrLf & "1h-2v"
        TestSupport.Raise(Tab.btnLleAdd, "Click", EventArgs.Empty)
        ' Each game is padded to three places, upper-cased and sorted. "12v-14h", typed first, is
        ' listed last.
        Assert.AreEqual("  1H -  2V |  3U -  5O -  7V | 12V - 14H ", Items(Tab))

        ' Selects rows 0 and 2, the first and last parlays, so only the middle one remains after
        ' removal.
        Tab.lboxLLES.SetSelected(0, True)
        Tab.lboxLLES.SetSelected(2, True)
        Tab.mnuRemoveItems.PerformClick()
        Assert.AreEqual("  3U -  5O -  7V ", Items(Tab))

        ' Closing writes LleList.txt. Emptying the list in memory afterwards means the reloaded
        ' form can only get its parlay from that file.
        TestSupport.Raise(Form, "FormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
        MainPage.LLECollection("Ontario Proline").Clear()
        Form = TestSupport.LoadMainForm()
        Assert.AreEqual("  3U -  5O -  7V ", Items(Form.ProlineClass))

        ' Clear empties both the list box and the list held in the shared collection.
        Form.ProlineClass.mnuClearLleList.PerformClick()
        Assert.AreEqual("", Items(Form.ProlineClass))
        Assert.AreEqual(0, MainPage.LLECollection("Ontario Proline").LleParlays.Count)
    End Sub

    <Test>
    Public Sub LleListAddNormalisesByTheListsProvinceAndLottery()
        Dim Ontario As New LleList("Ontario", "Proline")
        ' "14h-12v" and " 12V - 14H " normalise to the same parlay, which is kept only once.
        For Each Text As String In New String() {"14h-12v", " 12V - 14H ", "12v", "12x-14h", "12v-12v", "3v+-9u"}
            Ontario.Add(Text)
        Next
        ' One game per side, sorted by game; one or no dash, a bad side or a game twice is refused.
        Assert.AreEqual("  3V+-  9U | 12V - 14H ", Parlays(Ontario))

        ' A Western Proline list refuses the "+" side that Ontario took, but takes T.
        Dim Western As New LleList("Western", "Proline")
        Western.Add("3v+-9u")
        Western.Add("3t-9u")
        Assert.AreEqual("  3T -  9U ", Parlays(Western))

        ' With Hky as a third part, H is taken and O refused. The key joins all three parts with
        ' spaces.
        Dim Hockey As New LleList("Western", "PointSpread", "Hky")
        Hockey.Add("5h-2v")
        Hockey.Add("5o-2v")
        Assert.AreEqual("  2V -  5H ", Parlays(Hockey))
        Assert.AreEqual("Western PointSpread Hky", Hockey.Key)

        ' Removing a parlay that is not in the list leaves the list unchanged and raises no error.
        Hockey.Remove("  9V - 10H ")
        Hockey.Remove("  2V -  5H ")
        Assert.AreEqual("", Parlays(Hockey))
    End Sub

    <Test>
    Public Sub UpdateLleListsReadsOnlyTodaysSections()
        ' A new collection keeps this test away from the shared MainPage.LLECollection.
        Dim Lists As New LleCollectionClass
        Dim Today As String = Format(Now.Date, "MM-dd-yyyy")
        ' Text dated yesterday adds nothing to any list.
        Lists.UpdateLleLists(Format(Now.Date.AddDays(-1), "MM-dd-yyyy") & vbCrLf & "[Ontario Proline]" & vbCrLf & "1v-2h")
        Assert.AreEqual(0, Lists("Ontario Proline").LleParlays.Count)

        ' "3v-4h" comes before any bracketed section. Each list then holds only the parlay from
        ' its own section.
        Lists.UpdateLleLists(Today & vbCrLf & "3v-4h" & vbCrLf & "[Ontario Proline]" & vbCrLf & "1v-2h" & vbCrLf & "[Atlantic Props]" & vbCrLf & "5o-6u" & vbCrLf)
        Assert.AreEqual("  1V -  2H ", Parlays(Lists("Ontario Proline")))
        Assert.AreEqual("  5O -  6U ", Parlays(Lists("Atlantic Props")))
    End Sub

End Class
