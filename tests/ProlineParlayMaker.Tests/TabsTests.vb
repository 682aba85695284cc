''' <summary>
''' Job 8, tabs: the File menu's new-tab items, close, close others, rename, the title, Save As and
''' Open of a plays file, and the tabs, plays and options kept from one start to the next.
''' </summary>
<TestFixture>
Public Class TabsTests

    ''' <summary>
    ''' Loads the main window and makes its tab control's window, as showing the form does: only
    ''' then does a change of tab raise SelectedIndexChanged, which moves the form to that tab.
    ''' </summary>
    Private Shared Function LoadForm(Optional ByVal KeepSettings As Boolean = False) As frmParlayMaker
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm(KeepSettings)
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
                       If Box.GetType() Is GetType(ComboBox) AndAlso CType(Box, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Box.Text = Path
                   Next
                   Dialog.AcceptButton.PerformClick()
               End Sub
    End Function

    Private Shared Sub AddPlays(ByVal Tab As ProlineClass, ByVal Text As String)
        Tab.txtPlays.Text = Text
        TestSupport.Raise(Tab.cmdListAdd, "Click", EventArgs.Empty)
    End Sub

    Private Shared Function PageNames(ByVal Form As frmParlayMaker) As String
        Dim Names As New List(Of String)
        For Each Page As TabPage In Form.TabControl.TabPages
            Names.Add(Page.Text)
        Next
        Return String.Join("|", Names)
    End Function

    Private Shared Sub CloseForm(ByVal Form As frmParlayMaker)
        TestSupport.Raise(Form, "FormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
    End Sub

    <TearDown>
    Public Sub RemoveSavedFiles()
        For Each Pattern As String In New String() {"*.set", "*.dst", "LleList.txt"}
            For Each File As String In IO.Directory.GetFiles(MainPage.IxvoToDirectory, Pattern)
                IO.File.Delete(File)
            Next
        Next
        MainPage.TabNamesInUse.Clear()
    End Sub

    <Test>
    Public Sub NewCloseAndRenameTabsFromTheFileMenu()
        Dim Form As frmParlayMaker = LoadForm()

        Form.mnuAddNewTabProline.PerformClick()
        Form.mnuAddNewTabPS_OLG_Nfl.PerformClick()
        Form.mnuAddNewTabProps_OLG_0.PerformClick()
        Form.mnuAddTabWestPS_hky.PerformClick()
        Form.mnuAddTabWestProps.PerformClick()
        Assert.AreEqual("Ontario Proline|Ontario Proline (2)|Ontario PointSpread Nfl|Ontario Props|Western PointSpread Hky|Western Props", PageNames(Form))
        Assert.AreEqual("Western Props", Form.ProlineClass.TabName)
        Assert.AreEqual("Proline Parlay Maker  [Props  Western]", Form.Text)

        Form.TabControl.SelectedIndex = 4
        Assert.AreEqual("Proline Parlay Maker  [HKY PointSpread  Western]", Form.Text)
        Assert.AreEqual("Hky", Form.ProlineClass.ProgramNumber)

        Dim Seen As List(Of String) = TestSupport.Dialogs(Sub() Form.mnuRenameTab.PerformClick(),
            Sub(Dialog As Form)
                CType(Dialog, diaRenameTab).txtTabName.Text = "  Hockey  "
                CType(Dialog, diaRenameTab).OK_Button.PerformClick()
            End Sub)
        Assert.AreEqual(1, Seen.Count)
        Assert.AreEqual("Hockey", Form.TabControl.SelectedTab.Text)
        Assert.IsTrue(Form.ProlineClass.FileName.EndsWith("Hockey.set"))

        Form.TabControl.SelectedIndex = 0
        Form.mnuCloseTab.PerformClick()
        Assert.AreEqual("Ontario Proline (2)|Ontario PointSpread Nfl|Ontario Props|Hockey|Western Props", PageNames(Form))
        Assert.AreEqual("Ontario Proline (2)", Form.ProlineClass.TabName)

        Form.TabControl.SelectedIndex = 1
        Assert.AreEqual("Proline Parlay Maker  [NFL PointSpread  Ontario]", Form.Text)
        Form.mnuCloseOtherTabs.PerformClick()
        Assert.AreEqual("Ontario PointSpread Nfl", PageNames(Form))
        Assert.AreEqual(1, Form.colProlineClasses.Count)
        Form.mnuCloseTab.PerformClick()
        Assert.AreEqual(1, Form.TabControl.TabPages.Count)
    End Sub

End Class
