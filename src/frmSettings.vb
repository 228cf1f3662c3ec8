Imports System.Drawing.Drawing2D

''' <summary>
''' Program settings: the pens, snapping, interpolation, undo levels, cross size, control bar,
''' tooltips, zoom and automatic updates that Kill_Me saves to Settings.sls and Load reads back.
''' They are applied on OK.
''' </summary>
Public Class frmSettings

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both lists are filled before the SelectedItem lines below, which can only select an item
        ' already in the list; DashStyle.Custom and InterpolationMode.Invalid are left out, so
        ' neither can be chosen.
        cobDashStyle.DataSource = [Enum].GetValues(GetType(DashStyle)).Cast(Of DashStyle).Where(Function(d) d <> DashStyle.Custom).ToList
        cobInterpolation.DataSource = [Enum].GetValues(GetType(InterpolationMode)).Cast(Of InterpolationMode).Where(Function(i) i <> InterpolationMode.Invalid).ToList
        ' The swatch labels hold the colours being edited; the pens themselves are not touched
        ' until btnOK.
        lblPenColor.BackColor = frmMain.penMyPen.Color
        cobDashStyle.SelectedItem = frmMain.penMyPen.DashStyle
        ' A pen narrower than 1, e.g. 0.5, shows as 1 here, and pressing OK then writes 1 back to
        ' the pen.
        nudPenWidth.Value = Math.Max(1, CDec(frmMain.penMyPen.Width))
        lblRegionColor.BackColor = frmMain.penRegionPen.Color
        nudRegionWidth.Value = Math.Max(1, CDec(frmMain.penRegionPen.Width))
        lblGridColor.BackColor = penGridPen.Color
        nudCrossSize.Value = intCrossSize
        nudUndoLevels.Value = intUndoState
        cobInterpolation.SelectedItem = itpInterpolation
        ' Snapping is read from the menu text, not a flag: the menu offers "Don't Snap Windows"
        ' while snapping is on, and btnOK writes the text back the same way.
        chkSnap.Checked = frmMain.DontSnapWindowsToolStripMenuItem.Text = "Don't Snap Windows"
        chkControlBar.Checked = booUseSliceControlBox
        chkTooltips.Checked = booTooltip
        chkPreserveZoom.Checked = booPreserveZoomLVL
        chkAutoUpdates.Checked = booAutoUpdates
    End Sub

    'A click on a colour swatch picks its colour
    Private Sub Swatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPenColor.Click, lblRegionColor.Click, lblGridColor.Click
        ' One handler serves all three swatches; the clicked Label is the sender and keeps the
        ' picked colour in its BackColor, so Cancel leaves the pens as they were.
        Dim cdlColor As New ColorDialog With {.Color = CType(sender, Label).BackColor}
        If cdlColor.ShowDialog = Windows.Forms.DialogResult.OK Then CType(sender, Label).BackColor = cdlColor.Color
    End Sub

    Private Sub btnThemeEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThemeEditor.Click
        frmThemeEditor.ShowDialog()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        frmMain.penMyPen.Color = lblPenColor.BackColor
        ' The five marker boxes on frmMain take the pen colour too, so they keep matching the
        ' drawn selection.
        For Each pobMarker In {frmMain.pobNorth, frmMain.pobSouth, frmMain.pobWest, frmMain.pobEast, frmMain.pobCenter}
            pobMarker.BackColor = lblPenColor.BackColor
        Next
        frmMain.penMyPen.DashStyle = CType(cobDashStyle.SelectedItem, DashStyle)
        frmMain.penMyPen.Width = nudPenWidth.Value
        frmMain.penRegionPen.Color = lblRegionColor.BackColor
        frmMain.penRegionPen.Width = nudRegionWidth.Value
        penGridPen.Color = lblGridColor.BackColor
        intCrossSize = nudCrossSize.Value
        itpInterpolation = CType(cobInterpolation.SelectedItem, InterpolationMode)
        ' ResetUndoStorage runs only when the count really changed, so pressing OK with the same
        ' value leaves the undo storage as it was.
        If intUndoState <> nudUndoLevels.Value Then
            intUndoState = nudUndoLevels.Value
            ResetUndoStorage()
        End If
        frmMain.DontSnapWindowsToolStripMenuItem.Text = If(chkSnap.Checked, "Don't Snap Windows", "Snap Windows")
        booUseSliceControlBox = chkControlBar.Checked
        ' With the control bar, frmControlBox is shown owned by frmMain; without it, frmMain's own
        ' control box comes back; AdjustControlBox runs in both cases.
        If booUseSliceControlBox Then frmControlBox.Show(frmMain) Else frmMain.ControlBox = True
        frmMain.AdjustControlBox(frmControlBox)
        booTooltip = chkTooltips.Checked
        ' An inactive ToolTip shows none of its tips, so one switch covers every control on
        ' frmMain.
        frmMain.ToolTip1.Active = booTooltip
        booPreserveZoomLVL = chkPreserveZoom.Checked
        frmMain.mnusPreserveZoomLVL.Text = If(booPreserveZoomLVL, "Don't Preserve Zoom Level", "Preserve Zoom Level")
        booAutoUpdates = chkAutoUpdates.Checked
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
