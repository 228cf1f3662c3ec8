' Collects batch texture-conversion settings from the form's controls into the numbered
' strBatchArgs slots, builds a de-duplicated list of image files, previews one file with the
' current settings, and hands the file list to the batch info window. frmBatch_Load resets all
' fourteen slots (0 to 13) to defaults, and each control's change handler then rewrites its own
' slot as the user edits. btnStart_Click derives the remaining slots (resize text, map mode,
' invert, normalization), shows a summary, copies the list into strBatchFileCollection and opens
' frmBatchInfo. Several check boxes constrain each other: map options fall back when no map is
' chosen, and resize-only mode forces resizing on and parks the chosen generator.
Imports System.Diagnostics.FileVersionInfo
Imports System.Diagnostics
Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class frmBatchConfig

    ''' <summary>
    ''' Helper used to filter the suffix text, read non-TGA images and resize bitmaps for the
    ''' preview.
    ''' </summary>
    Dim UsrInteract As New UserInteract
    ''' <summary>
    ''' Texture generator behind InstantTexture, InstantTexture2x2 and InstantDiagonal; only the
    ''' preview path uses it in this form.
    ''' </summary>
    Dim BatchTex As New BatchInstantTexture

    ''' <summary>
    ''' Holds the image most recently loaded or produced by TexturePreview, and is the bitmap shown
    ''' in frmMain's preview. InstantDiagonal also passes it as its last argument.
    ''' </summary>
    Dim bmpBatchBuffer As Bitmap
    ''' <summary>
    ''' Remembers the generator code from slot 0 while resize-only mode has replaced it with 3, so
    ''' that unchecking chkOnlyRes can restore it.
    ''' </summary>
    Dim strTmpBatchArg As String

    Public Sub New()
        InitializeComponent()
        ' The size handlers are attached here, after InitializeComponent, rather than with
        ' Handles. As a result, values the designer assigns during initialization do not write
        ' into szeNewBatchSize.
        AddHandler nudHeight.ValueChanged, AddressOf nudHeight_ValueChanged
        AddHandler nudWidth.ValueChanged, AddressOf nudWidth_ValueChanged
    End Sub

    Private Sub frmBatchConfig_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Disable is run again on every resize, not only on load.
        Disable(Me)
    End Sub

    Private Sub chkUserepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUserepeat.CheckedChanged
        'if check box is checked enable input for using repeat
        If Me.chkUserepeat.CheckState = CheckState.Checked Then
            ' Turning repeat on starts it at 1; turning it off stores 0, which InstantTexture and
            ' InstantTexture2x2 treat as no extra passes.
            Me.nudRepeat.Enabled = True
            ' Enabling repeat with 1 means two generator passes, because the loops in
            ' InstantTexture run from 0 to the repeat count inclusive.
            Me.nudRepeat.Value = 1
        Else
            Me.nudRepeat.Enabled = False
            Me.nudRepeat.Value = 0
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Clears every loaded file but leaves strBatchFileCollection untouched; that array is
            ' only rebuilt when a batch is confirmed in btnStart_Click.
            Me.lstFileList.Items.Clear()
            Me.txtStatusBar.Text = "all files have been unloaded"
        Catch ex As Exception
            MsgBox("There is nothing to unload!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "File List Is Empty")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' With no selection, SelectedItem is Nothing and ToString throws; the empty Catch
            ' swallows it, so neither the status text nor the list changes.
            Me.txtStatusBar.Text = "file: " + My.Computer.FileSystem.GetName(Me.lstFileList.SelectedItem.ToString()) + " have been unloaded"
            Me.lstFileList.Items.RemoveAt(Me.lstFileList.SelectedIndex)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lstFileList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstFileList.KeyUp
        Try
            If e.KeyCode = Keys.Delete Then
                ' Same removal as Button2_Click, triggered by the Delete key; a missing selection
                ' is swallowed in the same way.
                Me.txtStatusBar.Text = "file: " + My.Computer.FileSystem.GetName(Me.lstFileList.SelectedItem.ToString()) + " have been unloaded"
                Me.lstFileList.Items.RemoveAt(Me.lstFileList.SelectedIndex)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub rbtInstantDiagonal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtInstantDiagonal.CheckedChanged
        'write and send variable settings for instant diagonal to instant diagonal function
        'enable/disable repeat
        Select Case Me.rbtInstantDiagonal.Checked
            ' Leaving Instant Diagonal re-enables both repeat controls, so nudRepeat becomes
            ' editable even when chkUserepeat is still unchecked.
            Case Is = False
                Me.grpInstantDiagonal.Enabled = False
                Me.chkUserepeat.Enabled = True
                Me.nudRepeat.Enabled = True
            Case Is = True
                Me.grpInstantDiagonal.Enabled = True
                ' Selecting diagonal mode copies the current retouch and direction choices into
                ' slots 1 and 5 at once, because their own handlers only fire when those controls
                ' change.
                strBatchArgs(0) = 2
                'detects retouch setting and selected direction
                If Me.chkDiagonalRetouch.CheckState = CheckState.Checked Then
                    strBatchArgs(1) = 1
                Else
                    strBatchArgs(1) = 0
                End If
                If Me.rbtVert.Checked Then
                    strBatchArgs(5) = 1
                Else
                    strBatchArgs(5) = 0
                End If
                'on instant diagonal repeating forced to 0
                Me.chkUserepeat.CheckState = CheckState.Unchecked
                Me.chkUserepeat.Enabled = False
                Me.nudRepeat.Enabled = False
        End Select
    End Sub

    Private Sub rbtNewFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNewFile.CheckedChanged
        'sets new suffix
        Select Case Me.rbtNewFile.Checked
            Case Is = False
                Me.txtNewSuffix.Enabled = False
            Case Is = True
                Me.txtNewSuffix.Enabled = True
                ' Only the checked side writes slot 6. When this radio is unchecked, slot 6 is
                ' written by whichever of rbtRewriteFile or rbtWriteIntoSpecificLocation becomes
                ' checked.
                strBatchArgs(6) = 1
        End Select
    End Sub

    Private Sub txtNewSuffix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewSuffix.TextChanged
        ' Assigning Text inside TextChanged raises the event again, and replacing the text moves
        ' the caret. Resetting SelectionStart keeps typing at the end.
        Me.txtNewSuffix.Text = UsrInteract.RemoveForbidden(Me.txtNewSuffix.Text)
        Me.txtNewSuffix.SelectionStart = Me.txtNewSuffix.Text.Length
        If Me.txtNewSuffix.Text = "" Then
            ' An emptied box is refilled with "_1", so slot 7 never receives an empty suffix from
            ' this handler.
            Me.txtNewSuffix.Text = "_1"
        End If
        strBatchArgs(7) = Me.txtNewSuffix.Text
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim intFile As Integer
        Dim strBatchInfoText(13) As String
        ' The folder check runs before anything else. Choosing Yes browses, then re-enters this
        ' handler through PerformClick, so the whole start sequence repeats with the new path
        ' before the outer call exits.
        If Me.txtPath.Text = "" And Me.rbtWriteIntoSpecificLocation.Checked = True Then
            Dim intQuestion As MsgBoxResult
            intQuestion = MsgBox("You must select an output folder for the converted files! Browse for folder now?", MsgBoxStyle.YesNo, "Select Output Folder?")
            If intQuestion = MsgBoxResult.Yes Then
                Me.btnBrowse.PerformClick()
                Me.btnStart.PerformClick()
            End If
            Exit Sub
        End If

        ' Slots hold strings, so comparisons such as "= 2" and "<> 1" rely on VB's implicit
        ' string-to-number conversion. The retouch text is only meaningful for Instant Diagonal
        ' (code 2).
        Select Case strBatchArgs(0)
            Case Is = 2
                Select Case strBatchArgs(1)
                    Case Is = "0"
                        strBatchInfoText(1) = "Retouch Off"
                    Case Is = "1"
                        strBatchInfoText(1) = "Retouch On"
                End Select
            Case Else
                strBatchInfoText(1) = "Nothing"
        End Select
        Select Case strBatchArgs(0)
            Case Is = "0"
                strBatchInfoText(0) = "Instant Texture"
            Case Is = "1"
                strBatchInfoText(0) = "Instant Texture With 2x2"
            Case Is = "2"
                strBatchInfoText(0) = "Instant Diagonal"
        End Select
        ' Slot 6 holds "0" for rewrite, "1" for a new suffixed file, or otherwise the output
        ' folder path; that path is displayed from txtPath.
        Select Case strBatchArgs(6)
            Case Is = "0"
                strBatchInfoText(6) = "Rewrite Source File"
            Case Is = "1"
                strBatchInfoText(6) = "Create New File: " + Me.txtNewSuffix.Text
            Case Else
                strBatchInfoText(6) = Me.txtPath.Text
        End Select
        ' Range and step are hidden only for the 2x2 generator (code 1). Resize-only mode (code 3)
        ' still shows them.
        If strBatchArgs(0) <> 1 Then
            strBatchInfoText(2) = Me.nudRange.Value
        Else
            strBatchInfoText(2) = "Nothing"
        End If
        If strBatchArgs(0) <> 1 Then
            strBatchInfoText(3) = Me.nudStep.Value
        Else
            strBatchInfoText(3) = "Nothing"
        End If
        strBatchInfoText(4) = Me.nudRepeat.Value & " times"
        If strBatchArgs(0) = 2 Then
            Select Case strBatchArgs(5)
                Case Is = "0"
                    strBatchInfoText(5) = "Horizontal"
                Case Is = "1"
                    strBatchInfoText(5) = "Vertical"
            End Select
        Else
            strBatchInfoText(5) = "Nothing"
        End If
        ' Slot 8 was already encoded by chkOpen and chkShow: 0 means both, 1 open folder only, 2
        ' log only, and 3 neither.
        Select Case strBatchArgs(8)
            Case "0"
                strBatchInfoText(8) = "Open Containing Folder and Show Conversion Log"
            Case "1"
                strBatchInfoText(8) = "Open Containing Folder"
            Case "2"
                strBatchInfoText(8) = "Show Conversion Log"
            Case "3"
                strBatchInfoText(8) = "Do Nothing"
        End Select
        ' A "True" slot 9 is replaced by its descriptive text, and szeNewBatchSize is set from the
        ' two spinners. The Decimal values are converted implicitly to the Integer arguments of
        ' Size.
        Select Case strBatchArgs(9)
            Case Is = "True"
                strBatchArgs(9) = "New Size: W: " & Me.nudWidth.Value & "H: " & Me.nudHeight.Value
                szeNewBatchSize = New Size(Me.nudWidth.Value, Me.nudHeight.Value)
                strBatchInfoText(9) = "New Size: W: " & Me.nudWidth.Value & "H: " & Me.nudHeight.Value
            Case Is = "Nothing"
                strBatchArgs(9) = "Nothing"
                strBatchInfoText(9) = "Nothing"
        End Select
        ' The three map boxes are encoded into slot 10: 0 normal, 1 bump, 2 both, 4 none, 30, 31
        ' and 32 for the same maps with no seam retouch. The combination map-only with neither map
        ' is not listed. chkNormal_CheckedChanged and chkBump_CheckedChanged clear chkMapOnly when
        ' both maps go off, so that combination keeps whatever slot 10 held before.
        If Me.chkBump.CheckState = CheckState.Checked And Me.chkNormal.CheckState = CheckState.Checked And Me.chkMapOnly.CheckState = CheckState.Unchecked Then
            strBatchInfoText(10) = "Normal Map, Bump Map"
            strBatchArgs(10) = 2
        End If
        If Me.chkBump.CheckState = CheckState.Checked And Me.chkNormal.CheckState = CheckState.Checked And Me.chkMapOnly.CheckState = CheckState.Checked Then
            strBatchInfoText(10) = "Normal Map, Bump Map, no seam retouch"
            strBatchArgs(10) = 32
        End If
        If Me.chkBump.CheckState = CheckState.Checked And Me.chkNormal.CheckState = CheckState.Unchecked And Me.chkMapOnly.CheckState = CheckState.Unchecked Then
            strBatchInfoText(10) = "Bump Map"
            strBatchArgs(10) = 1
        End If
        If Me.chkBump.CheckState = CheckState.Unchecked And Me.chkNormal.CheckState = CheckState.Checked And Me.chkMapOnly.CheckState = CheckState.Unchecked Then
            strBatchInfoText(10) = "Normal Map"
            strBatchArgs(10) = 0
        End If
        If Me.chkBump.CheckState = CheckState.Checked And Me.chkNormal.CheckState = CheckState.Unchecked And Me.chkMapOnly.CheckState = CheckState.Checked Then
            strBatchInfoText(10) = "Bump Map, no seam retouch"
            strBatchArgs(10) = 31
        End If
        If Me.chkBump.CheckState = CheckState.Unchecked And Me.chkNormal.CheckState = CheckState.Checked And Me.chkMapOnly.CheckState = CheckState.Checked Then
            strBatchInfoText(10) = "Normal Map, no seam retouch"
            strBatchArgs(10) = 30
        End If
        If Me.chkBump.CheckState = CheckState.Unchecked And Me.chkNormal.CheckState = CheckState.Unchecked And Me.chkMapOnly.CheckState = CheckState.Unchecked Then
            strBatchInfoText(10) = "Nothing"
            strBatchArgs(10) = 4
        End If
        ' Slot 11 becomes "0" or "1" here, replacing the load-time "2". An indeterminate check
        ' state would leave both the slot and its text unchanged.
        Select Case Me.chkInvert.CheckState
            Case Is = CheckState.Checked
                strBatchInfoText(11) = "1"
                strBatchArgs(11) = "1"
            Case Is = CheckState.Unchecked
                strBatchInfoText(11) = "0"
                strBatchArgs(11) = "0"
        End Select
        If Me.rbtNewFile.Checked Then
            strBatchInfoText(7) = Me.txtNewSuffix.Text
        Else
            strBatchInfoText(7) = "Nothing"
        End If
        ' CheckState converts to its numeric value, so slot 13 becomes "1" when checked and "0"
        ' when unchecked.
        strBatchArgs(13) = Me.chkNormalization.CheckState

        If Me.lstFileList.Items.Count = 0 Then
            Dim intQuestion As MsgBoxResult
            intQuestion = MsgBox("File list is empty! Load files now?", MsgBoxStyle.YesNo, "No Files Loaded")
            If intQuestion = MsgBoxResult.Yes Then
                ' As with the folder prompt, Yes opens the add-files dialog and then re-runs the
                ' whole start handler, so an empty list after cancelling the dialog asks again.
                Me.btnAddFiles.PerformClick()
                Me.btnStart.PerformClick()
            End If
            Exit Sub
        Else
            Try
                Dim intAnswer As MsgBoxResult
                intAnswer = MsgBox("Batch Processing will start with the following configuration:" + vbNewLine + vbNewLine + _
                               " - selected texture generator: " & vbNewLine & strBatchInfoText(0) + vbNewLine + _
                               " - 'Instant Diagonal' seam retouch: " & vbNewLine & strBatchInfoText(1) + vbNewLine + _
                               " - seam retouch range: " & vbNewLine & strBatchInfoText(2) + vbNewLine + _
                               " - seam retouch step: " & vbNewLine & strBatchInfoText(3) + vbNewLine + _
                               " - repeat: " & vbNewLine & strBatchInfoText(4) + vbNewLine + _
                               " - 'Instant Diagonal' direction: " & vbNewLine & strBatchInfoText(5) + vbNewLine + _
                               " - Resize Image: " & vbNewLine & strBatchInfoText(9) + vbNewLine + _
                               " - Map: " & vbNewLine & strBatchInfoText(10) + vbNewLine + _
                                " - file options(read - write): " & vbNewLine & strBatchInfoText(6) + vbNewLine + _
                               " - file options(file name): " & vbNewLine & strBatchInfoText(7) + vbNewLine + _
                               " - to do: " & vbNewLine & strBatchInfoText(8) + vbNewLine + _
                               " - loaded files:" + vbNewLine + CStr(Me.lstFileList.Items.Count), MsgBoxStyle.YesNo, "Start File Conversion?")
                If intAnswer = MsgBoxResult.Yes Then
                    strBatchFileCollection = Nothing
                    ' ReDim takes an upper bound, so N files give N+1 elements. For example, 3
                    ' files fill indices 0 to 2, and index 3 stays Nothing.
                    ReDim strBatchFileCollection(Me.lstFileList.Items.Count)
                    For intFile = 0 To Me.lstFileList.Items.Count - 1 Step 1
                        strBatchFileCollection(intFile) = CStr(Me.lstFileList.Items(intFile))
                    Next
                    ' frmBatchInfo is opened owned by frmMain, and this form disposes itself. Any
                    ' exception in the confirmation or the show is reported as the info window
                    ' still being open.
                    frmBatchInfo.Show(frmMain)
                    Me.Dispose()
                End If
            Catch ex As Exception
                MsgBox("Close the 'Batch Processing Info' window before start new batch conversion!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            End Try
        End If
    End Sub

    Private Sub frmBatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Disable(Me)
        ' Without tooltips enabled, the ToolTip component is disposed, so none of this form's tips
        ' appear.
        If booTooltip = False Then
            ToolTip1.Dispose()
        End If
        ' Defaults: Instant Texture, retouch on, range 3, step 2, no repeat, horizontal, rewrite
        ' source, open folder and show log, no resize, no map.
        strBatchArgs(0) = "0"
        strBatchArgs(1) = "1"
        strBatchArgs(2) = "3"
        strBatchArgs(3) = "2"
        strBatchArgs(4) = "0"
        strBatchArgs(5) = "0"
        strBatchArgs(6) = "0"
        strBatchArgs(7) = Nothing
        strBatchArgs(8) = "0"
        strBatchArgs(9) = "Nothing"
        strBatchArgs(10) = "4"
        strBatchArgs(11) = "2" 'low cost texture random map/invert
        strBatchArgs(12) = "1" 'random map direction
        strBatchArgs(13) = "1" 'normalization
        Try
            ' Deletes the previous batch log; when the file is absent, the exception is ignored.
            Kill(strDefDir & "\BatchLog.txt")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub nudRange_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRange.ValueChanged
        Me.lblRange.Text = Me.nudRange.Value
        ' The Decimal value is stored as text in slot 2, which the generator calls read back with
        ' CInt.
        strBatchArgs(2) = Me.nudRange.Value
    End Sub

    Private Sub nudStep_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStep.ValueChanged
        Me.lblStep.Text = Me.nudStep.Value
        strBatchArgs(3) = Me.nudStep.Value
    End Sub

    Private Sub nudRepeat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRepeat.ValueChanged
        Me.lblRepeat.Text = Me.nudRepeat.Value
        ' Slot 4 is the repeat count. A value n above 0 gives n+1 generator passes, and 0 gives a
        ' single pass.
        strBatchArgs(4) = Me.nudRepeat.Value
    End Sub

    Private Sub btnAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFiles.Click
        'adds image files to batch process
        Dim intTmp1, intTmp2, intTmp3, intstart3 As Integer
        Dim btnBrowseImages As New OpenFileDialog
        btnBrowseImages.Multiselect = True
        btnBrowseImages.Title = "Load Images"
        btnBrowseImages.Filter = "Image Files(*.PNG;*.BMP;*.TGA;*.TIF;*.GIF;*.JPG;*.ICO)|*.PNG;*.BMP;*.TGA;*.JPG;*.GIF;*.TIF;*.ICO|All files (*.*)|*.*"
        If btnBrowseImages.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' After each added file, every pair of list entries is compared and the later copy
                ' of a match is removed. For example, list [a, b] plus a gives [a, b, a], and the
                ' pair at indices 0 and 2 drops index 2. Any exception ends adding and shows the
                ' I/O message.
                For intTmp1 = 0 To UBound(btnBrowseImages.FileNames) Step 1
                    Me.lstFileList.Items.Add(btnBrowseImages.FileNames(intTmp1))
                    For intTmp2 = 0 To Me.lstFileList.Items.Count - 1 Step 1
                        intstart3 = intTmp2 + 1
                        For intTmp3 = intstart3 To Me.lstFileList.Items.Count - 1 Step 1
                            If Me.lstFileList.Items(intTmp3) = Me.lstFileList.Items(intTmp2) Then
                                Me.lstFileList.Items.RemoveAt(intTmp3)
                            End If
                        Next
                    Next
                Next
                Me.txtStatusBar.Text = CStr(Me.lstFileList.Items.Count) & " files loaded"
            Catch ex As Exception
                MsgBox("Unable to complete the requested operation", MsgBoxStyle.Exclamation, "Read I/O Error")
            End Try
        End If
    End Sub

    Private Sub rbtinstantTexture_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtInstantTexture.CheckedChanged
        If Me.rbtInstantTexture.Checked Then
            ' Only the newly checked radio writes slot 0, so the generator code reflects the last
            ' selected radio.
            strBatchArgs(0) = "0"
        End If
    End Sub

    Private Sub rbt2x2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbt2x2.CheckedChanged
        If Me.rbt2x2.Checked Then
            strBatchArgs(0) = "1"
        Else
        End If
    End Sub

    Private Sub chkDiagonalRetouch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDiagonalRetouch.CheckedChanged
        If Me.chkDiagonalRetouch.CheckState = CheckState.Checked Then
            strBatchArgs(1) = "1"
        Else
            strBatchArgs(1) = "0"
        End If
    End Sub

    Private Sub rbtHor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtHor.CheckedChanged
        If Me.rbtHor.Checked Then
            ' Unchecking horizontal implies vertical, since this handler alone writes both values.
            strBatchArgs(5) = "0" 'horizontal
        Else
            strBatchArgs(5) = "1" 'vertical
        End If
    End Sub

    Private Sub rbtRewriteFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtRewriteFile.CheckedChanged
        If Me.rbtRewriteFile.Checked Then
            strBatchArgs(6) = "0" 'Rewrite
        Else
            strBatchArgs(6) = "1" 'NewSuffix
            ' Unchecking rewrite provisionally marks the new-file mode and copies the current
            ' suffix. When the folder radio is the one being checked, its own handler also writes
            ' slot 6.
            strBatchArgs(7) = Me.txtNewSuffix.Text
        End If
    End Sub

    Private Sub chkOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOpen.CheckedChanged
        ' chkOpen_CheckedChanged and chkShow_CheckedChanged share the same four-way encoding of
        ' slot 8, so either box recomputes it from both states.
        If Me.chkOpen.CheckState = CheckState.Checked And Me.chkShow.CheckState = CheckState.Checked Then
            strBatchArgs(8) = "0"
        ElseIf Me.chkOpen.CheckState = CheckState.Checked And Me.chkShow.CheckState = CheckState.Unchecked Then
            strBatchArgs(8) = "1"
        ElseIf Me.chkOpen.CheckState = CheckState.Unchecked And Me.chkShow.CheckState = CheckState.Checked Then
            strBatchArgs(8) = "2"
        ElseIf Me.chkOpen.CheckState = CheckState.Unchecked And Me.chkShow.CheckState = CheckState.Unchecked Then
            strBatchArgs(8) = "3"
        End If
    End Sub

    Private Sub chkShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShow.CheckedChanged
        If Me.chkOpen.CheckState = CheckState.Checked And Me.chkShow.CheckState = CheckState.Checked Then
            strBatchArgs(8) = "0"
        ElseIf Me.chkOpen.CheckState = CheckState.Checked And Me.chkShow.CheckState = CheckState.Unchecked Then
            strBatchArgs(8) = "1"
        ElseIf Me.chkOpen.CheckState = CheckState.Unchecked And Me.chkShow.CheckState = CheckState.Checked Then
            strBatchArgs(8) = "2"
        ElseIf Me.chkOpen.CheckState = CheckState.Unchecked And Me.chkShow.CheckState = CheckState.Unchecked Then
            strBatchArgs(8) = "3"
        End If
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        TexturePreview()
    End Sub

    Private Sub TexturePreview()
        Dim strExt As String
        Try
            ' The file extension picks the loader: .tga goes through FR.TargaImage, and anything
            ' else goes through UsrInteract. A missing selection or an unreadable file falls to
            ' the Catch message.
            strExt = Path.GetExtension(CStr(Me.lstFileList.SelectedItem))
            strExt = strExt.ToLower()
            If strExt = ".tga" Then
                bmpBatchBuffer = FR.TargaImage.LoadTargaImage(CStr(Me.lstFileList.SelectedItem))
            Else
                bmpBatchBuffer = UsrInteract.ImageStremRead(CStr(Me.lstFileList.SelectedItem), bmpBatchBuffer)
            End If
            ' The resolution is fixed at 96 DPI before any resizing or pattern generation.
            bmpBatchBuffer.SetResolution(96, 96)
            If Me.chkNewSize.Checked Then
                ' Resizing happens before the generator, matching the order used for the summary
                ' in btnStart_Click.
                bmpBatchBuffer = UsrInteract.BmpRes(bmpBatchBuffer, Me.nudWidth.Value, Me.nudHeight.Value).Clone
            End If

            ' Code 3 (resize-only) matches no case, so the preview shows the loaded, optionally
            ' resized image unchanged.
            Select Case strBatchArgs(0)
                Case "0" 'Instant Texture
                    bmpBatchBuffer = InstantTexture(bmpBatchBuffer.Clone)
                Case "1" 'Instant Texture with 2x2
                    bmpBatchBuffer = InstantTexture2x2(bmpBatchBuffer.Clone)
                Case "2" 'Instant Diagonal
                    bmpBatchBuffer = InstantDiagonal(bmpBatchBuffer.Clone)
            End Select

            ' The result replaces frmMain's preview background. If the source panel is visible,
            ' its toolbar toggle is clicked so the preview gets the space.
            frmMain.imgPreview.BackgroundImage = bmpBatchBuffer
            If frmMain.grpSource.Visible = True Then
                frmMain.tbbShowHide.PerformClick()
            End If

        Catch ex As Exception
            MsgBox("You must select an item in order to preview the generated texture pattern", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Texture Preview Info")
        End Try
    End Sub

    ''' <summary>
    ''' Applies GenerateTexturePattern with range (slot 2) and step (slot 3). With repeat r above 0
    ''' the loop runs r+1 times; for example, r = 2 gives passes 0, 1 and 2. Otherwise it runs once.
    ''' </summary>
    Private Function InstantTexture(ByVal bmpBitmap As Bitmap) As Bitmap
        Dim intTmp1 As Integer

        If strBatchArgs(4) > 0 Then
            For intTmp1 = 0 To CInt(strBatchArgs(4)) Step 1
                bmpBitmap = BatchTex.GenerateTexturePattern(bmpBitmap, CInt(strBatchArgs(2)), CInt(strBatchArgs(3)))
            Next
        Else
            bmpBitmap = BatchTex.GenerateTexturePattern(bmpBitmap, CInt(strBatchArgs(2)), CInt(strBatchArgs(3)))
        End If
        Return bmpBitmap
    End Function

    ''' <summary>
    ''' Optional repeat passes (r+1 when r is above 0) come first. Then the top-bottom and
    ''' left-right 2x2 draws follow, and a final pattern pass is always applied.
    ''' </summary>
    Private Function InstantTexture2x2(ByVal bmpBitmap As Bitmap) As Bitmap
        Dim intTmp1 As Integer
        If strBatchArgs(4) > 0 Then
            For intTmp1 = 0 To CInt(strBatchArgs(4)) Step 1
                bmpBitmap = BatchTex.GenerateTexturePattern(bmpBitmap, CInt(strBatchArgs(2)), CInt(strBatchArgs(3)))
            Next
        End If

        bmpBitmap = BatchTex.Draw2x2_TB(bmpBitmap)
        bmpBitmap = BatchTex.Draw2x2_LR(bmpBitmap)
        bmpBitmap = BatchTex.GenerateTexturePattern(bmpBitmap, CInt(strBatchArgs(2)), CInt(strBatchArgs(3)))
        Return bmpBitmap
    End Function

    ''' <summary>
    ''' Chooses among the four combinations of retouch (slot 1) and direction (slot 5). Any other
    ''' slot values return the bitmap unchanged.
    ''' </summary>
    Private Function InstantDiagonal(ByVal bmpBitmap As Bitmap) As Bitmap
        Select Case strBatchArgs(1)
            Case "0"
                Select Case strBatchArgs(5)
                    Case "0" 'hor
                        bmpBitmap = BatchTex.InstantDiagonal_hor(bmpBitmap, False, CInt(strBatchArgs(2)), CInt(strBatchArgs(3)), bmpBatchBuffer)
                    Case "1" 'vert
                        bmpBitmap = BatchTex.InstantDiagonal_vert(bmpBitmap, False, CInt(strBatchArgs(2)), CInt(strBatchArgs(3)), bmpBatchBuffer)
                End Select
            Case "1"
                Select Case strBatchArgs(5)
                    Case "0" 'hor
                        bmpBitmap = BatchTex.InstantDiagonal_hor(bmpBitmap, True, CInt(strBatchArgs(2)), CInt(strBatchArgs(3)), bmpBatchBuffer)
                    Case "1" 'vert
                        bmpBitmap = BatchTex.InstantDiagonal_vert(bmpBitmap, True, CInt(strBatchArgs(2)), CInt(strBatchArgs(3)), bmpBatchBuffer)
                End Select
        End Select
        Return bmpBitmap
    End Function

    Private Sub chkNewSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNewSize.CheckedChanged
        Select Case Me.chkNewSize.CheckState
            Case CheckState.Unchecked
                Me.nudWidth.Enabled = False
                Me.nudHeight.Enabled = False
                strBatchArgs(9) = "Nothing"
            Case CheckState.Checked
                Me.nudWidth.Enabled = True
                Me.nudHeight.Enabled = True
                strBatchArgs(9) = "True"
        End Select
        ' While resize-only is checked, resizing cannot be turned off. Re-checking chkNewSize here
        ' re-enters this handler and lands back in the same state.
        If Me.chkOnlyRes.CheckState = CheckState.Checked Then
            Me.nudWidth.Enabled = True
            Me.nudHeight.Enabled = True
            strBatchArgs(9) = "True"
            Me.chkNewSize.CheckState = CheckState.Checked
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        'Open folder dialog to pick output folder
        Dim btnBrowseForFolder As New FolderBrowserDialog
        If btnBrowseForFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtPath.Text = btnBrowseForFolder.SelectedPath
            ' The chosen folder path goes straight into slot 6 as the output destination.
            strBatchArgs(6) = btnBrowseForFolder.SelectedPath
        End If
    End Sub

    Private Sub rbtWriteIntoSpecificLocation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtWriteIntoSpecificLocation.CheckedChanged
        Select Case Me.rbtWriteIntoSpecificLocation.Checked
            Case Is = False
                Me.txtPath.Enabled = False
                Me.btnBrowse.Enabled = False
            Case Is = True
                Me.txtPath.Enabled = True
                Me.btnBrowse.Enabled = True
                ' Copies whatever path is already typed; an empty path is later caught by the
                ' folder prompt in btnStart_Click.
                strBatchArgs(6) = Me.txtPath.Text
        End Select
    End Sub

    Private Sub chkOnlyRes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOnlyRes.CheckedChanged

        Select Case Me.chkOnlyRes.CheckState
            Case Is = CheckState.Checked
                ' Parks the current generator code and marks slot 0 with 3 (resize-only). Forcing
                ' chkNewSize on makes slot 9 "True".
                strTmpBatchArg = strBatchArgs(0)
                strBatchArgs(0) = 3
                Me.grpChangeSeamRetouch.Enabled = False
                Me.grpSeamRetouchType.Enabled = False
                Me.chkNewSize.CheckState = CheckState.Checked
            Case Is = CheckState.Unchecked
                If Me.chkMapOnly.CheckState = CheckState.Unchecked Then
                    Me.grpChangeSeamRetouch.Enabled = True
                    Me.grpSeamRetouchType.Enabled = True
                End If
                ' Restores the parked generator code. The seam groups are re-enabled only if
                ' map-only mode is not also disabling them.
                strBatchArgs(0) = strTmpBatchArg
        End Select
    End Sub

    Private Sub chkMapOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMapOnly.CheckedChanged
        Select Case Me.chkMapOnly.CheckState
            Case CheckState.Checked
                Me.grpChangeSeamRetouch.Enabled = False
                Me.grpSeamRetouchType.Enabled = False
                ' Map-only mode forces both maps on, which selects code 32 in btnStart_Click.
                Me.chkNormal.CheckState = CheckState.Checked
                Me.chkBump.CheckState = CheckState.Checked
            Case CheckState.Unchecked
                If Me.chkOnlyRes.CheckState = CheckState.Unchecked Then
                    Me.grpChangeSeamRetouch.Enabled = True
                    Me.grpSeamRetouchType.Enabled = True
                    ' Maps are cleared only when resize-only is off; otherwise both groups stay
                    ' disabled and the maps are kept.
                    Me.chkNormal.CheckState = CheckState.Unchecked
                    Me.chkBump.CheckState = CheckState.Unchecked
                End If
        End Select
    End Sub

    Private Sub chkNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNormal.CheckedChanged
        Select Case Me.chkNormal.CheckState
            Case Is = CheckState.Checked
            Case Is = CheckState.Unchecked
                ' Unchecking the last map also clears map-only, so the map-only-with-no-map
                ' combination is not left standing. Invert is cleared as well.
                If Me.chkBump.CheckState = CheckState.Unchecked And Me.chkMapOnly.CheckState = CheckState.Checked Then
                    Me.chkMapOnly.CheckState = CheckState.Unchecked
                End If
                If Me.chkBump.CheckState = CheckState.Unchecked And Me.chkNormal.CheckState = CheckState.Unchecked Then
                    Me.chkInvert.CheckState = CheckState.Unchecked
                End If
        End Select
    End Sub

    Private Sub chkBump_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBump.CheckedChanged
        Select Case Me.chkBump.CheckState
            Case Is = CheckState.Checked
            Case Is = CheckState.Unchecked
                ' Mirror of chkNormal_CheckedChanged: with neither map left, map-only and invert
                ' are cleared.
                If Me.chkNormal.CheckState = CheckState.Unchecked And Me.chkMapOnly.CheckState = CheckState.Checked Then
                    Me.chkMapOnly.CheckState = CheckState.Unchecked
                End If
                If Me.chkBump.CheckState = CheckState.Unchecked And Me.chkNormal.CheckState = CheckState.Unchecked Then
                    Me.chkInvert.CheckState = CheckState.Unchecked
                End If
        End Select
    End Sub

    Private Sub chkInvert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInvert.CheckedChanged
        ' Invert can only stay checked while at least one map is selected.
        If Me.chkBump.CheckState = CheckState.Unchecked And Me.chkNormal.CheckState = CheckState.Unchecked Then
            Me.chkInvert.CheckState = CheckState.Unchecked
        Else
        End If
    End Sub

    Private Sub txtPath_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPath.KeyPress
        ' Any key press in the path box opens the folder dialog, so the output path is normally
        ' set through btnBrowse_Click.
        Me.btnBrowse.PerformClick()
    End Sub

    Private Sub btnInterpolation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInterpolation.Click
        Dim intAnswerQuestion As MsgBoxResult
        ' Shows the current interpolation mode, and on Yes opens the settings dialog modally.
        intAnswerQuestion = MsgBox("Image Interpolation Mode:" & vbNewLine & itpInterpolation.ToString + vbNewLine + vbNewLine + "Change Image Interpolation Mode?", MsgBoxStyle.YesNo)
        If intAnswerQuestion = MsgBoxResult.Yes Then
            frmSettings.ShowDialog()
        End If
    End Sub

    Private Sub chkDirection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDirection.CheckedChanged
        ' Without a map, the direction is forced back to checked (top to bottom). The Exit skips
        ' updating the label and slot 12.
        If Me.chkBump.CheckState = CheckState.Unchecked And Me.chkNormal.CheckState = CheckState.Unchecked Then
            Me.chkDirection.CheckState = CheckState.Checked
            Exit Sub
        End If
        Select Case Me.chkDirection.CheckState
            Case CheckState.Checked
                Me.chkDirection.Text = "Light Direction: Top to Bottom"
                strBatchArgs(12) = "1"
            Case CheckState.Unchecked
                Me.chkDirection.Text = "Light Direction: Left to Right"
                strBatchArgs(12) = "0"
        End Select
    End Sub

    Private Sub frmBatchConfig_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Without a map, normalization is forced back to checked, matching its load-time default of
    ''' "1".
    ''' </summary>
    Private Sub chkNormalization_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNormalization.CheckedChanged
        If Me.chkBump.CheckState = CheckState.Unchecked And Me.chkNormal.CheckState = CheckState.Unchecked Then
            Me.chkNormalization.CheckState = CheckState.Checked
        End If
    End Sub

    'The batch resizes to the size set here
    Private Sub nudWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps szeNewBatchSize in step with the spinners even before Start, where it is set again
        ' when resizing is on.
        szeNewBatchSize.Width = CInt(Me.nudWidth.Value)
    End Sub

    Private Sub nudHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        szeNewBatchSize.Height = CInt(Me.nudHeight.Value)
    End Sub

End Class
