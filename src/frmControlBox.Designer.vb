<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControlBox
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
        Me.btnSlice = New System.Windows.Forms.Button()
        Me.rebDockUndock = New System.Windows.Forms.Button()
        Me.rebMaximize = New System.Windows.Forms.Button()
        Me.lblHybrid = New System.Windows.Forms.Label()
        Me.lblFlip = New System.Windows.Forms.Label()
        Me.chkWallX = New System.Windows.Forms.CheckBox()
        Me.chkWallY = New System.Windows.Forms.CheckBox()
        Me.chkMoveResize = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnSlice
        '
        Me.btnSlice.Location = New System.Drawing.Point(0, 0)
        Me.btnSlice.Size = New System.Drawing.Size(22, 22)
        Me.btnSlice.TabIndex = 0
        Me.btnSlice.Text = ""
        Me.btnSlice.UseVisualStyleBackColor = True
        Me.btnSlice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSlice.Name = "btnSlice"
        '
        'rebDockUndock
        '
        Me.rebDockUndock.Location = New System.Drawing.Point(24, 0)
        Me.rebDockUndock.Size = New System.Drawing.Size(30, 22)
        Me.rebDockUndock.TabIndex = 1
        Me.rebDockUndock.Text = " + "
        Me.rebDockUndock.UseVisualStyleBackColor = True
        Me.rebDockUndock.Name = "rebDockUndock"
        '
        'rebMaximize
        '
        Me.rebMaximize.Location = New System.Drawing.Point(56, 0)
        Me.rebMaximize.Size = New System.Drawing.Size(40, 22)
        Me.rebMaximize.TabIndex = 2
        Me.rebMaximize.Text = " [ ] "
        Me.rebMaximize.UseVisualStyleBackColor = True
        Me.rebMaximize.Name = "rebMaximize"
        '
        'lblHybrid
        '
        Me.lblHybrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHybrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblHybrid.Location = New System.Drawing.Point(8, 32)
        Me.lblHybrid.Size = New System.Drawing.Size(112, 20)
        Me.lblHybrid.TabIndex = 3
        Me.lblHybrid.Text = "Hybrid"
        Me.lblHybrid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblHybrid.Name = "lblHybrid"
        '
        'lblFlip
        '
        Me.lblFlip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFlip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblFlip.Location = New System.Drawing.Point(8, 60)
        Me.lblFlip.Size = New System.Drawing.Size(112, 20)
        Me.lblFlip.TabIndex = 4
        Me.lblFlip.Text = "Loop"
        Me.lblFlip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFlip.Name = "lblFlip"
        '
        'chkWallX
        '
        Me.chkWallX.Location = New System.Drawing.Point(8, 88)
        Me.chkWallX.Size = New System.Drawing.Size(120, 20)
        Me.chkWallX.TabIndex = 5
        Me.chkWallX.Text = "Loop X"
        Me.chkWallX.Checked = True
        Me.chkWallX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWallX.Enabled = False
        Me.chkWallX.Name = "chkWallX"
        '
        'chkWallY
        '
        Me.chkWallY.Location = New System.Drawing.Point(8, 112)
        Me.chkWallY.Size = New System.Drawing.Size(120, 20)
        Me.chkWallY.TabIndex = 6
        Me.chkWallY.Text = "Loop Y"
        Me.chkWallY.Checked = True
        Me.chkWallY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWallY.Enabled = False
        Me.chkWallY.Name = "chkWallY"
        '
        'chkMoveResize
        '
        Me.chkMoveResize.Location = New System.Drawing.Point(8, 136)
        Me.chkMoveResize.Size = New System.Drawing.Size(120, 20)
        Me.chkMoveResize.TabIndex = 7
        Me.chkMoveResize.Text = "Move / Resize"
        Me.chkMoveResize.Name = "chkMoveResize"
        '
        'frmControlBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(128, 22)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CalsaVel"
        Me.Controls.Add(Me.btnSlice)
        Me.Controls.Add(Me.rebDockUndock)
        Me.Controls.Add(Me.rebMaximize)
        Me.Controls.Add(Me.lblHybrid)
        Me.Controls.Add(Me.lblFlip)
        Me.Controls.Add(Me.chkWallX)
        Me.Controls.Add(Me.chkWallY)
        Me.Controls.Add(Me.chkMoveResize)
        Me.Name = "frmControlBox"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSlice As System.Windows.Forms.Button
    Friend WithEvents rebDockUndock As System.Windows.Forms.Button
    Friend WithEvents rebMaximize As System.Windows.Forms.Button
    Friend WithEvents lblHybrid As System.Windows.Forms.Label
    Friend WithEvents lblFlip As System.Windows.Forms.Label
    Friend WithEvents chkWallX As System.Windows.Forms.CheckBox
    Friend WithEvents chkWallY As System.Windows.Forms.CheckBox
    Friend WithEvents chkMoveResize As System.Windows.Forms.CheckBox
End Class
