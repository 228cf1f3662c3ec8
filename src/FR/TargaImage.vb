Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

Namespace FR
    ''' <summary>
    ''' Reads Targa (.tga) files: uncompressed and run-length, 8 (grey or colour-mapped), 16, 24
    ''' and 32 bits, bottom or top origin.
    ''' </summary>
    Public NotInheritable Class TargaImage

        'Returns a 32-bit bitmap; the file is read whole and left free
        Public Shared Function LoadTargaImage(ByVal strFileName As String) As Bitmap
            ' The whole file is read at once, so no handle stays open; every header field below is
            ' read at a fixed offset of the 18-byte header.
            Dim bytFile() As Byte = File.ReadAllBytes(strFileName)
            Dim intIdLength As Integer = bytFile(0)
            Dim intMapType As Integer = bytFile(1)
            Dim intImageType As Integer = bytFile(2)
            Dim intMapFirst As Integer = BitConverter.ToUInt16(bytFile, 3)
            Dim intMapLength As Integer = BitConverter.ToUInt16(bytFile, 5)
            Dim intMapDepth As Integer = bytFile(7)
            Dim intWidth As Integer = BitConverter.ToUInt16(bytFile, 12)
            Dim intHeight As Integer = BitConverter.ToUInt16(bytFile, 14)
            Dim intDepth As Integer = bytFile(16)
            Dim bytDescriptor As Byte = bytFile(17)
            ' The low four descriptor bits give the alpha bits per pixel; any nonzero count keeps
            ' the file's alpha, otherwise pixels are made opaque.
            Dim booAlpha As Boolean = Utilities.GetBits(bytDescriptor, 0, 4) > 0
            ' Types 1, 2 and 3 are uncompressed colour-mapped, true-colour and grey; 9, 10 and 11
            ' are their run-length forms.
            If intWidth = 0 Or intHeight = 0 Or Not {1, 2, 3, 9, 10, 11}.Contains(intImageType) Then Throw New InvalidDataException("Unsupported Targa image")

            ' Pixel data, and the colour map before it, start after the header and the image ID
            ' field.
            Dim intPos As Integer = 18 + intIdLength
            'Colour map entries
            Dim clrMap(intMapFirst + intMapLength) As Color
            If intMapType = 1 Then
                For i = 0 To intMapLength - 1
                    ' Map entries keep their own alpha. A 24-bit map moves 3 bytes per entry, a
                    ' 15-bit map 2.
                    clrMap(intMapFirst + i) = ReadColor(bytFile, intPos, intMapDepth, True)
                    intPos += (intMapDepth + 7) \ 8
                Next
            End If

            'Pixels in file order, unpacking runs
            Dim intBytes As Integer = (intDepth + 7) \ 8
            Dim intCount As Integer = intWidth * intHeight
            Dim clrPixels(intCount - 1) As Color
            Dim intDone As Integer = 0
            Do While intDone < intCount
                Dim intRun As Integer = 1
                Dim booRepeat As Boolean = False
                ' In run-length types each packet starts with one byte: bit 7 set means one pixel
                ' repeated, clear means raw pixels, and the low 7 bits plus one give the count.
                ' For example &H83 gives 4 copies of the next pixel, &H02 gives 3 raw pixels.
                If intImageType >= 9 Then
                    intRun = (bytFile(intPos) And &H7F) + 1
                    booRepeat = (bytFile(intPos) And &H80) <> 0
                    intPos += 1
                End If
                ' Math.Min ends a packet at the last pixel if its count would run past the image.
                For i = 0 To Math.Min(intRun, intCount - intDone) - 1
                    If intDepth = 8 And (intImageType = 1 Or intImageType = 9) Then
                        ' In 8-bit colour-mapped types the byte is an index into clrMap.
                        clrPixels(intDone) = clrMap(bytFile(intPos))
                    Else
                        clrPixels(intDone) = ReadColor(bytFile, intPos, intDepth, booAlpha)
                    End If
                    intDone += 1
                    If Not booRepeat Then intPos += intBytes
                Next
                ' A repeated pixel is read from the same position each time, so the position moves
                ' past it only once the packet is done.
                If booRepeat Then intPos += intBytes
            Loop

            'Bit 5 of the descriptor: top origin; bit 4: right origin
            Dim booTop As Boolean = Utilities.GetBits(bytDescriptor, 5, 1) = 1
            Dim booRight As Boolean = Utilities.GetBits(bytDescriptor, 4, 1) = 1
            Dim intArgb(intCount - 1) As Integer
            For y = 0 To intHeight - 1
                For x = 0 To intWidth - 1
                    ' With bottom origin the file's last row becomes output row 0: for height 4,
                    ' output row 0 reads file row 3. Right origin mirrors each row the same way.
                    Dim intSrc As Integer = If(booTop, y, intHeight - 1 - y) * intWidth + If(booRight, intWidth - 1 - x, x)
                    intArgb(y * intWidth + x) = clrPixels(intSrc).ToArgb
                Next
            Next
            Dim bmpOut As New Bitmap(intWidth, intHeight, PixelFormat.Format32bppArgb)
            Dim bmdOut As BitmapData = bmpOut.LockBits(New Rectangle(0, 0, intWidth, intHeight), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
            For y = 0 To intHeight - 1
                ' Rows are copied one at a time so each starts at its own Stride offset in the
                ' locked bitmap.
                Marshal.Copy(intArgb, y * intWidth, IntPtr.Add(bmdOut.Scan0, y * bmdOut.Stride), intWidth)
            Next
            bmpOut.UnlockBits(bmdOut)
            Return bmpOut
        End Function

        'One pixel of 8 (grey), 15/16 (A1R5G5B5), 24 (BGR) or 32 (BGRA) bits
        Private Shared Function ReadColor(ByVal bytData() As Byte, ByVal intPos As Integer, ByVal intDepth As Integer, ByVal booAlpha As Boolean) As Color
            Select Case intDepth
                Case 8
                    ' Grey repeats the byte into red, green and blue, fully opaque.
                    Return Color.FromArgb(255, bytData(intPos), bytData(intPos), bytData(intPos))
                Case 15, 16
                    Dim clrX As Color = Utilities.GetColorFrom2Bytes(bytData(intPos + 1), bytData(intPos))
                    Return If(booAlpha, clrX, Color.FromArgb(255, clrX))
                Case 24
                    ' 24-bit pixels are stored blue, green, red.
                    Return Color.FromArgb(255, bytData(intPos + 2), bytData(intPos + 1), bytData(intPos))
                Case 32
                    Return Color.FromArgb(If(booAlpha, bytData(intPos + 3), 255), bytData(intPos + 2), bytData(intPos + 1), bytData(intPos))
            End Select
            ' Any depth not listed above ends here.
            Throw New InvalidDataException("Unsupported Targa pixel depth")
        End Function

    End Class
End Namespace
