' A form that unlocks the program with a numeric activation code shown against the product ID from
' MainModule. A valid code is saved to the registry and to a serialized file, and then two remote
' folders are created for this product ID and computer. The copy-ID link can pass on to the
' purchase button, which opens the vendor's web page. Every path through the form disposes it when
' it is done.
Imports CalsaVel.Brarora.FTP_CON

Public Class frmAct
    Dim UsrInteract As New UserInteract()
    Private Sub frmAct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Console.Beep()
        Me.txtID.Text = MainModule.lngPID
    End Sub

    Private Sub tbbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbExit.Click
        Me.Dispose()
    End Sub

    Private Sub tbbActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbActivate.Click
        Dim lngCode As Long
        Dim arrSys(1) As Object
        ' Text that is not a whole number in Long's range, such as "12a", fails here, so the form
        ' closes without calling CheckKey.
        If Long.TryParse(Me.txtCode.Text, lngCode) = False Then
            Console.Beep()
            MessageBox.Show("Invalid Activation Code!")
            Me.Dispose()
        Else
            Dim SecManager As New SecMan()
            ' The code is stored only when CheckKey accepts it; otherwise nothing is written.
            If SecManager.CheckKey(lngCode) Then
                UsrInteract.RegInput("D_ENTRY\KEY", txtCode.Text)
                UsrInteract.RegInput("D_ENTRY\USR", My.User.Name)

                ' The file holds the same two values as the registry entries, the code and then
                ' the user name.
                arrSys(0) = txtCode.Text
                arrSys(1) = My.User.Name

                ' The folder must exist before Serialize writes into it.
                My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\MSD")
                MainModule.BinSerW.Serialize(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\MSD" & "\MS_ILL", arrSys, ".sys")
                Console.Beep()
                MessageBox.Show("Activation Was Successful!" & vbCrLf & "The program will be unlocked on the next startup.", "Thank You!")

                ' The parent folder is created before the per-computer subfolder. Failures are
                ' swallowed, so the local activation already saved still stands.
                Try
                    Dim client As New FTPclient("ftp.vendor.example", "YOUR_FTP_USER", "YOUR_FTP_PASSWORD")
                    client.FtpCreateDirectory("/SliceUsers/" & MainModule.lngPID)
                Catch ex As Exception
                End Try

                Try
                    Dim client As New FTPclient("ftp.vendor.example", "YOUR_FTP_USER", "YOUR_FTP_PASSWORD")
                    client.FtpCreateDirectory("/SliceUsers/" & MainModule.lngPID & "/" & My.Computer.Name.ToString)
                Catch ex As Exception
                End Try
                Me.Dispose()
            Else
                Console.Beep()
                MessageBox.Show("Activation Failed!")
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        My.Computer.Clipboard.SetText(txtID.Text)
        Console.Beep()

        Dim dlgResult As MsgBoxResult = MsgBox("Product ID: " & txtID.Text & " was successfully copied to Windows clipboard" & vbCrLf & "Proceed to online purchase form?", vbYesNo, "Buy Online Now?")
        If dlgResult = vbYes Then
            ' The purchase handler disposes this form itself.
            Me.tbbPurchase.PerformClick()
        End If
    End Sub

    Private Sub tbbPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbPurchase.Click
        Try
            OpenWithShell("http://www.vendor.example/buy-slice.html")
        Catch ex As Exception
            MsgBox("System cannot establish communication with 'Vendor software' server!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Network Connection Failed")
        Finally
            ' Runs whether or not the page opened, so the form always closes.
            Me.Dispose()
        End Try
    End Sub
End Class
