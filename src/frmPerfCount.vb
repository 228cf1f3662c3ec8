''' <summary>
''' Processor use (the framework's performance counter) and free memory, read every second while
''' the window is open.
''' </summary>
Public Class frmPerfCount
    ''' <summary>
    ''' Rate counters such as this one need two samples, so the first NextValue returns 0 and the
    ''' first reading shown is 0 %.
    ''' </summary>
    Dim pfcProcessor As New PerformanceCounter("Processor", "% Processor Time", "_Total")

    Private Sub frmPerfCount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrRefresh.Start()
        ' Fills the labels straight away instead of after the first timer interval.
        tmrRefresh_Tick(sender, e)
    End Sub

    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        Dim sngProcessor As Single = pfcProcessor.NextValue
        lblProcessor.Text = "Processor: " & Math.Round(sngProcessor) & " %"
        ' Clamped because a ProgressBar throws on a Value outside its range; CInt rounds, so 99.6
        ' gives 100.
        prbProcessor.Value = Math.Max(0, Math.Min(100, CInt(sngProcessor)))
        lblMemory.Text = "Free memory: " & Math.Round(My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024) & " MB"
    End Sub

    Private Sub frmPerfCount_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        tmrRefresh.Stop()
    End Sub

End Class
