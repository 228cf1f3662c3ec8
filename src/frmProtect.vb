Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Saves the source image and the selection as a .slc file behind a password: ArrX holds the
''' password's hash, the image and the selection as CustomSelect takes it (X, Y, W, H).
''' </summary>
Public Class frmProtect

    'The file keeps this hash, not the password
    Public Shared Function HashPassword(ByVal strPassword As String) As String
        Using shaHash As SHA256 = SHA256.Create
            Return Convert.ToBase64String(shaHash.ComputeHash(Encoding.UTF8.GetBytes(strPassword)))
        End Using
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPassword.Text = "" Then
            MsgBox("Type a password for the file!", MsgBoxStyle.Exclamation, "No Password")
        ElseIf txtPassword.Text <> txtConfirm.Text Then
            MsgBox("The passwords don't match!", MsgBoxStyle.Exclamation, "Password Mismatch")
        Else
            Dim sfdSave As New SaveFileDialog
            sfdSave.Title = "Save 'CalsaVel Protected File(*.slc)'"
            sfdSave.Filter = "CalsaVel Protected File(*.slc)|*.slc"
            If sfdSave.ShowDialog = Windows.Forms.DialogResult.OK Then
                ArrX = New Object() {HashPassword(txtPassword.Text), New Bitmap(frmMain.imgMain.Image), _
                                     frmMain.intCropX - 4, frmMain.intCropY - 4, frmMain.intCropWidth, frmMain.intCropHeight}
                Try
                    BinSerW.Serialize(Path.ChangeExtension(sfdSave.FileName, Nothing), ArrX, ".slc")
                Catch ex As Exception
                    MsgBox("Unable to process the file!", MsgBoxStyle.Exclamation, "File Processing Error")
                End Try
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
