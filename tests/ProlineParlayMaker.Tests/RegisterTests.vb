''' <summary>
''' Register: Help > Register opens RegisterForm, whose name and password go to the
''' licence check. Here the check answers Basic, so every name is refused.
''' </summary>
<TestFixture>
Public Class RegisterTests

    ''' <summary>
    ''' Every read goes to the one shared default settings instance, so the UserName and Password
    ''' checks below see whatever any earlier code in the run stored there.
    ''' </summary>
    Private Shared ReadOnly Property Settings As Global.ProlineParlayMaker.My.MySettings
        Get
            Return Global.ProlineParlayMaker.My.MySettings.Default
        End Get
    End Property

    <TearDown>
    Public Sub CloseRegisterForm()
        ' Setting the My.Forms entry to Nothing makes the next read of RegisterForm create a new
        ' form, so each test starts from a freshly built window.
        Global.ProlineParlayMaker.My.MyProject.Forms.RegisterForm = Nothing
        ' UserAccessLevel is shared state and the second test raises it to Registered; resetting
        ' it stops that level leaking into later tests.
        MainPage.UserAccessLevel = MainPage.AccessLevels.Basic
    End Sub

    <Test>
    Public Sub RegisterAsksForBothFieldsAndTheLicenceCheckRefusesTheName()
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm()
        Form.mnuRegister.PerformClick()
        Dim Register As RegisterForm = Global.ProlineParlayMaker.My.MyProject.Forms.RegisterForm
        Assert.IsTrue(Register.Visible)
        Assert.IsNotNull(Register.PictureBox1.Image)
        StringAssert.StartsWith("PROLINE PARLAYMAKER", Register.txtRegister.Text)

        ' Only the user name is filled before the first click, so this click takes the
        ' missing-field path.
        Register.txtUserName.Text = "Sam"
        Register.btnRegister.PerformClick()
        Assert.AreEqual("  You must enter both a User Name and a Password", Register.txtProgress.Text)

        Register.txtPassword.Text = "secret"
        Register.btnRegister.PerformClick()
        StringAssert.Contains("combination of User Name and Password is not recognised", Register.txtProgress.Text)
        ' After a refusal the access level stays Basic and both stored settings stay empty.
        Assert.AreEqual(MainPage.AccessLevels.Basic, MainPage.UserAccessLevel)
        Assert.AreEqual("", Settings.UserName)
        Assert.AreEqual("", Settings.Password)
        ' The button stays enabled after a refusal, so the user can try again.
        Assert.IsTrue(Register.btnRegister.Enabled)
    End Sub

    <Test>
    Public Sub RegisterFormShowsAnAccountAlreadyRegistered()
        TestSupport.LoadMainForm()
        ' The name and access level are set before Show, so the form's progress text reflects them
        ' once it is shown.
        Settings.UserName = "Sam"
        MainPage.UserAccessLevel = MainPage.AccessLevels.Registered
        Dim Register As RegisterForm = Global.ProlineParlayMaker.My.MyProject.Forms.RegisterForm
        Register.Show()

        StringAssert.Contains("User Name    :     Sam", Register.txtProgress.Text)
        StringAssert.Contains("Access level :     Registered", Register.txtProgress.Text)
        Assert.IsFalse(Register.btnRegister.Enabled)
    End Sub

End Class
