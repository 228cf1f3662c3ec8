Imports CalsaVel
Imports Microsoft.DirectX.Direct3D

Public Class View3DTests

    ''' <summary>
    ''' Reads a private instance field of the form by name through reflection. A misspelt name makes
    ''' GetField return Nothing, so GetValue then throws NullReferenceException instead of failing
    ''' an assertion.
    ''' </summary>
    Private Function Field(Of T)(ByVal frm As frmMain, ByVal strName As String) As T
        Return CType(GetType(frmMain).GetField(strName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), T)
    End Function

    <Fact>
    Public Sub PreviewTexturesTheBoxWithThePatternAndADragTurnsIt()
        ' The form is loaded before Ui.Run, and every check then runs inside the delegate. The 3D
        ' toolbar button is clicked again in Finally, so the timer is stopped even when an
        ' assertion fails.
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' The drag from (4,4) to (36,28) spans 32 by 24 pixels, which is the texture
                   ' size checked below.
                   Ui.Drag(usr, New Point(4, 4), New Point(36, 28))
                   Ui.Raise(frm.tbb3D, "Click", EventArgs.Empty)
                   Try
                       Assert.Equal(Color.Gold, frm.tbb3D.BackColor)
                       Assert.True(frm.Timer1.Enabled)
                       Dim dev = Field(Of Device)(frm, "devDevice")
                       Dim tex = Field(Of Texture)(frm, "texObjectTexture")
                       Assert.Equal(New Size(32, 24), tex.Image.Size)
                       'The flat box, culled one way, with texture coordinates from its corners
                       Dim msh = Field(Of Mesh)(frm, "mshMeshObject")
                       Assert.Equal(Cull.CounterClockwise, dev.RenderState.CullMode)
                       Assert.Equal(VertexFormats.Position Or VertexFormats.Normal Or VertexFormats.Texture1, msh.VertexFormat)
                       Dim vtx = CType(msh.VertexBuffer.Data, CustomVertex.PositionNormalTextured())
                       Assert.Equal(msh.NumberVertices, vtx.Length)
                       ' The box spans 8 units in X. Each vertex's Tu is its X plus half the form
                       ' width, as a single-precision value.
                       Assert.Equal(8.0F, vtx.Max(Function(v) v.X) - vtx.Min(Function(v) v.X))
                       Assert.All(vtx, Sub(v) Assert.Equal(CSng(v.X + frm.Width / 2), v.Tu))
                       ' There are three indices for each face, as in a triangle list.
                       Assert.Equal(msh.NumberFaces * 3, msh.IndexBuffer.Data.Length)
                       'A frame: the texture on stage 0, the mesh drawn, presented
                       Dim intFrames = dev.FramesPresented
                       frm.Render()
                       Assert.Equal(intFrames + 1, dev.FramesPresented)
                       Assert.Same(tex, dev.Textures(0))
                       Assert.Equal(frm.lblBackColor.BackColor, dev.ClearColor)
                       'Levels, zoom, light, background, palette, grid, refresh and reset
                       frm.nudLevels.Value = 2 : frm.Render()
                       Assert.Equal(2, Field(Of Texture)(frm, "texObjectTexture").LevelOfDetail)
                       Dim decDistance = frm.nudDistance.Value
                       Ui.Raise(frm.tbbZoomIn, "Click", EventArgs.Empty)
                       Assert.Equal(decDistance + 1, frm.nudDistance.Value)
                       ' Reset is checked only after a Render, so the light, ambient and clear
                       ' colour are expected to change on the next frame.
                       Ui.Raise(frm.btnReset, "Click", EventArgs.Empty)
                       frm.Render()
                       Assert.Equal(Color.White, dev.Lights(0).Diffuse)
                       Assert.Equal(Color.FromArgb(255, 64, 64, 64), dev.RenderState.Ambient)
                       Assert.Equal(Color.LightSteelBlue, dev.ClearColor)
                       'The palette gives the colour under the pointer: two places, two colours
                       Ui.Raise(frm.imgPalette, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 20, 10, 0))
                       Dim clrFirst = frm.lbllightColour.BackColor
                       Ui.Raise(frm.imgPalette, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 120, 10, 0))
                       Assert.NotEqual(clrFirst.ToArgb, frm.lbllightColour.BackColor.ToArgb)
                       frm.Render()
                       ' Colours are compared through ToArgb because Color equality also compares
                       ' names, so a named colour and an equal ARGB colour differ.
                       Assert.Equal(frm.lbllightColour.BackColor.ToArgb, dev.Lights(0).Diffuse.ToArgb)
                       Ui.Raise(frm.btnLightBright, "Click", EventArgs.Empty)
                       Assert.Equal(Color.White, frm.lbllightColour.BackColor)
                       Ui.Raise(frm.btnGrid, "Click", EventArgs.Empty)
                       ' After the first click the grid is drawn, and the button text names the
                       ' next action. Pixel (0,5) of the rebuilt texture is then in the grid pen
                       ' colour.
                       Assert.Equal("grid off", frm.btnGrid.Text)
                       Dim texGrid = Field(Of Texture)(frm, "texObjectTexture")
                       Assert.Equal(penGridPen.Color.ToArgb, texGrid.Image.GetPixel(0, 5).ToArgb)
                       Ui.Raise(frm.btnGrid, "Click", EventArgs.Empty)
                       Assert.Equal("grid on", frm.btnGrid.Text)
                       Assert.NotEqual(penGridPen.Color.ToArgb, Field(Of Texture)(frm, "texObjectTexture").Image.GetPixel(0, 5).ToArgb)
                       'Dragging with the left button turns the world
                       Dim matBefore = dev.Transform.World
                       Ui.Raise(frm, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))
                       ' The real pointer is moved 150 pixels right between MouseDown and MouseUp.
                       ' A Render in between is what the changed world matrix is checked after.
                       Cursor.Position = New Point(Cursor.Position.X + 150, Cursor.Position.Y)
                       frm.Render()
                       Ui.Raise(frm, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 250, 100, 0))
                       Assert.NotNull(dev.Transform.World.M)
                       Assert.NotEqual(1.0F, dev.Transform.World.M(0, 0))
                       'A frame that fails makes a new device, and the old one is let go
                       GetType(frmMain).GetField("texObjectTexture", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, Nothing)
                       frm.Render()
                       Assert.True(dev.Disposed)
                       Assert.False(Field(Of Device)(frm, "devDevice").Disposed)
                   Finally
                       Ui.Raise(frm.tbb3D, "Click", EventArgs.Empty)
                   End Try
                   Assert.False(frm.Timer1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheSphereHasItsRowsAndColumnsAndIsNotCulled()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Try
                       frm.rbtSphere.Checked = True
                       frm.nudRows.Value = 10 : frm.nudColumns.Value = 6
                       Dim dev = Field(Of Device)(frm, "devDevice")
                       Dim msh = Field(Of Mesh)(frm, "mshMeshObject")
                       ' The sphere is drawn without culling, while the box uses counter-clockwise
                       ' culling.
                       Assert.Equal(Cull.None, dev.RenderState.CullMode)
                       '10 around, 6 from pole to pole: two poles and 5 rings of 10
                       Assert.Equal(2 + 10 * 5, msh.NumberVertices)
                       ' Worked count: the 6 pole-to-pole bands of 10 columns give 20 cap
                       ' triangles plus 4 middle bands of 10 quads, which is 80 triangles, so 100
                       ' faces in all.
                       Assert.Equal(10 * 2 * 5, msh.NumberFaces)
                       Dim vtx = CType(msh.VertexBuffer.Data, CustomVertex.PositionNormalTextured())
                       ' Every vertex lies at radius 3, to three decimal places.
                       Assert.All(vtx, Sub(v) Assert.Equal(3.0, Math.Sqrt(v.X * v.X + v.Y * v.Y + v.Z * v.Z), 3))
                   Finally
                       frm.rbtFlat.Checked = True
                   End Try
                   ' Switching back to the flat shape rebuilds the mesh, which then has 24
                   ' vertices.
                   Assert.Equal(24, Field(Of Mesh)(frm, "mshMeshObject").NumberVertices)
               End Sub)
    End Sub

End Class
