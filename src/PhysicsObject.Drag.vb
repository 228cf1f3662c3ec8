Partial Public Class PhysicsObject

    'True when the last drag made the selection bigger
    Public booIncrease As Boolean

    Private Sub PhysicsObject_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            booMouseDown = True
            ptrXY = e.Location
            ptrTempPoint = Me.Location
        End If
    End Sub

    ''North and South move up and down, West and East sideways, Center moves the whole selection
    Private Sub PhysicsObject_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If booMouseDown = False Then Return
        Select Case intObjID
            Case 0, 1
                Me.Top += e.Y - ptrXY.Y
            Case 2, 3
                Me.Left += e.X - ptrXY.X
            Case 4
                frmMain.intCropX += e.X - ptrXY.X
                frmMain.intCropY += e.Y - ptrXY.Y
                MainServ.AdjustMarkersPos()
        End Select
        UsrInteract.DisplayInfo(e)
    End Sub

End Class
