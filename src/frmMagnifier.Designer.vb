<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMagnifier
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
        Me.imgMagnifier = New System.Windows.Forms.PictureBox()
        Me.panTools = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'imgMagnifier
        '
        Me.imgMagnifier.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgMagnifier.Location = New System.Drawing.Point(5, 5)
        Me.imgMagnifier.Size = New System.Drawing.Size(150, 150)
        Me.imgMagnifier.TabIndex = 0
        Me.imgMagnifier.TabStop = False
        Me.imgMagnifier.Name = "imgMagnifier"
        '
        'panTools
        '
        Me.panTools.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panTools.Location = New System.Drawing.Point(0, 160)
        Me.panTools.Size = New System.Drawing.Size(160, 10)
        Me.panTools.TabIndex = 1
        Me.panTools.Name = "panTools"
        '
        'frmMagnifier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(160, 170)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Magnifier"
        Me.Controls.Add(Me.imgMagnifier)
        Me.Controls.Add(Me.panTools)
        Me.Name = "frmMagnifier"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents imgMagnifier As System.Windows.Forms.PictureBox
    Friend WithEvents panTools As System.Windows.Forms.Panel
End Class
