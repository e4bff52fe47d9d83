' Forcibly ends every running process matching one of eight fixed names, handled one name after
' another in the listed order.
Option Strict On
Option Explicit On

Public Class ProcessKiller
    Public Sub killp()
        ' Kill All The Process
        Dim javaloader As Process() = Process.GetProcessesByName("Javaloader")
        For Each myProcess As Process In javaloader
            ' Kill returns without waiting for exit, and nothing catches its exceptions, so one
            ' failure skips every later name.
            myProcess.Kill()
        Next
        Dim DesktopMgr As Process() = Process.GetProcessesByName("DesktopMgr")
        For Each myProcess As Process In DesktopMgr
            myProcess.Kill()
        Next
        Dim RimDesktop As Process() = Process.GetProcessesByName("Rim.Desktop")
        For Each myProcess As Process In RimDesktop
            myProcess.Kill()
        Next
        Dim AutoUpdateProcess As Process() = Process.GetProcessesByName("Rim.Desktop.AutoUpdate")
        For Each myProcess As Process In AutoUpdateProcess
            myProcess.Kill()
        Next
        Dim RimDesktopHelper As Process() = Process.GetProcessesByName("Rim.DesktopHelper")
        For Each myProcess As Process In RimDesktopHelper
            myProcess.Kill()
        Next
        Dim RIMDeviceManager As Process() = Process.GetProcessesByName("RIMDeviceManager")
        For Each DeviceProcess As Process In RIMDeviceManager
            DeviceProcess.Kill()
        Next
        Dim RimTranscoder As Process() = Process.GetProcessesByName("Rim.Transcoder")
        For Each TranscoderProcess As Process In RimTranscoder
            TranscoderProcess.Kill()
        Next
        ' Being last, this lookup runs only if every earlier Kill succeeded.
        Dim BbDevMgrProcess As Process() = Process.GetProcessesByName("BbDevMgr")
        For Each myProcess As Process In BbDevMgrProcess
            myProcess.Kill()
        Next
    End Sub
End Class
