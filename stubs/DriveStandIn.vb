' Stand-in for My.Computer.FileSystem.GetDriveInfo, the one member of My.Computer that the forms
' call and that fails here: this machine has no drive C:, so every drive name is answered with the
' drive that holds the root folder. Nothing else of My.Computer is replaced.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New DriveStandIn
    End Class

    Friend Class DriveStandIn
        Public Function GetDriveInfo(ByVal drive As String) As IO.DriveInfo
            Return New IO.DriveInfo("/")
        End Function
    End Class
End Namespace
