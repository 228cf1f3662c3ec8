'Stand-in for the Photoshop COM interop: a host program, not rebuilt. It holds the dialog modes
'it is given and records each file it is asked to open.
Namespace Photoshop

    Public Enum PsDialogModes
        psDisplayAllDialogs = 1
        psDisplayErrorDialogs = 2
        psDisplayNoDialogs = 3
    End Enum

    Public Interface Application
        Property DisplayDialogs As PsDialogModes
        Property PlaybackDisplayDialogs As PsDialogModes
        Function Open(ByVal strPath As String) As Document
    End Interface

    Public Class ApplicationClass
        Implements Application
        'Every file opened in this process, in order
        Public Shared ReadOnly OpenedFiles As New List(Of String)
        Public Property DisplayDialogs As PsDialogModes Implements Application.DisplayDialogs
        Public Property PlaybackDisplayDialogs As PsDialogModes Implements Application.PlaybackDisplayDialogs
        Public Function Open(ByVal strPath As String) As Document Implements Application.Open
            If Not IO.File.Exists(strPath.Replace("\", "/")) Then Throw New IO.FileNotFoundException(strPath)
            OpenedFiles.Add(strPath)
            Return New Document With {.FullName = strPath}
        End Function
    End Class

    Public Class Document
        Public FullName As String
    End Class

    Public Class ArtLayer
    End Class

End Namespace
