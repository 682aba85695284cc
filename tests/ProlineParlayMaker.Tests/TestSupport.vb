Imports System.Reflection

''' <summary>
''' Joins the tests to the program as it joins itself: the main window is the default instance,
''' its Load is raised without showing it (the expiry check runs in Shown), and each modal dialog
''' that a step opens is answered, or closed, by a timer.
''' </summary>
<SetUpFixture>
Public Class TestSupport

    ''' <summary>
    ''' Each test begins with a clean IxvoTo folder under the temporary HOME that the test command
    ''' sets.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub CleanHome()
        Dim Folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "IxvoTo")
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' A new main window with its Load raised. The old one is disposed and the module's tab names
    ''' are dropped, as a new start of the program would have them; the saved settings are reset
    ''' unless KeepSettings.
    ''' </summary>
    Public Shared Function LoadMainForm(Optional ByVal KeepSettings As Boolean = False) As frmParlayMaker
        Global.ProlineParlayMaker.My.MyProject.Forms.frmParlayMaker = Nothing
        MainPage.TabNamesInUse.Clear()
        If Not KeepSettings Then Global.ProlineParlayMaker.My.MySettings.Default.Reset()
        Dim Form As frmParlayMaker = Global.ProlineParlayMaker.My.MyProject.Forms.frmParlayMaker
        Raise(Form, "Load", EventArgs.Empty)
        Return Form
    End Function

    ''' <summary>Types each play into the tab's box and presses Add, as a user does.</summary>
    Public Shared Sub AddPlays(ByVal Tab As ProlineClass, ByVal ParamArray Texts() As String)
        For Each Text As String In Texts
            Tab.txtPlays.Text = Text
            Raise(Tab.cmdListAdd, "Click", EventArgs.Empty)
        Next
    End Sub

    ''' <summary>Types a payout and a win probability into a play's row, leaving each box.</summary>
    Public Shared Sub Price(ByVal Play As PlayItem, ByVal Payout As String, ByVal Prob As String)
        Play.txtPayout.Text = Payout
        Raise(Play.txtPayout, "LostFocus", EventArgs.Empty)
        Play.txtProbPc.Text = Prob
        Raise(Play.txtProbPc, "LostFocus", EventArgs.Empty)
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as Windows does.</summary>
    Public Shared Sub Raise(ByVal Target As Object, ByVal EventName As String, ByVal e As EventArgs)
        Dim Method As MethodInfo = Target.GetType().GetMethod("On" & EventName, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, New Type() {e.GetType()}, Nothing)
        Method.Invoke(Target, New Object() {e})
    End Sub

    ''' <summary>
    ''' Runs Action while a timer hands each modal dialog that opens to Answer, or closes it.
    ''' Returns each dialog's text: a message box's message, or another dialog's title.
    ''' </summary>
    Public Shared Function Dialogs(ByVal Action As Action, Optional ByVal Answer As Action(Of Form) = Nothing) As List(Of String)
        Dim Seen As New List(Of String)
        Dim Handled As New List(Of Form)
        Dim Watch As New Timer With {.Interval = 50}
        AddHandler Watch.Tick,
            Sub()
                Dim Open As New List(Of Form)
                For Each Dialog As Form In Application.OpenForms
                    Open.Add(Dialog)
                Next
                For Each Dialog As Form In Open
                    If Dialog.Modal AndAlso Not Handled.Contains(Dialog) Then
                        Handled.Add(Dialog)
                        Dim Message As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                        Seen.Add(If(Message Is Nothing, Dialog.Text, CStr(Message.GetValue(Dialog))))
                        If Answer Is Nothing OrElse Message IsNot Nothing Then Dialog.Close() Else Answer(Dialog)
                    End If
                Next
            End Sub
        Watch.Start()
        Try
            Action()
        Finally
            Watch.Stop()
            Watch.Dispose()
        End Try
        Return Seen
    End Function

End Class
