''' <summary>
''' Asks for the password of the .slc file in ArrX and opens it only when the password fits.
''' </summary>
Public Class frmAcc
    Dim MainServ As New MainServices

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Try
            ' ArrX(0) holds the stored hash, and the typed password is hashed before comparing. A
            ' wrong one returns without closing, so the user can try again.
            If frmProtect.HashPassword(txtPassword.Text) <> CStr(ArrX(0)) Then
                MsgBox("Wrong password!", MsgBoxStyle.Exclamation, "Access Denied")
                txtPassword.Clear()
                Return
            End If
            frmMain.imgMain.Image = CType(ArrX(1), Bitmap)
            ' A clone keeps bmpResizeX apart from the shown image.
            bmpResizeX = CType(frmMain.imgMain.Image.Clone, Bitmap)
            MainServ.AfterLoad()
            ResetUndoStorage()
            booIsSomethingLoaded = True
            ' ArrX(2) to ArrX(5) are passed to CustomSelect.
            CustomSelect(ArrX(2), ArrX(3), ArrX(4), ArrX(5))
            frmMain.Text = "CalsaVel  Image From: CalsaVel Protected File"
        Catch ex As Exception
            ' Any failure, such as a bad cast of an ArrX entry, lands here, and the form still
            ' closes below.
            MsgBox("Selected file is corrupted or in unsupported file format!", MsgBoxStyle.Exclamation, "File Access Error")
        End Try
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
