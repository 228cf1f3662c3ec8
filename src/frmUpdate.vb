Imports CalsaVel.Brarora.FTP_CON
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Configuration.ConfigurationManager

''' <summary>
''' Updates the program in place from an FTP server when the user presses Button3. The click handler
''' runs a fixed sequence. BackupMe renames the executable and its two libraries to .BAK. UpdateMe
''' compares a locally stored build identifier with the UPDT.txt text on the server and downloads
''' the updater only when they differ. RestoreMe renames the backups back if nothing was fetched,
''' and ExecuteMe starts the updater and closes the main form; the booSuccess flag, set only by
''' UpdateMe, links these steps.
''' </summary>
Public Class frmUpdate

    ' * Read Current CalsaVel Build Version
    ' * Read Latest Avaliable Versions From TELROTIA
    ' * Do A String Check
    ' * Download Latest CalsaVel if out dated
    ' * Install update
    ' * ReOPEN CalsaVel

    Dim BinSerW As New BinarySerializationWorkshop
    Dim strCheck As String
    Dim strOld As String
    ''' <summary>
    ''' Starts False and is set True only after the updater is downloaded and both info files are
    ''' deleted; nothing in this form resets it.
    ''' </summary>
    Dim booSuccess As Boolean = False

  
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Disabled at once so the rename and download sequence runs only once per form.
        Button3.Enabled = False
        ' Backups are made before UpdateMe so that RestoreMe has .BAK files to rename back;
        ' ExecuteMe runs last and does nothing unless booSuccess is True.
        BackupMe()
        UpdateMe()
        ' No update was fetched: the program's files are put back from their backups
        If booSuccess = False Then RestoreMe()
        ExecuteMe()

        lblStatus.Text = "Job Done! See Update Log For More Information."
        rtbLog.Text = rtbLog.Text & vbCrLf & "< Job Done!"

        ' When the versions matched, both info files are still on disk and are removed here; when
        ' UpdateMe already deleted them, the first Kill throws and the empty Catch hides it. Both
        ' calls share one Try, so if UPDT.txt is missing the second Kill is skipped.
        Try
            Kill(strDefDir & "\UPDT.txt")
            Kill(strDefDir & "\UPDT_INFO.sls")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BackupMe()

        Try
            rtbLog.Text = rtbLog.Text & vbCrLf & "> clear old backup files..."
            lblStatus.Text = "clear old backup files..."
            ' File.Delete passes over a missing file, so each old backup is removed on its own
            File.Delete(strDefDir & "\" & "CalsaVel.BAK")
            File.Delete(strDefDir & "\" & "Interop.Photoshop.dll.BAK")
            File.Delete(strDefDir & "\" & "FX_LAB.dll.BAK")
            Me.Refresh()
        Catch ex As Exception
            rtbLog.Text = rtbLog.Text & vbCrLf & "< old backup files not found!"
            lblStatus.Text = "old backup files not found!"
            Me.Refresh()
        End Try

        ' Old .BAK files are deleted first because RenameFile throws when the target name already
        ' exists. The three renames share one Try, so a failure on one skips the ones after it.
        Try
            rtbLog.Text = rtbLog.Text & vbCrLf & "> creating backup file: 'CalsaVel.BAK' ..."
            lblStatus.Text = "creating backup file: '*.BAK' ..."
            Me.Refresh()
            My.Computer.FileSystem.RenameFile(strDefDir & "\CalsaVel.exe", "CalsaVel.BAK")
            My.Computer.FileSystem.RenameFile(strDefDir & "\Interop.Photoshop.dll", "Interop.Photoshop.dll.BAK")
            My.Computer.FileSystem.RenameFile(strDefDir & "\FX_LAB.dll", "FX_LAB.dll.BAK")

            rtbLog.Text = rtbLog.Text & vbCrLf & "< creating backup file: 'CalsaVel.BAK' finished!"
            lblStatus.Text = "creating backup file: 'CalsaVel.BAK' finished!"
            Me.Refresh()
        Catch ex As Exception
            rtbLog.Text = rtbLog.Text & vbCrLf & "< unable to create backup file for 'CalsaVel.exe' !"
            lblStatus.Text = "unable to create backup files!"
            Me.Refresh()
        End Try
    End Sub
    Private Sub RestoreMe()
        ' The two arrays are parallel: index i pairs a backup with the name it returns to, e.g. i
        ' = 1 turns Interop.Photoshop.dll.BAK back into Interop.Photoshop.dll.
        Dim strBackups() As String = {"CalsaVel.BAK", "Interop.Photoshop.dll.BAK", "FX_LAB.dll.BAK"}
        Dim strFiles() As String = {"CalsaVel.exe", "Interop.Photoshop.dll", "FX_LAB.dll"}
        For i As Integer = 0 To 2
            ' Each rename has its own Try so a missing backup does not stop the others, for
            ' instance when BackupMe stopped after renaming only CalsaVel.exe.
            Try
                My.Computer.FileSystem.RenameFile(strDefDir & "\" & strBackups(i), strFiles(i))
            Catch ex As Exception
            End Try
        Next
        rtbLog.Text = rtbLog.Text & vbCrLf & "< no update installed, backup files restored!"
        Me.Refresh()
    End Sub
    Private Sub UpdateMe()

        Try
            rtbLog.Text = rtbLog.Text & vbCrLf & "> reading update ID info ..."
            lblStatus.Text = "reading update ID info !"
            Me.Refresh()

            ' The value left in strOld is the local identifier compared below; on any read error
            ' the method returns with booSuccess still False, so the click handler restores the
            ' backups.
            BinSerW.Deserialize(strDefDir & "\UPDT_INFO.sls", strOld) 'loads UPDT_INFO.SLS Data

            rtbLog.Text = rtbLog.Text & vbCrLf & "< ID info check completed!"
            lblStatus.Text = "ID info check completed!"
            Me.Refresh()
        Catch ex As Exception
            rtbLog.Text = rtbLog.Text & vbCrLf & "< unable to retreive information! "
            lblStatus.Text = "unable to retreive information!"
            Me.Refresh()
            Exit Sub
        End Try

        Try
            rtbLog.Text = rtbLog.Text & vbCrLf & "> downloading files from 'Brarora software' server ..."
            lblStatus.Text = "downloading files from 'Brarora software' server ..."
            Me.Refresh()
            Dim myftp As New FTPclient("ftp.updates.example", AppSettings("UpdateFtpUser"), AppSettings("UpdateFtpPassword")) 'connect to FTP server
            myftp.Download("/Slice_Update/UPDT.txt", strDefDir & "\UPDT.txt", True) 'download the Update specification TXT file from the server
            ' The whole file text, line breaks included, becomes strCheck.
            strCheck = FileIO.FileSystem.ReadAllText(strDefDir & "\UPDT.txt")
            rtbLog.Text = rtbLog.Text & vbCrLf & "< file transfer complete !"
            lblStatus.Text = "file transfer complete !"
            Me.Refresh()
        Catch ex As Exception
            rtbLog.Text = rtbLog.Text & vbCrLf & "< unable to retreive information! "
            lblStatus.Text = "unable to retreive information!"
            Me.Refresh()
            Exit Sub
        End Try

        Try
            rtbLog.Text = rtbLog.Text & vbCrLf & "> reading update ID info..."
            Me.Refresh()
            ' This is an exact string inequality, not a version ordering: "1.2" against "1.2"
            ' followed by a line break counts as different and triggers a download, and an older
            ' server value would too.
            If strCheck <> strOld Then 'CalsaVel.exe build version is different from current version
                Dim myftp As New FTPclient("ftp.updates.example", AppSettings("UpdateFtpUser"), AppSettings("UpdateFtpPassword")) 'connect to FTP server
                myftp.Download("/Slice_Update/SLC_UPDT.exe", strDefDir & "\SLC_UPDT.exe", True) 'download the Updater file from server
                ' booSuccess is set only after both Kill calls succeed; if either file is missing
                ' Kill throws, the Catch runs and the backups are restored although SLC_UPDT.exe
                ' was downloaded.
                Kill(strDefDir & "\UPDT_INFO.sls") 'removes no longer need UPDT_INFO.SLS file
                Kill(strDefDir & "\UPDT.txt") 'removes no longer need UPDT.txt text file

                booSuccess = True
                rtbLog.Text = rtbLog.Text & vbCrLf & "> ID info check completed !"
                lblStatus.Text = "ID info check completed!"
                Me.Refresh()
            Else
                rtbLog.Text = rtbLog.Text & vbCrLf & "> reading update ID info ..."
                lblStatus.Text = "reading update ID info ..."
                Me.Refresh()
                ' Matching identifiers end here with booSuccess False, so the click handler
                ' renames the backups back.
                Exit Sub
            End If
        Catch ex As Exception
            rtbLog.Text = rtbLog.Text & vbCrLf & "< unable to retreive information! "
            lblStatus.Text = "unable to retreive information! "
            Me.Refresh()

        End Try
       
    End Sub
    Private Sub ExecuteMe()

        If booSuccess = True Then

            Try
                rtbLog.Text = rtbLog.Text & vbCrLf & "waiting for user interact..."
                lblStatus.Text = "waiting for user interact..."
                Me.Refresh()

                ' Creating the folder on the server has its own Try, so its failure is swallowed
                ' and the updater still starts.
                Try
                    Dim myftp2 As New FTPclient("ftp.updates.example", AppSettings("UpdateFtpUser"), AppSettings("UpdateFtpPassword")) 'connect to FTP server
                    myftp2.FtpCreateDirectory("/SliceUsers/" & lngPID & "/" & strSliceVersion)
                Catch ex As Exception
                End Try

                MsgBox("CalsaVel was successfully updated to version: " & strCheck & vbCrLf & "'CalsaVel' will now exit!", MsgBoxStyle.Information, "Update Successful")
                ' Shell returns once the process starts, without waiting for it; disposing frmMain
                ' then closes the main window.
                Shell(strDefDir & "\SlC_UPDT.exe", AppWinStyle.NormalFocus)
                frmMain.Dispose()
            Catch ex As Exception
                lblStatus.Text = "error starting 'CalsaVel'!"
                Me.Refresh()
                MsgBox("An unexpected error has occured while trying to run 'SLC_UPDT.exe'", MsgBoxStyle.Exclamation, "Read I/O Error")
            End Try

        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub
   
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Takes its background from the main form's panInstant panel so both windows look alike.
        Me.BackgroundImage = frmMain.panInstant.BackgroundImage

    End Sub
End Class
