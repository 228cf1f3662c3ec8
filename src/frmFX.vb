' Previews and applies image filters to the main window's image. On load it keeps an untouched
' clone of the main image for Cancel and Reset, and builds a copy scaled to the preview box.
' Choosing a list entry sets up the parameter controls and runs ApplyFilter in test mode on that
' scaled copy. Apply runs the same code on the full main image. Every filter branch first saves
' its source bitmap to TMP\FX.bmp under strDefDir, then passes that path to a routine of the
' imported Image class and shows the bitmap it returns.
Imports System.Runtime.InteropServices
Imports Utilities.Media.Image
Imports System.Drawing.Drawing2D
Public Class frmFX
    ''' <summary>
    ''' Clone of the main image taken at load. Cancel and Reset hand out clones of it, so the buffer
    ''' itself keeps the load-time pixels however often they are used.
    ''' </summary>
    Private BmpBuffer As Bitmap
    ''' <summary>
    ''' Highlight color for the input controls that the selected filter reads.
    ''' </summary>
    Private clrTextColor As Color = Color.Aqua
    ''' <summary>
    ''' Scaled copy of the main image, built once at load. Test-mode filters always read from it, so
    ''' each preview starts from the unfiltered image rather than from the previous preview.
    ''' </summary>
    Private bmpPreview As Bitmap

#Region "Base Functions"
    Private Sub frmFX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Writes the current main image to the shared temp path. Every filter branch in
        ' ApplyFilter overwrites this same file before reading it back.
        frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
        ' Cloned so that later assignments to frmMain.imgMain.Image leave this copy unchanged.
        BmpBuffer = CType(frmMain.imgMain.Image.Clone, Bitmap)
        BmpResize()
    End Sub

    ''' <summary>
    ''' Stretches the whole main image to the preview box size without keeping the aspect ratio. For
    ''' example, a 1024x768 source drawn into a 256x256 box is scaled by 1/4 horizontally and 1/3
    ''' vertically.
    ''' </summary>
    Private Sub BmpResize()
        Dim TBmp As Bitmap, GFX As Graphics, TBmpOutput As Bitmap,
            dstRect As Rectangle, scrRect As Rectangle
        ' Works from a new bitmap built from the main image, not from the displayed image object.
        TBmp = New Bitmap(frmMain.imgMain.Image)
        TBmpOutput = New Bitmap(imgPreview.Width, imgPreview.Height)
        GFX = Graphics.FromImage(TBmpOutput)
        ' Resampling quality comes from the shared itpInterpolation setting.
        GFX.InterpolationMode = itpInterpolation
        '* Setup rectangles
        dstRect = New Rectangle(0, 0, imgPreview.Width, imgPreview.Height)
        scrRect = New Rectangle(0, 0, TBmp.Width, TBmp.Height)
        GFX.DrawImage(TBmp, dstRect, scrRect, GraphicsUnit.Pixel)
        ' Two separate clones go to the preview control and to bmpPreview. This lets TBmpOutput be
        ' disposed below without affecting either one.
        imgPreview.Image = TBmpOutput.Clone
        bmpPreview = TBmpOutput.Clone
        ' Only the temporaries are disposed. The two clones made above remain in use.
        GFX.Dispose()
        TBmp.Dispose()
        TBmpOutput.Dispose()
    End Sub

    ''' <summary>
    ''' Discards every applied filter by putting back a clone of the load-time image, then closes
    ''' the form.
    ''' </summary>
    Private Sub tbbCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbCancel.Click
        frmMain.imgMain.Image = CType(BmpBuffer.Clone, System.Drawing.Image)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Restores both the main image and the preview to their load-time state but keeps the form
    ''' open. Save stays disabled until Apply runs again.
    ''' </summary>
    Private Sub tbbReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbReset.Click
        frmMain.imgMain.Image = CType(BmpBuffer.Clone, Bitmap)
        If intImageMode = 0 Then
            ' When intImageMode is 0, bmpDefault is pointed at the same restored image object, not
            ' at a copy.
            frmMain.bmpDefault = CType(frmMain.imgMain.Image, System.Drawing.Bitmap)
        End If
        ' Shows bmpPreview itself, the unfiltered scaled image, in the preview box.
        imgPreview.Image = bmpPreview
        tbbSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Commits the filtered main image by setting intImageMode to 0 before calling
    ''' AdjustMarkersPos. It then shows bmpCropBitmap in the result box and closes the form.
    ''' </summary>
    Private Sub tbbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbSave.Click
        Dim MainServ As New MainServices
        intImageMode = 0
        MainServ.AdjustMarkersPos()
        frmMain.imgResult.Image = bmpCropBitmap
        ' A gold back color on tbb3D is treated as its active state. Only then is the refresh
        ' button clicked from code.
        If frmMain.tbb3D.BackColor = Color.Gold Then
            frmMain.btnRefresh.PerformClick()
        End If
        Me.Dispose()
    End Sub

    Private Sub tbbApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbApply.Click
        ' intRes reaches 2 only when width and height both exceed 512, because height is checked
        ' only inside the width test. For example, 600x600 gives 2 and asks for confirmation;
        ' 600x400 gives 1 and 400x600 gives 0, so both run without asking.
        Dim intRes As Integer = 0
        If frmMain.imgMain.Image.Width > 512 Then
            intRes += 1
            If frmMain.imgMain.Image.Height > 512 Then
                intRes += 1
            End If
        End If
        If intRes > 1 Then
            ' Large images run only if the user answers Yes. Answering No leaves the image and the
            ' Save button unchanged.
            Dim res As MsgBoxResult = _
                MsgBox("Loaded image is too big for processing!" & _
                vbCrLf & "If you choose to continue the program could crash, are you sure you want to proceed?", _
                MsgBoxStyle.YesNo, "WARNING!!!")
            If res = MsgBoxResult.Yes Then
                ' The title changes and the form repaints before the blocking filter call, so the
                ' message is visible while it works.
                Me.Text = "Processing data - this operation could take a while..."
                Me.Refresh()
                ApplyFilter(False)
                Me.Text = "Filters"
                tbbSave.Enabled = True
                ' As in Reset, when intImageMode is 0, bmpDefault shares the new main image
                ' object.
                If intImageMode = 0 Then
                    frmMain.bmpDefault = CType(frmMain.imgMain.Image, System.Drawing.Bitmap)
                End If
            End If
        ElseIf intRes <= 1 Then
            Me.Text = "Processing data - this operation could take a while..."
            Me.Refresh()
            ApplyFilter(False)
            Me.Text = "Filters"
            tbbSave.Enabled = True
            If intImageMode = 0 Then
                frmMain.bmpDefault = CType(frmMain.imgMain.Image, System.Drawing.Bitmap)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' When booIsTestMode is True, the filter reads bmpPreview and writes the result to imgPreview.
    ''' When it is False, it reads and replaces frmMain.imgMain.Image. The choice is matched against
    ''' the exact text of ListBox1.SelectedItem. An entry that matches no Case runs no filter.
    ''' </summary>
    Private Sub ApplyFilter(ByVal booIsTestMode As Boolean)
        Dim PassNumber As Integer
        ' The form is repainted so the status text shows before the possibly long filter call.
        txtStatusBar.Text = "Processing, please wait..."
        Me.Refresh()
        Dim FilterName As String
        Try
            Select Case ListBox1.SelectedItem
                Case "Sepia"  'Sepia
                    FilterName = "Sepia"
                    Try
                        Select Case booIsTestMode
                            Case False
                                ' Saving comes first because the library routine takes a file
                                ' path. The bitmap it returns then replaces the main image.
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.ConvertSepiaTone(strDefDir & "\TMP\FX.bmp")
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.ConvertSepiaTone(strDefDir & "\TMP\FX.bmp")
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Median" 'Median
                    FilterName = "Median"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                ' nudRange.Value is converted to Integer. Its allowed range is set
                                ' per filter by the selection handler, for example 2 to 5 for
                                ' Median.
                                frmMain.imgMain.Image = Image.MedianFilter(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.MedianFilter(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Laplace Edge Detect" 'Laplace Edge Detect
                    FilterName = "Laplace Edge Detect"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.LaplaceEdgeDetection(strDefDir & "\TMP\FX.bmp")
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.LaplaceEdgeDetection(strDefDir & "\TMP\FX.bmp")
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Jitter" 'Jitter
                    FilterName = "Jitter"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.Jitter(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.Jitter(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Kuwahara Blur" 'Kuwahara Blur
                    FilterName = "Kuwahara Blur"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.KuwaharaBlur(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.KuwaharaBlur(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Gaussian Blur" 'Gaussian Blur
                    FilterName = "Gaussian Blur"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.GaussianBlur(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.GaussianBlur(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Noise" 'Noise
                    FilterName = "Noise"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.AddNoise(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.AddNoise(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Box Blur" 'Box Blur
                    FilterName = "Box Blur"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.BoxBlur(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.BoxBlur(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Dilate" 'Dilate
                    FilterName = "Dilate"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.Dilate(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.Dilate(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Edge Detect" 'Edge Detect
                    FilterName = "Edge Detect"
                    Try
                        ' The text is converted to Single implicitly. Non-numeric text throws here
                        ' and lands in this branch's Catch.
                        Dim sngThreshold As Single = txtThreshold.Text
                        ' A color dialog is shown on every run, including previews. Cancelling it
                        ' skips the filter and leaves the image as it was.
                        Dim colCD As New ColorDialog
                        Select Case booIsTestMode
                            Case False
                                If colCD.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                    frmMain.imgMain.Image = Image.EdgeDetection(strDefDir & "\TMP\FX.bmp", sngThreshold, colCD.Color)
                                End If
                            Case True
                                If colCD.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                    imgPreview.Image = Image.EdgeDetection(strDefDir & "\TMP\FX.bmp", sngThreshold, colCD.Color)
                                End If
                        End Select
                    Catch ex As Exception
                        ' Any exception in this branch, including one raised by EdgeDetection, is
                        ' reported as an invalid threshold.
                        MsgBox("Threshold value: '" & txtThreshold.Text & "' is not valid!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Emboss" 'Emboss
                    FilterName = "Emboss"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.Emboss(strDefDir & "\TMP\FX.bmp")
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.Emboss(strDefDir & "\TMP\FX.bmp")
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Pixelate" 'Pixelate
                    FilterName = "Pixelate"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.Pixelate(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.Pixelate(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Sharpen" 'Sharpen
                    FilterName = "Sharpen"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.SharpenLess(strDefDir & "\TMP\FX.bmp")
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.SharpenLess(strDefDir & "\TMP\FX.bmp")
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Frost Blur" 'SNN Blur
                    FilterName = "Frost Blur"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.SNNBlur(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.SNNBlur(strDefDir & "\TMP\FX.bmp", CType(nudRange.Value, Integer))
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Hard Edge Detect" 'Sobel Edge Detection
                    FilterName = "Hard Edge Detect"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.SobelEdgeDetection(strDefDir & "\TMP\FX.bmp")
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.SobelEdgeDetection(strDefDir & "\TMP\FX.bmp")
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Sobel Emboss" 'Sobel Emboss
                    FilterName = "Sobel Emboss"
                    Try
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                frmMain.imgMain.Image = Image.SobelEmboss(strDefDir & "\TMP\FX.bmp")
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.SobelEmboss(strDefDir & "\TMP\FX.bmp")
                        End Select
                    Catch ex As Exception
                        MsgBox("You must load image!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
                Case "Turbulence" 'Turbulence
                    FilterName = "Turbulence"
                    Try
                        ' Declares three elements, indexes 0 to 2, holding roughness, strength and
                        ' amount.
                        Dim sngArgs(2) As Single
                        ' Converting to Integer rounds the text, for example "2.7" becomes 3. The
                        ' rounded value is written back so the box shows the value actually used.
                        ' This conversion rounds halves to even, so "2.5" becomes 2.
                        sngArgs(0) = CType(txtRough.Text, Integer)
                        txtRough.Text = CType(sngArgs(0), String)
                        ' Strength stays fractional, with no rounding and no write-back.
                        sngArgs(1) = CType(txtStrenght.Text, Single)
                        sngArgs(2) = CType(txtAmount.Text, Integer)
                        txtAmount.Text = CType(sngArgs(2), String)
                        ' Repaints so the rewritten roughness and amount boxes are visible before
                        ' the filter runs.
                        Me.Refresh()
                        Select Case booIsTestMode
                            Case False
                                frmMain.imgMain.Image.Save(strDefDir & "\TMP\FX.bmp")
                                ' The roughness and amount elements already hold whole numbers, so
                                ' converting them back to Integer changes nothing.
                                frmMain.imgMain.Image = Image.Turbulence(strDefDir & "\TMP\FX.bmp", CType(sngArgs(0), Integer), sngArgs(1), CType(sngArgs(2), Integer))
                            Case True
                                bmpPreview.Save(strDefDir & "\TMP\FX.bmp")
                                imgPreview.Image = Image.Turbulence(strDefDir & "\TMP\FX.bmp", CType(sngArgs(0), Integer), sngArgs(1), CType(sngArgs(2), Integer))
                        End Select
                    Catch ex As Exception
                        MsgBox("Invalid arguments for turbolence!", MsgBoxStyle.Exclamation, "FX_LIB Error")
                    End Try
            End Select
        Catch ex As Exception
            ' Reached only by exceptions that are not handled inside a filter branch's own Try.
            MsgBox("Unable to complete the requested operation! Image is too big!", MsgBoxStyle.Exclamation, "")
        End Try
        ' Runs whether or not the filter succeeded, after any error message has been closed.
        txtStatusBar.Text = FilterName & " Filter Completed!"
    End Sub

#Region "Interface Functions"
    ''' <summary>
    ''' Clears every parameter highlight. The Color helpers call it first, so only one filter's
    ''' inputs are highlighted at a time.
    ''' </summary>
    Private Sub ResetColors()
        nudRange.BackColor = Color.WhiteSmoke
        txtAmount.BackColor = Color.WhiteSmoke
        txtRough.BackColor = Color.WhiteSmoke
        txtStrenght.BackColor = Color.WhiteSmoke
        txtThreshold.BackColor = Color.WhiteSmoke
    End Sub
    ''' <summary>
    ''' Highlights only the numeric range control used by most filters.
    ''' </summary>
    Private Sub ColorNudRange()
        ResetColors()
        nudRange.BackColor = clrTextColor
    End Sub
    ''' <summary>
    ''' Highlights only the threshold box that Edge Detect reads.
    ''' </summary>
    Private Sub ColorEdgeDetect()
        ResetColors()
        txtThreshold.BackColor = clrTextColor
    End Sub
    ''' <summary>
    ''' Highlights the three text boxes that Turbulence reads.
    ''' </summary>
    Private Sub ColorTurbolence()
        ResetColors()
        txtAmount.BackColor = clrTextColor
        txtRough.BackColor = clrTextColor
        txtStrenght.BackColor = clrTextColor
    End Sub
    ''' <summary>
    ''' Sets the nudRange limits and default for the chosen filter, highlights its inputs, then
    ''' previews it. Maximum is set before Minimum, and a NumericUpDown clamps its value to the new
    ''' limits. So moving from Kuwahara Blur at 10 to Median first drops the value to 5, and then it
    ''' is set to 2.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            Select Case ListBox1.SelectedItem
                ' No default value is set here, so the previous value carries over, clamped into 1
                ' to 100.
                Case "Noise"
                    nudRange.Maximum = 100
                    nudRange.Minimum = 1
                    ColorNudRange()
                Case "Jitter"
                    nudRange.Maximum = 100
                    nudRange.Minimum = 1
                    nudRange.Value = 3
                    ColorNudRange()
                ' Edge Detect and Turbulence leave the nudRange limits and value as they were,
                ' since neither reads it.
                Case "Edge Detect"
                    ColorEdgeDetect()
                Case "Turbulence"
                    ColorTurbolence()
                Case "Median"
                    nudRange.Maximum = 5
                    nudRange.Minimum = 2
                    nudRange.Value = 2
                    ColorNudRange()
                Case "Frost Blur"
                    nudRange.Maximum = 5
                    nudRange.Minimum = 2
                    nudRange.Value = 2
                    ColorNudRange()
                Case "Kuwahara Blur"
                    nudRange.Maximum = 10
                    nudRange.Minimum = 2
                    nudRange.Value = 2
                    ColorNudRange()
                Case "Gaussian Blur"
                    nudRange.Maximum = 5
                    nudRange.Minimum = 2
                    nudRange.Value = 2
                    ColorNudRange()
                Case "Box Blur"
                    nudRange.Maximum = 5
                    nudRange.Minimum = 2
                    nudRange.Value = 2
                    ColorNudRange()
                Case "Dilate"
                    nudRange.Maximum = 5
                    nudRange.Minimum = 2
                    nudRange.Value = 2
                    ColorNudRange()
                Case "Pixelate"
                    nudRange.Maximum = 100
                    nudRange.Minimum = 2
                    nudRange.Value = 2
                    ColorNudRange()
                ' Covers the filters that take no numeric argument, such as Sepia, Emboss and
                ' Sharpen. The range becomes 0 to 100 with value 1.
                Case Else
                    nudRange.Maximum = 100
                    nudRange.Minimum = 0
                    nudRange.Value = 1
                    ResetColors()
            End Select
            ' Every selection change runs a preview. For Edge Detect, this opens the color dialog
            ' each time.
            ApplyFilter(True)
        Catch ex As Exception
            ' Any exception from the setup above is dropped without a message. ApplyFilter reports
            ' its own errors.
            Return
        End Try
    End Sub
    ''' <summary>
    ''' The Fixed3D border marks the half-transparent state. Each click flips between opacity 0.5
    ''' with an orange button and full opacity with a plain button.
    ''' </summary>
    Private Sub sloTransp_Click(sender As Object, e As EventArgs) Handles sloTransp.Click
        If sloTransp.BorderStyle = BorderStyle.Fixed3D Then
            sloTransp.BorderStyle = BorderStyle.FixedSingle
            sloTransp.BackColor = Color.Transparent
            sloTransp.ForeColor = Color.Black
            Me.Opacity = 1
        Else
            sloTransp.BorderStyle = BorderStyle.Fixed3D
            sloTransp.BackColor = Color.Orange
            sloTransp.ForeColor = Color.White
            Me.Opacity = 0.5
        End If
    End Sub
#End Region
End Class
