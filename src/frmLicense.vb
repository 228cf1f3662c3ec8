''' <summary>
''' Shows the program's license status in a dialog. On load, a product ID text is built from the
''' shared values lngPID and booIsRegistered, and the status label turns red for trial or green for
''' licensed. Button1 gets focus throughout. Button2 copies RichTextBox1's text to the clipboard,
''' and a click on the logo opens a web site, with a warning box if that fails.
''' </summary>
Public Class frmLicense

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Dispose()
    End Sub

    Private Sub frmLicense_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strPIDtext As String

        ' A zero ID takes priority over the registered flag, so no suffix is added, though the
        ' label colour still follows booIsRegistered.
        If lngPID = 0 Then
            strPIDtext = "the system cannot retrieve" & vbCrLf & "information from 'Brarora' server!"
        ElseIf booIsRegistered = False Then
            ' The suffix marks an unregistered copy, so an ID of 1234 reads "1234 -dm".
            strPIDtext = lngPID & " -dm"
        ElseIf booIsRegistered = True Then
            strPIDtext = lngPID & " -xt"
        End If

        If booIsRegistered = False Then
            Me.lblREG.ForeColor = System.Drawing.Color.Red
            Me.lblREG.Text = "This computer program is in trial period!" & _
            "  Product ID:  " & strPIDtext


        ElseIf booIsRegistered = True Then
            Me.lblREG.ForeColor = System.Drawing.Color.Green
            Me.lblREG.Text = "This computer program is licensed to:   " & _
            My.User.Name & vbCrLf & vbCrLf & "Product ID:  " & strPIDtext
        End If

        Me.Button1.Focus()
    End Sub

    ''' <summary>
    ''' Sends focus straight back to Button1, so the text box never keeps keyboard focus.
    ''' </summary>
    Private Sub RichTextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.GotFocus
        Me.Button1.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        My.Computer.Clipboard.SetText(Me.RichTextBox1.Text)
        Me.Button1.Focus()
    End Sub

    Private Sub imgLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgLogo.Click
        Try
            'Start the vendor's web site
            OpenWithShell("http://www.brarora.example/")
        Catch ex As Exception
            MsgBox("System cannot establish communication with " & _
            "'Brarora software' server!", MsgBoxStyle.Exclamation, "Network Connection Failed")
        End Try
    End Sub


End Class
