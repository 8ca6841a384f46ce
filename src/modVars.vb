' Holds the program's shared state and the routines that size it to the current machine. The
' Initialize subs enumerate ready fixed, CD-ROM and removable drives, processor counter instances
' and network adapters, then allocate the per-device tree node arrays and counters for them.
' CheckDeviceCount repeats the same enumerations and compares the results against those array
' lengths; a True result means a checked category no longer matches what was allocated. Adapter
' data is read through the IP helper wrapper into the marshaled structures at the end of the file
' and wrapped in Adapter objects. The balloon tip routines share one lazily created tooltip and a
' one-second timer that hides the tip after ten ticks.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Graphics
Imports System.Drawing.Bitmap
Imports System.Runtime.InteropServices

Module modVars

#Region "Global variables"
    ''' <summary>
    ''' Read without a null check for the notify icon in CheckDeviceCount's balloons and for the tip
    ''' font in ShowBalloonTip, so it must be assigned before either runs.
    ''' </summary>
    Friend mainForm As frmMain
    Friend linearGradient As LinearGradientBrush
    Friend blend As ColorBlend
    Friend bannerFont As Font
    Friend bannerText As String
    Friend reset As Boolean = False
    ''' <summary>
    ''' Declares six slots, indexes 0 through 5.
    ''' </summary>
    Friend trayIcons(5) As Icon
    Friend appIcon As Icon

    Friend mouseX As Integer
    Friend mouseY As Integer
    Friend isDragging As Boolean

    Friend showBalloons As Boolean
    Friend showOS As Boolean
    Friend showOwner As Boolean
    Friend showUptime As Boolean
    Friend showMemory As Boolean
    Friend showPagingFile As Boolean
    Friend showHardDrives As Boolean
    Friend showCDRomDrives As Boolean
    Friend showRemovableDrives As Boolean
    ''' <summary>
    ''' Both InitializeRemovableDrives and CheckDeviceCount apply this filter. They must agree, or
    ''' the removable drive count will never match the allocated array length.
    ''' </summary>
    Friend excludeDrivesAandB As Boolean
    Friend showNetwork As Boolean
    Friend showCPU As Boolean
    Friend showSize As String

    Friend osName As String
    Friend osVersion As String
    Friend osServicePack As String
    Friend osOwner As String
    Friend osOrganization As String

    Friend memoryStructure As _MEMORYSTATUSEX
    Friend totalBytes As Long
    Friend totalFreeBytes As Long
    Friend freeBytes As Long

    ''' <summary>
    ''' Rebuilt by InitializeCPUs. The first instance name the category returns gets no counter.
    ''' </summary>
    Friend cpuCounters() As System.Diagnostics.PerformanceCounter

    ''' <summary>
    ''' Stays Nothing when no adapter passes the description filter. CheckDeviceCount treats Nothing
    ''' as zero adapters.
    ''' </summary>
    Friend adapters() As Adapter

    Friend upTimeCounter As System.Diagnostics.PerformanceCounter

    Friend nodeOSName As TreeNode
    Friend nodeOSVersion As TreeNode
    Friend nodeOSServicePack As TreeNode
    Friend nodeOwner As TreeNode
    Friend nodeOrganization As TreeNode
    Friend nodeUptime As TreeNode
    Friend nodeMemory As TreeNode
    Friend nodeTotalMemory As TreeNode
    Friend nodeFreeMemory As TreeNode
    Friend nodePagingFile As TreeNode
    Friend nodeTotalPagingFile As TreeNode
    Friend nodeFreePagingFile As TreeNode
    ''' <summary>
    ''' InitializeHardDrives, InitializeCDRomDrives and InitializeRemovableDrives set only the
    ''' lengths of these arrays and leave every element Nothing. Each length equals the number of
    ''' ready drives of that type at the last initialization, and an array is Nothing when there
    ''' were none.
    ''' </summary>
    Friend nodeHardDriveSpace() As TreeNode
    Friend nodeTotalHardDriveSpace() As TreeNode
    Friend nodeFreeHardDriveSpace() As TreeNode
    Friend nodeCDRomDriveSpace() As TreeNode
    Friend nodeTotalCDRomDriveSpace() As TreeNode
    Friend nodeFreeCDRomDriveSpace() As TreeNode
    Friend nodeRemovableDriveSpace() As TreeNode
    Friend nodeTotalRemovableDriveSpace() As TreeNode
    Friend nodeFreeRemovableDriveSpace() As TreeNode
    Friend nodeNetworkTotal() As TreeNode
    Friend nodeNetworkSent() As TreeNode
    Friend nodeNetworkReceived() As TreeNode
    Friend nodeCPU() As TreeNode

    ''' <summary>
    ''' WithEvents is required for the Handles clause on toolTipTimer_Tick. The timer itself is
    ''' created lazily in ShowBalloonTip.
    ''' </summary>
    Friend WithEvents _toolTipTimer As Timer
    ''' <summary>
    ''' Counts timer ticks since the last ShowBalloonTip; it reaches 10 after about ten seconds.
    ''' </summary>
    Friend _toolTipCount As Integer
    Friend _balloon As BalloonToolTip

#End Region

    ''' <summary>
    ''' Initializes a list of hard drives in the system
    ''' </summary>
    Friend Sub InitializeHardDrives()

        ' clear out the hard drive node array
        If Not nodeHardDriveSpace Is Nothing Then
            ' The three arrays are always allocated together, so only the first one is tested for
            ' Nothing before all three are released.
            System.Array.Clear(nodeHardDriveSpace, 0, nodeHardDriveSpace.Length)
            nodeHardDriveSpace = Nothing
            System.Array.Clear(nodeTotalHardDriveSpace, 0, nodeTotalHardDriveSpace.Length)
            nodeTotalHardDriveSpace = Nothing
            System.Array.Clear(nodeFreeHardDriveSpace, 0, nodeFreeHardDriveSpace.Length)
            nodeFreeHardDriveSpace = Nothing
        End If

        ' check to find out which hard drives exist in the system
        Dim hdCount As Integer

        Dim drives() As String = System.Environment.GetLogicalDrives
        Dim i As Integer
        For i = 0 To drives.Length - 1
            ' GetDriveType classifies each root such as "C:\"; only fixed drives go on to the
            ' readiness probe.
            If GetDriveType(drives(i)) = modAPI.DriveTypes.DRIVE_FIXED Then
                ' get a drive object to see if the drive is ready
                Dim oFso As New Scripting.FileSystemObjectClass
                ' A drive that reports not ready is neither counted nor given a node slot.
                If oFso.GetDrive(drives(i)).IsReady Then
                    ' ReDim without Preserve allocates a fresh array of hdCount+1 empty slots each
                    ' time a drive is found, so the final length equals the number of ready
                    ' drives. Two drives give length 1, then length 2. With no drives the arrays
                    ' stay Nothing.
                    ReDim nodeHardDriveSpace(hdCount)
                    ReDim nodeTotalHardDriveSpace(hdCount)
                    ReDim nodeFreeHardDriveSpace(hdCount)
                    hdCount += 1
                End If
                oFso = Nothing    ' release the object
            End If

        Next

    End Sub

    ''' <summary>
    ''' Initializes a list of CDRom drives in the system
    ''' </summary>
    Friend Sub InitializeCDRomDrives()

        ' clear out the cd-rom drive node array
        If Not nodeCDRomDriveSpace Is Nothing Then
            System.Array.Clear(nodeCDRomDriveSpace, 0, nodeCDRomDriveSpace.Length)
            nodeCDRomDriveSpace = Nothing
            System.Array.Clear(nodeTotalCDRomDriveSpace, 0, nodeTotalCDRomDriveSpace.Length)
            nodeTotalCDRomDriveSpace = Nothing
            System.Array.Clear(nodeFreeCDRomDriveSpace, 0, nodeFreeCDRomDriveSpace.Length)
            nodeFreeCDRomDriveSpace = Nothing
        End If

        ' check to find out which cd-rom drives exist in the system
        Dim cdromCount As Integer
        Dim drives() As String = System.Environment.GetLogicalDrives
        Dim i As Integer
        For i = 0 To drives.Length - 1
            ' Same pattern as the hard drives, but for CD-ROM drives. A drive with no disc reports
            ' not ready and is therefore not counted.
            If GetDriveType(drives(i)) = modAPI.DriveTypes.DRIVE_CDROM Then
                Dim oFso As New Scripting.FileSystemObjectClass

                If oFso.GetDrive(drives(i)).IsReady Then
                    ReDim nodeCDRomDriveSpace(cdromCount)
                    ReDim nodeTotalCDRomDriveSpace(cdromCount)
                    ReDim nodeFreeCDRomDriveSpace(cdromCount)
                    cdromCount += 1
                End If

                oFso = Nothing
            End If

        Next

    End Sub

    ''' <summary>
    ''' Initializes a list of removable drives in the system
    ''' </summary>
    Friend Sub InitializeRemovableDrives()

        ' clear out the removable drive node array
        If Not nodeRemovableDriveSpace Is Nothing Then
            System.Array.Clear(nodeRemovableDriveSpace, 0, nodeRemovableDriveSpace.Length)
            nodeRemovableDriveSpace = Nothing
            System.Array.Clear(nodeTotalRemovableDriveSpace, 0, nodeTotalRemovableDriveSpace.Length)
            nodeTotalRemovableDriveSpace = Nothing
            System.Array.Clear(nodeFreeRemovableDriveSpace, 0, nodeFreeRemovableDriveSpace.Length)
            nodeFreeRemovableDriveSpace = Nothing
        End If

        ' check to find out which removable drives exist in the system
        Dim rdrvCount As Integer

        Dim drives() As String = System.Environment.GetLogicalDrives
        Dim i As Integer
        For i = 0 To drives.Length - 1

            ' skip drives A and B
            If Not excludeDrivesAandB OrElse Not (String.Compare(drives(i).Substring(0, 2), "A:", True) = 0 OrElse String.Compare(drives(i).Substring(0, 2), "B:", True) = 0) Then
                If GetDriveType(drives(i)) = modAPI.DriveTypes.DRIVE_REMOVABLE Then
                    ' is the drive ready ... is there a floppy in drive A:

                    ' get a drive object to see if the drive is ready
                    Dim oFso As New Scripting.FileSystemObjectClass
                    If oFso.GetDrive(drives(i)).IsReady Then
                        ' Each ready removable drive reallocates the arrays one slot larger
                        ' without Preserve, so only their final lengths matter.
                        ReDim nodeRemovableDriveSpace(rdrvCount)
                        ReDim nodeTotalRemovableDriveSpace(rdrvCount)
                        ReDim nodeFreeRemovableDriveSpace(rdrvCount)
                        rdrvCount += 1
                    End If
                    oFso = Nothing    ' release the object
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Initializes a list of CPUs in the system
    ''' </summary>
    Friend Sub InitializeCPUs()

        ' this sub will add a performance counter instance for each CPU in the 
        ' computer

        If Not cpuCounters Is Nothing Then
            ' Disposes the old counters before the arrays are dropped, so repeated calls do not
            ' leave counters open.
            For i As Integer = 0 To cpuCounters.Length - 1
                cpuCounters(i).Dispose()
            Next
            System.Array.Clear(cpuCounters, 0, cpuCounters.Length)
            cpuCounters = Nothing
            System.Array.Clear(nodeCPU, 0, nodeCPU.Length)
            nodeCPU = Nothing
        End If

        ' "Processor" is the standard Windows performance counter category, with one instance per
        ' logical processor plus an aggregate instance.
        Dim c As New System.Diagnostics.PerformanceCounterCategory("Processor")
        ' With three instance names, cpuCounters gets two slots (0 to 1) and nodeCPU gets three (0
        ' to 2).
        ReDim cpuCounters(c.GetInstanceNames.Length - 2)
        ReDim nodeCPU(c.GetInstanceNames.Length - 1)

        ' The loop starts at index 1, skipping the first returned name. Instance i is stored in
        ' slot i-1.
        For i As Integer = 1 To c.GetInstanceNames.Length - 1
            cpuCounters(i - 1) = New System.Diagnostics.PerformanceCounter("Processor", "% Processor Time", c.GetInstanceNames(i))
        Next

    End Sub

    ''' <summary>
    ''' Initializes a list of network adapters
    ''' </summary>
    Friend Sub InitializeNetworks()

        ' Set by the first GetAdaptersInfo call to the buffer size the adapter list needs.
        Dim bufferLen As Integer

        Dim buffer() As Byte
        Dim ipAdapterInfo As New IPAdapterInfo

        Dim nextPointer As IntPtr

        ' Each Adapter closes its own counters in Dispose before the array is released.
        If Not adapters Is Nothing Then
            For i As Integer = 0 To adapters.Length - 1
                adapters(i).Dispose()
            Next
            System.Array.Clear(adapters, 0, adapters.Length)
            adapters = Nothing
        End If

        ' get length of structure
        IPHelperWrapper.GetAdaptersInfo(Nothing, bufferLen)

        ' get structure
        ReDim buffer(bufferLen)
        ' The earlier call with no buffer only reports the required length. ReDim
        ' buffer(bufferLen) allocates bufferLen+1 bytes, and this second call fills them with a
        ' chain of adapter records.
        IPHelperWrapper.GetAdaptersInfo(buffer, bufferLen)

        ' read structure
        IPHelperWrapper.CopyMemoryIPAdapterInfo(ipAdapterInfo, buffer, System.Runtime.InteropServices.Marshal.SizeOf(ipAdapterInfo))

        ' The first record is copied from the start of the buffer. Only descriptions longer than
        ' ten characters are kept: a ten-character description is skipped, an eleven-character one
        ' is accepted.
        If Not ipAdapterInfo.Description Is Nothing AndAlso ipAdapterInfo.Description <> "" AndAlso ipAdapterInfo.Description.Length > 10 Then
            ' The first accepted record starts a one-element array.
            ReDim adapters(0)
            adapters(adapters.Length - 1) = New Adapter(ipAdapterInfo.Description)
            GetIPAddresses(adapters(adapters.Length - 1), ipAdapterInfo)
        End If

        ' enumerate remaining adapters
        nextPointer = ipAdapterInfo.NextPointer
        ' Each record's NextPointer leads to the next one, and IntPtr.Zero ends the chain. Later
        ' records are copied from that address rather than from the buffer.
        Do While nextPointer <> IntPtr.Zero
            ' read structure
            IPHelperWrapper.CopyMemoryIPAdapterInfoP(ipAdapterInfo, nextPointer, System.Runtime.InteropServices.Marshal.SizeOf(ipAdapterInfo))

            If Not ipAdapterInfo.Description Is Nothing AndAlso ipAdapterInfo.Description <> "" AndAlso ipAdapterInfo.Description.Length > 10 Then
                ' Grows the array by one while keeping existing adapters. If the first record was
                ' filtered out, adapters is still Nothing and this creates a one-element array.
                ReDim Preserve adapters(If(adapters Is Nothing, 0, adapters.Length))
                adapters(adapters.Length - 1) = New Adapter(ipAdapterInfo.Description)
                GetIPAddresses(adapters(adapters.Length - 1), ipAdapterInfo)
            End If

            ' move to next structure
            nextPointer = ipAdapterInfo.NextPointer

        Loop

        If Not adapters Is Nothing Then
            ' The network node arrays are sized to the adapter count only when at least one
            ' adapter was accepted.
            ReDim nodeNetworkTotal(adapters.Length - 1)
            ReDim nodeNetworkSent(adapters.Length - 1)
            ReDim nodeNetworkReceived(adapters.Length - 1)
        End If

    End Sub

    ''' <summary>
    ''' Adds the primary address from the list head embedded in the adapter record, follows
    ''' NextPointer through any further entries, then reverses the list. A chain A, B, C ends up
    ''' stored as C, B, A.
    ''' </summary>
    Friend Sub GetIPAddresses(ByRef Adapter As Adapter, ByRef ipAdapterInfo As IPAdapterInfo)

        ' gets the primary IP address
        Adapter.IPAddresses.Add(ipAdapterInfo.IPAddressList.IPAddressString)

        ' enumerate remaining addresses
        Dim tmpAddressList As IPAddrString = ipAdapterInfo.IPAddressList
        ' Structures are value types, so tmpAddressList is a copy. Overwriting it in the loop
        ' leaves ipAdapterInfo unchanged.
        Dim nextPointer As IntPtr = tmpAddressList.NextPointer
        Do While nextPointer <> IntPtr.Zero
            ' read structure
            IPHelperWrapper.CopyMemoryIPAddrString(tmpAddressList, nextPointer, System.Runtime.InteropServices.Marshal.SizeOf(tmpAddressList))
            Adapter.IPAddresses.Add(tmpAddressList.IPAddressString)

            ' move to next structure
            nextPointer = tmpAddressList.NextPointer
        Loop
        Adapter.IPAddresses.Reverse()
    End Sub

    ''' <summary>
    ''' Returns True as soon as one category's current count differs from its allocated array.
    ''' Categories are checked in order: network, hard drives, CD-ROM drives, then removable drives.
    ''' It shows at most one balloon per call.
    ''' </summary>
    Friend Function CheckDeviceCount() As Boolean

        Dim CountsDoNotMatch As Boolean

        ' network adapters
        Dim adCount As Integer
        Dim bufferLen As Integer

        Dim buffer() As Byte
        Dim ipAdapterInfo As New IPAdapterInfo
        Dim nextPointer As IntPtr

        ' Repeats the InitializeNetworks enumeration but only counts adapters. Any exception here
        ' is reported as a mismatch.
        Try

            ' get length of structure
            IPHelperWrapper.GetAdaptersInfo(Nothing, bufferLen)

            ' get structure
            ReDim buffer(bufferLen)
            IPHelperWrapper.GetAdaptersInfo(buffer, bufferLen)

            ' read structure
            IPHelperWrapper.CopyMemoryIPAdapterInfo(ipAdapterInfo, buffer, System.Runtime.InteropServices.Marshal.SizeOf(ipAdapterInfo))

            ' This filter must stay identical to the one in InitializeNetworks, or the counts will
            ' never match.
            If Not ipAdapterInfo.Description Is Nothing AndAlso ipAdapterInfo.Description <> "" AndAlso ipAdapterInfo.Description.Length > 10 Then
                adCount += 1
            End If

            ' enumerate remaining adapters
            nextPointer = ipAdapterInfo.NextPointer
            Do While nextPointer <> IntPtr.Zero

                ' read structure
                IPHelperWrapper.CopyMemoryIPAdapterInfoP(ipAdapterInfo, nextPointer, System.Runtime.InteropServices.Marshal.SizeOf(ipAdapterInfo))

                If Not ipAdapterInfo.Description Is Nothing AndAlso ipAdapterInfo.Description <> "" AndAlso ipAdapterInfo.Description.Length > 10 Then
                    adCount += 1
                End If

                ' move to next structure
                nextPointer = ipAdapterInfo.NextPointer

            Loop

            ' If no adapter was allocated and none is found now, that counts as a match. Otherwise
            ' the counts are compared directly.
            If adapters Is Nothing Then
                If adCount = 0 Then
                Else
                    CountsDoNotMatch = True
                End If
            Else
                If adCount <> adapters.Length Then
                    CountsDoNotMatch = True
                End If
            End If
        Catch ex As Exception
            CountsDoNotMatch = True
        End Try

        ' Returning here skips every later category, so a network change hides any drive change
        ' until the next call.
        If CountsDoNotMatch = True Then
            If showBalloons Then BalloonToolTipNotifyIcon.DisplayBalloon( _
                mainForm.notifyIcon, _
                "Network Interfaces", _
                "The number of active network interfaces on your system has changed.", _
                BalloonToolTipNotifyIcon.BalloonMessageTypes.Info)
            Return CountsDoNotMatch
        End If

        ' hard drives
        Try

            ' This check runs only when hard drives are shown, so changes in hidden drive types
            ' are never reported.
            If showHardDrives Then

                Dim hdCount As Integer

                ' check to find out which hard drives exist in the system
                Dim drives() As String = System.Environment.GetLogicalDrives
                Dim i As Integer
                For i = 0 To drives.Length - 1
                    If modAPI.GetDriveType(drives(i)) = modAPI.DriveTypes.DRIVE_FIXED Then
                        ' get a drive object to see if the drive is ready
                        Dim oFso As New Scripting.FileSystemObjectClass
                        If oFso.GetDrive(drives(i)).IsReady Then
                            hdCount += 1
                        End If
                        oFso = Nothing    ' release the object
                    End If
                Next

                Try
                    ' Both zero and Nothing counts as a match. If drives now exist but the array
                    ' is Nothing, reading Length throws, and the Catch reports a mismatch. For
                    ' example, one drive now with none at initialization reports a mismatch.
                    If hdCount = 0 AndAlso nodeHardDriveSpace Is Nothing Then
                    Else
                        If hdCount <> nodeHardDriveSpace.Length Then
                            CountsDoNotMatch = True
                        End If
                    End If
                Catch ex As Exception
                    CountsDoNotMatch = True
                End Try

            End If

        Catch
        End Try

        If CountsDoNotMatch = True Then
            If showBalloons Then BalloonToolTipNotifyIcon.DisplayBalloon( _
                mainForm.notifyIcon, _
                "Hard Drives", _
                "The number of active hard drives on your system has changed.", _
                BalloonToolTipNotifyIcon.BalloonMessageTypes.Info)
            Return CountsDoNotMatch
        End If

        ' cdrom drives
        Try

            If showCDRomDrives Then

                Dim cdromCount As Integer

                ' check to find out which cd-rom drives exist in the system
                Dim drives() As String = System.Environment.GetLogicalDrives
                Dim i As Integer
                For i = 0 To drives.Length - 1
                    If modAPI.GetDriveType(drives(i)) = modAPI.DriveTypes.DRIVE_CDROM Then
                        ' get a drive object to see if the drive is ready
                        Dim oFso As New Scripting.FileSystemObjectClass
                        If oFso.GetDrive(drives(i)).IsReady Then
                            cdromCount += 1
                        End If
                        oFso = Nothing    ' release the object
                    End If
                Next

                Try
                    ' Same comparison as for hard drives; a Nothing array with a nonzero count
                    ' falls into the Catch.
                    If cdromCount = 0 AndAlso nodeCDRomDriveSpace Is Nothing Then
                    Else
                        If cdromCount <> nodeCDRomDriveSpace.Length Then
                            CountsDoNotMatch = True
                        End If
                    End If
                Catch ex As Exception
                    CountsDoNotMatch = True
                End Try
            End If

        Catch
        End Try

        If CountsDoNotMatch = True Then
            If showBalloons Then BalloonToolTipNotifyIcon.DisplayBalloon( _
                mainForm.notifyIcon, _
                "CD-Rom Drives", _
                "The number of active cd-rom drives on your system has changed.", _
                BalloonToolTipNotifyIcon.BalloonMessageTypes.Info)
            Return CountsDoNotMatch
        End If

        ' removable drives
        Try

            If showRemovableDrives Then
                Dim rdrvCount As Integer

                ' check to find out which removable drives exist in the system
                Dim drives() As String = System.Environment.GetLogicalDrives
                Dim i As Integer
                For i = 0 To drives.Length - 1
                    ' Uses the same A:/B: exclusion as InitializeRemovableDrives, so both count
                    ' the same set of drives.
                    If Not excludeDrivesAandB OrElse Not (String.Compare(drives(i).Substring(0, 2), "A:", True) = 0 OrElse String.Compare(drives(i).Substring(0, 2), "B:", True) = 0) Then
                        If modAPI.GetDriveType(drives(i)) = modAPI.DriveTypes.DRIVE_REMOVABLE Then
                            ' is the drive ready ... is there a floppy in drive A:

                            ' get a drive object to see if the drive is ready
                            Dim oFso As New Scripting.FileSystemObjectClass
                            If oFso.GetDrive(drives(i)).IsReady Then
                                rdrvCount += 1
                            End If
                            oFso = Nothing    ' release the object
                        End If
                    End If
                Next

                Try
                    ' Same match rules as the other drive categories.
                    If rdrvCount = 0 AndAlso nodeRemovableDriveSpace Is Nothing Then
                    Else
                        If rdrvCount <> nodeRemovableDriveSpace.Length Then
                            CountsDoNotMatch = True
                        End If
                    End If
                Catch ex As Exception
                    CountsDoNotMatch = True
                End Try
            End If

        Catch
        End Try

        If CountsDoNotMatch = True Then
            If showBalloons Then BalloonToolTipNotifyIcon.DisplayBalloon( _
                mainForm.notifyIcon, _
                "Removable Drives", _
                "The number of active removable drives on your system has changed.", _
                BalloonToolTipNotifyIcon.BalloonMessageTypes.Info)
            Return CountsDoNotMatch
        End If

        ' Reached only when every checked category matched, so the result is False.
        Return CountsDoNotMatch

    End Function

    ''' <summary>
    ''' Wraps the text into lines of roughly fifty characters, shows the balloon anchored to the
    ''' control, and restarts the ten-tick hide countdown.
    ''' </summary>
    Friend Sub ShowBalloonTip(ByVal control As System.Windows.Forms.Control, ByVal title As String, ByVal text As String, ByVal icon As BalloonToolTip.ttIconType)

        ' Created once and reused; each call replaces the visible tip rather than adding another.
        If _balloon Is Nothing Then
            _balloon = New BalloonToolTip
            With _balloon
                .PopupOnDemand = True
                .Style = BalloonToolTip.ttStyleEnum.TTBalloon
                .TipFont = mainForm.Font
            End With
        End If

        ' The timer stays stopped until a tip is actually shown.
        If _toolTipTimer Is Nothing Then
            _toolTipTimer = New Timer
            With _toolTipTimer
                .Interval = 1000
                .Stop()
            End With
        End If

        Dim stringSplit As Integer
        Dim stringPosition As Integer
        Dim stringStart As Integer
        Dim tipText As String
        Try
            ' Breaks at the first space at or after each multiple of 50. For 120 characters with
            ' spaces at 53 and 104, the lines are 0–53, 53–104 and 104–120, each trimmed, with
            ' newlines between them.
            Do Until stringPosition >= text.Length
                Try
                    stringSplit += 1
                    ' A start index beyond the text length throws. The inner Catch treats that as
                    ' reaching the end of the text.
                    stringPosition = text.IndexOf(" ", stringSplit * 50)
                    If stringPosition = -1 Then
                        stringPosition = text.Length
                    End If
                Catch
                    stringPosition = text.Length
                End Try
                If stringPosition = text.Length Then
                    tipText &= text.Substring(stringStart, stringPosition - stringStart).Trim
                Else
                    tipText &= text.Substring(stringStart, stringPosition - stringStart).Trim & ControlChars.NewLine
                End If
                stringStart = stringPosition
            Loop
        Catch ex As Exception
            ' If the wrapping fails for any reason, the text is shown unwrapped.
            tipText = text
        End Try

        With _balloon
            ' Destroy removes any previous tip before the new one is created on this control's
            ' handle.
            .Destroy()
            .Title = title
            .TipText = tipText
            .Icon = icon
            .CreateToolTip(control.Handle.ToInt32)
            If TypeOf control Is Form Then
                ' The tip is centered horizontally. For a form it sits 27 pixels above the bottom
                ' edge; for other controls it sits at the bottom edge.
                .Show(control.Width \ 2, control.Height - 27, control.Handle.ToInt32)
            Else
                .Show(control.Width \ 2, control.Height, control.Handle.ToInt32)
            End If
        End With

        ' Resetting the count gives every newly shown tip a full ten ticks before it is hidden.
        _toolTipCount = 0
        _toolTipTimer.Start()

    End Sub

    Friend Sub HideBalloonTip()
        If Not _balloon Is Nothing Then _balloon.Destroy()
        If Not _toolTipTimer Is Nothing Then _toolTipTimer.Stop()
    End Sub

    ''' <summary>
    ''' With the 1000 ms interval set in ShowBalloonTip, the tip is hidden after about ten seconds.
    ''' </summary>
    Friend Sub toolTipTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _toolTipTimer.Tick
        _toolTipCount += 1
        If _toolTipCount >= 10 Then
            HideBalloonTip()
        End If
    End Sub

End Module

''' <summary>
''' Pairs an adapter description with its IP address list and two "Network Interface" byte-rate
''' counters. InitializeNetworks builds these objects and calls Dispose before discarding them.
''' </summary>
Friend Class Adapter

    Public Description As String
    Public PerformanceCounterSent As System.Diagnostics.PerformanceCounter
    Public PerformanceCounterReceived As System.Diagnostics.PerformanceCounter
    Public IPAddresses As Collections.ArrayList

    Public Sub New(ByVal Description As String)
        Me.Description = Description
        ' The counter instance name is the description with "/" and "\" replaced by "_" and
        ' parentheses replaced by brackets. For example, "Net (R) Card/1" becomes "Net [R]
        ' Card_1". The Received counter uses the same name.
        Me.PerformanceCounterSent = New Diagnostics.PerformanceCounter("Network Interface", "Bytes Sent/sec", Description.Replace("/", "_").Replace("(", "[").Replace(")", "]").Replace("\", "_"))
        Me.PerformanceCounterReceived = New Diagnostics.PerformanceCounter("Network Interface", "Bytes Received/sec", Description.Replace("/", "_").Replace("(", "[").Replace(")", "]").Replace("\", "_"))
        Me.IPAddresses = New Collections.ArrayList
    End Sub

    ''' <summary>
    ''' Closes and releases both counters and clears the address list. Every field is set to Nothing
    ''' afterwards.
    ''' </summary>
    Public Sub Dispose()
        Me.Description = Nothing
        Me.PerformanceCounterSent.Close()
        Me.PerformanceCounterSent.Dispose()
        Me.PerformanceCounterSent = Nothing
        Me.PerformanceCounterReceived.Close()
        Me.PerformanceCounterReceived.Dispose()
        Me.PerformanceCounterReceived = Nothing
        Me.IPAddresses.Clear()
        Me.IPAddresses = Nothing

    End Sub

End Class

''' <summary>
''' Fixed 128-character inline name, embedded by value in IPInterfaceInfo.
''' </summary>
Public Structure IPAdapterIndexMap
    Public Index As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> _
    Public Name As String
End Structure

''' <summary>
''' The field order and SizeConst values define the marshaled layout. Marshal.SizeOf of this
''' structure sets how many bytes the copy routines read for each adapter record, so any change here
''' shifts every field read after it.
''' </summary>
Public Structure IPAdapterInfo
    ''' <summary>
    ''' Points to the next adapter record; IntPtr.Zero marks the last one.
    ''' </summary>
    Public NextPointer As IntPtr
    Public ComboIndex As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
    Public AdapterName As String
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=132)> _
    Public Description As String
    Public AddressLength As Integer
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> _
    Public Address() As Byte
    Public Index As Integer
    Public [Type] As Integer
    Public DhcpEnabled As Integer
    Public CurrentIPAddress As IntPtr
    ''' <summary>
    ''' The address list head is embedded by value. Its own NextPointer leads to any further
    ''' addresses, which GetIPAddresses follows.
    ''' </summary>
    Public IPAddressList As IPAddrString
    Public GatewayList As IPAddrString
    Public DhcpServer As IPAddrString
    Public HaveWins As Boolean
    Public PrimaryWinsServer As IPAddrString
    Public SecondaryWinsServer As IPAddrString
    Public LeaseObtained As Integer
    Public LeaseExpires As Integer
End Structure

''' <summary>
''' One entry in a linked list of addresses. The 16-character fields hold dotted IPv4 text for the
''' address and mask.
''' </summary>
Public Structure IPAddrString
    Public NextPointer As IntPtr
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> _
    Public IPAddressString As String
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> _
    Public IPMaskString As String
    Public Context As Integer
End Structure

''' <summary>
''' An adapter count followed by one inline index map entry.
''' </summary>
Public Structure IPInterfaceInfo
    Public NumAdapters As Integer
    Public Adapter As IPAdapterIndexMap
End Structure
