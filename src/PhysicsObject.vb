' A PictureBox that works as a draggable crop marker: when the mouse is released it measures how
' far it moved from a stored reference point and applies that distance to the crop rectangle
' fields on frmMain. intObjID picks the edge: 0 moves the top edge (Y and height), 1 the bottom
' (height only), 2 the left edge (X and width), 3 the right (width only), and 4 is ignored. Each
' edge is first checked against the opposite marker, and if it has reached or crossed it the span
' collapses to 1 pixel. After the update it refreshes the info display, redraws, repositions the
' markers and can rerun the 3D preview.
Partial Public Class PhysicsObject
    Inherits PictureBox
    Private MainServ As New MainServices
    Private UsrInteract As New UserInteract
    Private ptrXY As Point
    ''' <summary>
    ''' Reference position that MouseUp compares with the current Location to get the signed drag
    ''' distance along the edge's axis.
    ''' </summary>
    Private ptrTempPoint As Point
    Private intDifference As Integer
    ''' <summary>
    ''' MouseUp changes the crop only while this is True, and clears it at the end of every release.
    ''' </summary>
    Public booMouseDown As Boolean = False
    ''' <summary>
    ''' Selects which crop edge this marker drives in MouseUp; values 0 to 3 are handled, and 4
    ''' skips the crop update entirely.
    ''' </summary>
    Public intObjID As Integer
    Public intOriginalID As Integer

    Public Sub New()
        AddHandler Me.MouseDown, AddressOf PhysicsObject_MouseDown
        AddHandler Me.MouseMove, AddressOf PhysicsObject_MouseMove
    End Sub

    ''' <summary>
    ''' Vrati True, ak je 1. vecsie ako 2.; False, ak je 1. mensie ako 2.
    ''' </summary>
    Private Function AorB(ByVal intA As Integer, ByVal intB As Integer) As Boolean
        ' When the two values are equal neither branch returns, so the function yields the Boolean
        ' default False and callers then apply a zero difference.
        If intA > intB Then
            Return True
        ElseIf intA < intB Then
            Return False
        End If
    End Function
    ''' <summary>
    ''' Signed difference; callers rely on the sign, so adding a negative result moves the edge the
    ''' other way.
    ''' </summary>
    Private Function AsuB(ByVal intA As Integer, ByVal intB As Integer) As Integer
        Return intA - intB
    End Function

    Private Sub PhysicsObject_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Try
            If booMouseDown = True And intObjID <> 4 Then
                Select Case intObjID
                    Case 0
                        ' Positive while this marker is still above the south marker; otherwise
                        ' the height collapses to 1 pixel at the bottom.
                        Dim SouthMoveMore As Integer = (frmMain.pobSouth.Top - Me.Top)
                        If SouthMoveMore > 0 Then
                            If AorB(Me.Location.Y, ptrTempPoint.Y) = False Then
                                ' Moving up gives a negative difference: from 100 to 90, AsuB
                                ' returns -10, so CropY drops by 10 and height grows by 10,
                                ' keeping the bottom edge fixed.
                                frmMain.intCropY += AsuB(Me.Location.Y, ptrTempPoint.Y)
                                frmMain.intCropHeight -= AsuB(Me.Location.Y, ptrTempPoint.Y)
                                booIncrease = True
                            End If
                            If AorB(Me.Location.Y, ptrTempPoint.Y) = True Then
                                frmMain.intCropY -= AsuB(ptrTempPoint.Y, Me.Location.Y)
                                frmMain.intCropHeight += AsuB(ptrTempPoint.Y, Me.Location.Y)
                                booIncrease = False
                            End If
                        Else
                            ' Keeps the bottom row: Y advances by height minus 1 before height
                            ' becomes 1.
                            frmMain.intCropY += frmMain.intCropHeight - 1
                            frmMain.intCropHeight = 1
                            booIncrease = False
                        End If
                    Case 1
                        ' The bottom edge only stretches or shrinks the height; CropY is left
                        ' alone.
                        Dim NorthMoveMore As Integer = (Me.Top - frmMain.pobNorth.Top)
                        If NorthMoveMore > 0 Then
                            If AorB(Me.Location.Y, ptrTempPoint.Y) = True Then
                                frmMain.intCropHeight += AsuB(Me.Location.Y, ptrTempPoint.Y)
                                booIncrease = True
                            End If
                            If AorB(Me.Location.Y, ptrTempPoint.Y) = False Then
                                frmMain.intCropHeight -= AsuB(ptrTempPoint.Y, Me.Location.Y)
                                booIncrease = False
                            End If
                        Else
                            frmMain.intCropHeight = 1
                            booIncrease = False
                        End If
                    Case 2
                        Dim EastMoveMore As Integer = (frmMain.pobEast.Left - Me.Left)
                        If EastMoveMore > 0 Then
                            If AorB(Me.Location.X, ptrTempPoint.X) = True Then
                                ' Dragging the left edge right by d shifts X by d and shrinks
                                ' width by d, so the right edge stays where it was.
                                frmMain.intCropX += AsuB(Me.Location.X, ptrTempPoint.X)
                                frmMain.intCropWidth -= AsuB(Me.Location.X, ptrTempPoint.X)
                                booIncrease = False
                            End If
                            If AorB(Me.Location.X, ptrTempPoint.X) = False Then
                                frmMain.intCropX -= AsuB(ptrTempPoint.X, Me.Location.X)
                                frmMain.intCropWidth += AsuB(ptrTempPoint.X, Me.Location.X)
                                booIncrease = True
                            End If
                        Else
                            frmMain.intCropX += frmMain.intCropWidth - 1
                            frmMain.intCropWidth = 1
                            booIncrease = False
                        End If
                    Case 3
                        Dim WestMoveMore As Integer = (Me.Left - frmMain.pobWest.Left)
                        If WestMoveMore > 0 Then
                            If AorB(Me.Location.X, ptrTempPoint.X) = True Then
                                frmMain.intCropWidth += AsuB(Me.Location.X, ptrTempPoint.X)
                                booIncrease = True
                            End If

                            If AorB(Me.Location.X, ptrTempPoint.X) = False Then
                                frmMain.intCropWidth -= AsuB(ptrTempPoint.X, Me.Location.X)
                                booIncrease = False
                            End If
                        Else
                            frmMain.intCropWidth = 1
                            booIncrease = False
                        End If
                End Select
                ' Status text and redraw run only after a handled edge update.
                UsrInteract.DisplayInfo(e)
                frmMain.txtStatusBar.Refresh()
                MainServ.DrawP()
            End If
        Catch ex As Exception
        End Try
        ' Cleared whether or not the update ran, so a later release does nothing unless the flag
        ' is set again.
        booMouseDown = False
        MainServ.AdjustMarkersPos()
        ' The 3D preview is refreshed, by clicking btnRefresh, only while tbb3D is shown in gold.
        If frmMain.tbb3D.BackColor = Color.Gold Then
            frmMain.btnRefresh.PerformClick() 'refresh 3D preview
        End If
    End Sub
End Class
