' Holds the application's shared state as module-level globals and the routines that act on it.
' Those routines reload the last image, tile and zoom the cropped pattern, draw a preview grid,
' keep crop-based undo files, store quick-launch shortcuts, convert bit depth and gray the
' window's Close item. Most of them read or write the same globals (bmpCropBitmap, strDefDir, the
' undo counters) and the fields and controls of frmMain, so frmMain must exist and those globals
' must be set first. Undo states and shortcuts go through BinSerW into files under strDefDir:
' numbered .slu files in a TMP folder and one Shortcuts.sls file. Many steps sit in empty Catch
' blocks, so a failed step changes nothing and shows no message.
Imports System.Drawing.Imaging
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Xml.Serialization


Module MainModule
    'User interface functions
    Dim UsrInteract As New UserInteract
    'Main Apllication services
    Dim MainServ As New MainServices
    '----------------------- Register -----------------------
    '----------------------- Globals -----------------------
#Region "Globals"

    'The Current Version Here
    Public strSliceVersion As String = "1.5.6"
    ''' <summary>
    ''' Handles are declared as 32-bit Integer, so Disable converts the form handle with ToInt32
    ''' before the call.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "user32" (ByVal hwnd As Integer, ByVal revert As Integer) As Integer
    Private Declare Function EnableMenuItem Lib "user32" (ByVal menu As Integer, ByVal ideEnableItem As Integer, ByVal enable As Integer) As Integer
    Private Const SC_CLOSE As Int32 = 61536 'http://msdn2.microsoft.com/en-us/library/ms646360.aspx
    ''' <summary>
    ''' MF_BYCOMMAND is zero, so passing MF_GRAYED alone to EnableMenuItem still identifies the item
    ''' by its command ID.
    ''' </summary>
    Const MF_BYCOMMAND = 0
    Const MF_GRAYED = 1
    Const MF_ENABLED = 0

    '3D contaiers animation speed
    Public int3DSpeed As Integer = 2000
    'Show tooltips
    Public booTooltip As Boolean = True
    'Zoom is to be applied to newly loaded texture
    Public booPreserveZoomLVL As Boolean = True
    'Perspective base
    Public intPerspective As Integer = 4
    'For batching -- optional
    Public strBatchArgs(13) As String
    'Is an image loaded?
    Public booIsImageLoaded As Boolean = False
    'Inserting a texture?
    Public booIsInsert As Boolean = False
    'Use the SliceContolBox in OnSlector
    Public booUseSliceControlBox As Boolean = True
    'Image mode
    Public intImageMode As Integer = 0 '0 = In, 1 = Out
    'Serialization workshop
    Public BinSerW As New BinarySerializationWorkshop
    'Is the application registered in this machine?
    Public booIsRegistered As Boolean = False
    'Is the registration in progress?
    Public booActivationProcessing As Boolean = False
    'FilterGen class GOTO: FX_Lab.dll
    'For easy HSL manipulation
    Public HSL As New FilterGen 'FilterGen class that contains HSL operations
    'automaticlly checks for updates on WWW - v1.4.0.5
    Public booAutoUpdates As Boolean

    'ApplyTexture test
    Public szeNewBatchSize As Size 'New Patch size
    'Collection of bitmaps to be batched
    Public strBatchFileCollection() As String
    'GLOBALS for bitmap manipulation
    Public bmpInsertBitmap As Bitmap 'For insert -- v1.3.1.5
    Public bmpTmpColor As Bitmap 'For hue and saturation temporary storage
#Region "Undo\Redo"
    'for ME implementation
    Public ArrUndo(5) 'My easy storage
    'undo
    Public intUndoCF As Integer = 0 'current frames
    ''' <summary>
    ''' StopUndo deletes files only while this is False, and sets it back to True afterwards.
    ''' </summary>
    Public booUndo As Boolean = True 'if true is enabled else no storage
    ''' <summary>
    ''' ResetUndoStorage sets this to 1, one past the baseline image it stores in bmpUndoRedo(0).
    ''' </summary>
    Public intUndoPos As Integer = 0 'Tell us where the actual bmpUndoRedo is with reguard the user
    '------------------
    Public intUndoState As Integer = 10 'Total allowed frames
    '------------------
    Public bmpUndoRedo() As Bitmap 'undo redo storage
    ''' <summary>
    ''' ResetUndoStorage zeroes it; StopUndo sets it to one less than the first file number it
    ''' deletes.
    ''' </summary>
    Public intUndoCount As Integer = 0 'actual saved undo states
#End Region
    'Use VisualStyles or no
    Public booVisualStyles As Boolean
    'is the user pressing the ctrl or shift key
    Public booCtrlDown As Boolean = False
    Public booShiftDown As Boolean = False
    'snapshot PID
    Public lngPID As Long
    Public bmpCache As Bitmap
    'in case of synchronus threading
    Public strDefDir As String ' App Path
    ''' <summary>
    ''' Source for ApplyTexture's tiling and ZoomInOut's scaling; CustomSelect shows it in imgResult
    ''' and sizes grpResult from it.
    ''' </summary>
    Public bmpCropBitmap As Bitmap 'Actual cropped bitmap
    Public bmpResizeX As Bitmap 'Resized bitmap
    Public ArrX 'Sub-Layers Storage
    ''' <summary>
    ''' ShowHideGrid toggles this; DrawGrid draws nothing while it is False.
    ''' </summary>
    Public booShowGrid = False 'Should the grid be drawn
    ''' <summary>
    ''' Shared pen for every grid line that DrawGrid draws.
    ''' </summary>
    Public penGridPen As New Pen(Brushes.Black)
    Public intButtonIndex As Integer 'panQL index
    ''' <summary>
    ''' Holds 21 slots: 0 to 9 keep shortcut paths and 10 to 19 the matching images for panQL_0 to
    ''' panQL_9; nothing here reads or writes slot 20.
    ''' </summary>
    Public objPath(20)
    Public intFeather As Integer = 5 'Default feather size
    ' When false, buttons are disabled
    Public booIsSomethingLoaded As Boolean = False
    Public szePatchToolSize As Size 'Pattern size by PatternTool
    Public intStep As Integer = 2
    Public bmpPatch As Bitmap 'PatchBitmap
    'For multipass slicing
    Public booIsPattern(9) As Boolean

    Public booAlternate As Boolean = False 'Is oddStepFlag
    Public intCrossSize As Integer = 80 'Has to do with the scalling of the slice pattern
    Public ptrStartCloneLoc As Point 'For cloning
    Public booDynamicColor As Boolean = False 'To slice create random strokes
    ''' <summary>
    ''' When False, ReloadLast asks whether to save before reloading; UndoME sets it False and
    ''' StopUndo sets it True.
    ''' </summary>
    Public booIsPatternSaved As Boolean = True 'Do you want to save your generated pattern
    Public itpInterpolation As Drawing2D.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

#End Region

    ''' <summary>
    ''' Path that LastReload loads from; ReloadLast is the entry point that reaches it.
    ''' </summary>
    Public strLastLoad As String
#Region "Image exec"
    ''' <summary>
    ''' Reloads the image at strLastLoad into frmMain.imgMain, asking first when it is large, then
    ''' copies it to bmpResizeX, restarts undo from it and runs AfterLoad. Any exception in these
    ''' steps, not only a missing file, ends in the same message that nothing was loaded.
    ''' </summary>
    Private Sub LastReload()
        'prepare the UI
        'show menus
        UsrInteract.ShowMenus()
        Try
            Dim sngFilesize As Double
            Dim savedResults As MsgBoxResult
            'Check the filesize How??
            Dim LdFile As New UserInteract
            Dim ReadInOut As New MainServices
            ' The GetFileSize result is divided by 1,000,000 and compared with 3: a result of
            ' 4,200,000 gives 4.2 and brings up the Yes/No prompt, while 2,500,000 gives 2.5 and
            ' loads at once.
            sngFilesize = LdFile.GetFileSize(strLastLoad) / 1000000
            If sngFilesize > 3 Then
                savedResults = MsgBox("Warning!" & vbCrLf & "You're about to load file bigger than 3mb, this can make 'CalsaVel' stop working!" & vbCrLf & "Are you sure you want to continue?", _
                                                MsgBoxStyle.YesNo, "File Size Warning")
                ' Answering No leaves the current image and the undo storage untouched.
                If savedResults = MsgBoxResult.Yes Then

                    LdFile.ResetVal()

                    ' ToLower makes the check case-insensitive, so .TGA and .tga both take the
                    ' Targa loader; every other extension goes through ImageStremRead.
                    If Path.GetExtension(strLastLoad).ToLower = ".tga" Then
                        frmMain.imgMain.Image = FR.TargaImage.LoadTargaImage(strLastLoad)
                    Else
                        frmMain.imgMain.Image = LdFile.ImageStremRead(strLastLoad, frmMain.imgMain.Image)
                    End If
                    ' Order matters here: ResetUndoStorage snapshots frmMain.imgMain.Image into
                    ' bmpUndoRedo(0), so it must run after the new image is assigned.
                    bmpResizeX = frmMain.imgMain.Image.Clone
                    ResetUndoStorage()
                    ReadInOut.AfterLoad()
                End If
            Else
                ' Runs the same load sequence as the confirmed branch above, without asking.
                LdFile.ResetVal()
                If Path.GetExtension(strLastLoad).ToLower = ".tga" Then
                    frmMain.imgMain.Image = FR.TargaImage.LoadTargaImage(strLastLoad)
                Else
                    frmMain.imgMain.Image = LdFile.ImageStremRead(strLastLoad, frmMain.imgMain.Image)
                End If
                bmpResizeX = frmMain.imgMain.Image.Clone
                ResetUndoStorage()
                ReadInOut.AfterLoad()
            End If
        Catch ex As Exception
            MsgBox("You didn't load anything yet!", MsgBoxStyle.Information, "Read In\Out Error")
        End Try
    End Sub

    ''' <summary>
    ''' Guards LastReload. Nothing happens without a loaded image, and an unsaved pattern first
    ''' offers Yes (save, then reload), No (reload) or Cancel (stop).
    ''' </summary>
    Public Sub ReloadLast()
        Dim LdFile As UserInteract
        If booIsImageLoaded = True Then
            Select Case booIsPatternSaved
                Case False
                    Select Case MsgBox("Do you want to save the generated texture pattern?", _
                                            MsgBoxStyle.YesNoCancel, "Save Pattern")
                        Case MsgBoxResult.Yes
                            LdFile = New UserInteract
                            ' The save runs before the reload, so the current pattern is written
                            ' out before imgMain is replaced.
                            LdFile.Bmp24Save()
                            'Check the filesize How??
                            LastReload()
                        Case MsgBoxResult.No
                            LastReload()
                        Case MsgBoxResult.Cancel : Exit Sub
                    End Select
                Case True
                    LastReload()
            End Select
        Else
            MsgBox("You didn't load anything yet!", MsgBoxStyle.Information, "Read In\Out Error")
        End If
    End Sub
#End Region




    ''' <summary>
    ''' Tiles bmpSource from the origin across a new bitmap of szeSize. A 64x64 source into 200x100
    ''' gives 3 full columns plus an 8-pixel strip, and 1 full row plus a 36-pixel strip. The caller
    ''' owns the returned bitmap, and the source is not altered.
    ''' </summary>
    Public Function ApplyTextureBrush(ByVal bmpSource As Bitmap, szeSize As Size) As Bitmap
        'rev
        Dim bmpResize As New Bitmap(szeSize.Width, szeSize.Height) ' Resized in
        Dim grXX As Graphics
        Dim bshTexture As Brush

        grXX = Graphics.FromImage(bmpResize)
        bshTexture = New TextureBrush(bmpSource)
        grXX.FillRectangle(bshTexture, 0, 0, szeSize.Width, szeSize.Height)
        grXX.Dispose()
        bshTexture.Dispose()
        Return bmpResize
    End Function

    ''' <summary>
    ''' objDevice is late-bound, so it must expose Size, Image and Location. It is resized to the
    ''' pattern size, filled with bmpCropBitmap tiled by ApplyTextureBrush and moved to (5, 35). Any
    ''' failure, such as bmpCropBitmap being Nothing, is swallowed and can leave the control partly
    ''' updated.
    ''' </summary>
    Public Sub ApplyTexture(ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal objDevice As Object, Optional ByVal booImageOrientation As Boolean = False)

        Dim szeNewPattern As New Size(intWidth, intHeight)

        Try



            Select Case booImageOrientation

                Case False
                    objDevice.Size = szeNewPattern
                    objDevice.Image = ApplyTextureBrush(bmpCropBitmap, szeNewPattern)
                Case True
                    ' Orientation True swaps the two dimensions: 300 by 200 becomes a pattern 200
                    ' wide and 300 high.
                    szeNewPattern = New Size(intHeight, intWidth)
                    objDevice.Size = szeNewPattern
                    objDevice.Image = ApplyTextureBrush(bmpCropBitmap, szeNewPattern)

            End Select

            objDevice.Location = New Point(5, 35)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws lines at every multiple of the background tile size straight onto the control with
    ''' CreateGraphics. The lines are not kept and vanish on the next repaint, so callers must
    ''' redraw after each paint. imgPreviewX is late-bound and needs Width, Height, BackgroundImage
    ''' and CreateGraphics.
    ''' </summary>
    Public Sub DrawGrid(ByVal imgPreviewX) '----------------------- DRAW GRID -----------------------

        If booShowGrid = True Then

            Try
                Using grcGrid As Graphics = imgPreviewX.CreateGraphics
                    ' Integer division sets the count: a 300-wide control with a 64-wide tile
                    ' gives i from 0 to 4 and lines at x 0, 64, 128, 192 and 256. A missing
                    ' background image or a zero tile width throws and skips this pass.
                    For i = 0 To imgPreviewX.Width \ imgPreviewX.BackgroundImage.Width Step 1
                        grcGrid.DrawLine(penGridPen, (i * imgPreviewX.BackgroundImage.Width), 0, (i * imgPreviewX.BackgroundImage.Width), imgPreviewX.Height)
                    Next
                End Using
            Catch ex As Exception
            End Try
            ' Horizontal lines get their own Try, so a failure in the vertical pass does not stop
            ' them.
            Try
                Using grcGrid As Graphics = imgPreviewX.CreateGraphics
                    For ii = 0 To imgPreviewX.Height \ imgPreviewX.BackgroundImage.Height
                        grcGrid.DrawLine(penGridPen, 0, ii * imgPreviewX.BackgroundImage.Height, imgPreviewX.Width, (ii * imgPreviewX.BackgroundImage.Height))
                    Next
                End Using
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Flips booShowGrid and keeps the menu caption naming the action the next press will take.
    ''' </summary>
    Public Sub ShowHideGrid()
        'Show Hide grid
        If booShowGrid = False Then
            booShowGrid = True
            frmMain.ShowGridToolStripMenuItem.Text = "Hide Grid(G)"
        Else
            booShowGrid = False
            frmMain.ShowGridToolStripMenuItem.Text = "Show Grid(G)"
        End If
        'Refresh
        Try
            ' Refresh repaints the preview, which clears grid lines that DrawGrid drew before.
            frmMain.imgPreview.Refresh()
        Catch ex As Exception
        End Try
        'FakeMovement
        Cursor.Position = New Point(Cursor.Position.X, Cursor.Position.Y + 1)
        ' Moving the cursor one pixel down and back leaves it where it started while still moving
        ' it.
        Cursor.Position = New Point(Cursor.Position.X, Cursor.Position.Y - 1)

    End Sub
#Region "Serializers"

#Region "Undo\Redo"
    ''' <summary>
    ''' Restores the crop rectangle that SaveUndo saved under the same number. It reads
    ''' TMP\&lt;intCount&gt;.slu into ArrUndo, copies slots 2 to 5 back to frmMain's crop fields,
    ''' marks the pattern unsaved and repositions the markers.
    ''' </summary>
    Public Sub UndoME(ByVal intCount As Integer)

        Try
            ' A missing or unreadable file is ignored, so ArrUndo keeps what it held before and
            ' those older values are applied below.
            BinSerW.Deserialize(strDefDir & "\TMP\" & intCount & ".slu", ArrUndo)
        Catch ex As Exception
        End Try
        Try

            'UNDO Crop manipulation
            frmMain.intCropX = ArrUndo(2)
            frmMain.intCropY = ArrUndo(3)
            frmMain.intCropWidth = ArrUndo(4)
            frmMain.intCropHeight = ArrUndo(5)
            booIsPatternSaved = False
            MainServ.AdjustMarkersPos()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Empties undo storage for a newly loaded image: deletes and recreates the TMP folder under
    ''' strDefDir, zeroes intUndoCount and seeds bmpUndoRedo with a copy of the current main image.
    ''' One Try covers every step, so a failure at any step skips the ones after it.
    ''' </summary>
    Public Sub ResetUndoStorage() 'simple func.
        Try

            intUndoCount = 0
            My.Computer.FileSystem.DeleteDirectory(strDefDir & "\TMP", FileIO.DeleteDirectoryOption.DeleteAllContents)
            My.Computer.FileSystem.CreateDirectory(strDefDir & "\TMP")

            bmpUndoRedo = Nothing

            intUndoPos = 1 ' RESET THAT AS WELL
            ' ReDim to intUndoState gives indices 0 to intUndoState, 11 slots with the default of
            ' 10; slot 0 holds the baseline image.
            ReDim bmpUndoRedo(intUndoState)
            bmpUndoRedo(0) = frmMain.imgMain.Image.Clone
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while booUndo is False: it deletes undo files intBegin to intEnd and rewinds the
    ''' count to just before them. For 4 to 7 it removes 4.slu to 7.slu and sets intUndoCount to 3.
    ''' </summary>
    Public Sub StopUndo(ByVal intBegin As Integer, ByVal intEnd As Integer)
        Try

            If booUndo = False Then
                For i As Integer = intBegin To intEnd Step 1 ' Beginning to Bring the Stack Back
                    ' Kill throws on a file that does not exist, which ends the loop and skips the
                    ' counter and flag resets below.
                    Kill(strDefDir & "\TMP\" & i & ".slu")
                Next

                intUndoCount = intBegin - 1
                booUndo = True
                booIsPatternSaved = True

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Writes frmMain's crop rectangle into ArrUndo slots 2 to 5 and serializes it as
    ''' TMP\&lt;intCount&gt;.slu, the file UndoME reads. Unlike UndoME it has no Try, so a
    ''' serialization failure reaches the caller.
    ''' </summary>
    Public Sub SaveUndo(ByVal intCount As Integer) '----------------------- SAVE UNDO -----------------------


        'Undo Crop manipulation
        ArrUndo(2) = frmMain.intCropX
        ArrUndo(3) = frmMain.intCropY
        ArrUndo(4) = frmMain.intCropWidth
        ArrUndo(5) = frmMain.intCropHeight

        BinSerW.Serialize(strDefDir & "\TMP\" & intCount, ArrUndo, ".slu")
    End Sub

#End Region



#Region "Shortcuts"

    ''' <summary>
    ''' Reads objPath back from Shortcuts.sls and puts images 10 to 19 on buttons panQL_0 to
    ''' panQL_9. Each button has its own Try, so one bad slot leaves the rest loaded.
    ''' </summary>
    Public Sub LoadShortcuts()
        'Now it is easier to load shortcuts
        Try
            ' If the file is missing, objPath keeps its current contents and the buttons get
            ' those.
            BinSerW.Deserialize(strDefDir & "\Shortcuts.sls", objPath)
        Catch ex As Exception
        End Try
        Try
            frmMain.panQL_0.BackgroundImage = objPath(10)
        Catch
        End Try
        Try
            frmMain.panQL_1.BackgroundImage = objPath(11)
        Catch
        End Try
        Try
            frmMain.panQL_2.BackgroundImage = objPath(12)
        Catch
        End Try
        Try
            frmMain.panQL_3.BackgroundImage = objPath(13)
        Catch
        End Try
        Try
            frmMain.panQL_4.BackgroundImage = objPath(14)
        Catch
        End Try
        Try
            frmMain.panQL_5.BackgroundImage = objPath(15)
        Catch
        End Try
        Try
            frmMain.panQL_6.BackgroundImage = objPath(16)
        Catch
        End Try
        Try
            frmMain.panQL_7.BackgroundImage = objPath(17)
        Catch
        End Try
        Try
            frmMain.panQL_8.BackgroundImage = objPath(18)
        Catch
        End Try
        Try
            frmMain.panQL_9.BackgroundImage = objPath(19)
        Catch
        End Try
    End Sub '----------------------- LOAD SHORTCUTS -----------------------
    ''' <summary>
    ''' Before saving, each of the 10 path slots whose extension is not .exe in any case (through
    ''' LCase) is cleared together with its image slot ten places higher, for example slot 3 with
    ''' slot 13. The whole array then goes to Shortcuts.sls.
    ''' </summary>
    Public Sub SaveShortcuts()
        'Destroy trash
        Try
            ' A slot whose value makes this test throw is left as it is, because the Catch skips
            ' only that pair.
            If Not LCase(Path.GetExtension(objPath(0))) = ".exe" Then objPath(0) = Nothing : objPath(10) = Nothing
        Catch
        End Try
        Try
            If Not LCase(Path.GetExtension(objPath(1))) = ".exe" Then objPath(1) = Nothing : objPath(11) = Nothing
        Catch
        End Try
        Try
            If Not LCase(Path.GetExtension(objPath(2))) = ".exe" Then objPath(2) = Nothing : objPath(12) = Nothing
        Catch
        End Try
        Try
            If Not LCase(Path.GetExtension(objPath(3))) = ".exe" Then objPath(3) = Nothing : objPath(13) = Nothing
        Catch
        End Try
        Try
            If Not LCase(Path.GetExtension(objPath(4))) = ".exe" Then objPath(4) = Nothing : objPath(14) = Nothing
        Catch
        End Try
        Try
            If Not LCase(Path.GetExtension(objPath(5))) = ".exe" Then objPath(5) = Nothing : objPath(15) = Nothing
        Catch
        End Try
        Try
            If Not LCase(Path.GetExtension(objPath(6))) = ".exe" Then objPath(6) = Nothing : objPath(16) = Nothing
        Catch
        End Try
        Try
            If Not LCase(Path.GetExtension(objPath(7))) = ".exe" Then objPath(7) = Nothing : objPath(17) = Nothing
        Catch
        End Try
        Try
            If Not LCase(Path.GetExtension(objPath(8))) = ".exe" Then objPath(8) = Nothing : objPath(18) = Nothing
        Catch
        End Try
        Try
            If Not LCase(Path.GetExtension(objPath(9))) = ".exe" Then objPath(9) = Nothing : objPath(19) = Nothing
        Catch
        End Try

        Try
            BinSerW.Serialize(strDefDir & "\Shortcuts", objPath, ".sls")
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region


    ''' <summary>
    ''' Redraws bmpToConvert at the top-left of a new bitmap of the same size in 16, 24 or 32 bpp
    ''' RGB, none of which has an alpha channel. intBitdepth must be one of those three values: any
    ''' other leaves bmpConv unset and Graphics.FromImage throws. With no As clause, callers receive
    ''' the result as Object.
    ''' </summary>
    Public Function SetBmpBitdepth(ByVal bmpToConvert As Bitmap, ByVal intBitdepth As Integer) '----------------------- SET BITMAP BITDEPTH -----------------------
        Dim bmpConv As Bitmap
        Dim grphFormater As Graphics

        Select Case intBitdepth
            Case 16
                bmpConv = New Bitmap(bmpToConvert.Size.Width, bmpToConvert.Size.Height, Imaging.PixelFormat.Format16bppRgb555)
            Case 24
                bmpConv = New Bitmap(bmpToConvert.Size.Width, bmpToConvert.Size.Height, Imaging.PixelFormat.Format24bppRgb)
            Case 32
                bmpConv = New Bitmap(bmpToConvert.Size.Width, bmpToConvert.Size.Height, Imaging.PixelFormat.Format32bppRgb)
        End Select

        grphFormater = Graphics.FromImage(bmpConv)
        grphFormater.DrawImage(bmpToConvert, New Point(0, 0))
        grphFormater.Dispose()

        Return bmpConv

    End Function

#Region "Image Manip"
    ''' <summary>
    ''' Scales bmpCropBitmap into imgBoxPreview's background. Levels 0 to 30 add (level - 15) * 40
    ''' pixels to both width and height: level 18 adds 120, so a 200x150 crop becomes 320x270, while
    ''' level 10 subtracts 200 and fails on the negative size. A level outside 0 to 30 leaves the
    ''' change at 0 and shows the crop at its own size.
    ''' </summary>
    Public Sub ZoomInOut(ByVal imgBoxPreview As PictureBox, ByVal intZoomLevel As Integer) '----------------------- ZOOM IN OUT ----------------------- 
        'ZoomSystem in TrackBar
        Dim intImNewSize As Integer
        Select Case intZoomLevel
            Case 0
                intImNewSize = -150 * 4
            Case 1
                intImNewSize = -140 * 4
            Case 2
                intImNewSize = -130 * 4
            Case 3
                intImNewSize = -120 * 4
            Case 4
                intImNewSize = -110 * 4
            Case 5
                intImNewSize = -100 * 4
            Case 6
                intImNewSize = -90 * 4
            Case 7
                intImNewSize = -80 * 4
            Case 8
                intImNewSize = -70 * 4
            Case 9
                intImNewSize = -60 * 4
            Case 10
                intImNewSize = -50 * 4
            Case 11
                intImNewSize = -40 * 4
            Case 12
                intImNewSize = -30 * 4
            Case 13
                intImNewSize = -20 * 4
            Case 14
                intImNewSize = -10 * 4
            Case 15
                intImNewSize = 0
            Case 16
                intImNewSize = 10 * 4
            Case 17
                intImNewSize = 20 * 4
            Case 18
                intImNewSize = 30 * 4
            Case 19
                intImNewSize = 40 * 4
            Case 20
                intImNewSize = 50 * 4
            Case 21
                intImNewSize = 60 * 4
            Case 22
                intImNewSize = 70 * 4
            Case 23
                intImNewSize = 80 * 4
            Case 24
                intImNewSize = 90 * 4
            Case 25
                intImNewSize = 100 * 4
            Case 26
                intImNewSize = 110 * 4
            Case 27
                intImNewSize = 120 * 4
            Case 28
                intImNewSize = 130 * 4
            Case 29
                intImNewSize = 140 * 4
            Case 30
                intImNewSize = 150 * 4
        End Select
        Select Case intImNewSize
            Case Is >= 0
                Try
                    Dim bmpX As Bitmap = New Bitmap(bmpCropBitmap)
                    Dim bmpZoomed As New Bitmap(bmpCropBitmap.Width + intImNewSize, bmpCropBitmap.Height + intImNewSize)
                    Dim grphZoom As Graphics = Graphics.FromImage(bmpZoomed)
                    ' Nearest-neighbor copies whole pixels, so a grown tile keeps hard pixel edges
                    ' rather than blurred ones.
                    grphZoom.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                    grphZoom.DrawImage(bmpX, New Rectangle(0, 0, bmpCropBitmap.Width + intImNewSize, bmpCropBitmap.Height + intImNewSize), _
                                       New Rectangle(0, 0, bmpX.Width, bmpX.Height), GraphicsUnit.Pixel)
                    ' Only the grow branch trims transparent right and bottom edges through
                    ' ZoomCorrect.
                    Dim bmpTrimmed As Bitmap = ZoomCorrect(bmpZoomed)
                    imgBoxPreview.BackgroundImage = bmpTrimmed.Clone
                    grphZoom.Dispose()
                    bmpX.Dispose()
                    bmpZoomed.Dispose()
                    bmpTrimmed.Dispose()
                Catch
                End Try
            Case Is < 0
                Try
                    ' Makes the amount positive so it can be subtracted from each side.
                    intImNewSize *= -1
                    Dim bmpX As Bitmap = New Bitmap(bmpCropBitmap)
                    Dim bmpZoomed As New Bitmap(bmpCropBitmap.Width - intImNewSize, bmpCropBitmap.Height - intImNewSize)
                    Dim grphZoom As Graphics = Graphics.FromImage(bmpZoomed)
                    grphZoom.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                    grphZoom.DrawImage(bmpX, New Rectangle(0, 0, bmpCropBitmap.Width - intImNewSize, bmpCropBitmap.Height - intImNewSize), _
                                       New Rectangle(0, 0, bmpX.Width, bmpX.Height), GraphicsUnit.Pixel)
                    imgBoxPreview.BackgroundImage = bmpZoomed.Clone
                    grphZoom.Dispose()
                    bmpX.Dispose()
                    bmpZoomed.Dispose()
                Catch
                    ' When shrinking makes a side zero or less the Bitmap constructor throws, and
                    ' the failure is answered by clicking frmMain's tbbZoomIn button instead of
                    ' drawing anything.
                    frmMain.tbbZoomIn.PerformClick()
                    'Current Exception is Invalid paramenter Size Error parameter name = specified to add < 1
                    'ZOOM CURRENTLY BREAKS WHEN YOU GO BEYOND THE LIMITS
                End Try
        End Select

    End Sub

    ''' <summary>
    ''' Trims fully transparent columns from the right and rows from the bottom. It counts leftward
    ''' along the top row from the top-right pixel while pixels equal ARGB (0,0,0,0) and crops that
    ''' many columns. It then counts up the left column from the bottom-left pixel and crops that
    ''' many rows, so 3 transparent pixels at the end of the top row remove 3 columns.
    ''' </summary>
    Public Function ZoomCorrect(ByVal bmpBitmap As Bitmap) As Bitmap

        Dim clrTransparent As Color = color.FromArgb(0, 0, 0, 0)
        Dim clrCornerX(1) As Color
        Dim intCornerX(1) As Integer
        intCornerX(0) = 0
        intCornerX(1) = 0

        clrCornerX(0) = bmpBitmap.GetPixel(bmpBitmap.Width - 1, 0)
        ' Both corners are sampled before any crop; the bottom-left one lies at x 0, which the
        ' width crop keeps, so its value still holds.
        clrCornerX(1) = bmpBitmap.GetPixel(0, bmpBitmap.Height - 1)

        If clrCornerX(0) = clrTransparent Then
            For ix As Integer = bmpBitmap.Width - 1 To 0 Step -1 'Anti Left
                If bmpBitmap.GetPixel(ix, 0) = clrTransparent Then intCornerX(0) += 1 Else Exit For
            Next
        End If
        ' If the whole top row is transparent the count equals the width, and CropTexture gets a
        ' width of 0, which the Bitmap constructor rejects.
        If intCornerX(0) > 0 Then bmpBitmap = CropTexture(0, 0, bmpBitmap.Width - intCornerX(0), bmpBitmap.Height, bmpBitmap).Clone


        If clrCornerX(1) = clrTransparent Then
            For ix As Integer = bmpBitmap.Height - 1 To 0 Step -1 'Anti Top
                If bmpBitmap.GetPixel(0, ix) = clrTransparent Then intCornerX(1) += 1 Else Exit For
            Next
        End If
        If intCornerX(1) > 0 Then bmpBitmap = CropTexture(0, 0, bmpBitmap.Width, bmpBitmap.Height - intCornerX(1), bmpBitmap).Clone
        Return bmpBitmap
    End Function

    ''' <summary>
    ''' Copies the rectangle at (intCrpX, intCrpY), intCrpW by intCrpH, from bmpSource into a new
    ''' bitmap at its origin; parts of the rectangle outside the source stay transparent. The source
    ''' is copied first and only that copy is disposed, so the caller keeps ownership of bmpSource.
    ''' </summary>
    Public Function CropTexture(ByVal intCrpX As Integer, ByVal intCrpY As Integer, ByVal intCrpW As Integer, ByVal intCrpH As Integer, ByVal bmpSource As Bitmap) As Bitmap

        Dim rctCrp As New Rectangle(intCrpX, intCrpY, intCrpW, intCrpH)
        Dim bmpX As New Bitmap(bmpSource, bmpSource.Width, bmpSource.Height)
        Dim bmpCropped As New Bitmap(intCrpW, intCrpH)
        Dim grphCropper As Graphics = Graphics.FromImage(bmpCropped)
        grphCropper.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor
        grphCropper.DrawImage(bmpX, 0, 0, rctCrp, GraphicsUnit.Pixel)
        grphCropper.Dispose()
        bmpX.Dispose()

        Return bmpCropped
    End Function

    ''' <summary>
    ''' Sets frmMain's crop rectangle from the arguments, with 4 added to X and Y, then runs
    ''' DrawPattern and AdjustMarkersPos before showing bmpCropBitmap in imgResult.
    ''' </summary>
    Public Sub CustomSelect(ByVal intX As Integer, ByVal intY As Integer, ByVal intW As Integer, ByVal intH As Integer)
        frmMain.grpSource.Show()
        'This four preferences were before coming fromatreadysliced.sl?
        frmMain.intCropX = intX + 4
        frmMain.intCropY = intY + 4
        frmMain.intCropWidth = intW
        frmMain.intCropHeight = intH
        MainServ.DrawPattern()
        MainServ.AdjustMarkersPos()
        frmMain.imgResult.Image = bmpCropBitmap
        ' grpResult is sized to the crop plus 10 wide and 20 tall, so a 64x64 crop gives 74x84.
        frmMain.grpResult.Size = bmpCropBitmap.Size
        frmMain.grpResult.Width += 10
        frmMain.grpResult.Height += 20
        frmMain.grpSource.Refresh()
    End Sub
#End Region

    Public Sub Disable(ByVal form As System.Windows.Forms.Form)
        'Gray out the Close item of the window's system menu
        Dim intState As Integer

        Dim sysmenu As Integer

        ' A revert value of 0 returns the window's menu for changing rather than restoring the
        ' default one.
        ' user32 is Windows' own: where it can't be loaded, the Close item stays as it is.
        Try
            ' EnableMenuItem returns the item's previous state, which the Select below reads; if
            ' the call fails to load, intState stays 0. The Select's cases take no action.
            sysmenu = GetSystemMenu(form.Handle.ToInt32, 0)

            'this will determine if you want to disable or enable the X
            intState = EnableMenuItem(sysmenu, SC_CLOSE, MF_GRAYED)
        Catch ex As TypeLoadException
        End Try


        'just in case for error checking
        Select Case intState
            Case 0 'the item was enabled before

            Case 1 'the item was already grayed

            Case -1 'the item does not exist
        End Select

    End Sub

    ''' Opens a web address or a document with the desktop's program. This Mono's shell-execute never
    ''' starts its handler (xdg-open), so there the target is handed to xdg-open itself.
    Public Sub OpenWithShell(ByVal strTarget As String)
        ' Backslashes become forward slashes, and the quotes keep a path with spaces as one
        ' argument to xdg-open; elsewhere the target goes to Process.Start unchanged.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & strTarget.Replace("\", "/") & """")
        Else
            Process.Start(strTarget)
        End If
    End Sub

End Module
