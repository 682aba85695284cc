''' <summary>
''' Returns the trimmed box text as NewBetSize, and on showing selects all of it and focuses the box
''' so typing replaces it.
''' </summary>
Public Class diaEditBetSize

    Public ReadOnly Property NewBetSize() As String
        Get
            Return txtBetSize.Text.Trim
        End Get
    End Property

    Private Sub diaEditBetSize_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtBetSize.SelectAll()
        txtBetSize.Focus()
    End Sub

End Class
