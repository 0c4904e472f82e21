Option Strict Off
Option Explicit On

''' <summary>
''' Fixed settings shared through GDM.CFG. Everything is set when the object is built, because CFG
''' is created while GDM initialises and the server readers use it straight away.
''' </summary>
Public Class Constant_Configurations

    Public Structure sctOS_Paths
        Dim Programs_DIR As String
        Dim System_DIR As String
        Dim Documents_DIR As String
    End Structure
    Public Structure sctOS
        ''' <summary>
        ''' Stored in a 10-character column of the server files, so at most 10 characters.
        ''' </summary>
        Dim Name As String
        Dim Paths As sctOS_Paths
    End Structure
    Public Structure sctAntiviruses
        Dim AV0 As String
        Dim AV1 As String
        Dim AV2 As String
        Dim AV3 As String
        Dim AV4 As String
        Dim AV5 As String
    End Structure

    ''' <summary>
    ''' The four server operating systems. Each folder ends in "\", so the rest of a preset path
    ''' can be appended to it: "(programs)\tools\" becomes "c:\programs\tools\".
    ''' </summary>
    Public OS(3) As sctOS

    ''' <summary>
    ''' One row per program a server can have installed: column 0 is the name shown, column 1 the
    ''' program relation its preset files carry. The number of rows fixes how many installed-program
    ''' flags every server record holds, so changing it breaks the server files already written.
    ''' </summary>
    Public Preset_Programs(,) As String = { _
        {"Firewall", "firewall"}, _
        {"Web Server", "webserver"}, _
        {"Mail Server", "mailserver"}, _
        {"FTP Server", "ftpserver"}, _
        {"Database", "database"}, _
        {"Proxy", "proxy"}, _
        {"Telnet", "telnet"}, _
        {"Remote Admin", "remoteadm"}, _
        {"Encryption", "encryption"}, _
        {"Backup", "backup"}, _
        {"Log Monitor", "logmonitor"}, _
        {"Intrusion Detection", "intrusion"}}

    ''' <summary>
    ''' Antivirus classes, at most 10 characters each (a 10-character column). AV0 is the default:
    ''' any class the server readers do not know maps to it.
    ''' </summary>
    Public Antiviruses As sctAntiviruses

    Public Sub New()

        OS(0).Name = "Desktop"
        OS(0).Paths.Programs_DIR = "c:\programs\"
        OS(0).Paths.System_DIR = "c:\system\"
        OS(0).Paths.Documents_DIR = "c:\documents\"

        OS(1).Name = "Server"
        OS(1).Paths.Programs_DIR = "c:\server\programs\"
        OS(1).Paths.System_DIR = "c:\server\system\"
        OS(1).Paths.Documents_DIR = "c:\server\shared\"

        OS(2).Name = "Unix"
        OS(2).Paths.Programs_DIR = "c:\usr\bin\"
        OS(2).Paths.System_DIR = "c:\etc\"
        OS(2).Paths.Documents_DIR = "c:\home\"

        OS(3).Name = "Mainframe"
        OS(3).Paths.Programs_DIR = "c:\apps\"
        OS(3).Paths.System_DIR = "c:\sys\"
        OS(3).Paths.Documents_DIR = "c:\data\"

        Antiviruses.AV0 = "None"
        Antiviruses.AV1 = "Class 1"
        Antiviruses.AV2 = "Class 2"
        Antiviruses.AV3 = "Class 3"
        Antiviruses.AV4 = "Class 4"
        Antiviruses.AV5 = "Class 5"

    End Sub

End Class
