' Styles a control as a dark button that turns gold with black text on hover and orange with white
' text while pressed, and otherwise shows dark gray with pale blue text.
Partial Public Class ReachEdButton

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ForeColor = Color.FromArgb(192, 192, 255)
        Me.BackColor = Color.FromArgb(64, 64, 64)
        Me.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub ReachEdButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Me.ForeColor = Color.White
        Me.BackColor = Color.Orange
    End Sub

    ''' <summary>
    ''' Restores the resting colors rather than the hover colors, so after a release the gold
    ''' highlight stays off even while the pointer is still over the control.
    ''' </summary>
    Private Sub ReachEdButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Me.ForeColor = Color.FromArgb(192, 192, 255)
        Me.BackColor = Color.FromArgb(64, 64, 64)
    End Sub

    Private Sub ReachEdButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Me.ForeColor = Color.Black
        Me.BackColor = Color.Gold
    End Sub

    Private Sub ReachEdButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.ForeColor = Color.FromArgb(192, 192, 255)
        Me.BackColor = Color.FromArgb(64, 64, 64)
    End Sub
End Class
