''' <summary>
''' Checks what loading the main window with default settings leaves: a single Ontario Proline tab,
''' a title built from lottery and province, and which new-tab, tool, parlay-size and sort menus are
''' available or checked at Basic access.
''' </summary>
<TestFixture>
Public Class StartTests

    <Test>
    Public Sub LoadRestoresTheDefaultTabWithTitleAndMenus()
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm()

        Assert.AreEqual(1, Form.TabControl.TabPages.Count)
        Assert.AreEqual("OLG Ontario Proline", Form.TabControl.TabPages(0).Text)
        Assert.AreEqual("Proline Parlay Maker  [Proline  Ontario]", Form.Text)
        Assert.AreEqual("Ontario", Form.ProlineClass.Province)
        ' Basic access: no odds tools; Ontario: its own new-tab menus.
        Assert.IsFalse(Form.mnuTools.Available)
        Assert.IsTrue(Form.mnuAddNewTabPS_OLG.Available)
        Assert.IsFalse(Form.mnuAddNewTabPS_WCLC.Available)
        Assert.IsTrue(Form.mnuParlaySize3.Checked)
        Assert.IsFalse(Form.mnuParlaySize7.Available)
        Assert.IsTrue(Form.mnuSortByTime.Checked)
    End Sub

End Class
