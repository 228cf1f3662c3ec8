' Drives the live 3D preview of the current image and the tool and menu handlers around it.
' InitializeGraphics creates the Direct3D device and hooks OnResetDevice, which rebuilds render
' state, camera and mesh from the shape controls. LoadTex turns bmpCropBitmap, or imgMain's
' background when it is Nothing, into the texture. Timer1 then calls Render on each tick, which
' reapplies lights, camera and mouse rotation before drawing. devDevice, mshMeshObject,
' texObjectTexture and bmpCropBitmap are shared by these methods, and OnResetDevice must have run
' before Render can draw anything.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports System.Diagnostics.Process

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Subroutines
    Private Sub btnGrid_Click(sender As System.Object, e As System.EventArgs) Handles btnGrid.Click

        ' The text of btnGrid names the next action: "grid on" means the texture is plain and a
        ' click draws the grid, while "grid off" means the grid is showing and a click removes it.
        Dim Bitmap_Temp As Bitmap
        Dim BitmapX_Temp As Bitmap
        Dim g As Graphics
        Try
            ' With no crop, the main image itself becomes the source, so both fields refer to the
            ' same bitmap.
            If bmpCropBitmap Is Nothing Then
                bmpCropBitmap = imgMain.BackgroundImage
            End If

            ' Keeps an unmarked copy so bmpCropBitmap can be restored after the gridded texture is
            ' built.
            Bitmap_Temp = bmpCropBitmap.Clone

            If btnGrid.Text = "grid off" Then

                ' Refresh reloads the texture from the unmarked bmpCropBitmap, which removes the
                ' grid.
                btnRefresh.PerformClick()
                btnGrid.Text = "grid on"

            Else
                btnGrid.Text = "grid off"

                ' Drawing happens on a new bitmap, so the image the user is editing stays
                ' unmarked.
                BitmapX_Temp = New Bitmap(bmpCropBitmap)
                g = Graphics.FromImage(BitmapX_Temp)
                ' Only the left and top edges are drawn; when the texture repeats across the mesh,
                ' these edges mark the tile boundaries.
                g.DrawLine(penGridPen, 0, 0, 0, bmpCropBitmap.Height)
                g.DrawLine(penGridPen, 0, 0, bmpCropBitmap.Width, 0)
                g.Dispose()
                ' bmpCropBitmap is swapped only while LoadTex reads it during the refresh, then
                ' put back from the copy.
                bmpCropBitmap = BitmapX_Temp

                btnRefresh.PerformClick()
                bmpCropBitmap = Bitmap_Temp.Clone
            End If

        Catch ex As Exception

        End Try

        nudDistance.Focus()
    End Sub

    ''' <summary>
    ''' PerformClick raises only Click, so this handler runs only for real left mouse clicks and
    ''' never for the programmatic refreshes in btnGrid_Click.
    ''' </summary>
    Private Sub btnRefresh_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnRefresh.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ResetGrid()
        End If
    End Sub

    Private Sub btnLightBright_Click(sender As System.Object, e As System.EventArgs) Handles btnLightBright.Click
        lbllightColour.BackColor = Color.White
        lblAmbilight.BackColor = Color.White
        nudDistance.Focus()
    End Sub

    Private Sub imgPalette_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles imgPalette.MouseClick
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' Left picks the directional light colour and right picks the ambient colour, both
                ' sampled from the palette image under the cursor.
                lbllightColour.BackColor = InstSlc.GetCurrentPixel(imgPalette.Image, e.Location)
            Case Windows.Forms.MouseButtons.Right
                lblAmbilight.BackColor = InstSlc.GetCurrentPixel(imgPalette.Image, e.Location)
        End Select
    End Sub

    ''' <summary>
    ''' Repeats the click mapping while a button is held, so dragging keeps sampling; the middle
    ''' button sets the background colour here only.
    ''' </summary>
    Private Sub imgPalette_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles imgPalette.MouseMove
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                lbllightColour.BackColor = InstSlc.GetCurrentPixel(imgPalette.Image, e.Location)
            Case Windows.Forms.MouseButtons.Right
                lblAmbilight.BackColor = InstSlc.GetCurrentPixel(imgPalette.Image, e.Location)
            Case Windows.Forms.MouseButtons.Middle
                lblBackColor.BackColor = InstSlc.GetCurrentPixel(imgPalette.Image, e.Location)
        End Select
    End Sub

    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click
        lbllightColour.BackColor = Color.White
        lblBackColor.BackColor = Color.LightSteelBlue
        ' Ambient defaults to an opaque dark grey, so unlit faces stay visible without looking
        ' flat.
        lblAmbilight.BackColor = Color.FromArgb(255, 64, 64, 64)
        nudDistance.Focus()
    End Sub

    Private Sub nudSpeed_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Try
            int3DSpeed = 10
        Catch ex As Exception

        End Try
    End Sub

    Private Sub nudLevels_ValueChanged(sender As Object, e As System.EventArgs) Handles nudLevels.ValueChanged
        nudDistance.Focus()
    End Sub

    ''' <summary>
    ''' intPerspective divides PI to give the field of view: 2 gives PI/2 (90 degrees), a wider
    ''' view, and 4 gives PI/4 (45 degrees). Render recomputes the projection every frame, so the
    ''' change shows on the next tick.
    ''' </summary>
    Private Sub chkZoom_Click(sender As Object, e As System.EventArgs) Handles chkZoom.Click
        Select Case chkZoom.CheckState
            Case CheckState.Checked
                intPerspective = 2
            Case CheckState.Unchecked
                intPerspective = 4
        End Select
    End Sub

    ''' <summary>
    ''' Each tick draws one frame, so the timer interval sets the frame rate.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Render()
    End Sub

    Private Sub lblBackColor_Click(sender As System.Object, e As System.EventArgs) Handles lblBackColor.Click
        Dim diaColours As New ColorDialog

        ' A cancelled dialog leaves the background colour unchanged.
        If diaColours.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblBackColor.BackColor = diaColours.Color
        End If
    End Sub

    ''' <summary>
    ''' In flat mode, Mesh.Box takes width from nudRadius and height from nudRows and uses a depth
    ''' of 0, so nudColumns is not used and is disabled. Each value set below raises its own
    ''' ValueChanged handler, so the mesh may be rebuilt several times during one switch.
    ''' </summary>
    Private Sub rbtFlat_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtFlat.CheckedChanged
        If rbtFlat.Checked = True Then
            nudRadius.Increment = 1
            nudRadius.Value = 8
            nudRows.Value = 8
            nudColumns.Value = 0
            lblRadius.Text = "Width:"
            lblRows.Text = "Height:"
            nudColumns.Enabled = False
        Else
            ' Sphere mode uses nudRadius as the radius and rows and columns as the slice and stack
            ' counts; a distance of -10 places the camera 10 units in front of the origin.
            nudRadius.Increment = 0.1
            nudRadius.Value = 3
            nudRows.Value = 50
            nudColumns.Value = 50
            nudDistance.Value = -10
            lblRadius.Text = "Size:"
            lblRows.Text = "Rows:"
            nudColumns.Enabled = True
        End If
        ' Any rebuild produces an unmarked texture, so the button is set back to offer drawing the
        ' grid.
        btnGrid.Text = "grid on"
    End Sub

    Private Sub rbtSphere_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtSphere.CheckedChanged
        nudDistance.Focus()
    End Sub

    Private Sub radius_ValueChanged(sender As Object, e As System.EventArgs) Handles nudRadius.ValueChanged
        ' Me.Created prevents a mesh rebuild while the form is still being built and devDevice
        ' does not exist yet.
        If Me.Created Then
            OnResetDevice(devDevice, Nothing)
        End If

        btnGrid.Text = "grid on"
        nudDistance.Focus()
    End Sub
    Private Sub Rows_ValueChanged(sender As Object, e As System.EventArgs) Handles nudRows.ValueChanged
        If Me.Created Then
            OnResetDevice(devDevice, Nothing)
        End If

        btnGrid.Text = "grid on"
        nudDistance.Focus()
    End Sub
    Private Sub Columns_ValueChanged(sender As Object, e As System.EventArgs) Handles nudColumns.ValueChanged
        If Me.Created Then
            OnResetDevice(devDevice, Nothing)
        End If

        btnGrid.Text = "grid on"
        nudDistance.Focus()
    End Sub

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        LoadTex()
        nudDistance.Focus()
    End Sub
    '3 DIMENSIONAL VIEW

    Public Function InitializeGraphics() As Boolean
        Try

            ' The device runs in a window, discards back buffers after Present, and gets an
            ' automatic 16-bit depth buffer for the ZBufferEnable setting in OnResetDevice.
            Dim dppParams As New  _
                PresentParameters
            dppParams.Windowed = True
            dppParams.SwapEffect = SwapEffect.Discard
            dppParams.EnableAutoDepthStencil = True
            dppParams.AutoDepthStencilFormat = DepthFormat.D16

            ' The device this one replaces is released first
            If devDevice IsNot Nothing Then devDevice.Dispose()
            devDevice = New Device(0, DeviceType.Hardware, Me, _
                CreateFlags.HardwareVertexProcessing, dppParams)

            ' A device reset clears render states, so OnResetDevice is hooked here to restore them
            ' and is also called once directly for the first setup.
            AddHandler devDevice.DeviceReset, AddressOf  _
                OnResetDevice

            OnResetDevice(devDevice, Nothing)
        Catch Te_Exception As DirectXException

            ' Returns False only for a DirectXException; other exceptions reach the caller.
            Return False
        End Try
        Return True
    End Function

    Public Sub OnResetDevice(ByVal sender As Object, ByVal e As  _
        EventArgs)

        Try

            ' If the device is unusable, a new one is created; InitializeGraphics then runs
            ' OnResetDevice again itself.
            devDevice.RenderState.ZBufferEnable = True
        Catch Se_Exception As Exception
            InitializeGraphics()

        End Try
        ' A flat box has a front face, so its back-facing triangles are culled; a sphere is drawn
        ' with culling off so both sides of every triangle render.
        If rbtFlat.Checked = True Then
            devDevice.RenderState.CullMode = Cull.CounterClockwise
        Else
            devDevice.RenderState.CullMode = Cull.None
        End If

        devDevice.RenderState.Lighting = True


        devDevice.RenderState.FillMode = FillMode.Solid

        ' The aspect ratio comes from the form size, and the near and far planes are 1 and 100.
        ' With the camera on the z axis, a distance of -100 puts the origin exactly on the far
        ' plane.
        devDevice.Transform.Projection = _
        Microsoft.DirectX.Matrix.PerspectiveFovLH( _
        CSng(System.Math.PI / intPerspective), _
        CSng(Me.Width / Me.Height), 1.0F, 100.0F)

        ' The camera sits at (0, 0, nudDistance), looks at the origin, and keeps +Y up, so a more
        ' negative distance moves it farther away.
        devDevice.Transform.View = _
        Microsoft.DirectX.Matrix.LookAtLH(  _
        New Microsoft.DirectX.Vector3(0.0F, 0.0F, _
        nudDistance.Value), _
        New Microsoft.DirectX.Vector3(), New  _
        Microsoft.DirectX.Vector3(0.0F, 1.0F, 0.0F))

        Try
            ' The mesh is rebuilt from the current controls, which is how radius, rows and columns
            ' changes take effect. The mesh it replaces is released after.
            Dim mshOld As Mesh = mshMeshObject
            ' Mesh.Sphere and Mesh.Box give vertices without texture coordinates, so TextureEnable
            ' copies each into a textured mesh.
            If rbtFlat.Checked = False Then

                mshMeshObject = Me. _
                    TextureEnable(Mesh.Sphere(devDevice,  _
                    CSng(nudRadius.Value), nudRows.Value,  _
                    nudColumns.Value))
            ElseIf rbtFlat.Checked = True Then
                mshMeshObject = Me. _
                    TextureEnable(Mesh.Box(devDevice,  _
                    CSng(nudRadius.Value), CSng(nudRows.Value), 0.0F))
            End If
            ' The old mesh is released only after its replacement exists, so Render never draws a
            ' disposed mesh.
            If mshOld IsNot Nothing Then mshOld.Dispose()
            LoadTex()

            texObjectTexture = TextureLoader.FromFile(devDevice, strDefDir & "\TMP\prev.slu")
        Catch Sqr_Exception As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The grid label is reset because distance changes go with a texture refresh path elsewhere.
    ''' </summary>
    Private Sub nudDistance_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudDistance.ValueChanged
        btnGrid.Text = "grid on"
        ' At -100 or less, which matches the far clip distance, a message box is shown. The value
        ' is not clamped.
        If nudDistance.Value <= -100 Then
            MsgBox("You have reached the surface of the 'Void' - the ultimate data source for this program." & vbNewLine & "All known laws of physics and mathematics are falling apart here." & vbNewLine & "The roots of this system are unknown and inaccessible, we cannot provide more information about this dimension." & vbNewLine & "We are sorry, but you cannot enter deeper in the subroutines of this universe!", MsgBoxStyle.Critical, "Unknown System Pattern")
        End If
    End Sub

    Public Sub Render()
        Try

            ' Clearing the depth buffer to 1 (the far plane) each frame makes depth testing start
            ' fresh for every frame.
            devDevice.Clear(ClearFlags.Target Or ClearFlags.ZBuffer,  _
                lblBackColor.BackColor, 1, 0)


            devDevice.BeginScene()
            SetupLights()
            ' Projection and view are rebuilt each frame, so zoom and distance changes show
            ' without a device reset.
            devDevice.Transform.Projection = _
            Microsoft.DirectX.Matrix.PerspectiveFovLH( _
            CSng(System.Math.PI / intPerspective), _
            CSng(Me.Width / Me.Height), 1.0F, 100.0F)

            devDevice.Transform.View = _
            Microsoft.DirectX.Matrix.LookAtLH(  _
            New Microsoft.DirectX.Vector3(0.0F, 0.0F, _
            nudDistance.Value), _
            New Microsoft.DirectX.Vector3(), New  _
            Microsoft.DirectX.Vector3(0.0F, 1.0F, 0.0F))

            ' While the form's mouse flag is set, the offset from initX and initY is added to finX
            ' and finY. Dividing by 100 turns pixels into radians: a 314-pixel drag changes the
            ' yaw by about 3.14, roughly half a turn. When the button is up, the last World matrix
            ' stays in place.
            If booFrmMouseDown = True Then
                rotX = initX - MousePosition.X + finX
                rotY = initY - MousePosition.Y + finY

                devDevice.Transform.World = Microsoft.DirectX.Matrix.RotationYawPitchRoll(rotX / 100, rotY / 100, 0)
            End If


            ' The mesh uses one attribute subset, so subset 0 draws all of it with the current
            ' texture.
            devDevice.SetTexture(0, texObjectTexture)
            mshMeshObject.DrawSubset(0)

            texObjectTexture.LevelOfDetail = CInt(nudLevels.Value)

            devDevice.EndScene()
            devDevice.Present()
        Catch Re_Exception As Exception
           ' Any failure while drawing, including a lost device, recreates the device instead of
           ' ending the timer loop.
           InitializeGraphics()
        End Try
    End Sub

    Public Sub LoadTex()
        Try
            ' The texture this one replaces is released once the new one is loaded
            Dim texOld As Texture = texObjectTexture
            ' The image is written as a PNG to a temporary file and loaded back, because
            ' TextureLoader reads from a file here. The file is deleted once the texture exists.
            If bmpCropBitmap Is Nothing Then
                UsrInteract.ImageStreamWrite(strDefDir & "\TMP\prev.slu", imgMain.BackgroundImage, Imaging.ImageFormat.Png)
                texObjectTexture = TextureLoader.FromFile(devDevice, strDefDir & "\TMP\prev.slu")
                Microsoft.VisualBasic.FileSystem.Kill(strDefDir & "\TMP\prev.slu")
            Else
                UsrInteract.ImageStreamWrite(strDefDir & "\TMP\prev.slu", bmpCropBitmap, Imaging.ImageFormat.Png)
                texObjectTexture = TextureLoader.FromFile(devDevice, strDefDir & "\TMP\prev.slu")
                Microsoft.VisualBasic.FileSystem.Kill(strDefDir & "\TMP\prev.slu")
            End If
            ' If writing or loading throws, texObjectTexture keeps the previous texture and a
            ' message box is shown.
            If texOld IsNot Nothing Then texOld.Dispose()
        Catch Ltex_Exception As Exception
            MsgBox("Unable to complete the requested operation!" & vbNewLine & "An error has occured while transfering information to the 'Z' buffer" & vbNewLine & "Make sure the loaded image format is not GIF!", MsgBoxStyle.Exclamation, "Rendering Scene Error")
        End Try
    End Sub

    Private Sub SetupLights()
        ' A white material reflects the light colours unchanged, so the palette labels alone
        ' decide the tint.
        Dim lightColor As Color = Color.White
        Dim devMaterial As Material = New Material()

        devMaterial.Diffuse = lightColor
        devMaterial.Ambient = lightColor

        devDevice.Material = devMaterial

        ' A directional light uses only its direction: (5, -8, 7) shines from upper-left-front
        ' down into the scene, and Position has no effect on this light type.
        devDevice.Lights(0).Type = LightType.Directional
        devDevice.Lights(0).Diffuse = lbllightColour.BackColor
        devDevice.Lights(0).Position = New Microsoft.DirectX.Vector3(-5.0F, 8.0F, -7.0F)
        devDevice.Lights(0).Direction = New Microsoft.DirectX.Vector3(5.0F, -8.0F, 7.0F)
        devDevice.Lights(0).Enabled = True
        ' This runs inside each Render, so palette or reset changes to the light labels show on
        ' the next frame.
        devDevice.RenderState.Ambient = lblAmbilight.BackColor
    End Sub

    ''' <summary>
    ''' Returns a managed copy of m with position, normal and one texture coordinate set per vertex,
    ''' and disposes m, so callers must use only the result.
    ''' </summary>
    Public Function TextureEnable(ByVal m As Mesh) As Mesh
        Dim mshTexObject As New Mesh(m.NumberFaces, m.NumberVertices, MeshFlags.Managed, VertexFormats.Position Or VertexFormats.Normal Or VertexFormats.Texture1, devDevice)
        Dim VBuffer As System.Array
        Dim TBuffer As System.Array

        ' Locking a vertex buffer as a typed array needs its length as a one-element ranks array,
        ' here the vertex count.
        Dim intRanks(0) As Integer
        intRanks(0) = m.NumberVertices

        VBuffer = m.VertexBuffer.Lock(0, GetType(CustomVertex.PositionNormal), 0, intRanks)
        TBuffer = mshTexObject.VertexBuffer.Lock(0, GetType(CustomVertex.PositionNormalTextured), 0, intRanks)

        For intIterator As Integer = 0 To VBuffer.Length - 1
            ' GetValue returns a copy of the vertex struct, so the edited copy must be written
            ' back with SetValue.
            Dim Vertex = CType(VBuffer.GetValue(intIterator), CustomVertex.PositionNormal)
            Dim texVertex = CType(TBuffer.GetValue(intIterator), CustomVertex.PositionNormalTextured)

            texVertex.X = Vertex.X
            texVertex.Y = Vertex.Y
            texVertex.Z = Vertex.Z
            texVertex.Nx = Vertex.Nx
            texVertex.Ny = Vertex.Ny
            texVertex.Nz = Vertex.Nz
            ' Tu and Tv come from the vertex position plus half the form width and height, with Tv
            ' taken from -Y so the image is not upside down.
            texVertex.Tu = CSng(texVertex.X + (Me.Width / 2))
            texVertex.Tv = CSng(-texVertex.Y + 1.0F + (Me.Height / 2))
            TBuffer.SetValue(texVertex, intIterator)
        Next

        mshTexObject.VertexBuffer.Unlock()
        m.VertexBuffer.Unlock()

        ' Each face has three indices, read as Short because neither mesh is created with 32-bit
        ' index flags.
        intRanks(0) = m.NumberFaces * 3
        VBuffer = m.LockIndexBuffer(GetType(Short), 0, intRanks)
        mshTexObject.IndexBuffer.SetData(VBuffer, 0, 0)
        m.UnlockIndexBuffer()
        ' The source mesh is no longer needed once its geometry is copied
        m.Dispose()

        Return mshTexObject
    End Function

    'End 3 DIMENSIONAL
    Private Sub ResetGrid()
        Try
            ' If the grid is showing, the label is set to offer drawing the grid first, so the
            ' click below takes the drawing branch and redraws the grid on the current
            ' bmpCropBitmap.
            If btnGrid.Text = "grid off" Then
                btnGrid.Text = "grid on"
                btnGrid.PerformClick()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PerformanceInfoToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles PerformanceInfoToolStripMenuItem1.Click
        Try
            ' Show on a form that is already open can throw; the catch turns this into a message.
            frmPerfCount.Show()
            ' Placed 60 pixels right of this form's left edge and 140 pixels above its bottom
            ' edge.
            frmPerfCount.Location = New Point(Me.Left + 60, Me.Top + (Me.Height - 140))
        Catch ex As Exception
            MsgBox("Performance Monitor is already running!", MsgBoxStyle.Exclamation, "System Diagnostics")
        End Try
    End Sub

    Private Sub HardwareInfoToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles HardwareInfoToolStripMenuItem1.Click
        Try
            frmSysInfo.Show(Me)
            ' Placed next to the performance window: its width plus 75 pixels from this form's
            ' left edge.
            frmSysInfo.Location = New Point(Me.Left + 75 + frmPerfCount.Width, Me.Top + (Me.Height - 140))
        Catch ex As Exception
            MsgBox("Hardware Info is already running!", MsgBoxStyle.Exclamation, "System Diagnostics")
        End Try
    End Sub

    Private Sub OperatingSystemInfoToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OperatingSystemInfoToolStripMenuItem.Click
        ' The language shows as an uppercased two-letter code from the installed UI culture.
        MsgBox("Computer Name: " & Environment.MachineName & vbNewLine & vbNewLine & "User Name: " & Environment.UserName & vbNewLine & vbNewLine & "OS Name: " & My.Computer.Info.OSFullName & vbNewLine & vbNewLine & "OS Platform: " & My.Computer.Info.OSPlatform & vbNewLine & vbNewLine & "OS Version: " & My.Computer.Info.OSVersion & vbNewLine & vbNewLine & "OS Language: " & My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName.ToUpper, MsgBoxStyle.Information, "OS Info")
    End Sub

    Private Sub ProductInfoToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ProductInfoToolStripMenuItem.Click
        Dim strProdMsg As String
        ' A PID of 0 means no product ID is available; otherwise the suffix shows the registration
        ' state.
        If lngPID = 0 Then
            strProdMsg = "the system cannot retrieve" & vbNewLine & "information from 'Lumenfield' server!"
        Else
            Select Case booIsRegistered
                Case False
                    strProdMsg = lngPID & " -dm"
                Case True
                    strProdMsg = lngPID & " -xt"
            End Select
        End If

        ' Both branches offer to open the product website on Yes; the licensed branch also shows
        ' the current user's name.
        If booIsRegistered = False Then
            Dim msgTrial As MsgBoxResult = MsgBox("This computer program is in trial period!" & vbNewLine & "Product ID:" & vbNewLine & strProdMsg & vbNewLine & vbNewLine & "Product Version: " & vbNewLine & strSliceVersion & vbNewLine & vbNewLine & "Visit us online on: product.example ?", MsgBoxStyle.YesNo, "Product Info")
            If msgTrial = MsgBoxResult.Yes Then
                OpenWithShell("http://www.product.example/")
            End If
        Else
            If booIsRegistered = True Then
                Dim msgTrial As MsgBoxResult = MsgBox("This computer program is licensed to: " & vbNewLine & My.User.Name & vbNewLine & vbNewLine & "Product ID: " & vbNewLine & strProdMsg & vbNewLine & vbNewLine & "Product Version: " & vbNewLine & strSliceVersion & vbNewLine & vbNewLine & "Visit us online on: product.example ?", MsgBoxStyle.YesNo, "Product Info")
                If msgTrial = MsgBoxResult.Yes Then
                    OpenWithShell("http://www.product.example/")
                End If
            End If
        End If
    End Sub

    Private Sub AdobePhotoshopToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles AdobePhotoshopToolStripMenuItem.Click
        Dim psImage As String

        psImage = strDefDir & "\TMP\TMP_PS.png"
        ' Only the cropped bitmap is sent, written as a PNG to a fixed temporary path and handed
        ' to MainServ.SendToPS.
        If bmpCropBitmap Is Nothing Then
            MsgBox("There is nothing to sent!", MsgBoxStyle.Exclamation, "Send Error")
        Else
            Try

                UsrInteract.ImageStreamWrite(psImage, bmpCropBitmap, Imaging.ImageFormat.Png)
                MainServ.SendToPS(psImage)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub

    Private Sub panSendToPS_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles panSendToPS.MouseClick
        AdobePhotoshopToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Forwards to the menu item, so the panel and the menu follow the same path.
    ''' </summary>
    Private Sub panSendToPaint_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles panSendToPaint.MouseClick
        MSPaintToolStripMenuItem.PerformClick()
    End Sub

    Private Sub SearchWebForImagesToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SearchWebForImagesToolStripMenuItem.Click
        Try
            frmWebSearch.Show(Me)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnMap_Click(sender As System.Object, e As System.EventArgs) Handles btnMap.Click
        Try
            ' The default image is restored before the shader window opens.
            btnDefImg.PerformClick()
            frmShader.Show(Me)
            trbZoomInOut.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblRepeat_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblRepeat.MouseUp
        Try
            ' Left repeats the image through UsrInteract and right adjusts the marker positions;
            ' both change bmpCropBitmap, so every view is refreshed after.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                UsrInteract.RepeatMe()
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                MainServ.AdjustMarkersPos()
            End If

            ' booPreserveZoomLVL chooses between showing the bitmap at its own size and reapplying
            ' the zoom slider's level.
            Select Case booPreserveZoomLVL
                Case False
                    imgPreview.BackgroundImage = bmpCropBitmap
                Case True
                    ZoomInOut(imgPreview, trbZoomInOut.Value)
            End Select

            ' The new bitmap has no grid, so the label is set back.
            If btnGrid.Text = "grid off" Then
                btnGrid.Text = "grid on"
            End If
            ' The Gold colour marks the 3D and separate-preview views as active, and only active
            ' views are refreshed.
            If tbb3D.BackColor = Color.Gold Then
                btnRefresh.PerformClick()
            End If
            If btnSwitch.BackColor = Color.Gold Then
                frmSeparatePreview.imgPreview.BackgroundImage = bmpCropBitmap
                frmSeparatePreview.imgPreview.Refresh()
            End If
        Catch ex As Exception

        Finally
            ' Finally runs whether or not the update above threw, so the preview always repaints.
            imgPreview.Refresh()
        End Try
    End Sub

    Private Sub cobSeamRetouch_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cobSeamRetouch.SelectedIndexChanged
        ' Choosing a seam option runs the same path as the UpdateTex button.
        UpdateTex.PerformClick()
        trbZoomInOut.Focus()
    End Sub

    Private Sub lblSeamRetouch_Click(sender As System.Object, e As System.EventArgs) Handles lblSeamRetouch.Click
        If cobSeamRetouch.ComboBox.DroppedDown Then
            cobSeamRetouch.ComboBox.DroppedDown = False
        Else
            ' Focus is set first so the dropdown opens on a control that has focus.
            cobSeamRetouch.Focus()
            cobSeamRetouch.ComboBox.DroppedDown = True
        End If
    End Sub

    Private Sub lblAdjShowHide_Click(sender As Object, e As System.EventArgs) Handles lblAdjShowHide.Click
        If lblAdjShowHide.Text = "undock tools" Then
            lblAdjShowHide.Text = "dock tools"
            ' Undocking shows the whole tool group at the top edge, 65 pixels in from the right.
            grpFine.Location = New Point((Me.Width - (grpFine.Width + 65)), 0)
            grpMapping.Show()
        Else
            lblAdjShowHide.Text = "undock tools"
            ' Docking moves the group up by its height minus 20, so only a 20-pixel strip stays
            ' visible; for a height of 200, y becomes -180.
            grpFine.Location = New Point((Me.Width - (grpFine.Width + 65)), (0 - (grpFine.Height - 20)))
            grpMapping.Hide()
        End If
    End Sub

End Class
