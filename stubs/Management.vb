'Stand-in for WMI (System.Management): Windows' own service, not rebuilt. It answers the two
'queries the program makes from this machine: Win32_Processor from /proc/cpuinfo, and
'Win32_VideoController from /sys/class/drm's cards or, where there are none, the X display.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly strClass As String

        Public Sub New(ByVal strQuery As String)
            strClass = Regex.Match(strQuery, "FROM\s+(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
        End Sub

        'The scope (root\CIMV2) is the only one the program names
        Public Sub New(ByVal strScope As String, ByVal strQuery As String)
            Me.New(strQuery)
        End Sub

        Public Function [Get]() As ManagementObject()
            Select Case strClass.ToLowerInvariant
                Case "win32_processor"
                    'One object a processor model
                    Return File.ReadAllLines("/proc/cpuinfo").Where(Function(l) l.StartsWith("model name")) _
                        .Select(Function(l) l.Substring(l.IndexOf(":"c) + 1).Trim).Distinct _
                        .Select(Function(s) New ManagementObject(New Dictionary(Of String, Object) From {{"Name", s}})).ToArray
                Case "win32_videocontroller"
                    Dim lstCards = If(Directory.Exists("/sys/class/drm"), Directory.GetDirectories("/sys/class/drm").Where(Function(d) Regex.IsMatch(Path.GetFileName(d), "^card\d+$")).ToList, New List(Of String))
                    If lstCards.Count = 0 Then
                        'The display the program draws on, its framebuffer at 4 bytes a pixel
                        Dim rct = Windows.Forms.Screen.PrimaryScreen.Bounds
                        Return {New ManagementObject(New Dictionary(Of String, Object) From {{"Name", "X display " & Environment.GetEnvironmentVariable("DISPLAY")}, {"AdapterRAM", CLng(rct.Width) * rct.Height * 4}})}
                    End If
                    Return lstCards.Select(Function(d) New ManagementObject(New Dictionary(Of String, Object) From {{"Name", CardName(d)}, {"AdapterRAM", CardRam(d)}})).ToArray
            End Select
            Return New ManagementObject() {}
        End Function

        'The card's driver and PCI ID, from its uevent
        Private Shared Function CardName(ByVal strCard As String) As String
            Dim strEvent = ReadOr(strCard & "/device/uevent")
            Return Path.GetFileName(strCard) & " " & Regex.Match(strEvent, "DRIVER=(.*)").Groups(1).Value.Trim & " " & Regex.Match(strEvent, "PCI_ID=(.*)").Groups(1).Value.Trim
        End Function

        'The video memory the driver reports, else the card's largest memory region
        Private Shared Function CardRam(ByVal strCard As String) As Long
            Dim strVram = ReadOr(strCard & "/device/mem_info_vram_total").Trim
            If strVram <> "" Then Return CLng(strVram)
            Return ReadOr(strCard & "/device/resource").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries) _
                .Select(Function(l) l.Split(" "c)).Select(Function(a) Convert.ToInt64(a(1), 16) - Convert.ToInt64(a(0), 16) + 1).DefaultIfEmpty(0).Max
        End Function

        Private Shared Function ReadOr(ByVal strPath As String) As String
            Return If(File.Exists(strPath), File.ReadAllText(strPath), "")
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly dicProps As Dictionary(Of String, Object)

        Public Sub New(ByVal dicProperties As Dictionary(Of String, Object))
            dicProps = dicProperties
        End Sub

        Public Function GetPropertyValue(ByVal strName As String) As Object
            Return dicProps(strName)
        End Function
    End Class

End Namespace
