''' <summary>
''' Icons that the system associates with a file.
''' </summary>
Module modFileIcons

    Friend Function GetAssociatedFileIconAsIcon(ByVal fileName As String, ByVal small As Boolean) As Icon
        Dim fileIcon As Icon = Icon.ExtractAssociatedIcon(fileName)
        If small Then Return New Icon(fileIcon, 16, 16)
        Return fileIcon
    End Function

End Module
