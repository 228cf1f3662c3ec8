<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColors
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
        Me.lblHue = New System.Windows.Forms.Label()
        Me.trbHue = New System.Windows.Forms.TrackBar()
        Me.lblSaturation = New System.Windows.Forms.Label()
        Me.trbSaturation = New System.Windows.Forms.TrackBar()
        Me.lblLightness = New System.Windows.Forms.Label()
        Me.trbLightness = New System.Windows.Forms.TrackBar()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblHue
        '
        Me.lblHue.Location = New System.Drawing.Point(12, 15)
        Me.lblHue.Size = New System.Drawing.Size(80, 20)
        Me.lblHue.TabIndex = 0
        Me.lblHue.Text = "Hue:"
        Me.lblHue.Name = "lblHue"
        '
        'trbHue
        '
        Me.trbHue.Location = New System.Drawing.Point(95, 10)
        Me.trbHue.Size = New System.Drawing.Size(220, 45)
        Me.trbHue.TabIndex = 1
        Me.trbHue.Minimum = -180
        Me.trbHue.Maximum = 180
        Me.trbHue.TickFrequency = 10
        Me.trbHue.Name = "trbHue"
        '
        'lblSaturation
        '
        Me.lblSaturation.Location = New System.Drawing.Point(12, 65)
        Me.lblSaturation.Size = New System.Drawing.Size(80, 20)
        Me.lblSaturation.TabIndex = 2
        Me.lblSaturation.Text = "Saturation:"
        Me.lblSaturation.Name = "lblSaturation"
        '
        'trbSaturation
        '
        Me.trbSaturation.Location = New System.Drawing.Point(95, 60)
        Me.trbSaturation.Size = New System.Drawing.Size(220, 45)
        Me.trbSaturation.TabIndex = 3
        Me.trbSaturation.Minimum = -100
        Me.trbSaturation.Maximum = 100
        Me.trbSaturation.TickFrequency = 10
        Me.trbSaturation.Name = "trbSaturation"
        '
        'lblLightness
        '
        Me.lblLightness.Location = New System.Drawing.Point(12, 115)
        Me.lblLightness.Size = New System.Drawing.Size(80, 20)
        Me.lblLightness.TabIndex = 4
        Me.lblLightness.Text = "Lightness:"
        Me.lblLightness.Name = "lblLightness"
        '
        'trbLightness
        '
        Me.trbLightness.Location = New System.Drawing.Point(95, 110)
        Me.trbLightness.Size = New System.Drawing.Size(220, 45)
        Me.trbLightness.TabIndex = 5
        Me.trbLightness.Minimum = -100
        Me.trbLightness.Maximum = 100
        Me.trbLightness.TickFrequency = 10
        Me.trbLightness.Name = "trbLightness"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(60, 165)
        Me.btnOK.Size = New System.Drawing.Size(75, 26)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(140, 165)
        Me.btnReset.Size = New System.Drawing.Size(75, 26)
        Me.btnReset.TabIndex = 7
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        Me.btnReset.Name = "btnReset"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(220, 165)
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'frmColors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 205)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Colors"
        Me.Controls.Add(Me.lblHue)
        Me.Controls.Add(Me.trbHue)
        Me.Controls.Add(Me.lblSaturation)
        Me.Controls.Add(Me.trbSaturation)
        Me.Controls.Add(Me.lblLightness)
        Me.Controls.Add(Me.trbLightness)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "frmColors"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHue As System.Windows.Forms.Label
    Friend WithEvents trbHue As System.Windows.Forms.TrackBar
    Friend WithEvents lblSaturation As System.Windows.Forms.Label
    Friend WithEvents trbSaturation As System.Windows.Forms.TrackBar
    Friend WithEvents lblLightness As System.Windows.Forms.Label
    Friend WithEvents trbLightness As System.Windows.Forms.TrackBar
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
