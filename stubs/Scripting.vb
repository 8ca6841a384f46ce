' Stand-in for the COM Scripting Runtime (Scripting.FileSystemObject), which is not on this
' machine. Only the members the program calls, answered from System.IO.DriveInfo.

Namespace Global.Scripting

    Public Class FileSystemObjectClass

        Public Function GetDrive(ByVal path As String) As Drive
            Return New Drive(path)
        End Function

    End Class

    Public Class Drive

        Private _info As System.IO.DriveInfo

        Friend Sub New(ByVal path As String)
            _info = New System.IO.DriveInfo(path)
        End Sub

        Public ReadOnly Property IsReady() As Boolean
            Get
                Return _info.IsReady
            End Get
        End Property

    End Class

End Namespace
