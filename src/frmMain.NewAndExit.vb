Option Explicit On

Imports System.Runtime.InteropServices.Marshal
Imports System.IO
Imports System.IO.Path
Imports Microsoft.VisualBasic.FileIO
Imports System.Management
Imports System.Math
Imports System.Drawing.Point
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataFormats
Imports System.Windows.Forms.Application
Imports Microsoft.VisualBasic.Interaction

Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim booFrmMouseDown As Boolean = False

#Region "Functions Or Subs"

    Private InstSlcTex As New InstantSliceTexture
    Private SM As New SecMan

#Region "Class Variables Or Otherwise"
    Public booZoom As Boolean = True
    ''' <summary>
    ''' Upper bound 5 gives six flags, indexes 0 to 5.
    ''' </summary>
    Public booNewClick(5) As Boolean
    Public intCropPenSize As Integer = 1
    Private UsrInteract As New UserInteract
    Private InstSlc As New InstantSliceTexture
    Private MainServ As New MainServices
    Private FilGen As New FilterGen
    ''' <summary>
    ''' Upper bound 2 gives three values, indexes 0 to 2, one for each of R, G and B.
    ''' </summary>
    Private sngRGB(2) As Single
    Private clrCropPenColor As Color = Color.Cyan
#End Region

#Region "Direct3D Objects"
    Private rotX As Single = 0.0F
    Private rotY As Single = 0.0F
    Private initX As Single = 0.0F
    Private initY As Single = 0.0F
    Private finX As Single = 0.0F
    Private finY As Single = 0.0F
#End Region

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Kill_me() As Part Of Dispose() -BETA-"
    Private Sub Kill_Me()
        'Doesn't show this MsgBox when exiting form in CalsaVel Capture
        If booActivationProcessing Then
            frmMagnifier.Dispose()
            imgPreview.Dispose()

            'Unabloe to complete requested operation, media is write protected (yada)
            'We continue with the rest : 1.0.5
            Try
                SaveShortcuts()
            Catch ex As Exception
                MsgBox("Unable to complete requested operation, media is full or write protected!", MsgBoxStyle.Exclamation, "Save Settings Rread/Write I/O Error")
            End Try

            ' Offered only when the cache holds an image; an empty cache skips the prompt.
            If bmpCache Is Nothing Then

            Else
                If MsgBox("CalsaVel Cache contains image, would you like to transfer this image to Windows Clipboard?", MsgBoxStyle.YesNo, "Transfer Data: CalsaVel Cache > Windows Clipboard") = MsgBoxResult.Yes Then
                    My.Computer.Clipboard.SetImage(bmpCache)
                End If
            End If

            Try
                BinSerW.Serialize(strDefDir & "\Skin", _
                                                  New Object() {grpFine.BackColor, panInstant.BackColor, panQuickLaunch.BackColor, MenuStrip1.BackColor, txtStatusBar.BackColor, booDynamicColor, booVisualStyles}, _
                                                  ".slt")
            Catch ex As Exception
                MsgBox("'CalsaVel' can't access it's source files or folders!", MsgBoxStyle.Exclamation, "Save Skin Rread/Write I/O Error")
            End Try

            'Serializes the Settings to the Settings file in the default directory
            Dim objSettings As Object() = New Object() {penMyPen.Color, penMyPen.DashStyle, DontSnapWindowsToolStripMenuItem.Text, itpInterpolation, intUndoState, penGridPen.Color, penRegionPen.Color, penRegionPen.Width, penMyPen.Width, panQuickLaunch.Dock = DockStyle.Right, panInstant.Dock = DockStyle.Bottom, mnuRtm.Text, intCrossSize, booUseSliceControlBox, booTooltip, booPreserveZoomLVL, booAutoUpdates}
            Try
                BinSerW.Serialize(strDefDir & "\Settings", objSettings, ".sls")
            Catch ex As Exception
                'I/O Access denied, but we continue with the next 3 lines ;)
                MsgBox("'CalsaVel' can't access it's source files or folders!", MsgBoxStyle.Exclamation, "Save Settings Rread/Write I/O Error")
            End Try

            'After Settings are saved, we destroy the form and this, the final process is exiting blah blah blah

            'Should work blisfully even if 'My.Computer.FileSystem.DirectoryExists(strDefDir & "\TMP")' is True or False
            Try
                My.Computer.FileSystem.DeleteDirectory(strDefDir & "\TMP", DeleteDirectoryOption.DeleteAllContents)
            Catch ex As Exception
            End Try

            ' Settings are written before the temporary files are removed, so a failed delete
            ' cannot cost the saved settings.
            Try
                Kill(strDefDir & "\TMP.rcd")
            Catch ex As Exception

            End Try
            Try
                Kill(strDefDir & "\uTMP.rcd")
            Catch ex As Exception

            End Try
        Else
        End If

        'End of any processing in the main form, call dispose,close will be very wrong in scenario ;)

    End Sub
#End Region

#Region "Some Cleanup Suff-BETA-, Call There Is Too - Form1.Designer.vb"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Runs before the save question, so it also happens when the user later cancels the close.
        If btnSwitch.BackColor = Color.Gold Then btnSwitch.PerformClick()

        Dim booCancel As Boolean = False
        ' booCancel decides whether the base Dispose runs below; only the Cancel answer sets it to
        ' True.
        If booIsPatternSaved Then 'The pattern was saved, so we just activate the 'Dispose()' workaround  as if they pressed CTRL + S
            Try
                Kill_Me()
            Catch ex As Exception
                MsgBox("Unable to complete requested operation, media is full or write protected!", MsgBoxStyle.Exclamation, "Rread/Write I/O Error")
            End Try
            booCancel = False
        Else 'pattern was not saved, we test all scenarios :P

            If UsrInteract.IsGeneratorsOn() = False Then 'No paint generator or pattern filter or fractal is on so no pattern is being generated =)
                Try
                    Kill_Me()
                Catch ex As Exception
                    MsgBox("Unable to complete requested operation, media is full or write protected!", MsgBoxStyle.Exclamation, "Rread/Write I/O Error")
                End Try
                booCancel = False
            Else 'This IS A MORON TEST, WHY? BECAUSE IF THE USER ENABLED A FUCKING GENERATOR THEN WHAT THE FUCK DID HE WANTED TO GENERATE IF NOT A PATTERN? LMAO...

                Select Case MsgBox("Do you want to save the generated texture pattern?", MsgBoxStyle.YesNoCancel, "Save Pattern")
                    Case MsgBoxResult.Yes
                        ' The bitmap save (Ctrl + S) runs, then the same exit work as No; booCancel
                        ' keeps its False value, so disposal goes ahead.
                        PNGToolStripMenuItem.PerformClick()
                        Kill_Me()
                    Case MsgBoxResult.No
                        Kill_Me()
                        booCancel = False
                    Case MsgBoxResult.Cancel
                        ' On Cancel, booCancel stays True, and both Kill_Me and the base Dispose are
                        ' skipped.
                        booCancel = True
                End Select

            End If
        End If

        If Not booCancel Then

            Try
                ' Designer-created components are released only on an explicit Dispose, not from
                ' the finalizer.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                ' In the Finally block, so the base form is disposed even when disposing the
                ' components throws.
                MyBase.Dispose(disposing)
            End Try

        Else

            If booCancel = True Then

            End If

        End If

    End Sub
#End Region

End Class
