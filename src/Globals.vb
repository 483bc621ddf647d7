''' <summary>
''' Values shared by the forms. Nothing in this program sets LicenseType or TrialEditionTime.
''' </summary>
Module Globals
    Public HelpDeskFileName As String = "HelpDesk.txt"
    Public BackupPingStatusV15FileName As String = "BackupPingStatusV15.dat"
    Public LicenseType As Short = 0
    ' Minutes.
    Public TrialEditionTime As Integer
    Public DriveInfos As New SystemInfo
End Module
