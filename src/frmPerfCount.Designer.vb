<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPerfCount
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblProcessor = New System.Windows.Forms.Label()
        Me.prbProcessor = New System.Windows.Forms.ProgressBar()
        Me.lblMemory = New System.Windows.Forms.Label()
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblProcessor
        '
        Me.lblProcessor.Location = New System.Drawing.Point(12, 10)
        Me.lblProcessor.Size = New System.Drawing.Size(200, 20)
        Me.lblProcessor.TabIndex = 0
        Me.lblProcessor.Text = "Processor:"
        Me.lblProcessor.Name = "lblProcessor"
        '
        'prbProcessor
        '
        Me.prbProcessor.Location = New System.Drawing.Point(12, 32)
        Me.prbProcessor.Size = New System.Drawing.Size(200, 14)
        Me.prbProcessor.TabIndex = 1
        Me.prbProcessor.Name = "prbProcessor"
        '
        'lblMemory
        '
        Me.lblMemory.Location = New System.Drawing.Point(12, 54)
        Me.lblMemory.Size = New System.Drawing.Size(200, 20)
        Me.lblMemory.TabIndex = 2
        Me.lblMemory.Text = "Free memory:"
        Me.lblMemory.Name = "lblMemory"
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Interval = 1000
        '
        'frmPerfCount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(224, 82)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Performance"
        Me.Controls.Add(Me.lblProcessor)
        Me.Controls.Add(Me.prbProcessor)
        Me.Controls.Add(Me.lblMemory)
        Me.Name = "frmPerfCount"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProcessor As System.Windows.Forms.Label
    Friend WithEvents prbProcessor As System.Windows.Forms.ProgressBar
    Friend WithEvents lblMemory As System.Windows.Forms.Label
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
End Class
