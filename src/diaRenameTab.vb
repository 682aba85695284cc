Public Class diaRenameTab

    Public Sub New(ByVal TabName As String)

        ' This call is required by the designer.
        InitializeComponent()

        txtTabName.Text = TabName
    End Sub

End Class
