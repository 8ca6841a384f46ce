' Stand-in for iphlpapi's GetAdaptersInfo and kernel32's RtlMoveMemory, which are not on this
' machine. It lays out this machine's network interfaces (System.Net.NetworkInformation, loopback
' left out) as the native adapter list: the first IPAdapterInfo in the caller's buffer, the rest
' and every further address in unmanaged memory that stays valid until the next call.

Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Runtime.InteropServices

Friend Class IPHelperWrapper

    Private Shared _allocated As New Collections.Generic.List(Of IntPtr)

    ''' <summary>
    ''' Without a buffer, only sets bufferLen to the size of one entry. With one, writes the first
    ''' entry into it and returns 0, or returns 232 (ERROR_NO_DATA) when there is no adapter.
    ''' </summary>
    Public Shared Function GetAdaptersInfo(ByVal buffer() As Byte, ByRef bufferLen As Integer) As Integer
        bufferLen = Marshal.SizeOf(GetType(IPAdapterInfo))
        If buffer Is Nothing Then Return 0

        For Each pointer As IntPtr In _allocated
            Marshal.FreeHGlobal(pointer)
        Next
        _allocated.Clear()

        Dim entries As New Collections.Generic.List(Of IPAdapterInfo)
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then entries.Add(NewAdapterInfo(nic))
        Next
        If entries.Count = 0 Then Return 232

        ' Built from the last entry back, so each one can point at the one after it.
        Dim nextPointer As IntPtr = IntPtr.Zero
        For i As Integer = entries.Count - 1 To 0 Step -1
            Dim entry As IPAdapterInfo = entries(i)
            entry.NextPointer = nextPointer
            If i = 0 Then
                Dim handle As GCHandle = GCHandle.Alloc(buffer, GCHandleType.Pinned)
                Marshal.StructureToPtr(entry, handle.AddrOfPinnedObject, False)
                handle.Free()
            Else
                nextPointer = Allocate(entry)
            End If
        Next
        Return 0
    End Function

    Public Shared Sub CopyMemoryIPAdapterInfo(ByRef info As IPAdapterInfo, ByVal buffer() As Byte, ByVal size As Integer)
        If buffer.Length < size Then Exit Sub
        Dim handle As GCHandle = GCHandle.Alloc(buffer, GCHandleType.Pinned)
        info = CType(Marshal.PtrToStructure(handle.AddrOfPinnedObject, GetType(IPAdapterInfo)), IPAdapterInfo)
        handle.Free()
    End Sub

    Public Shared Sub CopyMemoryIPAdapterInfoP(ByRef info As IPAdapterInfo, ByVal pointer As IntPtr, ByVal size As Integer)
        info = CType(Marshal.PtrToStructure(pointer, GetType(IPAdapterInfo)), IPAdapterInfo)
    End Sub

    Public Shared Sub CopyMemoryIPAddrString(ByRef address As IPAddrString, ByVal pointer As IntPtr, ByVal size As Integer)
        address = CType(Marshal.PtrToStructure(pointer, GetType(IPAddrString)), IPAddrString)
    End Sub

    ''' <summary>
    ''' One entry: the interface's description and its IPv4 addresses, the first embedded and the
    ''' rest chained behind it; "0.0.0.0" when it has none.
    ''' </summary>
    Private Shared Function NewAdapterInfo(ByVal nic As NetworkInterface) As IPAdapterInfo
        Dim addresses As New Collections.Generic.List(Of IPAddrString)
        For Each unicast As UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
            If unicast.Address.AddressFamily = AddressFamily.InterNetwork Then
                Dim address As New IPAddrString
                address.IPAddressString = unicast.Address.ToString()
                address.IPMaskString = If(unicast.IPv4Mask Is Nothing, "0.0.0.0", unicast.IPv4Mask.ToString())
                addresses.Add(address)
            End If
        Next
        If addresses.Count = 0 Then
            Dim address As New IPAddrString
            address.IPAddressString = "0.0.0.0"
            address.IPMaskString = "0.0.0.0"
            addresses.Add(address)
        End If

        Dim nextPointer As IntPtr = IntPtr.Zero
        For i As Integer = addresses.Count - 1 To 1 Step -1
            Dim address As IPAddrString = addresses(i)
            address.NextPointer = nextPointer
            nextPointer = Allocate(address)
        Next
        Dim first As IPAddrString = addresses(0)
        first.NextPointer = nextPointer

        Dim info As New IPAdapterInfo
        info.AdapterName = nic.Id
        info.Description = nic.Description
        info.Address = New Byte(7) {}
        info.IPAddressList = first
        Return info
    End Function

    Private Shared Function Allocate(ByVal value As Object) As IntPtr
        Dim pointer As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(value))
        Marshal.StructureToPtr(value, pointer, False)
        _allocated.Add(pointer)
        Return pointer
    End Function

End Class
