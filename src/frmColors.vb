''' <summary>
''' Hue, saturation and lightness of the source image: each change starts again from
''' bmpTmpColor, the untouched copy, and shows the result in imgMain.
''' </summary>
Public Class frmColors
    Dim MainServ As New MainServices

    Private Sub ApplyHSL(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbHue.Scroll, trbSaturation.Scroll, trbLightness.Scroll
        frmMain.imgMain.Image = HSL.HSL(bmpTmpColor, trbHue.Value, trbSaturation.Value, trbLightness.Value)
        MainServ.DrawInstant()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        trbHue.Value = 0 : trbSaturation.Value = 0 : trbLightness.Value = 0
        ApplyHSL(sender, e)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        bmpResizeX = CType(frmMain.imgMain.Image.Clone, Bitmap)
        ResetUndoStorage()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        frmMain.imgMain.Image = CType(bmpTmpColor.Clone, Bitmap)
        MainServ.DrawInstant()
        Me.Close()
    End Sub

End Class
