''' <summary>
''' Shows the WhatsNew resource text on load, with the caret at the start and nothing selected.
''' </summary>
Public Class WhatsNew

    Private Sub WhatsNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWhatsNew.Text = My.Resources.WhatsNew
        txtWhatsNew.Select(0, 0)
    End Sub

End Class
