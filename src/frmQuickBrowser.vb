' Lets the user pick an executable or image file for one quick-launch slot and, on Add, store it
' in the shared slot tables and on the main form's matching panel. Browsing loads a picture by
' extension: an exe's small icon, a Targa through FR.TargaImage, or any other file through
' UsrInteract.ImageStremRead. The picture is shown on the browse button, and the path, picture and
' exe flag are kept in fields. Add then writes them to objPath and booIsPattern at intButtonIndex,
' so that index must be set before the form is used. Both buttons dispose the form, but only Add
' stores anything.
Imports System.Drawing
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D

Public Class frmQuickBrowser

    '-------------------------------------------------------------------------------------
    Private strPath As String
    ''' <summary>
    ''' Decides the booIsPattern value that Add writes: False for an executable, True for a loaded
    ''' picture.
    ''' </summary>
    Private booIsExe As Boolean = False
    ' The chosen file's picture, put in the slot by Add
    Private imgPicture As Image
    ''' <summary>
    ''' Helper whose ImageStremRead reads every non-Targa, non-exe image.
    ''' </summary>
    Dim UsrInteract As New UserInteract
    
    '-------------------------------------------------------------------------------------
    Private Sub frmQuickBrowser_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' check if tooltips are on
        If booTooltip = False Then ToolTip1.Dispose()

        ' set path
        strPath = ""

        ' set window loc
        Me.Left = 200
        Me.Top = 200

    End Sub
    '-------------------------------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Closes without storing the path or the picture.
        Me.Dispose()

    End Sub
    '-------------------------------------------------------------------------------------
    Private Sub tbbBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbbBrowse.Click

        Try
            Dim OpenFD As New OpenFileDialog
            OpenFD.Title = "Add Image Or Executable"
            If OpenFD.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The extension is lower-cased so that ".EXE" or ".Tga" take the same branch as
                ' their lower-case forms.
                Dim strExt As String = Path.GetExtension(OpenFD.FileName).ToLower

                'exe ?
                If strExt = ".exe" Then
                    ' set the icon, then is executable (a failed icon leaves both as they were)
                    tbbBrowse.BackgroundImage = IconXtractor.GetIcon(OpenFD.FileName, IconXtractor.IconType.SmallIcon).ToBitmap
                    booIsExe = True
                    tbbBrowse.BackgroundImageLayout = ImageLayout.Stretch

                    ' The picture is kept for Add, which puts it in the image slot.
                    imgPicture = tbbBrowse.BackgroundImage
                    strPath = OpenFD.FileName

                Else ' no exe

                    If strExt <> ".exe" Then

                        'Not Targa ?
                        If Path.GetExtension(OpenFD.FileName).ToLower <> ".tga" Then

                            ' A load failure is swallowed. Because strPath is assigned only after
                            ' imgPicture, a failure leaves the path and picture fields as they
                            ' were, so Add stores the previous choice or nothing.
                            Try

                                ' set image in img slot, then not exe
                                tbbBrowse.BackgroundImage = UsrInteract.ImageStremRead(OpenFD.FileName, tbbBrowse.BackgroundImage)
                                booIsExe = False
                                tbbBrowse.BackgroundImageLayout = ImageLayout.Stretch

                                'set the image
                                If intButtonIndex < 1 Then

                                    imgPicture = UsrInteract.ImageStremRead(OpenFD.FileName, objPath(10))
                                    strPath = OpenFD.FileName

                                Else

                                    imgPicture = UsrInteract.ImageStremRead(OpenFD.FileName, objPath(intButtonIndex + 10))
                                    strPath = OpenFD.FileName

                                End If
                            Catch ex As Exception

                            End Try

                            'is Targa ?
                        ElseIf Path.GetExtension(OpenFD.FileName).ToLower = ".tga" Then

                            Try

                                ' set image in img slot, then not exe
                                tbbBrowse.BackgroundImage = FR.TargaImage.LoadTargaImage(OpenFD.FileName)
                                booIsExe = False
                                tbbBrowse.BackgroundImageLayout = ImageLayout.Stretch

                                'set the image
                                imgPicture = FR.TargaImage.LoadTargaImage(OpenFD.FileName)
                                strPath = OpenFD.FileName

                            Catch ex As Exception

                            End Try
                        End If
                    End If ' end not exe
                End If ' end not = exe
            End If
            OpenFD.Dispose()

        Catch ex As Exception

        End Try


    End Sub
    '-------------------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try

            'image
            If strPath <> "" Then

                'set the path and the picture
                objPath(intButtonIndex) = strPath
                ' Slot layout: objPath(0..9) hold paths and objPath(10..19) hold pictures. For
                ' intButtonIndex 3, the path goes to objPath(3), the picture to objPath(13) and
                ' onto panel panQL_3.
                objPath(intButtonIndex + 10) = imgPicture
                booIsPattern(intButtonIndex) = False
                'Update quicklaunch buttons
                Select Case intButtonIndex
                    ' Each case shows the slot's stored picture on its main-form panel; an index
                    ' without a case updates no panel.
                    Case 0
                        frmMain.panQL_0.BackgroundImage = objPath(10)
                    Case 1
                        frmMain.panQL_1.BackgroundImage = objPath(11)
                    Case 2
                        frmMain.panQL_2.BackgroundImage = objPath(12)
                    Case 3
                        frmMain.panQL_3.BackgroundImage = objPath(13)
                    Case 4
                        frmMain.panQL_4.BackgroundImage = objPath(14)
                    Case 5
                        frmMain.panQL_5.BackgroundImage = objPath(15)
                    Case 6
                        frmMain.panQL_6.BackgroundImage = objPath(16)
                    Case 7
                        frmMain.panQL_7.BackgroundImage = objPath(17)
                    Case 8
                        frmMain.panQL_8.BackgroundImage = objPath(18)
                    Case 9
                        frmMain.panQL_9.BackgroundImage = objPath(19)
                End Select


                ' booIsPattern was cleared above and is set True only for pictures, so an exe slot
                ' ends False.
                If booIsExe = False Then

                    'set the pattern = true
                    booIsPattern(intButtonIndex) = True

                End If


            End If
        Catch ex As Exception

        End Try

        ' This sits outside the Try, so the form closes even when storing fails or no file was
        ' chosen.
        Me.Dispose()

    End Sub
    '-------------------------------------------------------------------------------------
End Class
