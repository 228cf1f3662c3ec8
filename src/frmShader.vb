''' <summary>
''' A tool window that replaces the main form's image with a bump map, a normal map or a procedural
''' cellular texture. On load it clones the current image into frmMain.bmpDefault, and both maps are
''' built from that clone rather than from the bitmap passed in. Each button sets intImageMode,
''' builds the image, calls AdjustMarkersPos, and then disposes the form. The bump and normal
''' buttons also show bmpCropBitmap in frmMain.imgResult.
''' </summary>
Public Class frmShader

    ''' <summary>
    ''' The clone taken here is the source for every bump or normal map, so maps are built from the
    ''' image as it was when this form loaded.
    ''' </summary>
    Private Sub frmShader_Load(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles MyBase.Load
        'clone photo for works 
        frmMain.bmpDefault = CType(frmMain.imgMain.Image.Clone(), Bitmap)
    End Sub

    Private Sub CellularMap()
        'generating cellular texture
        Me.Text = "Working..."
        ' Refresh repaints the form so the "Working..." title shows before generation blocks the
        ' UI thread.
        Me.Refresh()

        frmMain.imgMain.Image = Utilities.Media.Image.Procedural.CellularTexture.Generate( _
            frmMain.imgMain.Image.Width, _
            frmMain.imgMain.Image.Height, _
            CInt(Me.nudPoints.Value), _
            CInt(Me.nudSeed.Value))

    End Sub

    Private Sub SizeCheck(ByVal bmpBitmap As Bitmap, ByVal booBumpOrNorm As Boolean)

        Me.Text = "Working..."
        Me.Refresh()


        ' CBool of a CheckState gives True for Checked and False for Unchecked.
        Dim cBump As New Utilities.Media.Image.BumpMap(CBool(chkDirection.CheckState))
        Dim intSizechecker As Integer
        Dim cNormal As New Utilities.Media.Image.NormalMap

        ' The warning needs both limits exceeded: 1024x500 scores 1 and skips it, while 1024x768
        ' scores 2 and asks first.
        If bmpBitmap.Width > 800 Then : intSizechecker += 1 : End If
        If bmpBitmap.Height > 600 Then : intSizechecker += 1 : End If

        If intSizechecker > 1 Then
            Dim result As MsgBoxResult = MsgBox("Selected image is too big for processing!" + vbNewLine + _
            "If you choose to continue the program could stop working, are you sure you want to proceed?", _
            MsgBoxStyle.YesNo, "WARNING!!!")
            ' If the user answers No, no map is made and the image stays as it was. The calling
            ' button still goes on to adjust markers and dispose the form.
            Select Case result
                Case MsgBoxResult.Yes
                    Select Case booBumpOrNorm
                        Case False
                            frmMain.imgMain.Image = cBump.Create(frmMain.bmpDefault, CBool(chkMapInvert.CheckState))
                            intImageMode = 2
                        Case True
                            frmMain.imgMain.Image = cNormal.Create(frmMain.bmpDefault, CBool(chkMapInvert.CheckState), CBool(chkDirection.CheckState), CBool(chkNormalization.CheckState))
                            intImageMode = 1
                    End Select
            End Select
        Else
            Select Case booBumpOrNorm
                Case False
                    frmMain.imgMain.Image = cBump.Create(frmMain.bmpDefault, CBool(chkMapInvert.CheckState))
                    intImageMode = 2
                Case True
                    frmMain.imgMain.Image = cNormal.Create(frmMain.bmpDefault, CBool(chkMapInvert.CheckState), CBool(chkDirection.CheckState), CBool(chkNormalization.CheckState))
                    intImageMode = 1
            End Select
        End If

    End Sub

    Private Sub chkDirection_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDirection.CheckedChanged
        Select Case chkDirection.CheckState
            Case CheckState.Checked : chkDirection.Text = "Light Direction: Top to Bottom"
            Case CheckState.Unchecked : chkDirection.Text = "Light Direction: Left to Right"
        End Select
    End Sub

    Private Sub Create_BmNm(ByVal booNB As Boolean)

        ' Both branches pass the flag on unchanged: False builds a bump map and True builds a
        ' normal map.
        Select Case booNB
            Case False
                SizeCheck(CType(frmMain.imgMain.Image, Bitmap), False)
            Case True
                SizeCheck(CType(frmMain.imgMain.Image, Bitmap), True)
        End Select

    End Sub

    Private Sub btnBump_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBump.Click

        Dim objServe As New MainServices
        Try
            intImageMode = 2
            Create_BmNm(False)
            objServe.AdjustMarkersPos()
            frmMain.imgResult.Image = CType(bmpCropBitmap, Image)
            ' Dispose sits inside the Try, so after a failure the form stays open and the user can
            ' try again.
            Dispose()
        Catch ex As Exception
            MsgBox("Unable to create the bump map!", MsgBoxStyle.Exclamation, "Bump Map Error")

        End Try

    End Sub

    Private Sub btnNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNormal.Click

        Dim objServe As New MainServices
        Try
            intImageMode = 1
            Create_BmNm(True)
            objServe.AdjustMarkersPos()
            frmMain.imgResult.Image = CType(bmpCropBitmap, Image)
            Dispose()
        Catch ex As Exception
            MsgBox("Unable to create the normal map!", MsgBoxStyle.Exclamation, "Normal Map Error")

        End Try


    End Sub

    Private Sub btnCellular_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCellular.Click

        Dim objServe As New MainServices
        CellularMap()

        If chkInvertCellular.CheckState = CheckState.Checked Then
            Dim objFilter As New FilterGen
            ' The negative is applied to the freshly generated texture, not to the original photo.
            objFilter.negative(frmMain.imgMain.Image)
        End If

        objServe.AdjustMarkersPos()
        Dispose()

    End Sub

End Class
