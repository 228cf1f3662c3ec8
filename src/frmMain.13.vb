Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Gives each selection marker its ID: North 0, South 1, West 2, East 3, Center 4
    Private Sub InitializePhysObj()
        pobNorth.intObjID = 0 : pobSouth.intObjID = 1 : pobWest.intObjID = 2 : pobEast.intObjID = 3 : pobCenter.intObjID = 4
        pobNorth.intOriginalID = 0 : pobSouth.intOriginalID = 1 : pobWest.intOriginalID = 2 : pobEast.intOriginalID = 3 : pobCenter.intOriginalID = 4
    End Sub

    'Keeps the floating control bar at the top right corner of the main window
    Public Sub AdjustControlBox(ByVal frm As Form)
        If booUseSliceControlBox = True Then
            frm.Location = New Point(Me.Right - (frm.Width + 10), Me.Top + 2)
            frm.BringToFront()
        Else
            frm.Hide()
        End If
    End Sub

End Class
