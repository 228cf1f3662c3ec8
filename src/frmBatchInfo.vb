''' <summary>
''' Shows progress of a batch image run and lists the files it involves. On load it starts
''' BatchProcessing's StartThread on a background thread, handing it this form. ReceiveThreadMessage
''' takes a file index, updates the status text and log, and lists the source and/or output paths
''' through WriteTheOutput and AddItemToList, which build names from strBatchArgs. When the index
''' reaches the end it reports completion and may open the log or output folder. Picking a listed
''' file previews it in frmMain, and Edit loads it as the main image.
''' </summary>
Public Class frmBatchInfo
    Dim BatchProcessor As BatchProcessing
    Dim objNewThread As Threading.Thread
    Dim MainServ As New MainServices
    Dim UsrInteract As New UserInteract

    Private Sub frmBatchInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If booTooltip = False Then
            ToolTip1.Dispose()
        End If
        BatchProcessor = New BatchProcessing(0, Me)
        objNewThread = New Threading.Thread(AddressOf BatchProcessor.StartThread)
        ' A background thread does not keep the process running once the foreground threads end.
        objNewThread.IsBackground = True
        Me.objNewThread.Start()
        ' Docks the form near frmMain's top-right corner: with Right 1000 and Width 300, X is 680
        ' and Y is Top plus 30.
        Me.Location = New Point((frmMain.Right - (Me.Width + 20)), (frmMain.Top + 30))
        frmMain.trbZoomInOut.Focus()
    End Sub
    Sub ReceiveThreadMessage(ByVal objCurrentFile, ByVal objCounter)
        ' Counts run from the index: with UBound 5 and index 2 the text reads 3 processed and 2
        ' remaining.
        Me.txtStatusBar.Text = " Processed: " & objCounter + 1 & " file(s)," & (UBound(strBatchFileCollection) - (objCounter + 1)) & " file(s) remaining."
        Me.txtLog.Text &= vbNewLine & "Now Processing: " & _
                        strBatchFileCollection(objCounter)
        ' strBatchArgs(10) picks what is listed: 4 lists only the source, other values under 30
        ' list the source and its outputs, and 30 or more list only outputs.
        If CDbl(strBatchArgs(10)) = 4 Then
            AddItemToList(strBatchFileCollection(objCounter))
        ElseIf CDbl(strBatchArgs(10)) < 30 And CDbl(strBatchArgs(10)) <> 4 Then
            AddItemToList(strBatchFileCollection(objCounter))
            Dim strCurrentPath As String = System.IO.Path.GetFullPath(strBatchFileCollection(objCounter))
            WriteTheOutput(strCurrentPath, objCounter)
        ElseIf CDbl(strBatchArgs(10)) > 29 Then
            Dim strCurrentPath As String = System.IO.Path.GetFullPath(strBatchFileCollection(objCounter))
            WriteTheOutput(strCurrentPath, objCounter)
        End If
        ' Completion fires when the index equals UBound minus 1, where the remaining count hits
        ' zero.
        If UBound(strBatchFileCollection) - (objCounter + 1) = 0 Then
            Me.txtStatusBar.Text = "--- batch processing sequence completed ---"
            Me.btnAbort.Text = "Finish"
            MsgBox("Batch processing sequence complete!", MsgBoxStyle.Information, "")
            ' strBatchArgs(8) of 0 or 2 opens the log, and 0 or 1 opens the folder of the first
            ' listed file.
            If CDbl(strBatchArgs(8)) = 0 Or CDbl(strBatchArgs(8)) = 2 Then
                OpenWithShell(strDefDir & "\BatchLog.txt")
            End If
            If CDbl(strBatchArgs(8)) = 0 Or CDbl(strBatchArgs(8)) = 1 Then
                OpenWithShell(System.IO.Path.GetDirectoryName(CStr(Me.lstFiles.Items(0))))
            End If
        End If
    End Sub
    Private Sub WriteTheOutput(ByVal strPath As String, ByVal objCounter As Integer)
        ' The suffix and extension are added after the full path, so "C:\a\pic.png" with mode 0
        ' gives "C:\a\pic.png_N.png". Modes not matched here add nothing.
        Select Case strBatchArgs(10)
            Case 0 'vol separate
                AddItemToList(strPath & "_N" & System.IO.Path.GetExtension(strBatchFileCollection(objCounter)))
            Case 1
                AddItemToList(strPath & "_B" & System.IO.Path.GetExtension(strBatchFileCollection(objCounter)))
            Case 2 'vol combined
                AddItemToList(strPath & "_N" & System.IO.Path.GetExtension(strBatchFileCollection(objCounter)))
                AddItemToList(strPath & "_B" & System.IO.Path.GetExtension(strBatchFileCollection(objCounter)))
            Case 30 'vector separate
                AddItemToList(strPath & "_N" & System.IO.Path.GetExtension(strBatchFileCollection(objCounter)))
            Case 31
                AddItemToList(strPath & "_B" & System.IO.Path.GetExtension(strBatchFileCollection(objCounter)))
            Case 32 'vector combined
                AddItemToList(strPath & "_N" & System.IO.Path.GetExtension(strBatchFileCollection(objCounter)))
                AddItemToList(strPath & "_B" & System.IO.Path.GetExtension(strBatchFileCollection(objCounter)))
        End Select
    End Sub
    Private Sub btnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        ' Once the run completes, this same button reads "Finish".
        Me.Dispose()
    End Sub
    Private Sub AddItemToList(ByVal strFilename As String)
        Dim strPath, strFile, strType As String
        strPath = MainServ.ExtractFromPath(strFilename, 0)
        strFile = MainServ.ExtractFromPath(strFilename, 1)
        strType = MainServ.ExtractFromPath(strFilename, 2)
        ' Targa outputs are listed as .bmp, as they are written.
        If strType.ToLower = ".tga" Then strType = ".bmp"
        ' strBatchArgs(6) of "0" keeps the folder and name, "1" inserts strBatchArgs(7) before the
        ' extension, and any other value is used as the target folder.
        Select Case strBatchArgs(6)
            Case "0"
                Dim strNewFilename As String = strPath & strFile & strType
                lstFiles.Items.Add(strNewFilename)

            Case "1"
                Dim strNewFilename As String = strPath & strFile & strBatchArgs(7) & strType
                lstFiles.Items.Add(strNewFilename)
            Case Else
                Dim strNewFilename As String = strBatchArgs(6) & "\" & strFile & strType
                lstFiles.Items.Add(strNewFilename)
        End Select
    End Sub

    Private Sub lstFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFiles.SelectedIndexChanged
        ' Errors while previewing, such as an unreadable file, are ignored.
        Try
            ' Clicks the show/hide toolbar button so the source panel is hidden before the preview
            ' changes.
            If frmMain.grpSource.Visible = True Then frmMain.tbbShowHide.PerformClick()
            frmMain.imgPreview.BackgroundImage = UsrInteract.ImageStremRead(CStr(Me.lstFiles.SelectedItem), frmMain.imgPreview.BackgroundImage)
            ' The crop source follows the preview so later crops use this image.
            bmpCropBitmap = frmMain.imgPreview.BackgroundImage
            ' When tbb3D is shown in Gold, Refresh is clicked so that view picks up the new
            ' preview.
            If frmMain.tbb3D.BackColor = Color.Gold Then
                frmMain.btnRefresh.PerformClick()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            Dim MainUser As New UserInteract
            With MainUser
                .ResetVal()
                frmMain.imgMain.Image = .ImageStremRead(CStr(Me.lstFiles.SelectedItem), frmMain.imgMain.Image)
                ' The file is read a second time into bmpResizeX, separate from the image shown.
                bmpResizeX = .ImageStremRead(CStr(Me.lstFiles.SelectedItem), bmpResizeX)
                MainServ.AfterLoad()
                ' Undo history from the previous image is cleared so it cannot be applied to this
                ' one.
                ResetUndoStorage()
                booIsSomethingLoaded = True
                strLastLoad = CStr(Me.lstFiles.SelectedItem)
                frmMain.Text = "CalsaVel  " & Me.lstFiles.SelectedItem
                booIsImageLoaded = True
                .ShowMenus()
            End With
        Catch ex As Exception
            ' Shows the full exception text, including its stack trace.
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
