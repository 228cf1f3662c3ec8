Partial Public Class UserInteract

    'Which quarter of the selection cross is drawn (0 to 3)
    Public intBeamLocation As Integer
    'The next ShowHideSelection shows the selection when True and hides it when False
    Public booIsSelectionVisible As Boolean = True

#Region "*******Mouse On Source Image*******"

    Public Sub Mouse_Down(ByVal e As MouseEventArgs)
        Select Case e.Button
            Case MouseButtons.Left
                ' With Shift held the current selection stays; without it the press fixes the
                ' start corner of a new selection and hides the markers.
                If booShiftDown = False Then
                    ''Start A New Selection
                    frmMain.ptrSelectionFixedPoint = e.Location
                    frmMain.ptrDown = e.Location
                    SelHide()
                End If
            Case MouseButtons.Right
                ''Clone Region Source
                ptrStartCloneLoc = e.Location
                CreatePatchX()
        End Select
    End Sub

    Public Sub Mouse_Up(ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then Return
        ' With Shift held, a left release ends a clone stroke, which is stored as an undo state
        ' and marks the pattern unsaved.
        If booShiftDown = True Then
            ''Clone Region Stroke Done (one stamp at the release point without Continuous)
            If frmMain.chkSmudge.CheckState = CheckState.Unchecked Then PaintOnSrcImage(e)
            AddMainToUndo()
            booIsPatternSaved = False
        ElseIf frmMain.intCropWidth > 0 And frmMain.intCropHeight > 0 Then
            ''Selection Done
            MainServ.DrawPattern()
            MainServ.AdjustMarkersPos()
            MainServ.ActivateUndo()
            ' Setting the flag first makes ShowHideSelection always show the markers here, and it
            ' leaves the flag False.
            booIsSelectionVisible = True
            ShowHideSelection()
        End If
        DisplayInfo(e)
    End Sub

    Public Sub DisplayInfo(ByVal e As MouseEventArgs)
        ' Every X and Y shown is 4 less than the raw value: pointer X 104 shows as 100.
        frmMain.txtStatusBar.Text = " X: " & (e.X - 4) & "  Y: " & (e.Y - 4) & "   |   Selection X: " & (frmMain.intCropX - 4) & "  Y: " & (frmMain.intCropY - 4) & _
                                    "  W: " & frmMain.intCropWidth & "  H: " & frmMain.intCropHeight
    End Sub

#End Region

#Region "*******Selection Markers*******"

    Public Sub ShowHideSelection()
        If booIsSelectionVisible = True Then
            frmMain.pobCenter.Show() : frmMain.pobNorth.Show() : frmMain.pobSouth.Show() : frmMain.pobWest.Show() : frmMain.pobEast.Show()
            ' The markers are placed after showing them so they match the current selection.
            MainServ.AdjustMarkersPos()
            booIsSelectionVisible = False
        Else
            SelHide()
            booIsSelectionVisible = True
        End If
    End Sub

    Public Sub SelHide()
        frmMain.pobCenter.Hide() : frmMain.pobNorth.Hide() : frmMain.pobSouth.Hide() : frmMain.pobWest.Hide() : frmMain.pobEast.Hide()
        ' imgMain is repainted at once after the markers are hidden.
        frmMain.imgMain.Refresh()
    End Sub

#End Region

End Class
