''' <summary>
''' A user control that lists the parent's parlay collection in a ListView, with optional columns
''' chosen by the flags and widths in PanelColumnsDisplay, and lets the user sort, select, delete,
''' filter, resize bets, clear or regenerate parlays. Data flows from the parent's ParlaysCollection
''' through RefreshPanel into rows, and ResetListViewColumns builds the headers that those rows must
''' line up with. Rows are tied back to collection entries only by turning the visible description
''' into a key with MainPage.ConvertParlayDescriptionToKey. Each action that changes the collection
''' refreshes the rows and parent status text, then raises ParlayListChanged; sorting and selecting
''' do not raise it.
''' </summary>
Public Class ParlaysListView
    ''' <summary>
    ''' Supplies the parlay collection and the status labels and summary box that RefreshPanel
    ''' writes to.
    ''' </summary>
    Private MyParent As ProlineClass
    Public Event ParlayListChanged()

    Public Sub New(ByRef MyParent As ProlineClass)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dock = DockStyle.Fill

        ' Add any initialization after the InitializeComponent() call.
        Me.MyParent = MyParent
        ResetListViewColumns()
        ' Setting index 0 fires the SelectedIndexChanged handlers; the select handler returns at
        ' once for index 0, and the action handler acts only if item 0 matches one of its case
        ' labels.
        cboSelectParlays.SelectedIndex = 0
        cboParlaysAction.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Field initializers run before the constructor body, so ResetListViewColumns already sees
    ''' these settings.
    ''' </summary>
    Public PanelColumnsDisplay As New ParlayListColumnSettings
    Public PrintColumnDisplay As New ParlayListColumnSettings
    ''' <summary>
    ''' Reads through the parent each time, so a collection swapped on the parent is picked up
    ''' without rebinding.
    ''' </summary>
    Private ReadOnly Property Parlays As ParlaysCollection
        Get
            Return MyParent.Parlays
        End Get
    End Property

    Public Sub RefreshPanel()
        Dim newItem As ListViewItem

        lvParlays.Items.Clear()
        lvParlays.BeginUpdate()
        ' Subitems are appended in the same flag order as ResetListViewColumns adds headers;
        ' changing a flag without rebuilding the columns puts values under the wrong headers.
        For Each item In Parlays
            newItem = New ListViewItem
            newItem.Text = item.Description
            newItem.ToolTipText = item.Description
            With PanelColumnsDisplay
                If .Box Then
                    Dim booststr As String = ""
                    ' The Box column shows "*" when the parlay boxes an additional game and is
                    ' blank otherwise.
                    If item.BoxAdditionalGame Then booststr = "*"
                    newItem.SubItems.Add(booststr)
                End If
                If .Payout Then newItem.SubItems.Add(item.Payout_AsString)
                If .PayAverage Then newItem.SubItems.Add(item.PayoutAverage_AsString)
                If .WinProb Then newItem.SubItems.Add(item.WinProb_AsString)
                If .Edge Then newItem.SubItems.Add(item.Edge_AsString)
                If .BetSize Then newItem.SubItems.Add(item.BetSize_AsString)
                If .ExpectedWin Then newItem.SubItems.Add(item.ExpectedWinInDollars_AsString())
            End With
            lvParlays.Items.Add(newItem)
        Next
        lvParlays.EndUpdate()
        ' After the rows are rebuilt, the parent's status bar and summary text are refreshed from
        ' the same collection.
        MyParent.staTotalParlays.Text = "Parlays :  " & Parlays.Count
        MyParent.staTotalWagered.Text = "Wagered :  $" & Parlays.TotalWagersMade
        MyParent.txtParlaySummary.Text = Parlays.ParlaySummaryReport()
    End Sub

    ''' <summary>
    ''' Saves a dragged column width into PanelColumnsDisplay, matched by header text, so the next
    ''' ResetListViewColumns restores it.
    ''' </summary>
    Private Sub lvParlays_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles lvParlays.ColumnWidthChanged
        Dim index As Integer = e.ColumnIndex
        Dim ColumnHeader As String = lvParlays.Columns(index).Text
        Dim ColWidth As Integer = lvParlays.Columns(index).Width

        ' Only the stored value is raised to 24; a column dragged to 10 stays 10 on screen but is
        ' rebuilt at 24.
        If ColWidth < 24 Then
            ColWidth = 24
        End If

        ' These labels must match the header texts in ResetListViewColumns; "Parlays" is not
        ' stored because lvParlays_Resize computes its width.
        Select Case ColumnHeader
            Case "Wager"
                PanelColumnsDisplay.BetSize_width = ColWidth
            Case "Box"
                PanelColumnsDisplay.Box_width = ColWidth
            Case "Payout"
                PanelColumnsDisplay.Payout_width = ColWidth
            Case "PayAvg"
                PanelColumnsDisplay.PayAverage_width = ColWidth
            Case "Prob"
                PanelColumnsDisplay.WinProb_width = ColWidth
            Case "Edge"
                PanelColumnsDisplay.Edge_width = ColWidth
            Case "$$ Exp"
                PanelColumnsDisplay.ExpectedWin_width = ColWidth
        End Select
    End Sub

    Private Sub lvParlays_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvParlays.ItemSelectionChanged
        Dim item As ListViewItem = e.Item
        If item.Selected Then
            item.BackColor = Color.LightBlue
        Else
            item.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the header row; the description column always comes first, followed by each enabled
    ''' optional column in a fixed order.
    ''' </summary>
    Public Sub ResetListViewColumns()
        lvParlays.Columns.Clear()
        lvParlays.Columns.Add("Parlays", 128, HorizontalAlignment.Center)
        With PanelColumnsDisplay
            If .Box Then lvParlays.Columns.Add("Box", .Box_width, HorizontalAlignment.Center)
            If .Payout Then lvParlays.Columns.Add("Payout", .Payout_width, HorizontalAlignment.Center)
            If .PayAverage Then lvParlays.Columns.Add("PayAvg", .PayAverage_width, HorizontalAlignment.Center)
            If .WinProb Then lvParlays.Columns.Add("Prob", .WinProb_width, HorizontalAlignment.Center)
            If .Edge Then lvParlays.Columns.Add("Edge", .Edge_width, HorizontalAlignment.Center)
            If .BetSize Then lvParlays.Columns.Add("Wager", .BetSize_width, HorizontalAlignment.Center)
            If .ExpectedWin Then lvParlays.Columns.Add("$$ Exp", .ExpectedWin_width, HorizontalAlignment.Center)
        End With
        ' Sizes the description column to the space left after the optional columns.
        lvParlays_Resize(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The description column takes the control width minus 21 and minus all other columns, clamped
    ''' to 128..256; for example, a width of 500 with 300 in other columns gives 179, while a width
    ''' of 600 gives 279, which is cut to 256.
    ''' </summary>
    Private Sub lvParlays_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvParlays.Resize
        Dim ColWidth As Integer = 21
        Dim wid As Integer
        For wid = 1 To lvParlays.Columns.Count - 1
            ColWidth = ColWidth + lvParlays.Columns(wid).Width
        Next

        wid = lvParlays.Width - ColWidth
        If wid < 129 Then
            lvParlays.Columns(0).Width = 128
        ElseIf wid > 256 Then
            lvParlays.Columns(0).Width = 256
        Else
            lvParlays.Columns(0).Width = wid
        End If
    End Sub

    ''' <summary>
    ''' The clicked header's text is passed to the collection's Sort, so the header labels are also
    ''' the sort keys; the panel is then rebuilt in the new order.
    ''' </summary>
    Private Sub lvParlays_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvParlays.ColumnClick
        Dim MyParlayList As ParlaysCollection = MyParent.Parlays
        Dim header As String

        ' Determine which column header has been clicked.
        header = lvParlays.Columns(e.Column).Text

        ' Sort the parlays by the clicked column
        MyParlayList.Sort(header)

        ' Update the list view
        RefreshPanel()
    End Sub

    ''' <summary>
    ''' Removes each selected parlay from the collection by its description key, then rebuilds the
    ''' list and notifies listeners.
    ''' </summary>
    Private Sub mnuParlayListDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParlayListDelete.Click
        For Each item As ListViewItem In lvParlays.SelectedItems
            Dim key As String = MainPage.ConvertParlayDescriptionToKey(item.Text)
            Parlays.Remove(key)
        Next
        RefreshPanel()
        RaiseEvent ParlayListChanged()
    End Sub

    ''' <summary>
    ''' The wait cursor is reset on each exit path: cancel, invalid input and success.
    ''' </summary>
    Private Sub mnuParlayEditBetSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuParlayEditBetSize.Click
        Me.Cursor = Cursors.WaitCursor

        Dim dlgresult As System.Windows.Forms.DialogResult = diaEditBetSize.ShowDialog()

        If dlgresult <> Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim newBetSize As String = diaEditBetSize.NewBetSize
        ' Rejects text that is not numeric or is negative; zero is accepted as a bet size.
        If Not IsNumeric(newBetSize) OrElse CSng(newBetSize) < 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Applies the same size to every selected row; the lookup expects each description's key
        ' to exist in the collection.
        For Each item As ListViewItem In lvParlays.SelectedItems
            Dim key As String = MainPage.ConvertParlayDescriptionToKey(item.Text)
            Parlays(key).BetSize = CSng(newBetSize)
        Next
        RefreshPanel()
        RaiseEvent ParlayListChanged()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuParlayListCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuParlayListCopy.Click
        Parlays.CopyParlayList()
    End Sub

    Private Sub mnuParlayListPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuParlayListPrint.Click
        Parlays.PrintParlayList()
    End Sub

    ''' <summary>
    ''' Index 0 is the idle entry; the handler resets to it at the end, which re-enters here and
    ''' returns at once.
    ''' </summary>
    Private Sub cboSelectParlays_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSelectParlays.SelectedIndexChanged
        If cboSelectParlays.SelectedIndex = 0 Then
            Return
        End If
        Dim SelectMode As String = cboSelectParlays.SelectedItem.ToString.Trim
        ' Trimmed and upper-cased so that game codes match the upper-case descriptions.
        Dim Entry As String = Trim(UCase(txtSelectParlays.Text))
        Select Case SelectMode
            Case "By Game"
                lvParlays.SelectedItems.Clear()
                If Entry = "" Then Exit Select
                If IsNumeric(Entry) Then
                    ' Numbers are left-padded to three characters, so "7" becomes "  7" before the
                    ' substring match against descriptions.
                    Entry = Entry.PadLeft(3)
                Else
                    ' Non-numeric entries are converted into the play form for the parent's
                    ' province and lottery type before matching.
                    Entry = PlaysCollection.ConvertPlayItem(MyParent.Province, MyParent.LotteryType, Entry)
                End If
                For Each listviewitem As ListViewItem In lvParlays.Items
                    If listviewitem.Text.Contains(Entry) Then
                        listviewitem.Selected = True
                    End If
                Next
            ' Selects rows whose Edge is at least the entered value; entering "5" selects an edge
            ' of 5 and anything above it.
            Case "By Edge"
                lvParlays.SelectedItems.Clear()
                If Entry = "" Then Exit Select
                If Not IsNumeric(Entry) Then Exit Select
                Dim edge As Single = CSng(Entry)
                For Each listviewitem As ListViewItem In lvParlays.Items
                    Dim key As String = MainPage.ConvertParlayDescriptionToKey(listviewitem.Text)
                    ' Rows whose key is not in the collection are skipped rather than raising an
                    ' error.
                    If Parlays.Contains(key) Then
                        If Parlays(key).Edge >= edge Then listviewitem.Selected = True
                    End If
                Next
            ' Same threshold rule as By Edge, applied to the expected dollar win.
            Case "By Ex $$ Win"
                lvParlays.SelectedItems.Clear()
                If Entry = "" Then Exit Select
                If Not IsNumeric(Entry) Then Exit Select
                Dim wincash As Single = CSng(Entry)
                For Each listviewitem As ListViewItem In lvParlays.Items
                    Dim key As String = MainPage.ConvertParlayDescriptionToKey(listviewitem.Text)
                    If Parlays.Contains(key) Then
                        If Parlays(key).ExpectedWinInDollars() >= wincash Then listviewitem.Selected = True
                    End If
                Next
            Case "Select All"
                For Each listviewitem As ListViewItem In lvParlays.Items
                    listviewitem.Selected = True
                Next
            Case "Invert Selected"
                For Each listviewitem As ListViewItem In lvParlays.Items
                    listviewitem.Selected = Not listviewitem.Selected
                Next
        End Select
        cboSelectParlays.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Runs the chosen bulk action on the collection, then resets the combo box to its idle entry.
    ''' </summary>
    Private Sub cboParlaysAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboParlaysAction.SelectedIndexChanged
        Dim ParlaysAction As String = cboParlaysAction.SelectedItem.ToString.Trim
        Dim selectedItems As ListView.SelectedListViewItemCollection = lvParlays.SelectedItems
        Select Case ParlaysAction
            Case "Delete"
                For Each item As ListViewItem In selectedItems
                    Dim key As String = MainPage.ConvertParlayDescriptionToKey(item.Text)
                    Parlays.Remove(key)
                Next
                RefreshPanel()
                RaiseEvent ParlayListChanged()
            ' Filter keeps only the selected parlays: it inverts the selection and then removes
            ' what is now selected. The selectedItems collection is read from the ListView live,
            ' so it reflects the inverted selection.
            Case "Filter"
                For Each item As ListViewItem In lvParlays.Items
                    item.Selected = Not item.Selected
                Next
                For Each item As ListViewItem In selectedItems
                    Dim key As String = MainPage.ConvertParlayDescriptionToKey(item.Text)
                    Parlays.Remove(key)
                Next
                RefreshPanel()
                RaiseEvent ParlayListChanged()
            Case "Edit Bet Size"
                ' Reuses the menu handler, including its dialog and validation.
                mnuParlayEditBetSize_Click(Nothing, Nothing)
            Case "Clear"
                Parlays.Clear()
                RefreshPanel()
                RaiseEvent ParlayListChanged()
            Case "Reset Bet Sizes"
                Parlays.SetBetSizesNew()
                RefreshPanel()
                RaiseEvent ParlayListChanged()
        End Select
        ' Resetting to index 0 re-enters this handler with the idle entry, which matches no case.
        cboParlaysAction.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Regenerates the whole parlay list in the collection, then shows it and notifies listeners
    ''' under a wait cursor.
    ''' </summary>
    Private Sub cmdParlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdParlay.Click
        Me.Cursor = Cursors.WaitCursor

        Parlays.CreateList()

        RefreshPanel()
        RaiseEvent ParlayListChanged()
        Me.Cursor = Cursors.Default
    End Sub

End Class
