' Shows hardware details on request. Choosing an item in lstChips picks an InfoTypes value, and
' GetInfo reads that value from WMI (Win32_Processor, Win32_VideoController) or ComputerInfo and
' returns it as text for a message box. The processor and video card names can also be passed to
' UsrInteract.SearchGoogle. On load the form fills lstDrives with the logical drives, and choosing
' a drive reports its free and total space. The sloTransp control switches the form between full
' and half opacity.
Imports System.Management, System.IO, System.Windows.Forms

Public Class frmSysInfo
    Dim UsrInteract As New UserInteract()

    Public Enum InfoTypes
        ProcessorName
        AmountOfMemory
        VideocardName
        VideocardMem
    End Enum

    ''' <summary>
    ''' When WMI returns several processors or video controllers, each loop overwrites the variable,
    ''' so only the last object's value is reported. If anything throws, a warning box is shown and
    ''' the function returns Nothing, which callers then display or search for as is.
    ''' </summary>
    Public Function GetInfo(ByVal InfoType As InfoTypes) As String
        Try
            Dim oInfo As New Microsoft.VisualBasic.Devices.ComputerInfo
            ' Both searchers are built on every call, but each query runs only when its Get is
            ' enumerated in the matching branch.
            Dim moSC As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_VideoController")
            Dim oMOSCPU As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            Dim cpuName As String
            Dim info As String
            Dim moVC As String
            Dim moVCMem As String

            If InfoType = InfoTypes.ProcessorName Then
                For Each oManagementObject As System.Management.ManagementObject In oMOSCPU.Get()
                    cpuName = oManagementObject.GetPropertyValue("Name").ToString
                Next
                info = cpuName

            ElseIf InfoType = InfoTypes.AmountOfMemory Then
                ' TotalPhysicalMemory is in bytes, so dividing twice by 1024 gives MB, rounded to
                ' two decimals. Example: 8589934592 / 1024 / 1024 = 8192 MB.
                info = Math.Round(Convert.ToDouble(Val(oInfo.TotalPhysicalMemory)) / 1024 / 1024, 2) & " MB"

            ElseIf InfoType = InfoTypes.VideocardName Then
                For Each moMO As ManagementObject In moSC.Get()
                    moVC = moMO.GetPropertyValue("Name").ToString
                Next
                info = moVC

            ElseIf InfoType = InfoTypes.VideocardMem Then
                For Each moMO As ManagementObject In moSC.Get()
                    moVCMem = moMO.GetPropertyValue("AdapterRAM").ToString
                Next
                ' AdapterRAM is also in bytes and is converted the same way. Example: 1073741824
                ' becomes 1024 MB.
                info = Math.Round(Convert.ToDouble(Val(moVCMem)) / 1024 / 1024, 2) & " MB"
            End If

            Return info
        Catch ex As Exception
            MsgBox("Unable to retrieve hardware information!", MsgBoxStyle.Exclamation, "Hardware Info")
        End Try
    End Function

    Private Sub frmSysInfo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim drives() As String, drs As String
        drives = Directory.GetLogicalDrives()
        For Each drs In drives
            lstDrives.Items.Add(drs)
        Next
    End Sub

    ''' <summary>
    ''' Indexes 0 to 3 of lstChips are tied to processor name, memory, video card name and video
    ''' memory in that order, so reordering the list items changes what each one shows. When the
    ''' user answers Yes, GetInfo is called again and the WMI query runs a second time.
    ''' </summary>
    Private Sub lstChips_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstChips.SelectedIndexChanged
        Dim answer As MsgBoxResult, answer2 As MsgBoxResult
        If lstChips.SelectedIndex = 0 Then
            answer = MsgBox(GetInfo(InfoTypes.ProcessorName) & vbCrLf & vbCrLf & _
                   "Search Google for this product?", MsgBoxStyle.YesNo, "CPU Name")
            If answer = MsgBoxResult.Yes Then
                UsrInteract.SearchGoogle(GetInfo(InfoTypes.ProcessorName), False)
            End If
        ElseIf lstChips.SelectedIndex = 1 Then
            MsgBox(GetInfo(InfoTypes.AmountOfMemory), MsgBoxStyle.Information, "Amount Of Memory")
        ElseIf lstChips.SelectedIndex = 2 Then
            answer2 = MsgBox(GetInfo(InfoTypes.VideocardName) & vbCrLf & vbCrLf & _
                   "Search Google for this product?", MsgBoxStyle.YesNo, "GPU Name")
            If answer2 = MsgBoxResult.Yes Then
                UsrInteract.SearchGoogle(GetInfo(InfoTypes.VideocardName), False)
            End If
        ElseIf lstChips.SelectedIndex = 3 Then
            MsgBox(GetInfo(InfoTypes.VideocardMem), MsgBoxStyle.Information, "Video Memory")

        End If
        ' After every selection, focus is moved to the zoom trackbar on frmMain, including when no
        ' branch matched.
        frmMain.trbZoomInOut.Focus()
    End Sub

    Private Sub lstDrives_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDrives.SelectedIndexChanged
        Try
            ' The list index is reused as an index into My.Computer.FileSystem.Drives, so
            ' lstDrives must stay in the order frmSysInfo_Load fills it. Example: 536870912000 bytes /
            ' 1024^3 = 500 GB.
            MsgBox("Free Space: " & Math.Round(Convert.ToDouble(Val(My.Computer.FileSystem.Drives(lstDrives.SelectedIndex).AvailableFreeSpace)) / 1024 / 1024 / 1024, 2) _
                   & " GB" & vbCrLf & "Total Space: " & Math.Round(Convert.ToDouble(Val(My.Computer.FileSystem.Drives(lstDrives.SelectedIndex).TotalSize)) / 1024 / 1024 / 1024, 2) & _
                  " GB", MsgBoxStyle.Information, "Hardware Info")
        Catch ex As Exception
            ' Any failure in reading drive sizes lands here, for example a drive that is not
            ' ready.
            MsgBox("Selected Drive Is Not Ready!", MsgBoxStyle.Information, "Hardware Info")
        End Try
        frmMain.trbZoomInOut.Focus()
    End Sub

    ''' <summary>
    ''' The border style serves as the on/off flag: Fixed3D means half-transparent mode is on, so
    ''' each click flips the border, colours and opacity together.
    ''' </summary>
    Private Sub sloTransp_Click(sender As System.Object, e As System.EventArgs) Handles sloTransp.Click
        If sloTransp.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
            sloTransp.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            sloTransp.BackColor = Color.Transparent
            sloTransp.ForeColor = Color.Black
            Me.Opacity = 1
        Else
            sloTransp.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
            sloTransp.BackColor = Color.Orange
            sloTransp.ForeColor = Color.White
            Me.Opacity = 0.5
        End If
    End Sub

End Class
