Public Class frmThemeEditor
    ''' <summary>
    ''' Helper object used here to switch visual styles on or off and to strip characters from the
    ''' skin name.
    ''' </summary>
    Dim UsrInteract As New UserInteract
    ''' <summary>
    ''' Full path of the skin file most recently picked from lstSkins.
    ''' </summary>
    Dim strSkinFilename As String
    ''' <summary>
    ''' Counts Timer1 ticks while btnExclamation blinks. It is reset only when it reaches 10.
    ''' </summary>
    Dim intCount As Integer
    ''' <summary>
    ''' Display text of the list entry that last failed to load. btnExclamation_Click shows it.
    ''' </summary>
    Dim strErrSkin As String


    Private Sub frmThemeEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only mirrors the global flag in the checkbox. Visual styles are applied later, by
        ' Button1.
        If booVisualStyles = False Then
            Me.chkVisualStyles.CheckState = CheckState.Unchecked
        ElseIf booVisualStyles = True Then
            Me.chkVisualStyles.CheckState = CheckState.Checked
        End If
        ' The floating-windows swatch takes grpFine's colour because grpFine is the region saved
        ' as skin slot 0.
        tbbFloatingWindows.BackColor = frmMain.grpFine.BackColor
        tbbInstantMenus.BackColor = frmMain.panInstant.BackColor
        tbbQuickLaunch.BackColor = frmMain.panQuickLaunch.BackColor
        tbbMenus.BackColor = frmMain.MenuStrip1.BackColor
        tbbStatusBar.BackColor = frmMain.txtStatusBar.BackColor

        ' If this changes the box's state, chkDynamicColor_CheckedChanged runs and enables or
        ' disables the swatches to match.
        Select Case booDynamicColor
            Case True : Me.chkDynamicColor.CheckState = CheckState.Checked
            Case False : Me.chkDynamicColor.CheckState = CheckState.Unchecked
        End Select

        Try
            ' On first run the folder is created and the list stays empty. Any exception here is
            ' swallowed without a message.
            If My.Computer.FileSystem.DirectoryExists(strDefDir & "\Slice_Skins") = True Then FillList(strDefDir & "\Slice_Skins\", lstSkins) _
            Else My.Computer.FileSystem.CreateDirectory(strDefDir & "\Slice_Skins")
        Catch exc As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills the list with a FileInfo object for every file in strDir, whatever its extension.
    ''' lstSkins_SelectedIndexChanged depends on the items being FileInfo, because it reads their
    ''' Name.
    ''' </summary>
    Sub FillList(ByVal strDir As String, ByVal lstFileList As ListBox)
        Try
            lstFileList.Items.Clear()
            Dim di As New IO.DirectoryInfo(strDir)

            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo

            For Each fi In aryFi
                lstFileList.Items.Add(fi)
            Next
        Catch exc2 As Exception
            ' On any failure, such as a missing folder or denied access, the list stays empty
            ' after the Clear above.
            MsgBox("Unable to read the skin folder!", MsgBoxStyle.Exclamation, "Read I/O Error")
        End Try
    End Sub

    Private Sub tbbQuickLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbQuickLaunch.Click
        ' Every swatch handler shares clrDiag1, so the dialog opens showing the colour picked
        ' last. Cancelling changes nothing.
        If clrDiag1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The colour takes effect on frmMain at once. It reaches a skin file only when Button4
            ' saves it.
            frmMain.panQuickLaunch.BackColor = Me.clrDiag1.Color
            Me.tbbQuickLaunch.BackColor = Me.clrDiag1.Color
        End If
    End Sub

    Private Sub tbbMenus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbMenus.Click
        If clrDiag1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            frmMain.MenuStrip1.BackColor = Me.clrDiag1.Color
            Me.tbbMenus.BackColor = Me.clrDiag1.Color
        End If
    End Sub

    Private Sub tbbInstantMenus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbInstantMenus.Click
        If clrDiag1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            frmMain.panInstant.BackColor = Me.clrDiag1.Color
            Me.tbbInstantMenus.BackColor = Me.clrDiag1.Color
            frmMain.grpMerge.BackColor = Me.clrDiag1.Color

            ' grpMerge and grpControlPanel always follow panInstant, the same rule
            ' lstSkins_SelectedIndexChanged applies in its Finally block.
            frmMain.grpMerge.BackColor = frmMain.panInstant.BackColor
            frmMain.grpControlPanel.BackColor = frmMain.panInstant.BackColor
        End If
    End Sub

    Private Sub tbbStatusBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbStatusBar.Click
        If clrDiag1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            frmMain.txtStatusBar.BackColor = Me.clrDiag1.Color
            Me.tbbStatusBar.BackColor = Me.clrDiag1.Color
        End If
    End Sub

    Private Sub tbbFloatingWindows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbFloatingWindows.Click
        If clrDiag1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The floating-windows colour covers four frmMain group boxes plus frmMagnifier's tool
            ' panel. Only grpFine is stored in a skin.
            frmMain.grpBckgrRes.BackColor = Me.clrDiag1.Color
            frmMain.grpFine.BackColor = Me.clrDiag1.Color
            frmMain.grpResult.BackColor = Me.clrDiag1.Color
            frmMain.grpSource.BackColor = Me.clrDiag1.Color

            Me.tbbFloatingWindows.BackColor = Me.clrDiag1.Color
            frmMagnifier.panTools.BackColor = Me.clrDiag1.Color
            frmMain.grpBckgrRes.BackColor = frmMain.grpFine.BackColor

        End If
    End Sub

    ''' <summary>
    ''' Restores the default palette: beige for the floating and instant regions, silver for the
    ''' quick launch bar and menus, and a light blue for the status bar. It then syncs the derived
    ''' groups and swatches from those regions.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Unchecking the box raises chkDynamicColor_CheckedChanged, which re-enables the swatches
        ' and clears the flag. The flag is also set directly in case the box was already
        ' unchecked.
        Me.chkDynamicColor.CheckState = CheckState.Unchecked
        booDynamicColor = False

        frmMagnifier.panTools.BackColor = Color.Beige
        With frmMain
            .grpMerge.BackColor = Color.Beige
            .grpBckgrRes.BackColor = Color.Beige
            .grpFine.BackColor = Color.Beige
            .grpResult.BackColor = Color.Beige
            .grpSource.BackColor = Color.Beige
            .panInstant.BackColor = Color.Beige
            .panQuickLaunch.BackColor = Color.Silver
            .MenuStrip1.BackColor = Color.Silver
            .txtStatusBar.BackColor = Color.FromArgb(192, 192, 255)
            .grpBckgrRes.BackColor = .grpFine.BackColor
            .grpMerge.BackColor = .panInstant.BackColor
            .grpControlPanel.BackColor = .panInstant.BackColor
            tbbFloatingWindows.BackColor = .grpFine.BackColor
            tbbInstantMenus.BackColor = .panInstant.BackColor
            tbbQuickLaunch.BackColor = .panQuickLaunch.BackColor
            tbbMenus.BackColor = .MenuStrip1.BackColor
            tbbStatusBar.BackColor = .txtStatusBar.BackColor
            ' This only ticks the box. Visual styles actually change when Button1 is clicked.
            chkVisualStyles.CheckState = CheckState.Checked
        End With
        ' Repaints every affected form, including frmSettings, so the new colours show without
        ' waiting for another paint.
        Me.Refresh()
        frmMain.Refresh()
        frmMagnifier.Refresh()
        frmSettings.Refresh()
    End Sub

    ''' <summary>
    ''' Applies the visual-styles choice from the checkbox, then closes the editor. Colour changes
    ''' were already live, so this button commits only the visual-styles setting.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Select Case chkVisualStyles.CheckState
            Case CheckState.Checked : UsrInteract.EnableDisableVisualStyles(True)
            Case CheckState.Unchecked : UsrInteract.EnableDisableVisualStyles(False)
        End Select
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Dynamic colour locks all five swatches so they cannot be changed by hand. booDynamicColor is
    ''' global, so other forms see the change as well.
    ''' </summary>
    Private Sub chkDynamicColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDynamicColor.CheckedChanged
        If chkDynamicColor.CheckState = CheckState.Checked Then
            tbbFloatingWindows.Enabled = False
            tbbInstantMenus.Enabled = False
            tbbMenus.Enabled = False
            tbbQuickLaunch.Enabled = False
            tbbStatusBar.Enabled = False
            booDynamicColor = True
        Else
            tbbFloatingWindows.Enabled = True
            tbbInstantMenus.Enabled = True
            tbbMenus.Enabled = True
            tbbQuickLaunch.Enabled = True
            tbbStatusBar.Enabled = True
            booDynamicColor = False
        End If
    End Sub

    ''' <summary>
    ''' Loads a skin picked in a file dialog. Unlike the list path, it sets grpResult and grpSource
    ''' itself but leaves grpBckgrRes, grpMerge, grpControlPanel and panTools as they were.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim OpenFileDialog2 As New OpenFileDialog
        ' Six slots, indexes 0 to 5. The visual-styles flag in slot 6 is not read on this path.
        Dim SkinCargo(5) As Object
        With OpenFileDialog2
            .Filter = "CalsaVel Skin File(*.slt)|*.slt"
            .Title = "Open 'CalsaVel Skin File(*.slt)'"
        End With
        If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' Any exception, from deserialising or from a slot that cannot convert to Color or
                ' Boolean, goes to the Catch. Colours assigned before the failure stay changed.
                BinSerW.Deserialize(OpenFileDialog2.FileName, SkinCargo)

                frmMain.grpFine.BackColor = SkinCargo(0)
                frmMain.grpResult.BackColor = SkinCargo(0)
                frmMain.grpSource.BackColor = SkinCargo(0)
                frmMain.panInstant.BackColor = SkinCargo(1)
                frmMain.panQuickLaunch.BackColor = SkinCargo(2)
                frmMain.MenuStrip1.BackColor = SkinCargo(3)
                frmMain.txtStatusBar.BackColor = SkinCargo(4)

                tbbFloatingWindows.BackColor = SkinCargo(0)
                tbbInstantMenus.BackColor = SkinCargo(1)
                tbbQuickLaunch.BackColor = SkinCargo(2)
                tbbMenus.BackColor = SkinCargo(3)
                tbbStatusBar.BackColor = SkinCargo(4)

                ' The Object is converted to Boolean at run time. A value that cannot convert
                ' throws into the Catch below.
                booDynamicColor = SkinCargo(5)

                ' Enables or disables the swatches the same way chkDynamicColor_CheckedChanged
                ' does, but leaves the checkbox itself unchanged.
                Select Case booDynamicColor
                    Case False
                        tbbFloatingWindows.Enabled = True
                        tbbInstantMenus.Enabled = True
                        tbbMenus.Enabled = True
                        tbbQuickLaunch.Enabled = True
                        tbbStatusBar.Enabled = True
                        booDynamicColor = False
                    Case True
                        tbbFloatingWindows.Enabled = False
                        tbbInstantMenus.Enabled = False
                        tbbMenus.Enabled = False
                        tbbQuickLaunch.Enabled = False
                        tbbStatusBar.Enabled = False
                        booDynamicColor = True
                End Select
            Catch exc As Exception
                MsgBox("Could not perform the requested operation! The selected file is corrupted or in unsupported file format!", MsgBoxStyle.Exclamation, "Read I\O Error")
            End Try
        End If
    End Sub

    Private Sub Button2_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Button2.DragDrop
        ' Hands the drop to DrangNdrop, which loads the dropped skin file.
        DrangNdrop(e)
    End Sub

    Private Sub Button2_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Button2.DragEnter
        ' DragNenter decides whether the drop is accepted.
        DragNenter(e)
    End Sub
    ''' <summary>
    ''' Does the same work as Button2_Click, but the path comes from the first dropped file. Any
    ''' further dropped files are ignored.
    ''' </summary>
    Sub DrangNdrop(ByVal e As System.Windows.Forms.DragEventArgs)
        Dim SkinCargo(5) As Object
        Dim HoldFname As String = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString

        Try
            BinSerW.Deserialize(HoldFname, SkinCargo)

            frmMain.grpFine.BackColor = SkinCargo(0)
            frmMain.grpResult.BackColor = SkinCargo(0)
            frmMain.grpSource.BackColor = SkinCargo(0)
            frmMain.panInstant.BackColor = SkinCargo(1)
            frmMain.panQuickLaunch.BackColor = SkinCargo(2)
            frmMain.MenuStrip1.BackColor = SkinCargo(3)
            frmMain.txtStatusBar.BackColor = SkinCargo(4)

            tbbFloatingWindows.BackColor = SkinCargo(0)
            tbbInstantMenus.BackColor = SkinCargo(1)
            tbbQuickLaunch.BackColor = SkinCargo(2)
            tbbMenus.BackColor = SkinCargo(3)
            tbbStatusBar.BackColor = SkinCargo(4)

            booDynamicColor = SkinCargo(5)

            Select Case booDynamicColor
                Case False
                    tbbFloatingWindows.Enabled = True
                    tbbInstantMenus.Enabled = True
                    tbbMenus.Enabled = True
                    tbbQuickLaunch.Enabled = True
                    tbbStatusBar.Enabled = True
                    booDynamicColor = False
                Case True
                    tbbFloatingWindows.Enabled = False
                    tbbInstantMenus.Enabled = False
                    tbbMenus.Enabled = False
                    tbbQuickLaunch.Enabled = False
                    tbbStatusBar.Enabled = False
                    booDynamicColor = True
            End Select
        Catch exc As Exception
            MsgBox("Could not perform the requested operation! The selected file is corrupted or in unsupported file format!", MsgBoxStyle.Exclamation, "Read I\O Error")
        End Try
    End Sub
    ''' <summary>
    ''' Accepts only file drops and shows the Copy cursor. Without an effect other than None,
    ''' Button2_DragDrop would not fire. It also sets the global booIsSomethingLoaded as soon as a
    ''' file is dragged over the button.
    ''' </summary>
    Sub DragNenter(ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
            booIsSomethingLoaded = True
        End If
    End Sub
    ''' <summary>
    ''' Assigning Text puts the caret back at the start, so it is moved to the end to let typing
    ''' continue naturally.
    ''' </summary>
    Private Sub txtSkinName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSkinName.TextChanged
        Me.txtSkinName.Text = UsrInteract.RemoveForbidden(Me.txtSkinName.Text)
        Me.txtSkinName.SelectionStart = Me.txtSkinName.Text.Length
    End Sub

    ''' <summary>
    ''' Loads the selected skin, reading all seven slots. Both flags are taken from the file, but
    ''' only the visual-styles checkbox is updated. Swatch enabling and chkDynamicColor keep their
    ''' previous state.
    ''' </summary>
    Private Sub lstSkins_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSkins.SelectedIndexChanged
        Dim SkinCargo(6) As Object

        ' Clearing the list, as FillList and Button4 do, raises this event with nothing selected.
        If lstSkins.SelectedItem Is Nothing Then Exit Sub

        Try

            ' Name is late-bound on the FileInfo item that FillList added.
            strSkinFilename = strDefDir & "\Slice_Skins\" & lstSkins.SelectedItem.Name
            BinSerW.Deserialize(strSkinFilename, SkinCargo)

            frmMain.grpFine.BackColor = SkinCargo(0)
            frmMain.panInstant.BackColor = SkinCargo(1)
            frmMain.panQuickLaunch.BackColor = SkinCargo(2)
            frmMain.MenuStrip1.BackColor = SkinCargo(3)
            frmMain.txtStatusBar.BackColor = SkinCargo(4)

            booDynamicColor = SkinCargo(5)
            booVisualStyles = SkinCargo(6)
            ' Errors while updating the checkbox or repainting are swallowed here, so they do not
            ' trigger the load-error indicator.
            Try
                Select Case booVisualStyles
                    Case False : Me.chkVisualStyles.CheckState = CheckState.Unchecked
                    Case True : Me.chkVisualStyles.CheckState = CheckState.Checked
                End Select

                Me.Refresh()
                frmMagnifier.Refresh()
            Catch exerr As Exception
            End Try

        Catch exc2 As Exception
            ' On a failed load, the entry's name is remembered and the exclamation button is shown
            ' and starts blinking.
            strErrSkin = lstSkins.SelectedItem.ToString
            btnExclamation.Visible = True
            Timer1.Start()

        Finally
            ' Runs after both success and failure. Swatches and derived regions are re-synced from
            ' whatever frmMain now holds, so a partly applied skin still leaves the related
            ' regions matching each other.
            tbbFloatingWindows.BackColor = frmMain.grpFine.BackColor
            tbbInstantMenus.BackColor = frmMain.panInstant.BackColor
            tbbQuickLaunch.BackColor = frmMain.panQuickLaunch.BackColor
            tbbMenus.BackColor = frmMain.MenuStrip1.BackColor
            tbbStatusBar.BackColor = frmMain.txtStatusBar.BackColor

            frmMagnifier.panTools.BackColor = frmMain.grpFine.BackColor
            frmMain.grpSource.BackColor = frmMain.grpFine.BackColor
            frmMain.grpResult.BackColor = frmMain.grpFine.BackColor
            frmMain.grpBckgrRes.BackColor = frmMain.grpFine.BackColor
            frmMain.grpMerge.BackColor = frmMain.panInstant.BackColor
            frmMain.grpControlPanel.BackColor = frmMain.panInstant.BackColor
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current colours and flags, using the slot order that lstSkins_SelectedIndexChanged
    ''' reads. An empty name does nothing.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If txtSkinName.Text <> "" Then
            Try
                Dim SkinCargo(6) As Object
                SkinCargo(0) = frmMain.grpFine.BackColor
                SkinCargo(1) = frmMain.panInstant.BackColor
                SkinCargo(2) = frmMain.panQuickLaunch.BackColor
                SkinCargo(3) = frmMain.MenuStrip1.BackColor
                SkinCargo(4) = frmMain.txtStatusBar.BackColor
                SkinCargo(5) = booDynamicColor
                SkinCargo(6) = booVisualStyles
                ' For a name such as Blue, the existence check looks for Blue.slt in Slice_Skins,
                ' and Serialize receives the same base path and extension separately.
                If IO.File.Exists(strDefDir & "\Slice_Skins\" & txtSkinName.Text & ".slt") = True Then
                    Dim msgResult As MsgBoxResult
                    msgResult = MsgBox(txtSkinName.Text & " already exists!" & ControlChars.NewLine & _
                                  "Do you want to replace it?", MsgBoxStyle.YesNo, "Replace File?")
                    If msgResult = MsgBoxResult.Yes Then
                        BinSerW.Serialize(strDefDir & "\Slice_Skins\" & txtSkinName.Text, SkinCargo, ".slt")
                        ' Reloads the list so a new file appears in it. Clearing deselects, which
                        ' fires SelectedIndexChanged with nothing selected, and the guard there
                        ' handles it.
                        lstSkins.Items.Clear()
                        FillList(strDefDir & "\Slice_Skins\", lstSkins)
                    End If
                Else
                    BinSerW.Serialize(strDefDir & "\Slice_Skins\" & txtSkinName.Text, SkinCargo, ".slt")
                    lstSkins.Items.Clear()
                    FillList(strDefDir & "\Slice_Skins\", lstSkins)
                End If
            Catch exc_1 As Exception
                ' Every exception ends here with the disk message, whatever its real cause.
                MsgBox("Unable to complete requested operation! Make sure yor disk is not full or write-protected!", MsgBoxStyle.Exclamation, "Read I/O Error")
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Explains the load failure, then hides the button and stops the blinking.
    ''' </summary>
    Private Sub btnExclamation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExclamation.Click
        MsgBox("Skin load error! Skin name: " & ControlChars.NewLine & strErrSkin & ControlChars.NewLine & ControlChars.NewLine & _
               " This error occurs when:" & ControlChars.NewLine & _
               " - skin file is corrupted." & ControlChars.NewLine & _
               " - skin file is in unsupported file format." & ControlChars.NewLine & _
               " - skin file is missing." & ControlChars.NewLine & _
               " - skin file version is old.", MsgBoxStyle.Exclamation, "Read I/O Error")
        btnExclamation.Visible = False
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Each tick switches the button between Transparent and Yellow. Ten ticks make five on-off
    ''' cycles, so a button that starts Transparent also ends Transparent.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If btnExclamation.BackColor = Color.Transparent Then btnExclamation.BackColor = Color.Yellow _
        Else btnExclamation.BackColor = Color.Transparent

        intCount += 1

        ' The count is not reset when btnExclamation_Click stops the timer early. If it stops at
        ' 4, the next run blinks six more times before it stops.
        If intCount = 10 Then
            intCount = 0
            Timer1.Stop()
        End If

    End Sub

End Class
