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

    'Mono leaves the other windows disabled when a dialog is disposed instead of closed, as most
    'of this program's dialogs are (its modal loop does not end): the dialog still open on top, or
    'else every window, is enabled again
    Private Sub frmMain_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        AddHandler Application.Idle, Sub()
                                         Dim frmTop As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(frm) frm.Modal And frm.Visible)
                                         For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                                             If Not frm.Enabled And (frmTop Is Nothing Or frm Is frmTop) Then frm.Enabled = True
                                         Next
                                     End Sub
    End Sub

End Class
