''' <summary>
''' Paths that the launcher sets before the program starts. The communication config paths are for
''' communication layers that this project doesn't hold.
''' </summary>
Public Module Globals
    Public gsEmmiConfigPath As String
    Public gsSerialConfigPath As String
    Public gsAdbConfigPath As String
    Public gsBtcliConfigPath As String
    Public gsTreeFolderPath As String
    Public gsCSRUSB_ConfigPath As String
    Public gsCSRSPI_ConfigPath As String
    Public gsCSRUE_ConfigPath As String
    Public gsSSH_ConfigPath As String
    Public gsOutputPath As String
    Public gsDefaultOutCmdFileName As String
End Module
