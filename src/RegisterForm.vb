''' <summary>
''' Shows a registration form with fixed introductory text and reports on load whether the program
''' is already registered or in trial. On the Register click it saves the trimmed user name and
''' password to My.Settings and calls MainPage.VerifyUserAccessLevel. It stores the returned level
''' in MainPage.UserAccessLevel and writes one outcome message to txtProgress. The Register button
''' is disabled once registration is accepted or already in place.
''' </summary>
Public Class RegisterForm

    '
    Private Sub RegisterForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim x As String

        x = "PROLINE PARLAYMAKER" & vbCrLf
        x = x & "This program is designed to ease the creating of +ev proline parlays.  "
        x = x & "It is recommended that it be used in conjuction with the web site betsheet.example.  "
        x = x & "Although useful in it's basic form, most of the advanced features are "
        x = x & "available only to subscribers of the BetSheet site." & vbCrLf & vbCrLf
        x = x & "If you are a subscriber to BetSheet then enter your name and password below "
        x = x & "to register this copy." & vbCrLf
        x = x & "Registration data will be confirmed via the internet with betsheet.example"
        '
        txtRegister.Text = x
        ' Cleared first, so users at the Basic level see an empty progress box.
        txtProgress.Text = ""
        If MainPage.UserAccessLevel <> MainPage.AccessLevels.Basic Then
            ' A non-Basic level shows either the registered user and level or, in trial,
            ' MainPage.TrialText with the button left enabled.
            If MainPage.TrialVersion = False Then
                txtProgress.Text = vbCrLf & "  The program has already been registerered" & vbCrLf & vbCrLf
                txtProgress.Text = txtProgress.Text & "  User Name    :     " & My.Settings.UserName & vbCrLf
                txtProgress.Text = txtProgress.Text & "  Access level :     " & MainPage.UserAccessLevel.ToString
                btnRegister.Enabled = False
            Else
                txtProgress.Text = MainPage.TrialText
            End If
        End If
        '
    End Sub
    '
    Private Sub RegisterForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus is set in Shown rather than Load, because a control cannot take focus before the
        ' form is visible.
        txtUserName.Focus()
    End Sub
    '
    Private Sub btnRegister_Click(sender As Object, e As EventArgs) Handles btnRegister.Click
        ' Trimming makes an entry of only spaces count as empty in the check below.
        Dim vUserName As String = txtUserName.Text.Trim
        Dim vPassword As String = txtPassword.Text.Trim
        Dim status As New MainPage.VerifyAccessStatus
        '
        If vUserName = "" Or vPassword = "" Then
            txtProgress.Text = "  You must enter both a User Name and a Password"
            Exit Sub
        End If
        ' Saved before verification; they are cleared again only in the not-recognised branch, so
        ' they stay stored after a connection failure.
        My.Settings.UserName = vUserName
        My.Settings.Password = vPassword
        '
        Me.Cursor = Cursors.WaitCursor
        txtProgress.Text = "  Connecting to betsheet.example" & vbCrLf & "  Please wait ...." & vbCrLf
        MyRoutines.Pause(3)
        '
        Dim res As String = ""
        ' The outcome is tested in a fixed order: a non-empty res first, then a connection-error
        ' status, then a Basic level. For example, an empty res, no connection error and a Basic
        ' level lead to the rejection branch.
        MainPage.UserAccessLevel = MainPage.VerifyUserAccessLevel(status, res)
        If res <> "" Then
            txtProgress.Text = res
            txtProgress.Text = txtProgress.Text & vbCrLf & "  Attempt to connect to betsheet.example failed" & vbCrLf
            txtProgress.Text = txtProgress.Text & "  Please try again later."
        ElseIf status = MainPage.VerifyAccessStatus.VerifyConnectionError Then
            txtProgress.Text = "  Sorry, there was an error connecting to betsheet.example" & vbCrLf
            txtProgress.Text = txtProgress.Text & "  Please try again later." & vbCrLf
        ElseIf MainPage.UserAccessLevel = MainPage.AccessLevels.Basic Then
            txtProgress.Text = "  Sorry, this combination of User Name and Password is not recognised" & vbCrLf
            txtProgress.Text = txtProgress.Text & "  Please contact BetSheet at support@betsheet.example" & vbCrLf
            My.Settings.UserName = ""
            My.Settings.Password = ""
        Else
            txtProgress.Text = "  REGISTRATION ACCEPTED !" & vbCrLf & vbCrLf
            txtProgress.Text = txtProgress.Text & "  Registered user : " & My.Settings.UserName & vbCrLf
            txtProgress.Text = txtProgress.Text & "  Access level :     " & MainPage.UserAccessLevel.ToString
            txtProgress.Text = txtProgress.Text & vbCrLf & vbCrLf &
                    "  EXIT AND RESTART THE PROGRAM TO ENABLE THE REGISTERED FEATURES"
            btnRegister.Enabled = False
        End If
        ' Every branch reaches this reset. The early exit above happens before the wait cursor is
        ' set, so it needs no reset.
        Me.Cursor = Cursors.Default
        Exit Sub
    End Sub
    '
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    '
End Class
