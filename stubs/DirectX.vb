'Stand-in for Managed DirectX (Microsoft.DirectX, Direct3D, Direct3DX): a renderer, not rebuilt.
'It holds what the program hands it (meshes of the asked size, the texture's image, the
'transforms and states) so that the code runs and what it computed can be read back; it draws nothing.
Imports System.Drawing

Namespace Microsoft.DirectX

    Public Class DirectXException
        Inherits Exception
    End Class

    Public Structure Vector3
        Public X, Y, Z As Single
        Public Sub New(ByVal sngX As Single, ByVal sngY As Single, ByVal sngZ As Single)
            X = sngX : Y = sngY : Z = sngZ
        End Sub
    End Structure

    Public Structure Matrix
        ''' <summary>
        ''' The real Matrix exposes fields M11 to M44; this stub keeps a 4x4 array M(row, column),
        ''' filled row by row by Make, so code using the named fields does not build against it.
        ''' </summary>
        Public M(,) As Single
        Public Shared Function PerspectiveFovLH(ByVal fov As Single, ByVal aspect As Single, ByVal zn As Single, ByVal zf As Single) As Matrix
            Dim y As Single = CSng(1 / Math.Tan(fov / 2))
            Return Make(y / aspect, 0, 0, 0, 0, y, 0, 0, 0, 0, zf / (zf - zn), 1, 0, 0, -zn * zf / (zf - zn), 0)
        End Function
        Public Shared Function LookAtLH(ByVal eye As Vector3, ByVal at As Vector3, ByVal up As Vector3) As Matrix
            Dim z = Norm(Subtract(at, eye)), x = Norm(Cross(up, z)), y = Cross(z, x)
            Return Make(x.X, y.X, z.X, 0, x.Y, y.Y, z.Y, 0, x.Z, y.Z, z.Z, 0, -Dot(x, eye), -Dot(y, eye), -Dot(z, eye), 1)
        End Function
        Public Shared Function RotationYawPitchRoll(ByVal yaw As Single, ByVal pitch As Single, ByVal roll As Single) As Matrix
            Dim cy = Math.Cos(yaw), sy = Math.Sin(yaw), cp = Math.Cos(pitch), sp = Math.Sin(pitch), cr = Math.Cos(roll), sr = Math.Sin(roll)
            Return Make(cr * cy + sr * sp * sy, sr * cp, -cr * sy + sr * sp * cy, 0, -sr * cy + cr * sp * sy, cr * cp, sr * sy + cr * sp * cy, 0, cp * sy, -sp, cp * cy, 0, 0, 0, 0, 1)
        End Function
        Private Shared Function Make(ByVal ParamArray v() As Double) As Matrix
            Dim m As New Matrix
            ReDim m.M(3, 3)
            For i = 0 To 15 : m.M(i \ 4, i Mod 4) = CSng(v(i)) : Next
            Return m
        End Function
        Private Shared Function Subtract(ByVal a As Vector3, ByVal b As Vector3) As Vector3
            Return New Vector3(a.X - b.X, a.Y - b.Y, a.Z - b.Z)
        End Function
        Private Shared Function Cross(ByVal a As Vector3, ByVal b As Vector3) As Vector3
            Return New Vector3(a.Y * b.Z - a.Z * b.Y, a.Z * b.X - a.X * b.Z, a.X * b.Y - a.Y * b.X)
        End Function
        Private Shared Function Dot(ByVal a As Vector3, ByVal b As Vector3) As Single
            Return a.X * b.X + a.Y * b.Y + a.Z * b.Z
        End Function
        Private Shared Function Norm(ByVal a As Vector3) As Vector3
            Dim l = Math.Sqrt(Dot(a, a))
            If l = 0 Then Return a
            Return New Vector3(CSng(a.X / l), CSng(a.Y / l), CSng(a.Z / l))
        End Function
    End Structure

End Namespace

Namespace Microsoft.DirectX.Direct3D

    Public Enum DeviceType : Hardware = 1 : Reference = 2 : Software = 3 : End Enum
    Public Enum CreateFlags : SoftwareVertexProcessing = 32 : HardwareVertexProcessing = 64 : End Enum
    Public Enum SwapEffect : Discard = 1 : Flip = 2 : Copy = 3 : End Enum
    Public Enum DepthFormat : Unknown = 0 : D16 = 80 : End Enum
    Public Enum Cull : None = 1 : Clockwise = 2 : CounterClockwise = 3 : End Enum
    Public Enum FillMode : Point = 1 : WireFrame = 2 : Solid = 3 : End Enum
    <Flags()> Public Enum ClearFlags : Target = 1 : ZBuffer = 2 : Stencil = 4 : End Enum
    Public Enum LightType : Point = 1 : Spot = 2 : Directional = 3 : End Enum
    <Flags()> Public Enum MeshFlags : Managed = 272 : End Enum
    <Flags()> Public Enum VertexFormats : Position = 2 : Normal = 16 : Texture1 = 256 : End Enum

    Public Class PresentParameters
        Public Windowed As Boolean
        Public SwapEffect As SwapEffect
        Public EnableAutoDepthStencil As Boolean
        Public AutoDepthStencilFormat As DepthFormat
    End Class

    Public Class RenderStates
        Public ZBufferEnable As Boolean
        Public CullMode As Cull
        Public Lighting As Boolean
        Public FillMode As FillMode
        Public Ambient As Color
    End Class

    Public Class Transforms
        Public Projection, View, World As Microsoft.DirectX.Matrix
    End Class

    Public Structure Material
        Public Diffuse, Ambient As Color
    End Structure

    Public Class Light
        Public Type As LightType
        Public Diffuse As Color
        Public Position, Direction As Microsoft.DirectX.Vector3
        Public Enabled As Boolean
    End Class

    Public Class Device
        Public ReadOnly RenderState As New RenderStates
        Public ReadOnly Transform As New Transforms
        Public Material As Material
        ''' <summary>
        ''' Only one light, unlike the real device, whose light collection holds as many lights as
        ''' the hardware allows.
        ''' </summary>
        Public ReadOnly Lights() As Light = {New Light}
        Public ReadOnly Textures(7) As Texture
        Public ReadOnly PresentParameters As PresentParameters
        Public ClearColor As Color
        Public InScene As Boolean
        Public FramesPresented As Integer
        Public Event DeviceReset As EventHandler

        ''' <summary>
        ''' The adapter, device type, render control and behaviour flags are ignored and nothing can
        ''' fail here, unlike Managed Direct3D, whose constructor creates a device on the control's
        ''' window and throws when it can't.
        ''' </summary>
        Public Sub New(ByVal intAdapter As Integer, ByVal dtType As DeviceType, ByVal ctlRender As System.Windows.Forms.Control, ByVal cflBehavior As CreateFlags, ByVal ParamArray dppParams() As PresentParameters)
            PresentParameters = dppParams(0)
        End Sub
        ''' <summary>
        ''' Only raises DeviceReset, with no argument, unlike the real Reset, which takes present
        ''' parameters and rebuilds the swap chain.
        ''' </summary>
        Public Sub Reset()
            RaiseEvent DeviceReset(Me, EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' Records the colour only: no target, depth or stencil buffer is cleared, and the flags,
        ''' depth and stencil values are ignored.
        ''' </summary>
        Public Sub Clear(ByVal cflFlags As ClearFlags, ByVal clrColor As Color, ByVal sngZ As Single, ByVal intStencil As Integer)
            ClearColor = clrColor
        End Sub
        Public Sub BeginScene()
            InScene = True
        End Sub
        Public Sub EndScene()
            InScene = False
        End Sub
        ''' <summary>
        ''' Counts frames instead of showing the back buffer on the window.
        ''' </summary>
        Public Sub Present()
            FramesPresented += 1
        End Sub
        Public Sub SetTexture(ByVal intStage As Integer, ByVal texTexture As Texture)
            Textures(intStage) = texTexture
        End Sub
        Public Disposed As Boolean
        Public Sub Dispose()
            Disposed = True
        End Sub
    End Class

    Public Class Texture
        Public LevelOfDetail As Integer
        Public ReadOnly Image As Bitmap
        Public Sub New(ByVal bmpImage As Bitmap)
            Image = bmpImage
        End Sub
        Public Sub Dispose()
            Image.Dispose()
        End Sub
    End Class

    Public Class TextureLoader
        'Reads the file into memory, so it may be deleted right after
        Public Shared Function FromFile(ByVal devDevice As Device, ByVal strPath As String) As Texture
            Using fsFile As IO.FileStream = IO.File.OpenRead(strPath), bmpFile As New Bitmap(fsFile)
                Return New Texture(New Bitmap(bmpFile))
            End Using
        End Function
    End Class

    Public Class CustomVertex
        Public Structure PositionNormal
            Public X, Y, Z, Nx, Ny, Nz As Single
        End Structure
        Public Structure PositionNormalTextured
            Public X, Y, Z, Nx, Ny, Nz, Tu, Tv As Single
        End Structure
    End Class

    Public Class VertexBuffer
        Public Data As Array
        Public Locked As Boolean
        ''' <summary>
        ''' The offset and flags are ignored, and the array held in Data is itself returned, so
        ''' writes to it stay in the buffer; Unlock only clears Locked.
        ''' </summary>
        Public Function Lock(ByVal intOffset As Integer, ByVal typVertex As Type, ByVal intFlags As Integer, ByVal intRanks() As Integer) As Array
            If Data Is Nothing OrElse Data.GetType.GetElementType IsNot typVertex Then
                Dim arrNew = Array.CreateInstance(typVertex, intRanks(0))
                If Data IsNot Nothing Then Array.Copy(Data, arrNew, Math.Min(Data.Length, arrNew.Length))
                Data = arrNew
            End If
            Locked = True
            Return Data
        End Function
        Public Sub Unlock()
            Locked = False
        End Sub
    End Class

    Public Class IndexBuffer
        Public Data As Array
        Public Sub SetData(ByVal arrData As Array, ByVal intOffset As Integer, ByVal intFlags As Integer)
            Data = arrData.Clone
        End Sub
    End Class

    Public Class Mesh
        Public ReadOnly NumberFaces As Integer
        Public ReadOnly NumberVertices As Integer
        Public ReadOnly VertexFormat As VertexFormats
        Public ReadOnly VertexBuffer As New VertexBuffer
        Public ReadOnly IndexBuffer As New IndexBuffer
        Public SubsetsDrawn As Integer

        Public Sub New(ByVal intFaces As Integer, ByVal intVertices As Integer, ByVal mflFlags As MeshFlags, ByVal vftFormat As VertexFormats, ByVal devDevice As Device)
            NumberFaces = intFaces : NumberVertices = intVertices : VertexFormat = vftFormat
        End Sub

        ''' <summary>
        ''' Returns a new converted copy, and UnlockIndexBuffer is empty, so changes to the returned
        ''' array never reach IndexBuffer.Data, unlike a real locked buffer, whose writes are kept
        ''' on unlock.
        ''' </summary>
        Public Function LockIndexBuffer(ByVal typIndex As Type, ByVal intFlags As Integer, ByVal intRanks() As Integer) As Array
            Dim arrOut = Array.CreateInstance(typIndex, intRanks(0))
            For i = 0 To Math.Min(arrOut.Length, IndexBuffer.Data.Length) - 1
                arrOut.SetValue(Convert.ChangeType(IndexBuffer.Data.GetValue(i), typIndex), i)
            Next
            Return arrOut
        End Function

        ''' <summary>
        ''' Counts calls and draws nothing.
        ''' </summary>
        Public Sub DrawSubset(ByVal intSubset As Integer)
            SubsetsDrawn += 1
        End Sub
        Public Sub UnlockIndexBuffer()
        End Sub
        Public Disposed As Boolean
        Public Sub Dispose()
            Disposed = True
        End Sub

        Private Shared Function Build(ByVal devDevice As Device, ByVal lstV As List(Of CustomVertex.PositionNormal), ByVal lstI As List(Of Short)) As Mesh
            Dim m As New Mesh(lstI.Count \ 3, lstV.Count, MeshFlags.Managed, VertexFormats.Position Or VertexFormats.Normal, devDevice)
            m.VertexBuffer.Data = lstV.ToArray
            m.IndexBuffer.Data = lstI.ToArray
            Return m
        End Function

        Private Shared Function Vx(ByVal x As Double, ByVal y As Double, ByVal z As Double, ByVal nx As Double, ByVal ny As Double, ByVal nz As Double) As CustomVertex.PositionNormal
            Dim v As CustomVertex.PositionNormal
            v.X = CSng(x) : v.Y = CSng(y) : v.Z = CSng(z) : v.Nx = CSng(nx) : v.Ny = CSng(ny) : v.Nz = CSng(nz)
            Return v
        End Function

        'Box centred on the origin: 6 faces of 4 vertices and 2 triangles each
        Public Shared Function Box(ByVal devDevice As Device, ByVal sngWidth As Single, ByVal sngHeight As Single, ByVal sngDepth As Single) As Mesh
            Dim lstV As New List(Of CustomVertex.PositionNormal), lstI As New List(Of Short)
            Dim w = sngWidth / 2, h = sngHeight / 2, d = sngDepth / 2
            Dim nrm()() As Integer = {New Integer() {0, 0, -1}, New Integer() {0, 0, 1}, New Integer() {-1, 0, 0}, New Integer() {1, 0, 0}, New Integer() {0, 1, 0}, New Integer() {0, -1, 0}}
            For Each n In nrm
                'Two axes across the face
                Dim u() As Integer = If(n(0) <> 0, New Integer() {0, 0, 1}, New Integer() {1, 0, 0})
                Dim v() As Integer = If(n(1) <> 0, New Integer() {0, 0, 1}, New Integer() {0, 1, 0})
                Dim intBase = lstV.Count
                For Each c In New Integer()() {New Integer() {-1, -1}, New Integer() {-1, 1}, New Integer() {1, 1}, New Integer() {1, -1}}
                    lstV.Add(Vx((n(0) + c(0) * u(0) + c(1) * v(0)) * w, (n(1) + c(0) * u(1) + c(1) * v(1)) * h, (n(2) + c(0) * u(2) + c(1) * v(2)) * d, n(0), n(1), n(2)))
                Next
                lstI.AddRange(New Short() {intBase, intBase + 1, intBase + 2, intBase, intBase + 2, intBase + 3})
            Next
            Return Build(devDevice, lstV, lstI)
        End Function

        'Sphere of intSlices around and intStacks from pole to pole
        Public Shared Function Sphere(ByVal devDevice As Device, ByVal sngRadius As Single, ByVal intSlices As Integer, ByVal intStacks As Integer) As Mesh
            Dim lstV As New List(Of CustomVertex.PositionNormal), lstI As New List(Of Short)
            lstV.Add(Vx(0, 0, sngRadius, 0, 0, 1))
            For st = 1 To intStacks - 1
                Dim phi = Math.PI * st / intStacks
                For sl = 0 To intSlices - 1
                    Dim theta = 2 * Math.PI * sl / intSlices
                    Dim x = Math.Sin(phi) * Math.Cos(theta), y = Math.Sin(phi) * Math.Sin(theta), z = Math.Cos(phi)
                    lstV.Add(Vx(x * sngRadius, y * sngRadius, z * sngRadius, x, y, z))
                Next
            Next
            lstV.Add(Vx(0, 0, -sngRadius, 0, 0, -1))
            Dim intLast = lstV.Count - 1
            For sl = 0 To intSlices - 1
                Dim sl2 = (sl + 1) Mod intSlices
                lstI.AddRange(New Short() {0, 1 + sl, 1 + sl2})
                For st = 0 To intStacks - 3
                    Dim a = 1 + st * intSlices
                    lstI.AddRange(New Short() {a + sl, a + intSlices + sl, a + intSlices + sl2, a + sl, a + intSlices + sl2, a + sl2})
                Next
                lstI.AddRange(New Short() {intLast, intLast - intSlices + sl2, intLast - intSlices + sl})
            Next
            Return Build(devDevice, lstV, lstI)
        End Function
    End Class

End Namespace
