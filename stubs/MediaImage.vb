'Stand-in for the Utilities.Media.Image filter library, which can't be had here: a small working
'replacement with only the members that frmFX, frmShader and BatchProcessing call. Each filter
'reads the file it is given, leaves it free, and returns a new bitmap of the same size.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace Utilities.Media.Image

    'Pixels as 0..255 channels, with the helpers the filters share
    Friend Class Px
        Public W, H As Integer
        Public A(,), R(,), G(,), B(,) As Integer

        Public Sub New(ByVal intW As Integer, ByVal intH As Integer)
            W = intW : H = intH
            ReDim A(intW - 1, intH - 1) : ReDim R(intW - 1, intH - 1) : ReDim G(intW - 1, intH - 1) : ReDim B(intW - 1, intH - 1)
        End Sub

        Public Shared Function FromBitmap(ByVal bmpSource As Bitmap) As Px
            Dim p As New Px(bmpSource.Width, bmpSource.Height)
            Dim bd = bmpSource.LockBits(New Rectangle(0, 0, p.W, p.H), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Dim intData(p.W * p.H - 1) As Integer
            For y = 0 To p.H - 1
                Marshal.Copy(IntPtr.Add(bd.Scan0, y * bd.Stride), intData, y * p.W, p.W)
            Next
            bmpSource.UnlockBits(bd)
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    Dim c = intData(y * p.W + x)
                    p.A(x, y) = (c >> 24) And 255 : p.R(x, y) = (c >> 16) And 255 : p.G(x, y) = (c >> 8) And 255 : p.B(x, y) = c And 255
                Next
            Next
            Return p
        End Function

        'The file is read into memory, so the caller may write it again at once
        Public Shared Function FromFile(ByVal strPath As String) As Px
            Using bmpFile As New Bitmap(strPath)
                Return FromBitmap(bmpFile)
            End Using
        End Function

        Public Function ToBitmap() As Bitmap
            Dim bmpOut As New Bitmap(W, H, PixelFormat.Format32bppArgb)
            Dim intData(W * H - 1) As Integer
            For y = 0 To H - 1
                For x = 0 To W - 1
                    intData(y * W + x) = (Clamp(A(x, y)) << 24) Or (Clamp(R(x, y)) << 16) Or (Clamp(G(x, y)) << 8) Or Clamp(B(x, y))
                Next
            Next
            Dim bd = bmpOut.LockBits(New Rectangle(0, 0, W, H), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
            For y = 0 To H - 1
                Marshal.Copy(intData, y * W, IntPtr.Add(bd.Scan0, y * bd.Stride), W)
            Next
            bmpOut.UnlockBits(bd)
            Return bmpOut
        End Function

        Public Shared Function Clamp(ByVal v As Double) As Integer
            Return CInt(Math.Max(0, Math.Min(255, Math.Round(v))))
        End Function

        Public Function Copy() As Px
            Dim p As New Px(W, H)
            p.A = A.Clone : p.R = R.Clone : p.G = G.Clone : p.B = B.Clone
            Return p
        End Function

        Public Function Gray(ByVal x As Integer, ByVal y As Integer) As Double
            x = Math.Max(0, Math.Min(W - 1, x)) : y = Math.Max(0, Math.Min(H - 1, y))
            Return 0.299 * R(x, y) + 0.587 * G(x, y) + 0.114 * B(x, y)
        End Function

        'A 3x3 kernel over each channel, edges repeated, plus an offset
        Public Function Convolve(ByVal k(,) As Double, ByVal dblOffset As Double) As Px
            Dim p = Copy()
            For y = 0 To H - 1
                For x = 0 To W - 1
                    Dim r0 As Double = 0, g0 As Double = 0, b0 As Double = 0
                    For j = -1 To 1
                        For i = -1 To 1
                            Dim xx = Math.Max(0, Math.Min(W - 1, x + i)), yy = Math.Max(0, Math.Min(H - 1, y + j))
                            r0 += R(xx, yy) * k(j + 1, i + 1) : g0 += G(xx, yy) * k(j + 1, i + 1) : b0 += B(xx, yy) * k(j + 1, i + 1)
                        Next
                    Next
                    p.R(x, y) = Clamp(r0 + dblOffset) : p.G(x, y) = Clamp(g0 + dblOffset) : p.B(x, y) = Clamp(b0 + dblOffset)
                Next
            Next
            Return p
        End Function

        'Calls fncPixel with the pixels of the (2n+1) square around each pixel, inside the image
        Public Function Neighbourhood(ByVal n As Integer, ByVal fncPixel As Action(Of Px, Integer, Integer, List(Of Point))) As Px
            Dim p = Copy()
            Dim lst As New List(Of Point)
            For y = 0 To H - 1
                For x = 0 To W - 1
                    lst.Clear()
                    For j = Math.Max(0, y - n) To Math.Min(H - 1, y + n)
                        For i = Math.Max(0, x - n) To Math.Min(W - 1, x + n)
                            lst.Add(New Point(i, j))
                        Next
                    Next
                    fncPixel(p, x, y, lst)
                Next
            Next
            Return p
        End Function

        Public Sub SetFrom(ByVal x As Integer, ByVal y As Integer, ByVal src As Px, ByVal pt As Point)
            R(x, y) = src.R(pt.X, pt.Y) : G(x, y) = src.G(pt.X, pt.Y) : B(x, y) = src.B(pt.X, pt.Y)
        End Sub
    End Class

    Public Class Image

        Public Shared Function ConvertSepiaTone(ByVal strPath As String) As Bitmap
            Dim p = Px.FromFile(strPath)
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    Dim r = p.R(x, y), g = p.G(x, y), b = p.B(x, y)
                    p.R(x, y) = Px.Clamp(0.393 * r + 0.769 * g + 0.189 * b)
                    p.G(x, y) = Px.Clamp(0.349 * r + 0.686 * g + 0.168 * b)
                    p.B(x, y) = Px.Clamp(0.272 * r + 0.534 * g + 0.131 * b)
                Next
            Next
            Return p.ToBitmap
        End Function

        Public Shared Function LaplaceEdgeDetection(ByVal strPath As String) As Bitmap
            Return Px.FromFile(strPath).Convolve({{-1, -1, -1}, {-1, 8, -1}, {-1, -1, -1}}, 0).ToBitmap
        End Function

        Public Shared Function Emboss(ByVal strPath As String) As Bitmap
            Return Px.FromFile(strPath).Convolve({{-1, 0, 0}, {0, 0, 0}, {0, 0, 1}}, 127).ToBitmap
        End Function

        Public Shared Function SharpenLess(ByVal strPath As String) As Bitmap
            Return Px.FromFile(strPath).Convolve({{0, -1 / 4, 0}, {-1 / 4, 2, -1 / 4}, {0, -1 / 4, 0}}, 0).ToBitmap
        End Function

        Private Shared Function Sobel(ByVal p As Px, ByVal x As Integer, ByVal y As Integer, ByRef gx As Double, ByRef gy As Double) As Double
            gx = (p.Gray(x + 1, y - 1) + 2 * p.Gray(x + 1, y) + p.Gray(x + 1, y + 1)) - (p.Gray(x - 1, y - 1) + 2 * p.Gray(x - 1, y) + p.Gray(x - 1, y + 1))
            gy = (p.Gray(x - 1, y + 1) + 2 * p.Gray(x, y + 1) + p.Gray(x + 1, y + 1)) - (p.Gray(x - 1, y - 1) + 2 * p.Gray(x, y - 1) + p.Gray(x + 1, y - 1))
            Return Math.Sqrt(gx * gx + gy * gy)
        End Function

        Public Shared Function SobelEdgeDetection(ByVal strPath As String) As Bitmap
            Dim p = Px.FromFile(strPath), o = p.Copy
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    Dim v = Px.Clamp(Sobel(p, x, y, 0, 0))
                    o.R(x, y) = v : o.G(x, y) = v : o.B(x, y) = v
                Next
            Next
            Return o.ToBitmap
        End Function

        Public Shared Function SobelEmboss(ByVal strPath As String) As Bitmap
            Dim p = Px.FromFile(strPath), o = p.Copy
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    Dim gx, gy As Double
                    Sobel(p, x, y, gx, gy)
                    Dim v = Px.Clamp(127 + (gx + gy) / 4)
                    o.R(x, y) = v : o.G(x, y) = v : o.B(x, y) = v
                Next
            Next
            Return o.ToBitmap
        End Function

        Public Shared Function MedianFilter(ByVal strPath As String, ByVal intSize As Integer) As Bitmap
            Dim p = Px.FromFile(strPath)
            Return p.Neighbourhood(intSize \ 2, Sub(o, x, y, lst)
                                                    Dim lstSorted = lst.OrderBy(Function(pt) p.Gray(pt.X, pt.Y)).ToList
                                                    o.SetFrom(x, y, p, lstSorted(lstSorted.Count \ 2))
                                                End Sub).ToBitmap
        End Function

        Public Shared Function BoxBlur(ByVal strPath As String, ByVal intSize As Integer) As Bitmap
            Dim p = Px.FromFile(strPath)
            Return p.Neighbourhood(intSize \ 2, Sub(o, x, y, lst)
                                                    o.R(x, y) = Px.Clamp(lst.Average(Function(pt) p.R(pt.X, pt.Y)))
                                                    o.G(x, y) = Px.Clamp(lst.Average(Function(pt) p.G(pt.X, pt.Y)))
                                                    o.B(x, y) = Px.Clamp(lst.Average(Function(pt) p.B(pt.X, pt.Y)))
                                                End Sub).ToBitmap
        End Function

        Public Shared Function GaussianBlur(ByVal strPath As String, ByVal intSize As Integer) As Bitmap
            Dim p = Px.FromFile(strPath)
            Dim sigma = Math.Max(0.5, intSize / 3.0)
            Return p.Neighbourhood(Math.Max(1, intSize \ 2), Sub(o, x, y, lst)
                                                                 Dim r0, g0, b0, wSum As Double
                                                                 For Each pt In lst
                                                                     Dim w = Math.Exp(-((pt.X - x) ^ 2 + (pt.Y - y) ^ 2) / (2 * sigma * sigma))
                                                                     r0 += p.R(pt.X, pt.Y) * w : g0 += p.G(pt.X, pt.Y) * w : b0 += p.B(pt.X, pt.Y) * w : wSum += w
                                                                 Next
                                                                 o.R(x, y) = Px.Clamp(r0 / wSum) : o.G(x, y) = Px.Clamp(g0 / wSum) : o.B(x, y) = Px.Clamp(b0 / wSum)
                                                             End Sub).ToBitmap
        End Function

        'Brightest pixel of the neighbourhood
        Public Shared Function Dilate(ByVal strPath As String, ByVal intSize As Integer) As Bitmap
            Dim p = Px.FromFile(strPath)
            Return p.Neighbourhood(intSize \ 2, Sub(o, x, y, lst) o.SetFrom(x, y, p, lst.OrderByDescending(Function(pt) p.Gray(pt.X, pt.Y)).First)).ToBitmap
        End Function

        'The mean of the least varied of the four quadrants around each pixel
        Public Shared Function KuwaharaBlur(ByVal strPath As String, ByVal intSize As Integer) As Bitmap
            Dim p = Px.FromFile(strPath)
            Return p.Neighbourhood(Math.Max(1, intSize \ 2), Sub(o, x, y, lst)
                                                                 Dim dblBest = Double.MaxValue
                                                                 For Each q In {New Point(-1, -1), New Point(1, -1), New Point(-1, 1), New Point(1, 1)}
                                                                     Dim lstQ = lst.Where(Function(pt) (pt.X - x) * q.X >= 0 AndAlso (pt.Y - y) * q.Y >= 0).ToList
                                                                     Dim dblMean = lstQ.Average(Function(pt) p.Gray(pt.X, pt.Y))
                                                                     Dim dblVar = lstQ.Average(Function(pt) (p.Gray(pt.X, pt.Y) - dblMean) ^ 2)
                                                                     If dblVar < dblBest Then
                                                                         dblBest = dblVar
                                                                         o.R(x, y) = Px.Clamp(lstQ.Average(Function(pt) p.R(pt.X, pt.Y)))
                                                                         o.G(x, y) = Px.Clamp(lstQ.Average(Function(pt) p.G(pt.X, pt.Y)))
                                                                         o.B(x, y) = Px.Clamp(lstQ.Average(Function(pt) p.B(pt.X, pt.Y)))
                                                                     End If
                                                                 Next
                                                             End Sub).ToBitmap
        End Function

        'Symmetric nearest neighbour: of each opposite pair, the one nearer the centre's colour
        Public Shared Function SNNBlur(ByVal strPath As String, ByVal intSize As Integer) As Bitmap
            Dim p = Px.FromFile(strPath)
            Return p.Neighbourhood(Math.Max(1, intSize \ 2), Sub(o, x, y, lst)
                                                                 Dim r0, g0, b0 As Double, n As Integer
                                                                 For Each pt In lst
                                                                     Dim xo = Math.Max(0, Math.Min(p.W - 1, 2 * x - pt.X)), yo = Math.Max(0, Math.Min(p.H - 1, 2 * y - pt.Y))
                                                                     Dim c = p.Gray(x, y)
                                                                     Dim ptUse = If(Math.Abs(p.Gray(pt.X, pt.Y) - c) <= Math.Abs(p.Gray(xo, yo) - c), pt, New Point(xo, yo))
                                                                     r0 += p.R(ptUse.X, ptUse.Y) : g0 += p.G(ptUse.X, ptUse.Y) : b0 += p.B(ptUse.X, ptUse.Y) : n += 1
                                                                 Next
                                                                 o.R(x, y) = Px.Clamp(r0 / n) : o.G(x, y) = Px.Clamp(g0 / n) : o.B(x, y) = Px.Clamp(b0 / n)
                                                             End Sub).ToBitmap
        End Function

        Public Shared Function Jitter(ByVal strPath As String, ByVal intSize As Integer) As Bitmap
            Dim p = Px.FromFile(strPath), o = p.Copy, rnd As New Random
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    o.SetFrom(x, y, p, New Point(Math.Max(0, Math.Min(p.W - 1, x + rnd.Next(-intSize, intSize + 1))), Math.Max(0, Math.Min(p.H - 1, y + rnd.Next(-intSize, intSize + 1)))))
                Next
            Next
            Return o.ToBitmap
        End Function

        Public Shared Function AddNoise(ByVal strPath As String, ByVal intSize As Integer) As Bitmap
            Dim p = Px.FromFile(strPath), rnd As New Random
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    Dim n = rnd.Next(-intSize, intSize + 1)
                    p.R(x, y) = Px.Clamp(p.R(x, y) + n) : p.G(x, y) = Px.Clamp(p.G(x, y) + n) : p.B(x, y) = Px.Clamp(p.B(x, y) + n)
                Next
            Next
            Return p.ToBitmap
        End Function

        Public Shared Function Pixelate(ByVal strPath As String, ByVal intSize As Integer) As Bitmap
            Dim p = Px.FromFile(strPath), o = p.Copy
            intSize = Math.Max(1, intSize)
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    o.SetFrom(x, y, p, New Point(x - x Mod intSize, y - y Mod intSize))
                Next
            Next
            Return o.ToBitmap
        End Function

        'Pixels whose Sobel strength passes the threshold take the colour, the rest stay
        Public Shared Function EdgeDetection(ByVal strPath As String, ByVal sngThreshold As Single, ByVal clrEdge As Color) As Bitmap
            Dim p = Px.FromFile(strPath), o = p.Copy
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    If Sobel(p, x, y, 0, 0) >= sngThreshold Then o.R(x, y) = clrEdge.R : o.G(x, y) = clrEdge.G : o.B(x, y) = clrEdge.B
                Next
            Next
            Return o.ToBitmap
        End Function

        'Each pixel is taken from a place moved by smooth value noise
        Public Shared Function Turbulence(ByVal strPath As String, ByVal intRoughness As Integer, ByVal sngStrength As Single, ByVal intAmount As Integer) As Bitmap
            Dim p = Px.FromFile(strPath), o = p.Copy, rnd As New Random(intRoughness)
            Dim intCell = Math.Max(1, 32 \ Math.Max(1, intRoughness))
            Dim gw = p.W \ intCell + 2, gh = p.H \ intCell + 2
            Dim dblNoise(gw, gh, 1) As Double
            For i = 0 To gw : For j = 0 To gh : For k = 0 To 1 : dblNoise(i, j, k) = rnd.NextDouble * 2 - 1 : Next : Next : Next
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    Dim fx = x / intCell, fy = y / intCell, ix = CInt(Math.Floor(fx)), iy = CInt(Math.Floor(fy))
                    Dim tx = fx - ix, ty = fy - iy, d(1) As Double
                    For k = 0 To 1
                        d(k) = (dblNoise(ix, iy, k) * (1 - tx) + dblNoise(ix + 1, iy, k) * tx) * (1 - ty) + (dblNoise(ix, iy + 1, k) * (1 - tx) + dblNoise(ix + 1, iy + 1, k) * tx) * ty
                    Next
                    o.SetFrom(x, y, p, New Point(Math.Max(0, Math.Min(p.W - 1, CInt(x + d(0) * sngStrength * intAmount))), Math.Max(0, Math.Min(p.H - 1, CInt(y + d(1) * sngStrength * intAmount)))))
                Next
            Next
            Return o.ToBitmap
        End Function

    End Class

    'Grey height map lit from one side: brightness is the slope along the light direction
    Public Class BumpMap
        Private ReadOnly booTopToBottom As Boolean

        Public Sub New(ByVal booDirection As Boolean)
            booTopToBottom = booDirection
        End Sub

        Public Function Create(ByVal bmpSource As Bitmap, ByVal booInvert As Boolean) As Bitmap
            Dim p = Px.FromBitmap(bmpSource), o = p.Copy
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    Dim d = If(booTopToBottom, p.Gray(x, y + 1) - p.Gray(x, y - 1), p.Gray(x + 1, y) - p.Gray(x - 1, y))
                    If booInvert Then d = -d
                    Dim v = Px.Clamp(128 + d)
                    o.R(x, y) = v : o.G(x, y) = v : o.B(x, y) = v : o.A(x, y) = 255
                Next
            Next
            Return o.ToBitmap
        End Function
    End Class

    'Tangent-space normals from the brightness as height, packed into RGB
    Public Class NormalMap
        Public Function Create(ByVal bmpSource As Bitmap, ByVal booInvert As Boolean, ByVal booDirection As Boolean, ByVal booNormalize As Boolean) As Bitmap
            Dim p = Px.FromBitmap(bmpSource), o = p.Copy
            For y = 0 To p.H - 1
                For x = 0 To p.W - 1
                    Dim dx = (p.Gray(x + 1, y) - p.Gray(x - 1, y)) / 255.0, dy = (p.Gray(x, y + 1) - p.Gray(x, y - 1)) / 255.0
                    If booInvert Then dx = -dx : dy = -dy
                    If booDirection Then dy = -dy
                    Dim nx = -dx, ny = -dy, nz = 1.0
                    If booNormalize Then
                        Dim l = Math.Sqrt(nx * nx + ny * ny + nz * nz)
                        nx /= l : ny /= l : nz /= l
                    End If
                    o.R(x, y) = Px.Clamp((nx + 1) * 127.5) : o.G(x, y) = Px.Clamp((ny + 1) * 127.5) : o.B(x, y) = Px.Clamp((nz + 1) * 127.5) : o.A(x, y) = 255
                Next
            Next
            Return o.ToBitmap
        End Function
    End Class

End Namespace

Namespace Utilities.Media.Image.Procedural

    'Worley noise: each pixel's grey is its distance to the nearest of the seeded points
    Public Class CellularTexture
        Public Shared Function Generate(ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal intPoints As Integer, ByVal intSeed As Integer) As Bitmap
            Dim rnd As New Random(intSeed)
            Dim pts(intPoints - 1) As PointF
            For i = 0 To intPoints - 1 : pts(i) = New PointF(CSng(rnd.NextDouble * intWidth), CSng(rnd.NextDouble * intHeight)) : Next
            Dim dbl(intWidth - 1, intHeight - 1) As Double, dblMax As Double = 1
            For y = 0 To intHeight - 1
                For x = 0 To intWidth - 1
                    Dim dMin = Double.MaxValue
                    For Each pt In pts
                        'Wrapped distance, so the texture tiles
                        Dim ddx = Math.Abs(pt.X - x), ddy = Math.Abs(pt.Y - y)
                        ddx = Math.Min(ddx, intWidth - ddx) : ddy = Math.Min(ddy, intHeight - ddy)
                        dMin = Math.Min(dMin, ddx * ddx + ddy * ddy)
                    Next
                    dbl(x, y) = Math.Sqrt(dMin) : dblMax = Math.Max(dblMax, dbl(x, y))
                Next
            Next
            Dim p As New Px(intWidth, intHeight)
            For y = 0 To intHeight - 1
                For x = 0 To intWidth - 1
                    Dim v = Px.Clamp(dbl(x, y) / dblMax * 255)
                    p.A(x, y) = 255 : p.R(x, y) = v : p.G(x, y) = v : p.B(x, y) = v
                Next
            Next
            Return p.ToBitmap
        End Function
    End Class

End Namespace
