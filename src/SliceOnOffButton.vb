''' <summary>
''' A Label shown as a transparent bordered button that turns beige while hovered and goes back to
''' transparent when the pointer leaves. Hover changes apply only while the border is FixedSingle,
''' so code that sets another border style keeps its own background.
''' </summary>
Public Class SliceOnOffButton
    Inherits Label
    Public clrMouseEnter As Color
    Public clrMouseLeave As Color
    Private Sub SliceButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        If Me.BorderStyle = BorderStyle.FixedSingle Then
            Me.BackColor = clrMouseEnter
        End If
    End Sub
    Private Sub SliceOnOffButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseHover
        If Me.BorderStyle = BorderStyle.FixedSingle Then
            Me.BackColor = clrMouseEnter
        End If
    End Sub
    Private Sub SliceButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        If Me.BorderStyle = BorderStyle.FixedSingle Then
            Me.BackColor = clrMouseLeave
        End If
    End Sub
    ''' <summary>
    ''' These hover colors are public fields, so the host can replace them after construction.
    ''' </summary>
    Public Sub New()
        clrMouseEnter = Color.Beige
        clrMouseLeave = Color.Transparent

        Me.BackColor = Color.Transparent
        Me.BorderStyle = BorderStyle.FixedSingle
    End Sub
End Class
