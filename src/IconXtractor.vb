Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System
Public Class IconXtractor

    <Flags()> _
    Private Enum SHGFI As Integer
        SmallIcon = 1
        LargeIcon = 0
        Icon = &H100
        DisplayName = &H200
        Typename = &H400
        SysIconIndex = &H4000
        UseFileAttributes = &H10
    End Enum

    <DllImport("shell32", EntryPoint:="SHGetFileInfo", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SHGetFileInfo(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef pszPath As String, _
                                          ByVal dwFileAttributes As Integer, _
                                          ByRef psfi As SHFILEINFO, _
                                          ByVal cbFileInfo As Integer, _
                                          ByVal uFlagsn As SHGFI) As Integer

    End Function

    <DllImport("user32", SetLastError:=True)> _
    Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function

    ' The two names are inline buffers of MAX_PATH and 80 characters, in the function's CharSet
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String

        Public Sub New(ByVal B As Boolean)
            hIcon = IntPtr.Zero
            iIcon = 0
            dwAttributes = 0
            szDisplayName = Nothing
            szTypeName = Nothing
        End Sub
    End Structure
    ''' <summary>
    ''' If you call this you still MUST call Icon.Dispose if you never want to lose ram. But, it IS fast.
    ''' </summary>
    ''' <param name="Path">Path to the file with extension on to get a windows icon for.</param>
    ''' <param name="Ico">Icon size. Windows has gracious Icons defined for these, whereas calling .Resize() on a 16x16 gives a poor result.</param>
    Public Shared Function GetIcon(ByVal Path As String, Optional ByVal Ico As IconType = IconType.SmallIcon) As Icon
        Dim ico1 As New SHFILEINFO(True)
        ' Passed as cbFileInfo so the native call knows how many bytes of ico1 it may fill.
        Dim intInfoSize As Integer = Marshal.SizeOf(ico1)
        ' UseFileAttributes lets the shell choose the icon from the extension, so Path need
        ' not name an existing file.
        Dim flags As SHGFI = SHGFI.Icon Or SHGFI.UseFileAttributes
        If Ico = IconType.SmallIcon Then
            ' Adding SmallIcon (1) sets its bit, turning &H110 into &H111. LargeIcon is 0, so
            ' the else branch keeps the default large size.
            flags += SHGFI.SmallIcon
        Else
            flags += SHGFI.LargeIcon
        End If
        ' shell32 is Windows' own: where it can't be loaded, the framework gives the file's icon.
        Try
            SHGetFileInfo(Path, 256, ico1, intInfoSize, flags)
        Catch ex As TypeLoadException
            Return Icon.ExtractAssociatedIcon(Path)
        End Try
        ' If no icon is found, hIcon keeps the IntPtr.Zero set by the constructor. The returned
        ' icon is a copy that owns its handle; the shell's handle is destroyed here.
        Dim icoCopy = CType(Icon.FromHandle(ico1.hIcon).Clone, Icon)
        DestroyIcon(ico1.hIcon)
        Return icoCopy
    End Function
    Public Enum IconType As Integer
        ''' <summary>
        ''' Only compared against SmallIcon in GetIcon; these values never reach the shell.
        ''' </summary>
        SmallIcon = -1
        LargeIcon = 0
    End Enum
End Class
