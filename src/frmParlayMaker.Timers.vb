Imports ProlineParlayMaker.ProvincesClass
Imports ProlineParlayMaker.MainPage

Partial Public Class frmParlayMaker
    Inherits System.Windows.Forms.Form

#Region "Odds download and GUI failure settings"

    Private StatusFlashColor As Color '' used to hold color changes in Status Strip while downloading web materials

#End Region

    ''' <summary>
    ''' Aims the next automatic download 17 minutes after the last odds update. For example, an
    ''' update at 10:00 checked at 10:05 gives 10:17, 12 minutes ahead, so the interval is 720000
    ''' ms. The timer is switched off first, so Basic users are left with it off.
    ''' </summary>
    Private Sub ResetAutoUpdateTimer()
        timerAutoOddsUpdate.Enabled = False
        If UserAccessLevel = AccessLevels.Basic Then Exit Sub

        Try
            ' If anything here throws, the catch keeps the interval that was set before.
            Dim x As Date = ProlinePayoutOdds.LastUpdateLocal.AddMinutes(17)
            Dim y As TimeSpan = x - Now
            ' With under four minutes to go, or a time already past, it waits a full 17 minutes
            ' (1020000 ms).
            If y.Minutes < 4 Then
                timerAutoOddsUpdate.Interval = 1020000
            Else
                timerAutoOddsUpdate.Interval = y.TotalMilliseconds
            End If
        Catch ex As Exception

        End Try
        ' The timer runs again only while the auto-download menu item is checked.
        timerAutoOddsUpdate.Enabled = mnuAutoDownloadOdds.Checked
    End Sub

    ''' <summary>
    ''' Each tick swaps the status panel between two colours so that it flashes. Refresh repaints
    ''' the strip at once.
    ''' </summary>
    Private Sub timerFlashStatusPanel_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerFlashStatusPanel.Tick
        If ProlineClass.staStatusReport.BackColor = Color.NavajoWhite Then
            StatusFlashColor = Color.Linen
        Else
            StatusFlashColor = Color.NavajoWhite
        End If
        ProlineClass.staStatusReport.BackColor = StatusFlashColor
        ProlineClass.StatusStrip.Refresh()
    End Sub

    ''' <summary>
    ''' Waits while still pumping window messages. The second test ends the wait if Timer (seconds
    ''' since midnight) wraps past midnight.
    ''' </summary>
    Private Sub Pause(ByVal Seconds As Integer)
        Dim intStart As Double
        intStart = Microsoft.VisualBasic.Timer
        Do While Microsoft.VisualBasic.Timer < intStart + Seconds AndAlso Microsoft.VisualBasic.Timer >= intStart
            Application.DoEvents()
        Loop
    End Sub

End Class
