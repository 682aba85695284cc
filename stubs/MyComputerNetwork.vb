' Stands in for My.Computer.Network.DownloadFile under Mono. Mono's DownloadFile(..., showUI:=True,
' ...) always throws NullReferenceException, because its progress dialog (MyProgressDialog) never
' builds its controls. This shadow of My.Computer.Network makes the same download with showUI
' False; every other argument is passed on as the program wrote it.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly NetworkWithoutDialog As New NetworkWithoutProgressDialog

        Public Shadows ReadOnly Property Network As NetworkWithoutProgressDialog
            Get
                Return NetworkWithoutDialog
            End Get
        End Property
    End Class

    Friend Class NetworkWithoutProgressDialog
        Inherits Microsoft.VisualBasic.Devices.Network

        Public Overloads Sub DownloadFile(ByVal address As String, ByVal destinationFileName As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal overwrite As Boolean, ByVal onUserCancel As Microsoft.VisualBasic.FileIO.UICancelOption)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite, onUserCancel)
        End Sub
    End Class

End Namespace
