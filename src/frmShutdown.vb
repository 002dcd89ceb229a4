''' <summary>
''' Schedules a Windows restart at a picked date and time, aborts a pending one, and shows system
''' uptime. The OK handler turns the picker value into a delay for shutdown.exe, and a one-second
''' timer refreshes the uptime label.
''' </summary>
Public Class frmShutdown
    Private WithEvents Tmr As New Timer
    Dim StartTime As DateTime = DateTime.Now
    Private pc As New System.Diagnostics.PerformanceCounter("System", "System Up Time")
    Private Sub frmShutdown_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tmr.Interval = 1000
        Tmr.Start()
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "dd-MM-yyyy HH:mm"
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim iSeconds As Double
        ' Whole seconds from now to the picked time, e.g. 300 for five minutes ahead; past times
        ' give zero or less and are rejected.
        iSeconds = DateDiff(DateInterval.Second, Now, DateTimePicker1.Value)
        If iSeconds > 0 Then
            ' /R restarts rather than shuts down.
            Shell("SHUTDOWN.EXE /R /T " & iSeconds, AppWinStyle.MinimizedFocus)
        Else
            MessageBox.Show("Voer een later tijdstip in!", "Waarschuwing")
        End If
    End Sub
    Private Sub btnAbort_Click(sender As Object, e As EventArgs) Handles btnAbort.Click
        Shell("SHUTDOWN.EXE /a", AppWinStyle.MinimizedFocus)
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        End
    End Sub
    Private Sub Tmr_Tick(sender As Object, e As EventArgs) Handles Tmr.Tick
        Dim objTS As System.TimeSpan
        ' The counter reports seconds, so FromSeconds splits them into days, hours, minutes and
        ' seconds.
        objTS = System.TimeSpan.FromSeconds(pc.NextValue)
        lblUpTime.Text = String.Format("{0} dag(en) {1} Uren {2} Minuten {3} Seconden", objTS.Days, objTS.Hours, objTS.Minutes, objTS.Seconds)
    End Sub
End Class
