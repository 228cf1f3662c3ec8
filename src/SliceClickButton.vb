''' <summary>
''' A Label that behaves as a flat button whose colors come from public fields the host can change
''' after construction. A left press shows clrDown and a right press shows clrRightButtonUp, a
''' semi-transparent color with alpha 40, both with a sunken border and light text; release restores
''' the plain border and resting colors. The hover handlers check the border style, so a pressed
''' button keeps its press color while the pointer moves in and out.
''' </summary>
Public Class SliceClickButton
    Inherits Label
    Public clrDown As Color
    Public clrMouseEnter As Color
    Public clrMouseLeave As Color
    Public clrTextButtonOn As Color
    Public clrTextButtonOff As Color
    Public clrRightButtonUp As Color

    Private Sub SliceClickButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.BackColor = clrDown
            Me.BorderStyle = BorderStyle.Fixed3D
            Me.ForeColor = clrTextButtonOn
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Me.BackColor = clrRightButtonUp
            Me.BorderStyle = BorderStyle.Fixed3D
            Me.ForeColor = clrTextButtonOn
        End If
    End Sub

    Private Sub SliceClickButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' A release after either button resets the background to clrMouseLeave, not to the hover
        ' color.
        Me.BackColor = clrMouseLeave
        Me.BorderStyle = BorderStyle.FixedSingle
        Me.ForeColor = clrTextButtonOff
    End Sub

    Private Sub SliceButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' FixedSingle marks the unpressed state; during a press the Fixed3D border keeps hover
        ' colors from being applied.
        If Me.BorderStyle = BorderStyle.FixedSingle Then
            Me.BackColor = clrMouseEnter
        End If
    End Sub
    Private Sub SliceButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        If Me.BorderStyle = BorderStyle.FixedSingle Then
            Me.BackColor = clrMouseLeave
        End If
    End Sub
    Private Sub SliceClickButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseHover
        If Me.BorderStyle = BorderStyle.FixedSingle Then
            Me.BackColor = clrMouseEnter
        End If
    End Sub
    Public Sub New()
        clrDown = Color.Gold
        clrMouseEnter = Color.Beige
        clrMouseLeave = Color.Transparent
        clrTextButtonOn = Color.White
        clrTextButtonOff = Color.Black
        clrRightButtonUp = Color.FromArgb(40, 100, 255, 10)

        Me.BackColor = Color.Transparent
        Me.BorderStyle = BorderStyle.FixedSingle
    End Sub
End Class
