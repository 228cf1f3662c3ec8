<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.lblCaptionPenColor = New System.Windows.Forms.Label()
        Me.lblPenColor = New System.Windows.Forms.Label()
        Me.lblCaptionDashStyle = New System.Windows.Forms.Label()
        Me.cobDashStyle = New System.Windows.Forms.ComboBox()
        Me.lblCaptionPenWidth = New System.Windows.Forms.Label()
        Me.nudPenWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblCaptionRegionColor = New System.Windows.Forms.Label()
        Me.lblRegionColor = New System.Windows.Forms.Label()
        Me.lblCaptionRegionWidth = New System.Windows.Forms.Label()
        Me.nudRegionWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblCaptionGridColor = New System.Windows.Forms.Label()
        Me.lblGridColor = New System.Windows.Forms.Label()
        Me.lblCaptionCrossSize = New System.Windows.Forms.Label()
        Me.nudCrossSize = New System.Windows.Forms.NumericUpDown()
        Me.lblCaptionUndoLevels = New System.Windows.Forms.Label()
        Me.nudUndoLevels = New System.Windows.Forms.NumericUpDown()
        Me.lblCaptionInterpolation = New System.Windows.Forms.Label()
        Me.cobInterpolation = New System.Windows.Forms.ComboBox()
        Me.chkSnap = New System.Windows.Forms.CheckBox()
        Me.chkControlBar = New System.Windows.Forms.CheckBox()
        Me.chkTooltips = New System.Windows.Forms.CheckBox()
        Me.chkPreserveZoom = New System.Windows.Forms.CheckBox()
        Me.chkAutoUpdates = New System.Windows.Forms.CheckBox()
        Me.btnThemeEditor = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCaptionPenColor
        '
        Me.lblCaptionPenColor.Location = New System.Drawing.Point(12, 13)
        Me.lblCaptionPenColor.Size = New System.Drawing.Size(150, 20)
        Me.lblCaptionPenColor.TabIndex = 0
        Me.lblCaptionPenColor.Text = "Selection pen colour:"
        Me.lblCaptionPenColor.Name = "lblCaptionPenColor"
        '
        'lblPenColor
        '
        Me.lblPenColor.Location = New System.Drawing.Point(170, 10)
        Me.lblPenColor.Size = New System.Drawing.Size(160, 22)
        Me.lblPenColor.TabIndex = 1
        Me.lblPenColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPenColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPenColor.Name = "lblPenColor"
        '
        'lblCaptionDashStyle
        '
        Me.lblCaptionDashStyle.Location = New System.Drawing.Point(12, 41)
        Me.lblCaptionDashStyle.Size = New System.Drawing.Size(150, 20)
        Me.lblCaptionDashStyle.TabIndex = 2
        Me.lblCaptionDashStyle.Text = "Selection pen style:"
        Me.lblCaptionDashStyle.Name = "lblCaptionDashStyle"
        '
        'cobDashStyle
        '
        Me.cobDashStyle.Location = New System.Drawing.Point(170, 38)
        Me.cobDashStyle.Size = New System.Drawing.Size(160, 22)
        Me.cobDashStyle.TabIndex = 3
        Me.cobDashStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobDashStyle.Name = "cobDashStyle"
        '
        'lblCaptionPenWidth
        '
        Me.lblCaptionPenWidth.Location = New System.Drawing.Point(12, 69)
        Me.lblCaptionPenWidth.Size = New System.Drawing.Size(150, 20)
        Me.lblCaptionPenWidth.TabIndex = 4
        Me.lblCaptionPenWidth.Text = "Selection pen width:"
        Me.lblCaptionPenWidth.Name = "lblCaptionPenWidth"
        '
        'nudPenWidth
        '
        Me.nudPenWidth.Location = New System.Drawing.Point(170, 66)
        Me.nudPenWidth.Size = New System.Drawing.Size(160, 22)
        Me.nudPenWidth.TabIndex = 5
        Me.nudPenWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPenWidth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudPenWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPenWidth.Name = "nudPenWidth"
        '
        'lblCaptionRegionColor
        '
        Me.lblCaptionRegionColor.Location = New System.Drawing.Point(12, 97)
        Me.lblCaptionRegionColor.Size = New System.Drawing.Size(150, 20)
        Me.lblCaptionRegionColor.TabIndex = 6
        Me.lblCaptionRegionColor.Text = "Region pen colour:"
        Me.lblCaptionRegionColor.Name = "lblCaptionRegionColor"
        '
        'lblRegionColor
        '
        Me.lblRegionColor.Location = New System.Drawing.Point(170, 94)
        Me.lblRegionColor.Size = New System.Drawing.Size(160, 22)
        Me.lblRegionColor.TabIndex = 7
        Me.lblRegionColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRegionColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRegionColor.Name = "lblRegionColor"
        '
        'lblCaptionRegionWidth
        '
        Me.lblCaptionRegionWidth.Location = New System.Drawing.Point(12, 125)
        Me.lblCaptionRegionWidth.Size = New System.Drawing.Size(150, 20)
        Me.lblCaptionRegionWidth.TabIndex = 8
        Me.lblCaptionRegionWidth.Text = "Region pen width:"
        Me.lblCaptionRegionWidth.Name = "lblCaptionRegionWidth"
        '
        'nudRegionWidth
        '
        Me.nudRegionWidth.Location = New System.Drawing.Point(170, 122)
        Me.nudRegionWidth.Size = New System.Drawing.Size(160, 22)
        Me.nudRegionWidth.TabIndex = 9
        Me.nudRegionWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRegionWidth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudRegionWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRegionWidth.Name = "nudRegionWidth"
        '
        'lblCaptionGridColor
        '
        Me.lblCaptionGridColor.Location = New System.Drawing.Point(12, 153)
        Me.lblCaptionGridColor.Size = New System.Drawing.Size(150, 20)
        Me.lblCaptionGridColor.TabIndex = 10
        Me.lblCaptionGridColor.Text = "Grid colour:"
        Me.lblCaptionGridColor.Name = "lblCaptionGridColor"
        '
        'lblGridColor
        '
        Me.lblGridColor.Location = New System.Drawing.Point(170, 150)
        Me.lblGridColor.Size = New System.Drawing.Size(160, 22)
        Me.lblGridColor.TabIndex = 11
        Me.lblGridColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGridColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblGridColor.Name = "lblGridColor"
        '
        'lblCaptionCrossSize
        '
        Me.lblCaptionCrossSize.Location = New System.Drawing.Point(12, 181)
        Me.lblCaptionCrossSize.Size = New System.Drawing.Size(150, 20)
        Me.lblCaptionCrossSize.TabIndex = 12
        Me.lblCaptionCrossSize.Text = "Cross size:"
        Me.lblCaptionCrossSize.Name = "lblCaptionCrossSize"
        '
        'nudCrossSize
        '
        Me.nudCrossSize.Location = New System.Drawing.Point(170, 178)
        Me.nudCrossSize.Size = New System.Drawing.Size(160, 22)
        Me.nudCrossSize.TabIndex = 13
        Me.nudCrossSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudCrossSize.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudCrossSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudCrossSize.Name = "nudCrossSize"
        '
        'lblCaptionUndoLevels
        '
        Me.lblCaptionUndoLevels.Location = New System.Drawing.Point(12, 209)
        Me.lblCaptionUndoLevels.Size = New System.Drawing.Size(150, 20)
        Me.lblCaptionUndoLevels.TabIndex = 14
        Me.lblCaptionUndoLevels.Text = "Undo levels:"
        Me.lblCaptionUndoLevels.Name = "lblCaptionUndoLevels"
        '
        'nudUndoLevels
        '
        Me.nudUndoLevels.Location = New System.Drawing.Point(170, 206)
        Me.nudUndoLevels.Size = New System.Drawing.Size(160, 22)
        Me.nudUndoLevels.TabIndex = 15
        Me.nudUndoLevels.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudUndoLevels.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudUndoLevels.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudUndoLevels.Name = "nudUndoLevels"
        '
        'lblCaptionInterpolation
        '
        Me.lblCaptionInterpolation.Location = New System.Drawing.Point(12, 237)
        Me.lblCaptionInterpolation.Size = New System.Drawing.Size(150, 20)
        Me.lblCaptionInterpolation.TabIndex = 16
        Me.lblCaptionInterpolation.Text = "Interpolation:"
        Me.lblCaptionInterpolation.Name = "lblCaptionInterpolation"
        '
        'cobInterpolation
        '
        Me.cobInterpolation.Location = New System.Drawing.Point(170, 234)
        Me.cobInterpolation.Size = New System.Drawing.Size(160, 22)
        Me.cobInterpolation.TabIndex = 17
        Me.cobInterpolation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobInterpolation.Name = "cobInterpolation"
        '
        'chkSnap
        '
        Me.chkSnap.Location = New System.Drawing.Point(12, 266)
        Me.chkSnap.Size = New System.Drawing.Size(318, 20)
        Me.chkSnap.TabIndex = 18
        Me.chkSnap.Text = "Snap windows"
        Me.chkSnap.Name = "chkSnap"
        '
        'chkControlBar
        '
        Me.chkControlBar.Location = New System.Drawing.Point(12, 290)
        Me.chkControlBar.Size = New System.Drawing.Size(318, 20)
        Me.chkControlBar.TabIndex = 19
        Me.chkControlBar.Text = "Floating control bar"
        Me.chkControlBar.Name = "chkControlBar"
        '
        'chkTooltips
        '
        Me.chkTooltips.Location = New System.Drawing.Point(12, 314)
        Me.chkTooltips.Size = New System.Drawing.Size(318, 20)
        Me.chkTooltips.TabIndex = 20
        Me.chkTooltips.Text = "Show tooltips"
        Me.chkTooltips.Name = "chkTooltips"
        '
        'chkPreserveZoom
        '
        Me.chkPreserveZoom.Location = New System.Drawing.Point(12, 338)
        Me.chkPreserveZoom.Size = New System.Drawing.Size(318, 20)
        Me.chkPreserveZoom.TabIndex = 21
        Me.chkPreserveZoom.Text = "Preserve zoom level"
        Me.chkPreserveZoom.Name = "chkPreserveZoom"
        '
        'chkAutoUpdates
        '
        Me.chkAutoUpdates.Location = New System.Drawing.Point(12, 362)
        Me.chkAutoUpdates.Size = New System.Drawing.Size(318, 20)
        Me.chkAutoUpdates.TabIndex = 22
        Me.chkAutoUpdates.Text = "Check for updates automatically"
        Me.chkAutoUpdates.Name = "chkAutoUpdates"
        '
        'btnThemeEditor
        '
        Me.btnThemeEditor.Location = New System.Drawing.Point(12, 392)
        Me.btnThemeEditor.Size = New System.Drawing.Size(110, 26)
        Me.btnThemeEditor.TabIndex = 23
        Me.btnThemeEditor.Text = "Theme Editor..."
        Me.btnThemeEditor.UseVisualStyleBackColor = True
        Me.btnThemeEditor.Name = "btnThemeEditor"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(170, 392)
        Me.btnOK.Size = New System.Drawing.Size(75, 26)
        Me.btnOK.TabIndex = 24
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(255, 392)
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 430)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Program Settings"
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.lblCaptionPenColor)
        Me.Controls.Add(Me.lblPenColor)
        Me.Controls.Add(Me.lblCaptionDashStyle)
        Me.Controls.Add(Me.cobDashStyle)
        Me.Controls.Add(Me.lblCaptionPenWidth)
        Me.Controls.Add(Me.nudPenWidth)
        Me.Controls.Add(Me.lblCaptionRegionColor)
        Me.Controls.Add(Me.lblRegionColor)
        Me.Controls.Add(Me.lblCaptionRegionWidth)
        Me.Controls.Add(Me.nudRegionWidth)
        Me.Controls.Add(Me.lblCaptionGridColor)
        Me.Controls.Add(Me.lblGridColor)
        Me.Controls.Add(Me.lblCaptionCrossSize)
        Me.Controls.Add(Me.nudCrossSize)
        Me.Controls.Add(Me.lblCaptionUndoLevels)
        Me.Controls.Add(Me.nudUndoLevels)
        Me.Controls.Add(Me.lblCaptionInterpolation)
        Me.Controls.Add(Me.cobInterpolation)
        Me.Controls.Add(Me.chkSnap)
        Me.Controls.Add(Me.chkControlBar)
        Me.Controls.Add(Me.chkTooltips)
        Me.Controls.Add(Me.chkPreserveZoom)
        Me.Controls.Add(Me.chkAutoUpdates)
        Me.Controls.Add(Me.btnThemeEditor)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "frmSettings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCaptionPenColor As System.Windows.Forms.Label
    Friend WithEvents lblPenColor As System.Windows.Forms.Label
    Friend WithEvents lblCaptionDashStyle As System.Windows.Forms.Label
    Friend WithEvents cobDashStyle As System.Windows.Forms.ComboBox
    Friend WithEvents lblCaptionPenWidth As System.Windows.Forms.Label
    Friend WithEvents nudPenWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCaptionRegionColor As System.Windows.Forms.Label
    Friend WithEvents lblRegionColor As System.Windows.Forms.Label
    Friend WithEvents lblCaptionRegionWidth As System.Windows.Forms.Label
    Friend WithEvents nudRegionWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCaptionGridColor As System.Windows.Forms.Label
    Friend WithEvents lblGridColor As System.Windows.Forms.Label
    Friend WithEvents lblCaptionCrossSize As System.Windows.Forms.Label
    Friend WithEvents nudCrossSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCaptionUndoLevels As System.Windows.Forms.Label
    Friend WithEvents nudUndoLevels As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCaptionInterpolation As System.Windows.Forms.Label
    Friend WithEvents cobInterpolation As System.Windows.Forms.ComboBox
    Friend WithEvents chkSnap As System.Windows.Forms.CheckBox
    Friend WithEvents chkControlBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkTooltips As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreserveZoom As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents btnThemeEditor As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
