' Holds the names of the program's .dat database files and the decryption count used for each one.
' It also has helpers to switch the per-profile file set to a named user, to delete, back up and
' restore those files, and to read text files. The per-profile names start as User_*.dat and are
' rewritten by dbAdapter_SetSpecificUser, so the delete, backup and restore routines act on
' whichever profile was set last. Read_Database's loaders open a file under strDatabase_DIR and
' decrypt its header line and each record line with RFE.Decrypt. They then slice fixed-width
' fields into the User_Data or User_PC array and leave the record counts and idxCurrent set.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Partial Public Module DBAdapter
    ''' <summary>
    ''' Each Read_Database loader resets this to 0 and then sets it to the number of records stored
    ''' so far, so after a full load it is one past the last filled slot.
    ''' </summary>
    Public idxCurrent As Short

    'For specific user
    Public Const strUser_Data_FileName As String = "User_Data.dat"
    Public strUser_PC_FileName As String = "User_PC.dat"
    Public strUser_Finance_FileName As String = "User_Finance.dat"
    Public strUser_Virus_FileName As String = "User_Virus.dat"
    Public strUser_Hardware_FileName As String = "User_Hardware.dat"
    Public strUser_Companies_FileName As String = "User_Companies.dat"
    Public strUser_QUE_FileName As String = "User_QUE.dat"
    Public strUser_Servers_FileName As String = "User_Servers.dat"
    Public strUser_File_Archive_FileName As String = "User_File_Archive.dat"
    Public strUser_Missions_FileName As String = "User_Missions.dat"
    Public strUser_News_FileName As String = "User_News.dat"
    ''' <summary>
    ''' These shared Data_* names are constants and are not touched by the delete, backup or restore
    ''' routines below.
    ''' </summary>
    Public Const strData_Missions_FileName As String = "Data_Missions.dat"
    Public Const strData_Hardware_FileName As String = "Data_Hardware.dat"
    Public Const strData_Buildings_FileName As String = "Data_Buildings.dat"
    Public Const strData_People_FileName As String = "Data_People.dat"
    Public Const strData_Computers_FileName As String = "Data_Computers.dat"
    Public Const strData_Servers_FileName As String = "Data_Servers.dat"
    Public Const strData_Companies_FileName As String = "Data_Companies.dat"
    Public Const strData_Ports_FileName As String = "Data_Ports.dat"
    Public Const strData_File_Presets_FileName As String = "Data_File_Presets.dat"
    Public Const strData_MCFiles_FileName As String = "Data_MCFiles.dat"
    Public Const strData_Virus_FileName As String = "Data_Virus.dat"
    Public Const strData_Help_FileName As String = "Data_Help.dat"
    Public Const strData_Passwords_FileName As String = "Data_Passwords.dat"
    Public Const strData_Dialogs_FileName As String = "Data_Dialogs.dat"

    Private Const Parser = "§"

    'Field headers go in here
    Private strUser_Data_Field_Headers As String
    Private strUser_PC_Field_Headers As String
    Private strUser_Finance_Field_Headers As String
    Private strUser_Virus_Field_Headers As String
    Private strUser_Hardware_Field_Headers As String
    Private strUser_Companies_Field_Headers As String
    Private strUser_QUE_Field_Headers As String
    Private strUser_Servers_Field_Headers As String
    Private strUser_File_Archive_Field_Headers As String
    Private strUser_Missions_Field_Headers As String
    Private strUser_News_Field_Headers As String

    Private strData_Missions_Field_Headers As String
    Private strData_People_Field_Headers As String
    Private strData_Hardware_Field_Headers As String
    Private strData_Virus_Field_Headers As String
    Private strData_Computers_Field_Headers As String
    Private strData_Buildings_Field_Headers As String
    Private strData_File_Presets_Field_Headers As String
    Private strData_MCFiles_Field_Headers As String
    Private strData_Servers_Field_Headers As String
    Private strData_Companies_Field_Headers As String
    Private strData_Help_Field_Headers As String
    Private strData_Ports_Field_Headers As String

    'Recusion variables for encryption
    Private Const intUser_Data_Recursions As Short = 20
    Private Const intUser_PC_Recursions As Short = 20
    Private Const intUser_Finance_Recursions As Short = 3
    Private Const intUser_Virus_Recursions As Short = 3
    Private Const intUser_Hardware_Recursions As Short = 3
    Private Const intUser_Companies_Recursions As Short = 3
    Private Const intUser_QUE_Recursions As Short = 2
    Private Const intUser_Servers_Recursions As Short = 1
    Private Const intUser_File_Archive_Recursions As Short = 1
    Private Const intUser_Missions_Recursions As Short = 3
    Private Const intUser_News_Recursions As Short = 3

    Private Const intData_Missions_Recursions As Short = 3
    Private Const intData_People_Recursions As Short = 2
    Private Const intData_Servers_Recursions As Short = 3
    Private Const intData_Companies_Recursions As Short = 3
    Private Const intData_File_Presets_Recursions As Short = 2
    Private Const intData_MCFiles_Recursions As Short = 1
    Private Const intData_Hardware_Recursions As Short = 3
    Private Const intData_Buildings_Recursions As Short = 3
    Private Const intData_Computers_Recursions As Short = 3
    Private Const intData_Ports_Recursions As Short = 3
    Private Const intData_Virus_Recursions As Short = 3
    Private Const intData_Help_Recursions As Short = 3
    Private Const intData_Dialogs_Recursions As Short = 2

    ''' <summary>
    ''' User_Database starts as "User", which matches the default per-profile names. A successful
    ''' dbAdapter_SetSpecificUser sets both of these.
    ''' </summary>
    Private User_Specified As Boolean = False 'Flag as Default user for now
    Private User_Database As String = "User"
    ''' <summary>
    ''' An empty name returns False and changes nothing. Any other name rewrites the nine
    ''' per-profile file names as "&lt;name&gt;_&lt;part&gt;.dat" and also publishes the name to
    ''' GDM. For example, "Ann" makes the QUE file Ann_QUE.dat. Nothing in this module resets the
    ''' names to the User_ defaults afterwards.
    ''' </summary>
    Public Function dbAdapter_SetSpecificUser(ByVal User As String) As Boolean
        If User = "" Then
            Return False
        Else
            User_Database = User
            GDM.strCurrent_Database_Profile_Loaded = User
            strUser_Finance_FileName = User_Database & "_Finance.dat"
            strUser_Virus_FileName = User_Database & "_Virus.dat"
            strUser_Hardware_FileName = User_Database & "_Hardware.dat"
            strUser_Companies_FileName = User_Database & "_Companies.dat"
            strUser_QUE_FileName = User_Database & "_QUE.dat"
            strUser_Servers_FileName = User_Database & "_Servers.dat"
            strUser_File_Archive_FileName = User_Database & "_File_Archive.dat"
            strUser_Missions_FileName = User_Database & "_Missions.dat"
            strUser_News_FileName = User_Database & "_News.dat"
            User_Specified = True
            Return True
        End If
    End Function
    ''' <summary>
    ''' DirectoryInfo.Create does nothing when the folder already exists, so that case still returns
    ''' True. Any exception, such as a bad path or denied access, is swallowed and returns False.
    ''' </summary>
    Public Function CreateFolder(ByVal strPath As String) As Boolean
        Dim objFolder As New IO.DirectoryInfo(strPath)
        Try
            objFolder.Create()
            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Passing True deletes the folder together with everything inside it. A missing folder or a
    ''' locked file throws, and the Catch turns that into False.
    ''' </summary>
    Public Function DeleteFolder(ByVal strPath As String) As Boolean
        Dim objFolder As New IO.DirectoryInfo(strPath)
        Try
            objFolder.Delete(True)
            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes the text to its own file under &lt;install dir&gt;\Debug, named from the current date
    ''' and time.
    ''' </summary>
    Public Sub Write_Terminal_Debug(ByVal strDebug_Data As String)

        Dim strFilename As String = "Terminal Log " & Date.Now & ".txt"
        ' Date.Now formats with the current culture's separators. Colons and slashes are not
        ' allowed in Windows file names, so each of them, and any backslash, becomes a dot. For
        ' example, 5:07:09 becomes 5.07.09.
        strFilename = strFilename.Replace(":", ".")
        strFilename = strFilename.Replace("\", ".")
        strFilename = strFilename.Replace("/", ".")

        ' The result is ignored. If the folder cannot be made, the StreamWriter below throws
        ' instead.
        CreateFolder(GDM.strInstall_DIR & "Debug\")

        ' This StreamWriter constructor creates the file or overwrites an existing one. Two calls
        ' that format to the same time string therefore leave only the later text.
        Dim objWriter As New System.IO.StreamWriter(GDM.strInstall_DIR & "Debug\" & strFilename)

        objWriter.WriteLine(strDebug_Data)

        objWriter.Close()
    End Sub
    ''' <summary>
    ''' Appends every line of the file, each followed by vbCrLf, to strFile_Data and returns True.
    ''' Because strFile_Data is ByRef and appended to, any text the caller passed in stays in front.
    ''' intFile_Size receives the total length in characters divided by 1024.
    ''' </summary>
    Public Function Read_External_File(ByVal strFilepath As String, Optional ByRef strFile_Data As String = "", Optional ByRef intFile_Size As Integer = 0) As Boolean
        Dim intSafety As Short = 2000
        Try
            ' This trial open and close lets a missing or unreadable file return False before the
            ' real reader is created.
            Dim objTest As New System.IO.StreamReader(strFilepath)
            objTest.Close()
        Catch
            Return False
        End Try
        Dim objReader As New System.IO.StreamReader(strFilepath)
        While objReader.Peek <> -1
            Try
                ' The last line also gets a vbCrLf, so a file without a trailing newline comes
                ' back with one.
                strFile_Data &= objReader.ReadLine & vbCrLf
                intSafety -= 1
                ' The counter starts at 2000 and hits 0 on the 2000th line read. Only files with
                ' fewer than 2000 lines can return True. On that False return strFile_Data keeps
                ' everything read up to that point.
                If intSafety = 0 Then
                    objReader.Close()
                    Return False
                End If
            Catch
                objReader.Close()
                Return False
            End Try
        End While
        ' CInt rounds to the nearest whole number and sends halves to the even one. For example,
        ' 1536 characters gives 1.5, which rounds to 2, while 512 characters gives 0.5, which
        ' rounds to 0.
        intFile_Size = CInt(Len(strFile_Data) / 1024)
        objReader.Close()
        Return True
    End Function
    ''' <summary>
    ''' A non-empty name first switches the current profile through dbAdapter_SetSpecificUser, and
    ''' that switch stays in effect after the call. Only the nine per-profile files are deleted. The
    ''' shared user data and PC files are left alone, and files that do not exist are skipped.
    ''' </summary>
    Public Sub Delete_Specific_User_Databases(Optional ByVal strSpecify_User As String = "")
        If strSpecify_User <> "" Then dbAdapter_SetSpecificUser(strSpecify_User)
        If IO.File.Exists(strDatabase_DIR & strUser_Finance_FileName) Then IO.File.Delete(strDatabase_DIR & strUser_Finance_FileName)
        If IO.File.Exists(strDatabase_DIR & strUser_Virus_FileName) Then IO.File.Delete(strDatabase_DIR & strUser_Virus_FileName)
        If IO.File.Exists(strDatabase_DIR & strUser_Hardware_FileName) Then IO.File.Delete(strDatabase_DIR & strUser_Hardware_FileName)
        If IO.File.Exists(strDatabase_DIR & strUser_Companies_FileName) Then IO.File.Delete(strDatabase_DIR & strUser_Companies_FileName)
        If IO.File.Exists(strDatabase_DIR & strUser_QUE_FileName) Then IO.File.Delete(strDatabase_DIR & strUser_QUE_FileName)
        If IO.File.Exists(strDatabase_DIR & strUser_Servers_FileName) Then IO.File.Delete(strDatabase_DIR & strUser_Servers_FileName)
        If IO.File.Exists(strDatabase_DIR & strUser_File_Archive_FileName) Then IO.File.Delete(strDatabase_DIR & strUser_File_Archive_FileName)
        If IO.File.Exists(strDatabase_DIR & strUser_Missions_FileName) Then IO.File.Delete(strDatabase_DIR & strUser_Missions_FileName)
        If IO.File.Exists(strDatabase_DIR & strUser_News_FileName) Then IO.File.Delete(strDatabase_DIR & strUser_News_FileName)
    End Sub
    ''' <summary>
    ''' Copies the two shared user files and the nine current-profile files into
    ''' strDatabase_Backup_DIR, overwriting earlier copies. Every copy sits in one Try. If one copy
    ''' fails, the files before it are already copied, the ones after it are skipped, and the result
    ''' is False.
    ''' </summary>
    Public Function Save_Database_Backups() As Boolean
        Try
            If IO.File.Exists(strDatabase_DIR & strUser_Data_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_Data_FileName, strDatabase_Backup_DIR & strUser_Data_FileName, True)
            If IO.File.Exists(strDatabase_DIR & strUser_PC_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_PC_FileName, strDatabase_Backup_DIR & strUser_PC_FileName, True)
            If IO.File.Exists(strDatabase_DIR & strUser_Hardware_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_Hardware_FileName, strDatabase_Backup_DIR & strUser_Hardware_FileName, True)
            If IO.File.Exists(strDatabase_DIR & strUser_Virus_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_Virus_FileName, strDatabase_Backup_DIR & strUser_Virus_FileName, True)
            If IO.File.Exists(strDatabase_DIR & strUser_Servers_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_Servers_FileName, strDatabase_Backup_DIR & strUser_Servers_FileName, True)
            If IO.File.Exists(strDatabase_DIR & strUser_File_Archive_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_File_Archive_FileName, strDatabase_Backup_DIR & strUser_File_Archive_FileName, True)
            If IO.File.Exists(strDatabase_DIR & strUser_QUE_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_QUE_FileName, strDatabase_Backup_DIR & strUser_QUE_FileName, True)
            If IO.File.Exists(strDatabase_DIR & strUser_News_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_News_FileName, strDatabase_Backup_DIR & strUser_News_FileName, True)
            If IO.File.Exists(strDatabase_DIR & strUser_Missions_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_Missions_FileName, strDatabase_Backup_DIR & strUser_Missions_FileName, True)
            If IO.File.Exists(strDatabase_DIR & strUser_Companies_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_Companies_FileName, strDatabase_Backup_DIR & strUser_Companies_FileName, True)
            If IO.File.Exists(strDatabase_DIR & strUser_Finance_FileName) Then IO.File.Copy(strDatabase_DIR & strUser_Finance_FileName, strDatabase_Backup_DIR & strUser_Finance_FileName, True)
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Mirrors Save_Database_Backups in the other direction, copying backups over the live files in
    ''' the same order. A failure again leaves the earlier files restored, skips the rest, and
    ''' returns False.
    ''' </summary>
    Public Function Load_Database_Backups(Optional ByRef msg_Error As String = "") As Boolean
        Try
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_Data_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_Data_FileName, strDatabase_DIR & strUser_Data_FileName, True)
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_PC_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_PC_FileName, strDatabase_DIR & strUser_PC_FileName, True)
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_Hardware_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_Hardware_FileName, strDatabase_DIR & strUser_Hardware_FileName, True)
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_Virus_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_Virus_FileName, strDatabase_DIR & strUser_Virus_FileName, True)
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_Servers_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_Servers_FileName, strDatabase_DIR & strUser_Servers_FileName, True)
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_File_Archive_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_File_Archive_FileName, strDatabase_DIR & strUser_File_Archive_FileName, True)
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_QUE_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_QUE_FileName, strDatabase_DIR & strUser_QUE_FileName, True)
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_News_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_News_FileName, strDatabase_DIR & strUser_News_FileName, True)
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_Missions_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_Missions_FileName, strDatabase_DIR & strUser_Missions_FileName, True)
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_Companies_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_Companies_FileName, strDatabase_DIR & strUser_Companies_FileName, True)
            If IO.File.Exists(strDatabase_Backup_DIR & strUser_Finance_FileName) Then IO.File.Copy(strDatabase_Backup_DIR & strUser_Finance_FileName, strDatabase_DIR & strUser_Finance_FileName, True)
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Only the current profile's QUE backup is checked. Its presence is taken to mean that a
    ''' backup set exists, even if other files in the set are missing.
    ''' </summary>
    Public Function Do_Backups_Exist() As Boolean

        If IO.File.Exists(strDatabase_Backup_DIR & strUser_QUE_FileName) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Maps True to 1 and False to 0.
    ''' </summary>
    Private Function cbln_to_int(ByVal blnValue As Boolean) As Short
        If blnValue = True Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Only exactly 1 gives True. Every other value, including 2 or -1, gives False.
    ''' </summary>
    Private Function cint_to_bln(ByVal intValue As Short) As Boolean
        If intValue = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Maps 0 to 5 onto the CFG.Antiviruses class names. Any other value returns Nothing.
    ''' </summary>
    Private Function cInt_to_VClass(ByVal intValue As Short) As String
        If intValue = 0 Then Return CFG.Antiviruses.AV0
        If intValue = 1 Then Return CFG.Antiviruses.AV1
        If intValue = 2 Then Return CFG.Antiviruses.AV2
        If intValue = 3 Then Return CFG.Antiviruses.AV3
        If intValue = 4 Then Return CFG.Antiviruses.AV4
        If intValue = 5 Then Return CFG.Antiviruses.AV5
        Return Nothing
    End Function
    ''' <summary>
    ''' The AV0 name has no test of its own and falls through to 0, as does any name that matches
    ''' none of AV1 to AV5.
    ''' </summary>
    Private Function cVClass_to_Int(ByVal strClass As String) As Short
        If strClass = CFG.Antiviruses.AV1 Then Return 1
        If strClass = CFG.Antiviruses.AV2 Then Return 2
        If strClass = CFG.Antiviruses.AV3 Then Return 3
        If strClass = CFG.Antiviruses.AV4 Then Return 4
        If strClass = CFG.Antiviruses.AV5 Then Return 5
        Return 0
    End Function
    ''' <summary>
    ''' Indexes User_Data directly, so a value outside the array's bounds throws rather than
    ''' returning a default.
    ''' </summary>
    Private Function cint_to_Owner(ByVal intValue As Short) As String
        Return User_Data(intValue).strName
    End Function
    ''' <summary>
    ''' Only slots 0 to 2 are checked. A name matching none of them also returns 0, so the caller
    ''' cannot tell "no match" apart from slot 0.
    ''' </summary>
    Private Function cOwner_to_int(ByVal strName As String) As Short
        If User_Data(0).strName = strName Then Return 0
        If User_Data(1).strName = strName Then Return 1
        If User_Data(2).strName = strName Then Return 2
        Return 0
    End Function

Partial Public Class Read_Database
    ''' <summary>
    ''' Loads User_Data from strUser_Data_FileName. It returns True when the file is absent, after a
    ''' blank database has been written, or when every line parses. It returns False on the first
    ''' record that throws. Records parsed before that failure stay in the array, and the counters
    ''' and idxCurrent reflect them.
    ''' </summary>
    Public Function db_User_Data() As Boolean
        Dim idxRecord As Short
        idxCurrent = 0
        intUser_Data_Records = 0
        intUser_Data_Actual_Records = 0
        ' When the file is not found, Write_Blank_DB.db_User_Data is called and the counters stay
        ' at the zeros just set.
        If Test_Filepath(strUser_Data_FileName) = False Then
            Write_Blank_DB.db_User_Data()
            Return True
        Else
            Dim intPos_Main As Integer
            Dim strFull_Record As String
            Dim objReader As New System.IO.StreamReader(strDatabase_DIR & strUser_Data_FileName)

            ' The first line is always taken as the header, so a record is never read from line
            ' one.
            strUser_Data_Field_Headers = RFE.Decrypt(objReader.ReadLine, intUser_Data_Recursions)

            While objReader.Peek <> -1

                strFull_Record = RFE.Decrypt(objReader.ReadLine, intUser_Data_Recursions)

                intPos_Main = 1

                ' Blank lines are skipped and use no slot, so idxRecord only advances on a stored
                ' record.
                If strFull_Record <> "" Then

                    Try
                        ' Each field is a fixed-width slice: eight 10-character fields cover
                        ' positions 1 to 80 and strLocation covers 81 to 95. Twelve more
                        ' 10-character fields cover 96 to 215, and the two company names take 216
                        ' to 245 and 246 to 275. Under Option Strict Off each trimmed slice is
                        ' converted implicitly to the field's type, and a conversion that throws
                        ' lands in the Catch below. So does an index past the array's bounds.
                        User_Data(idxRecord).strName = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).strPassword = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intCharacter = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intStrength = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intDex = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intIntel = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intDuffleBagSpace = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intPhreakboxPorts = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).strLocation = Mid(strFull_Record, intPos_Main, 15).Trim : intPos_Main += 15
                        User_Data(idxRecord).intCash = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intLoan = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intBalance = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intAccount = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intTimeMonth = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intTimeDay = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intTimeYear = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intTimeHour = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intTimeMinute = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).strTimeAMPM = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).blnDemo_Mode_Over = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_Data(idxRecord).intInprisonments = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10

                        User_Data(idxRecord).strSOURCE_Company = Mid(strFull_Record, intPos_Main, 30).Trim : intPos_Main += 30
                        User_Data(idxRecord).strRIVAL_Company = Mid(strFull_Record, intPos_Main, 30).Trim : intPos_Main += 30
                        ' Patch_115 selects the width of the password slice: 18 characters (276 to
                        ' 293) or 15 characters (276 to 290). Every later position shifts with it,
                        ' so the flag must match how the record was stored.
                        If Patch_115 = True Then
                            User_Data(idxRecord).strIONIX_Password = Mid(strFull_Record, intPos_Main, 18).Trim : intPos_Main += 18
                        Else
                            User_Data(idxRecord).strIONIX_Password = Mid(strFull_Record, intPos_Main, 15).Trim : intPos_Main += 15
                        End If
                        ' One character is read as the flag at position 294, or 291 in the
                        ' 15-character layout. Because cint_to_bln takes a Short, a record that
                        ' ends before this point gives "" here, the conversion throws, and the
                        ' load returns False.
                        User_Data(idxRecord).blnArmstrong_Active = cint_to_bln(Mid(strFull_Record, intPos_Main, 1)) : intPos_Main += 1
                        If Patch_114 = True Then
                            ' When Patch_114 is set, up to 300 characters from the next position
                            ' are kept without Trim, so any padding stays in strSkin_Path.
                            ' Otherwise the field is left as it was.
                            User_Data(idxRecord).strSkin_Path = Mid(strFull_Record, intPos_Main, 300)
                        End If
                        User_Data(idxRecord).blnActive_Record = True
                        ' Both record counters rise together in this loader. idxCurrent follows
                        ' them, so it ends equal to the number of records stored.
                        idxRecord += 1
                        intUser_Data_Records += 1
                        intUser_Data_Actual_Records += 1
                        idxCurrent = intUser_Data_Records

                    Catch
                        ' The reader is closed before returning False so that the file is not left
                        ' open after a bad record.
                        objReader.Close()
                        Return False
                    End Try
                End If
            End While

            objReader.Close()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Loads User_PC from strUser_PC_FileName using the same steps as db_User_Data. A missing file
    ''' writes a blank database and returns True. The first line is the header, blank record lines
    ''' are skipped without using a slot, and the first record that throws closes the reader and
    ''' returns False.
    ''' </summary>
    Public Function db_User_PC() As Boolean
        Dim idxRecord As Short
        idxCurrent = 0
        intUser_PC_Records = 0
        intUser_PC_Actual_Records = 0
        If Test_Filepath(strUser_PC_FileName) = False Then
            Write_Blank_DB.db_User_PC()
            Return True
        Else
            Dim intPos_Main As Integer
            Dim strFull_Record As String
            Dim objReader As New System.IO.StreamReader(strDatabase_DIR & strUser_PC_FileName)

            strUser_PC_Field_Headers = RFE.Decrypt(objReader.ReadLine, intUser_PC_Recursions)

            While objReader.Peek <> -1
                strFull_Record = RFE.Decrypt(objReader.ReadLine, intUser_PC_Recursions)

                intPos_Main = 1

                If strFull_Record <> "" Then
                    Try

                        ' Fixed-width layout of one PC record: owner 1 to 10, software age 11 to
                        ' 20, version 21 to 30, space 31 to 40, notebook model 41 to 60, benchmark
                        ' 61 to 70, bandwidth 71 to 80, IP 81 to 95 and firewall 96 to 105.
                        User_PC(idxRecord).strOwner = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_PC(idxRecord).intSoftwareAge = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_PC(idxRecord).intPCQ_Version = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_PC(idxRecord).intPCQ_Space = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_PC(idxRecord).strNotebook_Model = Mid(strFull_Record, intPos_Main, 20).Trim : intPos_Main += 20
                        User_PC(idxRecord).intBenchmark = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_PC(idxRecord).intBandwidth = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10
                        User_PC(idxRecord).strIP = Mid(strFull_Record, intPos_Main, 15).Trim : intPos_Main += 15
                        ' The firewall slice is converted implicitly to the field's type. Text
                        ' that cannot be converted throws and ends the load with False.
                        User_PC(idxRecord).blnFirewall = Mid(strFull_Record, intPos_Main, 10).Trim : intPos_Main += 10

                        ' idxRecord only advances after a record fully parses, so a skipped blank
                        ' line uses no array slot.
                        User_PC(idxRecord).blnActive_Record = True
                        idxRecord += 1
                        intUser_PC_Records += 1
                        intUser_PC_Actual_Records += 1
                        idxCurrent = intUser_PC_Records

                    Catch
                        objReader.Close()
                        Return False
                    End Try
                End If
            End While

            objReader.Close()
            Return True
        End If
    End Function

End Class
End Module
