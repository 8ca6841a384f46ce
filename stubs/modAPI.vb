' Stand-in for the kernel32, user32 and advapi32 calls the program makes on Windows, which are not
' on this machine. Only the members the program calls: drives come from System.IO.DriveInfo,
' memory from /proc/meminfo, and ExitWin never shuts this machine down but prints the request.

Imports System.IO

Module modAPI

    Friend Enum DriveTypes
        DRIVE_UNKNOWN = 0
        DRIVE_NO_ROOT_DIR = 1
        DRIVE_REMOVABLE = 2
        DRIVE_FIXED = 3
        DRIVE_REMOTE = 4
        DRIVE_CDROM = 5
        DRIVE_RAMDISK = 6
    End Enum

    <Flags()> Friend Enum ExitWinFlags
        EWX_LOGOFF = 0
        EWX_SHUTDOWN = 1
        EWX_REBOOT = 2
        EWX_FORCE = 4
    End Enum

    Friend Structure _MEMORYSTATUSEX
        Public dwLength As UInteger
        Public dwMemoryLoad As UInteger
        Public ullTotalPhys As ULong
        Public ullAvailPhys As ULong
        Public ullTotalPageFile As ULong
        Public ullAvailPageFile As ULong
    End Structure

    ' System.IO.DriveType numbers the kinds of drive as Win32 does.
    Friend Function GetDriveType(ByVal path As String) As DriveTypes
        Return CType(New DriveInfo(path).DriveType, DriveTypes)
    End Function

    Friend Function GetDiskFreeSpaceEx(ByVal path As String, ByRef freeBytesAvailable As Long, ByRef totalBytes As Long, ByRef totalFreeBytes As Long) As Boolean
        Dim drive As New DriveInfo(path)
        freeBytesAvailable = drive.AvailableFreeSpace
        totalBytes = drive.TotalSize
        totalFreeBytes = drive.TotalFreeSpace
        Return True
    End Function

    ''' <summary>
    ''' The page file is physical memory plus swap, and the load is the percent of physical memory
    ''' in use.
    ''' </summary>
    Friend Function GlobalMemoryStatusEx(ByRef buffer As _MEMORYSTATUSEX) As Boolean
        Dim kilobytes As New Collections.Generic.Dictionary(Of String, ULong)
        For Each line As String In File.ReadAllLines("/proc/meminfo")
            Dim parts() As String = line.Split(New Char() {":"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
            kilobytes(parts(0)) = ULong.Parse(parts(1))
        Next
        buffer.ullTotalPhys = kilobytes("MemTotal") * 1024UL
        buffer.ullAvailPhys = kilobytes("MemAvailable") * 1024UL
        buffer.ullTotalPageFile = buffer.ullTotalPhys + kilobytes("SwapTotal") * 1024UL
        buffer.ullAvailPageFile = buffer.ullAvailPhys + kilobytes("SwapFree") * 1024UL
        buffer.dwMemoryLoad = CUInt((buffer.ullTotalPhys - buffer.ullAvailPhys) * 100UL \ buffer.ullTotalPhys)
        Return True
    End Function

    ''' <summary>
    ''' The same name always gives the same id, in the range &amp;HC000 to &amp;HFFFF that Windows
    ''' keeps for registered messages.
    ''' </summary>
    Friend Function RegisterWindowMessage(ByVal name As String) As Integer
        Dim hash As Integer
        For Each c As Char In name
            hash = (hash * 31 + AscW(c)) Mod &H4000
        Next
        Return &HC000 + hash
    End Function

    Friend Function ExitWin(ByVal flags As ExitWinFlags) As Boolean
        Console.WriteLine("ExitWin: " & flags.ToString() & " (" & CInt(flags) & ")")
        Return True
    End Function

End Module
