''' <summary>
''' Loads a web page in the form's WebBrowser and returns its HTML text. Start navigates and then
''' polls the flag set by the DocumentCompleted handler.
''' </summary>
Public Class WebPageViewer

    Private bDocumentCompleted As Boolean
    Private sPageText As String

    Public Sub New()
        MyBase.New()

        'This call is required For the Windows Form Designer.
        InitializeComponent()

    End Sub


    Public Sub Start(ByVal Url As String)
        bDocumentCompleted = False

        sPageText = ""

        ' The flag is checked up to 15 times, with MyRoutines.Pause(1) between checks, and the
        ' text is read either way. Any exception, such as a malformed URL, leaves Document empty.
        Try
            WebBrowser1.Navigate(New Uri(Url))

            For n = 1 To 15
                If bDocumentCompleted Then Exit For
                MyRoutines.Pause(1)
            Next

            sPageText = WebBrowser1.DocumentText

        Catch ex As Exception

        End Try

    End Sub

    Public ReadOnly Property Document As String
        Get
            Document = sPageText
        End Get

    End Property


    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        bDocumentCompleted = True
    End Sub


End Class
