Imports CalsaVel

''' <summary>
''' Targa files of one 3x2 picture are built in several formats and loaded back.
''' </summary>
Public Class TgaTests

    'The 3x2 picture every test file holds, top row first
    Friend Shared ReadOnly Pixels As Color(,) = {{Color.FromArgb(255, 255, 0, 0), Color.FromArgb(255, 0, 255, 0), Color.FromArgb(255, 0, 0, 255)},
                                                 {Color.FromArgb(128, 255, 255, 255), Color.FromArgb(255, 0, 0, 0), Color.FromArgb(255, 255, 255, 0)}}

    'A Targa file of the picture: 8 (grey), 16, 24 or 32 bits, run-length or not, either origin
    Friend Shared Function Tga(ByVal intDepth As Integer, ByVal booRle As Boolean, ByVal booTop As Boolean) As Byte()
        Dim lstOut As New List(Of Byte)
        ' Targa image types: 2 is true-colour, 3 is greyscale, and adding 8 makes either
        ' run-length encoded.
        Dim bytType As Byte = If(intDepth = 8, 3, 2) + If(booRle, 8, 0)
        ' An 18-byte header: no ID or colour map, origin 0, width 3 and height 2 stored low byte
        ' first, then the depth. The last byte holds the alpha bits (8 at 32 bits, 1 at 16 bits),
        ' plus &H20 for a top-left origin.
        lstOut.AddRange({0, 0, bytType, 0, 0, 0, 0, 0, 0, 0, 0, 0, 3, 0, 2, 0, CByte(intDepth), CByte(If(intDepth = 32, 8, If(intDepth = 16, 1, 0)) Or If(booTop, &H20, 0))})
        ' With a bottom-left origin the file stores the bottom row first.
        For Each intRow In If(booTop, {0, 1}, {1, 0})
            Dim lstPx As New List(Of Byte())
            For x = 0 To 2
                Dim c = Pixels(intRow, x)
                Select Case intDepth
                    ' A grey level is the channel average. Red gives (255 + 0 + 0) \ 3 = 85, which
                    ' GreyAndRunLengthFilesLoad expects at (0, 0).
                    Case 8 : lstPx.Add({CByte((CInt(c.R) + c.G + c.B) \ 3)})
                    Case 16
                        ' The layout is 1-5-5-5: bit 15 is set when alpha is above 127, and each
                        ' channel keeps its top five bits. Red gives &H8000 Or 31 << 10 = &HFC00,
                        ' written low byte first.
                        Dim w As Integer = If(c.A > 127, &H8000, 0) Or (CInt(c.R) >> 3) << 10 Or (CInt(c.G) >> 3) << 5 Or (CInt(c.B) >> 3)
                        lstPx.Add({CByte(w And 255), CByte(w >> 8)})
                    Case 24 : lstPx.Add({c.B, c.G, c.R})
                    Case 32 : lstPx.Add({c.B, c.G, c.R, c.A})
                End Select
            Next
            If booRle Then
                'A raw packet of the first pixel, then a run packet giving the second pixel twice
                lstOut.Add(0) : lstOut.AddRange(lstPx(0))
                ' &H81 has the run bit set and a count of 1, meaning two pixels, so the one raw
                ' pixel plus these two fill the three-pixel row. The third pixel's own colour is
                ' never written.
                lstOut.Add(&H81) : lstOut.AddRange(lstPx(1))
            Else
                lstPx.ForEach(Sub(p) lstOut.AddRange(p))
            End If
        Next
        Return lstOut.ToArray
    End Function

    Private Function Load(ByVal bytFile() As Byte) As Bitmap
        Dim strPath = Ui.TempFile(".tga")
        File.WriteAllBytes(strPath, bytFile)
        Dim bmp = FR.TargaImage.LoadTargaImage(strPath)
        File.Delete(strPath)
        Return bmp
    End Function

    <Theory>
    <InlineData(24, False)>
    <InlineData(32, False)>
    <InlineData(16, False)>
    <InlineData(24, True)>
    <InlineData(32, True)>
    Public Sub EachDepthLoadsItsPixels(ByVal intDepth As Integer, ByVal booTop As Boolean)
        Dim bmp = Load(Tga(intDepth, False, booTop))
        Assert.Equal(New Size(3, 2), bmp.Size)
        Assert.Equal(Imaging.PixelFormat.Format32bppArgb, bmp.PixelFormat)
        For y = 0 To 1
            For x = 0 To 2
                Dim c = Pixels(y, x), r = bmp.GetPixel(x, y)
                ' The expected alpha is 255 at 24 bits, 255 or 0 from the single alpha bit at 16
                ' bits, and exact at 32 bits.
                Assert.Equal(If(intDepth = 24, 255, If(intDepth = 16, If(c.A > 127, 255, 0), c.A)), CInt(r.A))
                ' At 16 bits only five bits per channel survive, so 255 comes back as 248.
                Assert.Equal(c.R And If(intDepth = 16, &HF8, 255), CInt(r.R))
                Assert.Equal(c.B And If(intDepth = 16, &HF8, 255), CInt(r.B))
            Next
        Next
    End Sub

    <Fact>
    Public Sub GreyAndRunLengthFilesLoad()
        Dim bmp = Load(Tga(8, False, False))
        Assert.Equal(Color.FromArgb(255, 85, 85, 85), bmp.GetPixel(0, 0))
        Dim bmpRle = Load(Tga(24, True, False))
        'The run packet repeats the second pixel over the third
        Assert.Equal(Pixels(0, 1).ToArgb, bmpRle.GetPixel(1, 0).ToArgb)
        Assert.Equal(Pixels(0, 1).ToArgb, bmpRle.GetPixel(2, 0).ToArgb)
        ' Only red is compared, because this pixel's alpha of 128 is lost at 24 bits.
        Assert.Equal(Pixels(1, 0).R, bmpRle.GetPixel(0, 1).R)
    End Sub

    <Fact>
    Public Sub TheFileIsLeftFreeAndABadOneThrows()
        Dim strPath = Ui.TempFile(".tga")
        File.WriteAllBytes(strPath, Tga(24, False, False))
        FR.TargaImage.LoadTargaImage(strPath)
        ' The file is deleted right after the load and checked gone, which shows the loader let it
        ' go.
        File.Delete(strPath)
        Assert.False(File.Exists(strPath))
        ' The header gives image type 7, which the Targa format does not define, for a 1x1 24-bit
        ' image.
        Assert.ThrowsAny(Of Exception)(Function() Load({0, 0, 7, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1, 0, 1, 0, 24, 0, 1, 2, 3}))
    End Sub

End Class
