''' <summary>
''' Lets the user name the cropped bitmap in MainModule.bmpCropBitmap, pick a bit depth, and hand
''' both to the external editor. The name box loses any character unfit for a file name on every
''' edit and again on submit. SendData then checks that the editor is running and that a request
''' folder exists, writes the converted image, and serializes the name and image together for the
''' editor to read.
''' </summary>
Public Class frmSendToReachEd
    Dim MainServ As New MainServices

    Private Sub frmSendToReachEd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTexInfo.Text = "Texture Info:" & vbCrLf & _
                                    "Dimensions: " & MainModule.bmpCropBitmap.Size.ToString & vbCrLf & _
                                    "Resolution : " & MainModule.bmpCropBitmap.HorizontalResolution & " x " & _
                                    MainModule.bmpCropBitmap.VerticalResolution

        ' Index 1 selects the second entry of the bit depth list as the default when the form
        ' opens.
        comBitdepth.SelectedIndex = 1
    End Sub

    Private Sub txtFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName.TextChanged
        RemoveForbidden(txtFileName)
    End Sub

    Sub RemoveForbidden(ByVal txtFileName As TextBox)
        ' Replace gives Nothing for an empty string, and Mono raises TextChanged again when an empty
        ' TextBox's Text is set to Nothing: an empty name is left as it is, or this and
        ' txtFileName_TextChanged would call each other without end.
        If txtFileName.Text = "" Then Exit Sub
        ' Dots and spaces are removed along with the characters Windows forbids in file names, so
        ' the name cannot carry its own extension.
        For i As Integer = 0 To txtFileName.Text.Length
            txtFileName.Text = Replace(txtFileName.Text, "?", "")
            txtFileName.Text = Replace(txtFileName.Text, "/", "")
            txtFileName.Text = Replace(txtFileName.Text, "\", "")
            txtFileName.Text = Replace(txtFileName.Text, "|", "")
            txtFileName.Text = Replace(txtFileName.Text, "*", "")
            txtFileName.Text = Replace(txtFileName.Text, ":", "")
            txtFileName.Text = Replace(txtFileName.Text, ".", "")
            txtFileName.Text = Replace(txtFileName.Text, ">", "")
            txtFileName.Text = Replace(txtFileName.Text, "<", "")
            txtFileName.Text = Replace(txtFileName.Text, """", "")
            txtFileName.Text = Replace(txtFileName.Text, " ", "")
        Next

        ' Setting Text moves the caret to the start, so it is put back at the end; typing "a?b"
        ' leaves "ab" with the caret after b.
        txtFileName.SelectionStart = txtFileName.Text.Length
    End Sub

    Private Sub ReachEdButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReachEdButton1.Click
        RemoveForbidden(txtFileName)
        If txtFileName.Text = "" Then
            MsgBox("Invalid Texture Name!", MsgBoxStyle.Exclamation, "Data Transfer") : Exit Sub
        End If
        SendData()
        ' The form closes after SendData whether or not the send went through, so SendData's
        ' message boxes are the only feedback.
        Dispose()
    End Sub

    Private Sub SendData()
        If MainModule.bmpCropBitmap Is Nothing Then MsgBox("There is no data to send!", MsgBoxStyle.Exclamation, "Send To ReachEd") : Exit Sub
        If MainServ.IsReachEdRunning = True Then '100% successful transmission
            ' The Temp\Del folder marks a pending request from the editor: no folder means no
            ' request, and deleting it uses the request up, with a failed delete ignored.
            If My.Computer.FileSystem.DirectoryExists(MainModule.strDefDir & "\Temp\Del") Then
                Try
                    System.IO.Directory.Delete(MainModule.strDefDir & "\Temp\Del", True)
                Catch ex As Exception
                End Try

                Dim MyData(1) '0 = Filename ; 1 = Image
                MainModule.bmpCropBitmap = SetBmpBitdepth(MainModule.bmpCropBitmap, comBitdepth.SelectedItem)
                Call New UserInteract().ImageStreamWrite(MainModule.strDefDir & "\TMP.bmp", MainModule.bmpCropBitmap, System.Drawing.Imaging.ImageFormat.Bmp)
                ' Reading the image back from the written file means the serialized image is
                ' exactly what the BMP encoder produced; Image.FromStream needs its stream kept
                ' open while the image is used, so the stream is closed only after serializing and
                ' disposing.
                Dim MyFile As New System.IO.FileStream(MainModule.strDefDir & "\TMP.bmp", IO.FileMode.Open)
                MyData(0) = txtFileName.Text
                MyData(1) = Image.FromStream(MyFile)
                MainModule.BinSerW.Serialize(MainModule.strDefDir & "\TKserw", MyData, ".rdt")
                ' Once written, the image and its file are let go
                CType(MyData(1), Image).Dispose()
                MyFile.Close()

                MainModule.booIsPatternSaved = True
                ' A completed transfer counts as saving the pattern, so the main form is closed as
                ' well.
                frmMain.Dispose()
            Else
                MsgBox("ReachEd hasn't sent a data transfer request!", MsgBoxStyle.Exclamation, "Connection Failed!")
            End If
        Else
            MsgBox("Unable to complete data transfer, CalsaVel has lost connection to ReachEd!" & vbCrLf & "ReachEd is either not running or responding!", MsgBoxStyle.Exclamation, "Cannot Establish Communication With ReachEd")
            ' With the editor unreachable, the main form's send button is hidden so it is not
            ' offered again.
            frmMain.rbtSend.Hide()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes the form without sending anything or changing the bitmap.
        Me.Dispose()
    End Sub

    Private Sub ReachEdButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReachEdButton2.Click
        MsgBox("Rust engine, the core of the game Reach and the world editor ReachEd, is more efficient with 24 and 16 bit Windows bitmap images", vbInformation, "Rust Engine Bit Depth Info")
    End Sub
End Class
