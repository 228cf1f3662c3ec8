' Runs a batch conversion on a worker thread, one file at a time, driven by the shared settings
' array strBatchArgs and the file list strBatchFileCollection. StartThread writes a log header,
' then loads each image, optionally resizes it, and may build normal or bump maps from it. It
' applies the chosen texture generator through GenerateTexture and saves results through
' SaveOutput and SaveTexture. Progress is pushed to the owning form through a delegate marshalled
' with Invoke. The cumulative text in strLog is rewritten to BatchLog.txt after each file.
Imports System.Threading

Public Class BatchProcessing

    Private UsrInteract As UserInteract = New UserInteract
    Private MainServ As MainServices = New MainServices
    Private BatchTex As BatchInstantTexture = New BatchInstantTexture
    Private bmpBatchBuffer As System.Drawing.Bitmap
    Private strLog As String
    ''' <summary>
    ''' Index of this worker, passed back with every progress message so the form can tell threads
    ''' apart.
    ''' </summary>
    Private m_ThreadIndex As Integer
    Private m_Counter As Integer = 0
    ''' <summary>
    ''' Two-slot argument array for Invoke: slot 0 carries the thread index and slot 1 the file
    ''' index, matching the NotifyMainWindow parameters.
    ''' </summary>
    Private m_Args() As Object = New Object(1) {}
    Private m_MainWindow As Form
    Private m_NotifyMainWindow As NotifyMainWindow
    Private Delegate Sub NotifyMainWindow(ByVal ThreadIndex As Integer, ByVal Counter As Integer)

    Public Sub New(ByVal ThreadIndex As Integer, ByRef MainWindow As frmBatchInfo)
        m_ThreadIndex = ThreadIndex
        m_MainWindow = MainWindow
        ' Binds the delegate to this particular form's ReceiveThreadMessage, so Invoke on
        ' m_MainWindow runs that handler on the form's UI thread.
        m_NotifyMainWindow = New NotifyMainWindow(AddressOf MainWindow.ReceiveThreadMessage)
    End Sub

    Public Sub StartThread()

        ' Built once per thread from strBatchArgs(12) and reused for every file, as is the
        ' normal-map converter below.
        Dim BumpConversion As Utilities.Media.Image.BumpMap = New Utilities.Media.Image.BumpMap(strBatchArgs(12))
        Dim NormalConversion As Utilities.Media.Image.NormalMap = New Utilities.Media.Image.NormalMap

        Dim booError As Boolean = False

        ' The loaded count is UBound of the collection, which equals the number of passes the file
        ' loop below makes.
        strLog = strLog & vbNewLine & " -- 'CalsaVel' BATCH CONVERSION LOG FILE --" & vbNewLine & vbNewLine & _
                 "~ General Info ~ " & vbNewLine & vbNewLine & _
                 "Batch Conversion Started At: " & Now() & vbNewLine & _
                 UBound(strBatchFileCollection) & " File(s) Loaded" & vbNewLine

        ' strBatchArgs(0) picks the generator that GenerateTexture applies: 0 plain, 1 with 2x2
        ' tiling, 2 diagonal, 3 leaves the image untouched apart from resizing.
        Select Case strBatchArgs(0)
            Case 0
                strLog = strLog & vbNewLine & "> Texture Generator: 'Instant Texture'"
            Case 1
                strLog = strLog & vbNewLine & "> Texture Generator: 'Instant Texture With 2x2'"
            Case 2
                strLog = strLog & vbNewLine & "> Texture Generator: 'Instant Diagonal'"
            Case 3
                strLog = strLog & vbNewLine & "> Image Resize Only"
        End Select

        If strBatchArgs(4) > 0 Then
            strLog = strLog & vbNewLine & "> Repeat Seam Retouch: " & strBatchArgs(4) & " times"
        End If
        ' Range and step are logged for generators 0 and 2; generator 2 gets its own entry further
        ' down, after the direction and retouch flags.
        If strBatchArgs(0) = 0 Then
            strLog = strLog & vbNewLine & "> Seam Retouch Range: " & strBatchArgs(2) & vbNewLine & "> Seam Retouch Step: " & strBatchArgs(3)

        End If

        If strBatchArgs(0) = 2 Then
            Select Case strBatchArgs(5)
                Case 0
                    strLog = strLog & vbNewLine & "> Stripes Direction: Horizontal"
                Case 1
                    strLog = strLog & vbNewLine & "> Stripes Direction: Vertical"
            End Select
        End If

        If strBatchArgs(0) = 2 Then
            Select Case strBatchArgs(1)
                Case 0
                    strLog = strLog & vbNewLine & "> Diagonal Seam Retouch OFF"
                Case 1
                    strLog = strLog & vbNewLine & "> Diagonal Seam Retouch ON"
            End Select

        End If

        If strBatchArgs(0) = 2 Then
            strLog = strLog & vbNewLine & "> Seam Retouch Range: " & strBatchArgs(2) & vbNewLine & "> Seam Retouch Step: " & strBatchArgs(3)
        End If

        ' strBatchArgs(6) is compared as text here and in SaveTexture, so a folder path lands in
        ' Case Else.
        Select Case strBatchArgs(6)
            Case "0"
                strLog = strLog & vbNewLine & "> File Options: Rewrite Source File"
            Case "1"
                strLog = strLog & vbNewLine & "> File Options: Create New File: File Name + " & strBatchArgs(7)
            Case Else
                strLog = strLog & vbNewLine & "> File Options: Write To Specific Location: " & strBatchArgs(6)
        End Select


        strLog = strLog & vbNewLine & vbNewLine & vbNewLine & _
                 "~ Conversion Events ~" & vbNewLine & vbNewLine & _
                 "--------------------------------------------------" & vbNewLine


        ' Indices run from 0 to UBound-1, so the element at UBound is never processed.
        For i As Integer = 0 To UBound(strBatchFileCollection) - 1
            Try
                m_Counter = i

                ' A fresh array per file, so the form always receives the current index.
                m_Args = New Object(1) {}
                m_Args(0) = m_ThreadIndex
                m_Args(1) = i

                Try
                    ' Invoke blocks this thread until the form's handler returns; if it fails,
                    ' only a message box appears and the file is still processed.
                    m_MainWindow.Invoke(m_NotifyMainWindow, m_Args)
                Catch ex As Exception
                    MsgBox("Unable to retrieve information from active thread!", MsgBoxStyle.Exclamation, "Separate Process Error")
                End Try

                strLog = strLog & vbNewLine & "> Now Loading: " & vbNewLine & strBatchFileCollection(i)

                Dim strExt As String = System.IO.Path.GetExtension(strBatchFileCollection(i))
                ' Lowercasing lets ".TGA" and ".Tga" take the Targa loader too.
                strExt = strExt.ToLower()

                Select Case strExt
                    Case ".tga"
                        bmpBatchBuffer = FR.TargaImage.LoadTargaImage(strBatchFileCollection(i))
                    Case Else
                        bmpBatchBuffer = UsrInteract.ImageStremRead(strBatchFileCollection(i), bmpBatchBuffer)
                End Select

                Try
                    ' The resize setting is compared against the literal text "Nothing"; any other
                    ' value turns on resizing to szeNewBatchSize.
                    If strBatchArgs(9) <> "Nothing" Then

                        strLog = strLog & vbNewLine & "> Resizing Loaded Image: " & szeNewBatchSize.ToString
                        Dim bmpResizeBuffer As System.Drawing.Bitmap
                        Dim bmpResizeTarget As Bitmap
                        Dim myGraph As Graphics

                        bmpResizeBuffer = New System.Drawing.Bitmap(bmpBatchBuffer)
                        bmpResizeTarget = New Bitmap(szeNewBatchSize.Width, szeNewBatchSize.Height)

                        myGraph = System.Drawing.Graphics.FromImage(bmpResizeTarget)
                        myGraph.InterpolationMode = itpInterpolation
                        ' The whole source rectangle is stretched into the target size without
                        ' keeping the aspect ratio, e.g. 512x256 drawn to 256x256 halves the width
                        ' only.
                        myGraph.DrawImage(bmpResizeBuffer, New System.Drawing.Rectangle(0, 0, szeNewBatchSize.Width, szeNewBatchSize.Height), _
                                      New System.Drawing.Rectangle(0, 0, bmpResizeBuffer.Width, bmpResizeBuffer.Height), _
                                      System.Drawing.GraphicsUnit.Pixel)

                        ' Cloned before the target is disposed, since the disposed bitmap could no
                        ' longer be used as the working buffer.
                        bmpBatchBuffer = CType(bmpResizeTarget.Clone, Bitmap)
                        myGraph.Dispose()
                        bmpResizeBuffer.Dispose()
                        bmpResizeTarget.Dispose()

                        ' In every mode except 4 the resized image is saved straight away under
                        ' the normal output name.
                        If strBatchArgs(10) <> 4 Then
                            SaveTexture(bmpBatchBuffer, strBatchFileCollection(i))
                            strLog = strLog & vbNewLine & "> Image Saved At: " & Now()
                        End If

                    End If
                Catch ex As Exception
                    ' The file goes on unresized; the log tells why
                    strLog = strLog & vbNewLine & "> Resizing Failed: " & ex.Message
                    ' The flag only changes the closing log line for this file; processing
                    ' continues with the unresized image.
                    booError = True
                End Try


                strLog = strLog & vbNewLine & "> Adjusting Loaded Image"


                Dim bmpConvertedBitmap As System.Drawing.Bitmap
                Dim bmpBackupBuffer As System.Drawing.Bitmap

                ' Set before cloning so the backup and the conversion copy both carry 96 dpi.
                bmpBatchBuffer.SetResolution(96, 96)
                ' The backup keeps the untouched image for the bump map in modes 2 and 32, since
                ' the working copy has already become the normal map by then.
                bmpBackupBuffer = CType(bmpBatchBuffer.Clone, Bitmap)
                bmpConvertedBitmap = CType(bmpBatchBuffer.Clone, Bitmap)

                ' strBatchArgs(10) picks the map output: 0 normal, 1 bump, 2 both, each with a
                ' 30-plus twin. 4 makes no map.
                If strBatchArgs(10) <> 4 Then

                    Select Case strBatchArgs(10)
                        Case 0
                            bmpConvertedBitmap = NormalConversion.Create(bmpConvertedBitmap, strBatchArgs(11), strBatchArgs(12), strBatchArgs(13))
                            bmpConvertedBitmap = CType(GenerateTexture(bmpConvertedBitmap).Clone, Bitmap)
                            SaveOutput(i, True, bmpConvertedBitmap)

                        ' Identical calls to mode 0, but GenerateTexture skips processing when
                        ' strBatchArgs(10) is 30 or more, so the map is saved from the unprocessed
                        ' image.
                        Case 30
                            bmpConvertedBitmap = NormalConversion.Create(bmpConvertedBitmap, strBatchArgs(11), strBatchArgs(12), strBatchArgs(13))
                            bmpConvertedBitmap = CType(GenerateTexture(bmpConvertedBitmap).Clone, Bitmap)
                            SaveOutput(i, True, bmpConvertedBitmap)

                        Case 1
                            bmpConvertedBitmap = BumpConversion.Create(bmpConvertedBitmap, strBatchArgs(11))
                            bmpConvertedBitmap = CType(GenerateTexture(bmpConvertedBitmap).Clone, Bitmap)
                            SaveOutput(i, False, bmpConvertedBitmap)
                        Case 31
                            bmpConvertedBitmap = BumpConversion.Create(bmpConvertedBitmap, strBatchArgs(11))
                            bmpConvertedBitmap = CType(GenerateTexture(bmpConvertedBitmap).Clone, Bitmap)
                            SaveOutput(i, False, bmpConvertedBitmap)

                        Case 2
                            bmpConvertedBitmap = NormalConversion.Create(bmpConvertedBitmap, strBatchArgs(11), strBatchArgs(12), strBatchArgs(13))
                            bmpConvertedBitmap = CType(GenerateTexture(bmpConvertedBitmap).Clone, Bitmap)
                            SaveOutput(i, True, bmpConvertedBitmap)

                            bmpConvertedBitmap = CType(bmpBackupBuffer.Clone, Bitmap)
                            bmpConvertedBitmap = BumpConversion.Create(bmpConvertedBitmap, strBatchArgs(11))
                            bmpConvertedBitmap = CType(GenerateTexture(bmpConvertedBitmap).Clone, Bitmap)
                            SaveOutput(i, False, bmpConvertedBitmap)
                        Case 32
                            bmpConvertedBitmap = NormalConversion.Create(bmpConvertedBitmap, strBatchArgs(11), strBatchArgs(12), strBatchArgs(13))
                            bmpConvertedBitmap = CType(GenerateTexture(bmpConvertedBitmap).Clone, Bitmap)
                            SaveOutput(i, True, bmpConvertedBitmap)

                            bmpConvertedBitmap = CType(bmpBackupBuffer.Clone, Bitmap)
                            bmpConvertedBitmap = BumpConversion.Create(bmpConvertedBitmap, strBatchArgs(11))
                            bmpConvertedBitmap = CType(GenerateTexture(bmpConvertedBitmap).Clone, Bitmap)
                            SaveOutput(i, False, bmpConvertedBitmap)

                    End Select
                End If


                ' The main texture is generated in every mode, but for modes 30 to 32
                ' GenerateTexture returns it unchanged and the check below does not save it.
                bmpBatchBuffer = CType(GenerateTexture(bmpBatchBuffer).Clone, Bitmap)
                If strBatchArgs(10) < 30 Then
                    SaveTexture(bmpBatchBuffer, strBatchFileCollection(i))
                    strLog = strLog & vbNewLine & "> Image Saved At: " & Now()
                    ' Dropping the reference lets the bitmap be reclaimed before the next file
                    ' loads into the field.
                    bmpBatchBuffer = Nothing
                End If

            Catch ex As Exception

                ' Any failure in loading, map building, generation or saving lands here. The modal
                ' message box holds this thread until it is dismissed, then the loop moves to the
                ' next file.
                booError = True

                MsgBox("Unable to convert:" & vbNewLine & strBatchFileCollection(i) & vbNewLine & vbNewLine & _
                       "File is corrupted, missing, or in unsupported file format!", MsgBoxStyle.Exclamation, "Batch conversion Error")


            Finally

                If booError = False Then

                    strLog = strLog & vbNewLine & "> Image Processing Ended Successfully At: " & Now() & vbNewLine & "--------------------------------------------------" & vbNewLine

                ElseIf booError = True Then

                    strLog = strLog & vbNewLine & "> Image Processing Ended with Errors At: " & Now() & vbNewLine & "--------------------------------------------------" & vbNewLine

                End If

                ' The whole cumulative log is rewritten after each file, so the file on disk
                ' always covers every file finished so far.
                System.IO.File.WriteAllText(strDefDir & "\BatchLog.txt", strLog)
                ' Reset so one failed file does not mark the following ones as failed.
                booError = False

            End Try

        Next

        ' Ends the worker by raising ThreadAbortException on it once every file has been handled.
        System.Threading.Thread.CurrentThread.Abort()

    End Sub
    ''' <summary>
    ''' Returns the bitmap unchanged for generator 3, for any unlisted generator, or when
    ''' strBatchArgs(10) is 30 or more. Otherwise it passes a clone to the chosen generator, so the
    ''' caller's bitmap is not handed over directly.
    ''' </summary>
    Private Function GenerateTexture(ByVal bmpInput As Bitmap) As Bitmap
        Select Case strBatchArgs(0)
            Case 0
                If strBatchArgs(10) < 30 Then
                    strLog = strLog & vbNewLine & "> Image Processing Started At: " & Now()
                    bmpInput = InstantTexture(CType(bmpInput.Clone, Bitmap))
                End If

            Case 1
                If strBatchArgs(10) < 30 Then
                    strLog = strLog & vbNewLine & "> Image Processing Started At: " & Now()
                    bmpInput = InstantTexture2x2(CType(bmpInput.Clone, Bitmap))
                End If

            Case 2
                If strBatchArgs(10) < 30 Then
                    strLog = strLog & vbNewLine & "> Image Processing Started At: " & Now()
                    bmpInput = InstantDiagonal(CType(bmpInput.Clone, Bitmap))
                End If
        End Select

        Return bmpInput

    End Function
    ''' <summary>
    ''' booBorN selects the suffix: True adds "_N" for normal maps, False adds "_B" for bump maps.
    ''' Both are appended after the full path including its extension, e.g. C:\a\img.png becomes
    ''' C:\a\img.png_N.png before SaveTexture splits it.
    ''' </summary>
    Private Sub SaveOutput(ByVal i As Integer, ByVal booBorN As Boolean, ByVal bmpMap As System.Drawing.Bitmap)

        Dim strPath As String

        Select Case booBorN
            Case False
                strPath = System.IO.Path.GetFullPath(strBatchFileCollection(i))
                SaveTexture(bmpMap, strPath & "_B" & System.IO.Path.GetExtension(strBatchFileCollection(i)))

            Case True
                strPath = System.IO.Path.GetFullPath(strBatchFileCollection(i))
                SaveTexture(bmpMap, strPath & "_N" & System.IO.Path.GetExtension(strBatchFileCollection(i)))

        End Select

        strLog = strLog & vbNewLine & "> Image Saved At: " & Now()
        bmpMap = Nothing

    End Sub


    ''' <summary>
    ''' A repeat count n above 0 runs n+1 pattern passes, because the loop includes both 0 and n,
    ''' e.g. 2 gives 3 passes. A count of 0 or less gives a single pass.
    ''' </summary>
    Private Function InstantTexture(ByVal bmpBitmap As System.Drawing.Bitmap) As Bitmap

        If strBatchArgs(4) > 0 Then

            Dim i As Integer
            For i = 0 To strBatchArgs(4)

                bmpBitmap = BatchTex.GenerateTexturePattern(bmpBitmap, strBatchArgs(2), strBatchArgs(3))

            Next

        Else

            bmpBitmap = BatchTex.GenerateTexturePattern(bmpBitmap, strBatchArgs(2), strBatchArgs(3))

        End If

        Return bmpBitmap

    End Function
    ''' <summary>
    ''' Optional repeat passes (n+1 when n is above 0) run before tiling. The image is then mirrored
    ''' left-right and top-bottom, and one more pattern pass always follows, so 0 repeats still
    ''' gives one pass after tiling.
    ''' </summary>
    Private Function InstantTexture2x2(ByVal bmpBitmap As System.Drawing.Bitmap) As Bitmap
        If strBatchArgs(4) > 0 Then

            Dim i As Integer

            For i = 0 To strBatchArgs(4)

                bmpBitmap = BatchTex.GenerateTexturePattern(bmpBitmap, strBatchArgs(2), strBatchArgs(3))

            Next

        End If

        bmpBitmap = BatchTex.Draw2x2_LR(bmpBitmap)
        bmpBitmap = BatchTex.Draw2x2_TB(bmpBitmap)

        bmpBitmap = BatchTex.GenerateTexturePattern(bmpBitmap, strBatchArgs(2), strBatchArgs(3))

        Return bmpBitmap
    End Function
    ''' <summary>
    ''' strBatchArgs(1) sets the retouch flag (0 off, 1 on) and strBatchArgs(5) the stripe direction
    ''' (0 horizontal, 1 vertical). Any other value returns the input unchanged. The current working
    ''' buffer is also passed through.
    ''' </summary>
    Private Function InstantDiagonal(ByVal bmpBitmap As System.Drawing.Bitmap) As Bitmap

        Select Case strBatchArgs(1)
            Case 0
                Select Case strBatchArgs(5)
                    Case 0
                        bmpBitmap = BatchTex.InstantDiagonal_hor(bmpBitmap, False, strBatchArgs(2), strBatchArgs(3), bmpBatchBuffer)
                    Case 1
                        bmpBitmap = BatchTex.InstantDiagonal_vert(bmpBitmap, False, strBatchArgs(2), strBatchArgs(3), bmpBatchBuffer)
                End Select


            Case 1
                Select Case strBatchArgs(5)
                    Case 0
                        bmpBitmap = BatchTex.InstantDiagonal_hor(bmpBitmap, True, strBatchArgs(2), strBatchArgs(3), bmpBatchBuffer)
                    Case 1
                        bmpBitmap = BatchTex.InstantDiagonal_vert(bmpBitmap, True, strBatchArgs(2), strBatchArgs(3), bmpBatchBuffer)
                End Select
        End Select


        Return bmpBitmap
    End Function


    ''' <summary>
    ''' The path is split into folder, name and extension by MainServ, and the image format is
    ''' chosen from the final extension.
    ''' </summary>
    Private Sub SaveTexture(ByVal bmpBitmap As Bitmap, ByVal strFilename As String)
        Dim strPath As String = MainServ.ExtractFromPath(strFilename, 0)
        Dim strFName As String = MainServ.ExtractFromPath(strFilename, 1)
        Dim strExt As String = MainServ.ExtractFromPath(strFilename, 2)

        If strExt.ToLower = ".tga" Then
            ' Targa output is switched to BMP, so the format lookup and file name both use ".bmp".
            strExt = ".bmp"
        End If

        ' 0 overwrites the source (a TGA source gets its BMP beside it), 1 appends the
        ' strBatchArgs(7) suffix to the file name, and any other value is taken as the output folder.
        Select Case strBatchArgs(6)
            Case "0"
                UsrInteract.ImageStreamWrite(strPath & strFName & strExt, bmpBitmap, MainServ.ReturnImageFormat(strExt))
            Case "1"
                UsrInteract.ImageStreamWrite(strPath & strFName & strBatchArgs(7) & strExt, bmpBitmap, MainServ.ReturnImageFormat(strExt))
            Case Else
                ' The output folder is joined with a backslash, so a value that already ends in
                ' one gives a doubled separator.
                strPath = strBatchArgs(6) & "\" & strFName & strExt
                UsrInteract.ImageStreamWrite(strPath, bmpBitmap, MainServ.ReturnImageFormat(strExt))

        End Select
    End Sub

End Class
