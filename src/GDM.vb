' Holds the program's shared global state in one module: helper objects from the Tools, RFE,
' DBAdapter and DBControls libraries, a cursor and counts for each table, fixed-size arrays of
' record structures for user and predefined data, and the working folder paths. Module field
' initializers run top to bottom the first time the module is touched. The registry patch flags
' are therefore read before Prepare_Directories turns the folder names into absolute paths, and
' the dialog-type label table is filled right after its array is allocated. The helper functions
' below walk the predefined tables through the Nav and Search objects, which move the shared idx
' cursors, and several of them save a cursor first and restore it before returning. Other helpers
' check and generate IP addresses, create and read five-digit [TAG] markers in file data, and copy
' preset or tagged files into the user file archive with paths resolved for a given OS.
Imports Tools
Imports System.Drawing.Image
Imports System.IO
Imports Microsoft.Win32

Module GDM

    ''' <summary>
    ''' RFE and Serializer are created by earlier initializers than strInstall_DIR.
    ''' Prepare_Directories, which runs from that later initializer, assigns their activation key
    ''' while the module is still initializing.
    ''' </summary>
    Public RFE As New RFE.RFE
    Public Serializer As New RFE.Serializer
    Public Inflate As New Tools.String_Manip.Inflate
    Public PadLeft As New Tools.String_Manip.PadLeft
    Public PadRight As New Tools.String_Manip.PadRight
    Public Truncate As New Tools.String_Manip.Truncate
    Public Multiline_Converter As New Tools.String_Manip.Multiline_Converter
    ''' <summary>
    ''' Used by Generate_MCFTag and Generate_WANIP_Address. Both keep drawing values until the
    ''' Search object reports no collision.
    ''' </summary>
    Public RandomNumber As New Tools.Generators.RandomNumber
    Public HAS_Embedded_Value As New Tools.Embedded_Value
    Public Load_Image As New Tools.Load_Image
    Public Read_DB As New DBAdapter.Read_Database
    Public Write_DB As New DBAdapter.Write_Database
    Public Write_Blank_DB As New DBAdapter.Write_Blank_Database
    ''' <summary>
    ''' The helpers below use Add, Nav and Search in a fixed way. Nav's "first"/"next" calls return
    ''' False when there is no record to move to. After each call the code reads the table at its
    ''' idx field. A True result from Search is followed by a read at idxData_MCFiles, so it leaves
    ''' the cursor on the match.
    ''' </summary>
    Public Add As New DBControls.Add_Record
    Public Delete As New DBControls.Delete_Record
    Public Nav As New DBControls.Navigate
    Public Search As New DBControls.Find_Record
    Public Sort As New DBControls.Sort_Records

    '****************************************************************
    '********************* INDEX INTEGERS ***************************
    '****************************************************************

#Region "User Data Indexes and Totals"
    ''' <summary>
    ''' Each table has a triplet of fields: an idx field, a Records count and an Actual_Records
    ''' count. The helpers in this module treat the idx field as the current-record cursor, reading
    ''' Table(idxTable) after each navigator call.
    ''' </summary>
    Public idxUser_Data As Short
        Public intUser_Data_Records As Short
    Public intUser_Data_Actual_Records As Short

    Public idxUser_PC As Short
        Public intUser_PC_Records As Short
    Public intUser_PC_Actual_Records As Short

    Public idxUser_Finance As Short
        Public intUser_Finance_Records As Short
    Public intUser_Finance_Actual_Records As Short

    Public idxUser_Virus As Short
        Public intUser_Virus_Records As Short
    Public intUser_Virus_Actual_Records As Short

    Public idxUser_Hardware As Short
        Public intUser_Hardware_Records As Short
    Public intUser_Hardware_Actual_Records As Short

    Public idxUser_Companies As Short
        Public intUser_Companies_Records As Short
    Public intUser_Companies_Actual_Records As Short

    Public idxUser_QUE As Short
        Public intUser_QUE_Records As Short
    Public intUser_QUE_Actual_Records As Short

    Public idxUser_Servers As Short
        Public intUser_Servers_Records As Short
    Public intUser_Servers_Actual_Records As Short

    Public idxUser_File_Archive As Short
        Public intUser_File_Archive_Records As Short
    Public intUser_File_Archive_Actual_Records As Short

    Public idxUser_Missions As Short
        Public intUser_Missions_Records As Short
    Public intUser_Missions_Actual_Records As Short

    Public idxUser_News As Short
        Public intUser_News_Records As Short
    Public intUser_News_Actual_Records As Short

#End Region

#Region "Data Indexes and Totals"
    ''' <summary>
    ''' The predefined tables follow the same triplet pattern, except Data_Passwords, which has only
    ''' a cursor and a record count.
    ''' </summary>
    Public idxData_Missions As Short
        Public intData_Missions_Records As Short
    Public intData_Missions_Actual_Records As Short

    Public idxData_Hardware As Short
        Public intData_Hardware_Records As Short
    Public intData_Hardware_Actual_Records As Short

    Public idxData_Buildings As Short
        Public intData_Buildings_Records As Short
    Public intData_Buildings_Actual_Records As Short

    Public idxData_People As Short
        Public intData_People_Records As Short
    Public intData_People_Actual_Records As Short

    Public idxData_Computers As Short
        Public intData_Computers_Records As Short
    Public intData_Computers_Actual_Records As Short

    Public idxData_Servers As Short
        Public intData_Servers_Records As Short
    Public intData_Servers_Actual_Records As Short

    Public idxData_Companies As Short
        Public intData_Companies_Records As Short
    Public intData_Companies_Actual_Records As Short

    Public idxData_Ports As Short
        Public intData_Ports_Records As Short
    Public intData_Ports_Actual_Records As Short

    Public idxData_File_Presets As Short
        Public intData_File_Presets_Records As Short
    Public intData_File_Presets_Actual_Records As Short

    Public idxData_MCFiles As Short
        Public intData_MCFiles_Records As Short
    Public intData_MCFiles_Actual_Records As Short

    Public idxData_Virus As Short
        Public intData_Virus_Records As Short
    Public intData_Virus_Actual_Records As Short

    Public idxData_Help As Short
        Public intData_Help_Records As Short
    Public intData_Help_Actual_Records As Short

    Public idxData_Dialogs As Short
        Public intData_Dialogs_Records As Short
    Public intData_Dialogs_Actual_Records As Short

    Public idxData_Passwords As Short
        Public intData_Passwords_Records As Short
#End Region

    ''' <summary>
    ''' Members take the values 0 through 28 in declaration order and are used as indexes into
    ''' strDialog_Types. Reordering them changes every later value. A member past 30 would fall
    ''' outside the 0..30 bounds of strDialog_Types and Dialog_Totals.
    ''' </summary>
    Enum Dialog_Types
        BRIEFING_DIALOGS_MISSION_LEADIN
        BRIEFING_DIALOGS_MISSION_LEADOUT
        BRIEFING_DIALOGS_COMBO_STEAL_FILE
        BRIEFING_DIALOGS_STEAL_FILE
        BRIEFING_DIALOGS_DELETE_FILE
        BRIEFING_DIALOGS_REPLACE_FILE
        BRIEFING_DIALOGS_MODIFY_FILE
        BRIEFING_DIALOGS_COMBO_STEAL_FILES
        BRIEFING_DIALOGS_STEAL_FILES
        BRIEFING_DIALOGS_DELETE_FILES
        BRIEFING_DIALOGS_REPLACE_FILES
        BRIEFING_DIALOGS_MODIFY_FILES
        BRIEFING_DIALOGS_TAKE_OFFLINE
        BRIEFING_DIALOGS_TAKE_OFFLINE_OR_DESTORY
        BRIEFING_DIALOGS_DESTROY_SERVER
        BRIEFING_DIALOGS_RETRIEVE_STOLEN_FILE
        SUCCESSFULL_NEWS_DIALOGS_STOLEN_FILES
        SUCCESSFULL_NEWS_DIALOGS_DESTROYED_FILES
        SUCCESSFULL_NEWS_DIALOGS_REPLACED_FILES
        SUCCESSFULL_NEWS_DIALOGS_MODIFIED_FILES
        SUCCESSFULL_NEWS_DIALOGS_SERVER_SHUTDOWN
        SUCCESSFULL_NEWS_DIALOGS_SERVER_DESTROYED
        SUCCESSFULL_NEWS_DIALOGS_LEADOUT
        UNSUCCESSFULL_NEWS_DIALOGS
        SUCCESSFULL_MISSION_EMAILS
        UNSUCCESSFULL_MISSION_EMAILS
        BUILDING_INFILTRATED_NEWS_BROADCAST
        PLAYER_KILLED_SECURITY_OFFICERS
        BUILDING_INFILTRATED_LEADOUT
    End Enum

    '****************************************************************
    '********************* RELATIONAL DATABASE **********************
    '****************************************************************

#Region "User Defined Databases"

    ''' <summary>
    ''' Each user table starts with two slots, index 0 and 1. User_File_Archive is declared with 601
    ''' slots.
    ''' </summary>
    Public User_Data(1) As sctUser_Data, User_PC(1) As sctUser_PC
    Public strCurrent_Database_Profile_Loaded As String = "User"
    Public User_Finance(1) As sctUser_Finance
    Public User_Virus(1) As sctUser_Virus
    Public User_Hardware(1) As sctUser_Hardware
    Public User_Companies(1) As sctUser_Companies
    Public User_QUE(1) As sctUser_Que
    Public User_Servers(1) As sctUser_Servers
    Public User_File_Archive(600) As sctUser_File_Archive
    Public User_Missions(1) As sctUser_Missions
    Public User_News(1) As sctUser_News
#End Region

#Region "Pre-Defined Databases"

    ''' <summary>
    ''' The predefined tables have fixed capacities set by their upper bounds. For example,
    ''' Data_MCFiles runs from 0 to 2500, which is 2501 records.
    ''' </summary>
    Public Data_Missions(249) As sctData_Missions
    Public Data_Hardware(99) As sctData_Hardware
    Public Data_Buildings(149) As sctData_Buildings
    Public Data_People(700) As sctData_People
    Public Data_Computers(45) As sctData_Computers
    Public Data_Servers(160) As sctData_Servers
    Public Data_Companies(40) As sctData_Companies
    Public Data_Ports(50) As sctData_Ports
    Public Data_File_Presets(1000) As sctData_File_Presets
    Public Data_MCFiles(2500) As sctData_MCFiles
    Public Data_Virus(35) As sctData_Virus
    Public Data_Help(75) As sctData_Help
    Public Dialog_Totals(30) As Short

    Public strDialog_Types(30) As String
        ''' <summary>
        ''' Setup_Dialog_Types runs as this field's initializer, so the labels exist as soon as the
        ''' module is first used. This declaration must stay below strDialog_Types: module fields
        ''' initialize in textual order, and otherwise the array would still be Nothing when it is
        ''' filled.
        ''' </summary>
        Private Setup_String_Dialogs As Boolean = Setup_Dialog_Types()

    Public Data_Dialogs(400) As sctData_Dialogs
    Public Data_Passwords(9999) As String

#End Region

#Region "Constant GDM Variables"

    ''' <summary>
    ''' CFG supplies the OS entries used by the three Retrieve_OS_*_DIR functions. Only entries 0 to
    ''' 3 are consulted.
    ''' </summary>
    Public CFG As New Constant_Configurations

    ''' <summary>
    ''' These values are relative folder names until Prepare_Directories prefixes them. The
    ''' indentation mirrors the result: People and MD end up inside Graphics, and Backups inside
    ''' Database.
    ''' </summary>
    Public strGraphics_DIR As String = "Graphics\"
        Public strPeople_DIR As String = "People\"
        Public strMD_DIR As String = "MD\"
    Public strDatabase_DIR As String = "Database\"
        Public strDatabase_Backup_DIR As String = "Backups\"

    ''' <summary>
    ''' The patch flags must be initialized above strInstall_DIR, because Prepare_Directories reads
    ''' Patch_118 to choose the database folder. A flag is True only when its registry value is "1"
    ''' or "true".
    ''' </summary>
    Public Patch_114 As Boolean = cstr2bol(Tools.Return_Reg_Key("1.1.4 DB Patched"))
    Public Patch_115 As Boolean = cstr2bol(Tools.Return_Reg_Key("1.1.5 DB Patched"))
    Public Patch_118 As Boolean = cstr2bol(Tools.Return_Reg_Key("1.1.8 DB Patched"))

    ''' <summary>
    ''' Running Prepare_Directories from this initializer ties folder setup to the first use of the
    ''' module. The function rewrites the DIR fields by prepending to them, so it must run once; a
    ''' second call would prefix every path again.
    ''' </summary>
    Public strInstall_DIR As String = Prepare_Directories()
    Public graph, plot, pie_chart, bankrupt As Image

    Public Photo_People(24) As Image

#End Region

#Region "Convert Registry Values"
    ''' <summary>
    ''' An empty string gives False, and so does Nothing, because VB string equality treats Nothing
    ''' as "". This means ToLower is never reached for a missing registry value. Only "1", or "true"
    ''' in any letter case, gives True.
    ''' </summary>
    Private Function cstr2bol(ByVal value As String) As Boolean
        If value = "" Then
            Return False
        End If
        If value = "1" Or value.ToLower = "true" Then
            Return True
        End If
        Return False
    End Function
#End Region

#Region "Prepare Directories"

    ''' <summary>
    ''' Sets the activation key on RFE and Serializer, then converts each relative folder field into
    ''' an absolute path. It returns the startup folder, which the strInstall_DIR initializer
    ''' stores.
    ''' </summary>
    Public Function Prepare_Directories() As String

        ' Both objects receive the same key here, during module initialization, so they hold it
        ' from the moment the module is ready.
        RFE.Activation_Key = "*ActivationKeyPlaceholder*"
        Serializer.Activation_Key = "*ActivationKeyPlaceholder*"

        ' A backslash is appended to the startup path so that the later concatenations form valid
        ' paths. Each folder name ends in "\" for the same reason.
        Dim StartDir As String = Application.StartupPath & "\"
        strInstall_DIR = StartDir

        ' The order matters. Graphics must become absolute before People and MD are appended to
        ' it. For example, a start folder of X:\App\ gives X:\App\Graphics\People\.
        strGraphics_DIR = strInstall_DIR & strGraphics_DIR
            strPeople_DIR = strGraphics_DIR & strPeople_DIR
            strMD_DIR = strGraphics_DIR & strMD_DIR
        ' When Patch_118 is False, the database lives under the install folder. When it is True,
        ' the database moves to a fixed subfolder of the user's roaming application-data folder.
        ' Backups follow Database in both cases because they are appended afterwards.
        If Patch_118 = False Then
            strDatabase_DIR = strInstall_DIR & strDatabase_DIR
        Else
            strDatabase_DIR = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\StreetHacker\" & strDatabase_DIR
        End If
            strDatabase_Backup_DIR = strDatabase_DIR & strDatabase_Backup_DIR

        Return StartDir

    End Function

    ''' <summary>
    ''' Stores a display label for each Dialog_Types value, indexed by the enum's numeric value. It
    ''' is called only through the Setup_String_Dialogs initializer.
    ''' </summary>
    Private Function Setup_Dialog_Types() As Boolean

        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_MISSION_LEADIN) = "BRIEFING DIALOGS MISSION LEADIN"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_MISSION_LEADOUT) = "BRIEFING DIALOGS MISSION LEADOUT"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_COMBO_STEAL_FILE) = "BRIEFING DIALOGS COMBO STEAL FILE"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_STEAL_FILE) = "BRIEFING DIALOGS STEAL FILE"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_DELETE_FILE) = "BRIEFING DIALOGS DELETE FILE"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_REPLACE_FILE) = "BRIEFING DIALOGS REPLACE FILE"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_MODIFY_FILE) = "BRIEFING DIALOGS MODIFY FILE"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_COMBO_STEAL_FILES) = "BRIEFING DIALOGS COMBO STEAL FILE(S)"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_STEAL_FILES) = "BRIEFING DIALOGS STEAL FILE(S)"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_DELETE_FILES) = "BRIEFING DIALOGS DELETE FILE(S)"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_REPLACE_FILES) = "BRIEFING DIALOGS REPLACE FILE(S)"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_MODIFY_FILES) = "BRIEFING DIALOGS MODIFY FILE(S)"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_TAKE_OFFLINE) = "BRIEFING DIALOGS TAKE OFFLINE"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_TAKE_OFFLINE_OR_DESTORY) = "BRIEFING DIALOGS TAKE OFFLINE OR DESTORY"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_DESTROY_SERVER) = "BRIEFING DIALOGS DESTROY SERVER"
        strDialog_Types(Dialog_Types.BRIEFING_DIALOGS_RETRIEVE_STOLEN_FILE) = "BRIEFING_DIALOGS_RETRIEVE_STOLEN_FILE"
        strDialog_Types(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_STOLEN_FILES) = "SUCCESSFULL NEWS DIALOGS STOLEN FILES"
        strDialog_Types(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_DESTROYED_FILES) = "SUCCESSFULL NEWS DIALOGS DESTROYED FILES"
        strDialog_Types(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_REPLACED_FILES) = "SUCCESSFULL NEWS DIALOGS REPLACED FILES"
        strDialog_Types(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_MODIFIED_FILES) = "SUCCESSFULL NEWS DIALOGS MODIFIED FILES"
        strDialog_Types(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_SERVER_SHUTDOWN) = "SUCCESSFULL NEWS DIALOGS SERVER SHUTDOWN"
        strDialog_Types(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_SERVER_DESTROYED) = "SUCCESSFULL NEWS DIALOGS SERVER DESTROYED"
        strDialog_Types(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_LEADOUT) = "SUCCESSFULL NEWS DIALOGS LEADOUT"
        strDialog_Types(Dialog_Types.UNSUCCESSFULL_NEWS_DIALOGS) = "UNSUCCESSFULL NEWS DIALOGS"
        strDialog_Types(Dialog_Types.SUCCESSFULL_MISSION_EMAILS) = "SUCCESSFULL MISSION E-MAILS"
        strDialog_Types(Dialog_Types.UNSUCCESSFULL_MISSION_EMAILS) = "UNSUCCESSFULL MISSION E-MAILS"
        strDialog_Types(Dialog_Types.BUILDING_INFILTRATED_NEWS_BROADCAST) = "BUILDING INFILTRATED NEWS BROADCAST"
        strDialog_Types(Dialog_Types.PLAYER_KILLED_SECURITY_OFFICERS) = "PLAYER KILLED SECURITY OFFICERS"
        strDialog_Types(Dialog_Types.BUILDING_INFILTRATED_LEADOUT) = "BUILDING INFILTRATED LEADOUT"

    End Function
#Region "User Account Structures"
    Structure sctUser_Data
            Dim blnActive_Record As Boolean
        Dim strName As String
        Dim strPassword As String
        Dim intCharacter As Short
        Dim intStrength As Short
        Dim intDex As Short
        Dim intIntel As Short
        Dim intDuffleBagSpace As Short
        Dim intPhreakboxPorts As Short
        Dim strLocation As String
        Dim intCash As Integer
        Dim intLoan As Short
        Dim intBalance As Integer
        Dim intAccount As Integer
        Dim intTimeMonth As Short
        Dim intTimeDay As Short
        Dim intTimeYear As Short
        Dim intTimeHour As Short
        Dim intTimeMinute As Short
        Dim strTimeAMPM As String
        Dim blnDemo_Mode_Over As Boolean
        Dim intInprisonments As Short
        Dim strSOURCE_Company As String
        Dim strRIVAL_Company As String
        Dim strIONIX_Password As String
        Dim blnArmstrong_Active As Boolean
        Dim strSkin_Path As String
    End Structure
    Structure sctUser_PC
            Dim blnActive_Record As Boolean
        Dim strOwner As String
        Dim intSoftwareAge As Short
        Dim intPCQ_Version As Short
        Dim intPCQ_Space As Short
        Dim strNotebook_Model As String
        Dim intBenchmark As Short
        Dim intBandwidth As Short
        Dim strIP As String
        Dim blnFirewall As Boolean
    End Structure
    Structure sctUser_Finance
            Dim blnActive_Record As Boolean
        Dim strOwner As String
        Dim strAccountNumber As String
        Dim strToFrom As String
        Dim strContact As String
        Dim strContactNumber As String
        Dim intAmount As Integer
        Dim strTimeDate As String
    End Structure
    Structure sctUser_Virus
            Dim blnActive_Record As Boolean
        Dim strOwner As String
        Dim strName As String
        Dim strDescription As String
        Dim strPurpose As String
        Dim strClass As String
        Dim strInfects As String
        Dim decSize As Double
        Dim strBitrate As String
        Dim strStatus As String
        Dim intQuarantined As Short
        Dim intCodeSequence As Short
        Dim blnMemoryResistant As Boolean
        Dim blnSizeStealth As Boolean
        Dim blnFullStealth As Boolean
        Dim blnEncrypting As Boolean
        Dim blnPolymorphic As Boolean
        Dim blnMimic As Boolean
        Dim strAI As String
        Dim intMalice As Short
        Dim intUsed As Short
        Dim intBuildTime As Integer
        Dim intWorkTime As Integer
        Dim strOrderDate As String
        Dim strProccessDate As String
        Dim decAV1, decAV2, decAV3, decAV4, decAV5 As Double
        Dim intTotalCost As Short
        Dim intUpgradeCost As Short
    End Structure
    Structure sctUser_Hardware
            Dim blnActive_Record As Boolean
        Dim strOwner As String
        Dim strName As String
        Dim blnISPBox As Boolean
        Dim intAmmo As Short
        Dim intROF As Short
        Dim intConcealability As Short
        Dim blnBOX_Enabled As Boolean
        Dim intRequired_Space As Short
    End Structure
    Structure sctUser_Companies
            Dim blnActive_Record As Boolean
        Dim strOwner As String
        Dim strSector As String
        Dim strName As String
        Dim strAgent1 As String
        Dim strAgent2 As String
        Dim strAgent3 As String
        Dim strServer1 As String
        Dim strServer2 As String
        Dim strServer3 As String
        Dim strServer4 As String
        Dim intAssets As Short
        Dim blnIS_Bankrupt As Boolean
        Dim intUser_Relationship As Short
        Dim Aff1, Aff2, Aff3, Aff4, Aff5, Aff6, Aff7, Aff8, Aff9, Aff10 As Short
        Dim Aff11, Aff12, Aff13, Aff14, Aff15, Aff16, Aff17, Aff18, Aff19, Aff20 As Short
        Dim Aff21, Aff22, Aff23, Aff24, Aff25, Aff26, Aff27, Aff28, Aff29, Aff30 As Short
        Dim Aff31, Aff32, Aff33, Aff34, Aff35, Aff36, Aff37, Aff38, Aff39, Aff40 As Short
    End Structure
    Structure sctUser_Que
            Dim blnActive_Record As Boolean
        Dim strOwner As String
        Dim strID As String
        Dim strTime_Date As String
        Dim strOpt_Value1 As String
        Dim strOpt_Value2 As String
        Dim strOpt_Value3 As String
    End Structure
    Structure sctUser_Servers
            Dim blnActive_Record As Boolean
        Dim strOwner As String
        Dim blnArchive_Created As Boolean
        Dim blnIS_Server As Boolean
        Dim blnSystem_Operable As Boolean
        Dim strName As String
        Dim strDescription As String
        Dim blnStatic_IP As Boolean
        Dim strWANIP_Address As String
        Dim strLANIP_Address As String
        Dim intSecurity_Level As Short
        Dim intTimes_Hacked As Short
        Dim intBenchmark As Short
        Dim intBandwidth As Short
        Dim strAntivirus As String
        Dim strOS_Preset As String
        Dim idxLogin_Username As Short
        Dim idxLogin_Password As Short
        Dim blnFirewall As Boolean
        Dim blnPorts_Generated As Boolean
        Dim strRunning_Ports As String
        Dim strOpen_Ports As String
        ''' <summary>
        ''' The array is declared without bounds, so it is Nothing in a fresh record until code
        ''' sizes it with ReDim.
        ''' </summary>
        Dim Installed_Programs() As Boolean
    End Structure
    Structure sctUser_File_Archive
            Dim blnActive_Record As Boolean
        Dim strOwner As String
        Dim strIP_Address As String
        Dim strFile_Name As String
        Dim strFile_Directory As String
        Dim strFile_Type As String
        Dim strFile_Date As String
        Dim intFile_Size As Integer
        Dim intEncrypted As Short
        Dim intCompressed As Short
        Dim blnFile_System As Boolean
        Dim strFile_Data As String
    End Structure
    Structure sctUser_Missions
            Dim blnActive_Record As Boolean
        Dim strOwner As String
        Dim blnGame_Mission As Boolean
        Dim blnTaken_Mission As Boolean
        Dim strFunded_By As String
        Dim strAgent_Contact As String
        Dim strTarget_Company As String
        Dim strTarget_Server_WANIP As String
        Dim intFunder_Trust_Earned As Short
        Dim intTarget_Trust_Lost As Short
        Dim intTarget_Market_Loss As Short
        Dim strMission_Title As String
        Dim intMission_Level As Short
        Dim intMission_Payment As Short
        Dim intMission_Deadline As Short
        Dim intMin_Funder_Trust As Short
        Dim blnWhen_Server_Destroyed As Boolean
        Dim blnWhen_Server_Taken_Offline As Boolean
        Dim blnWhen_MCFiles_Dealt As Boolean
        Dim strContinued_Mission As String
        Dim strRetaliation_Mission As String
        Dim strBriefing As String
        Dim strBroadcast_Successfull As String
        Dim strBroadcast_Failure As String
        Dim strEMail_Successfull As String
        Dim strEMail_Failure As String
        ''' <summary>
        ''' MCFiles is embedded by value. Assigning a mission record copies all sixty of its Tag,
        ''' Insertion and Removal string fields along with it.
        ''' </summary>
        Dim MCFiles As sctMCFiles
    End Structure
    Structure sctUser_News
            Dim blnActive_Record As Boolean
        Dim strOwner As String
        Dim strTopic As String
        Dim strDate As String
        Dim strNewspaper As String
        Dim strContent As String
    End Structure
#End Region

#Region "Pre Done Structures"
    ''' <summary>
    ''' Has the same fields as sctUser_Missions except strOwner, blnTaken_Mission, strAgent_Contact
    ''' and intMission_Level.
    ''' </summary>
    Structure sctData_Missions
        Dim blnActive_Record As Boolean
        Dim blnGame_Mission As Boolean
        Dim strFunded_By As String
        Dim strTarget_Company As String
        Dim strTarget_Server_WANIP As String
        Dim intFunder_Trust_Earned As Short
        Dim intTarget_Trust_Lost As Short
        Dim intTarget_Market_Loss As Short
        Dim strMission_Title As String
        Dim intMission_Payment As Short
        Dim intMission_Deadline As Short
        Dim intMin_Funder_Trust As Short
        Dim blnWhen_Server_Destroyed As Boolean
        Dim blnWhen_Server_Taken_Offline As Boolean
        Dim blnWhen_MCFiles_Dealt As Boolean
        Dim strContinued_Mission As String
        Dim strRetaliation_Mission As String
        Dim strBriefing As String
        Dim strBroadcast_Successfull As String
        Dim strBroadcast_Failure As String
        Dim strEMail_Successfull As String
        Dim strEMail_Failure As String
        Dim MCFiles As sctMCFiles
    End Structure
    Structure sctData_Hardware
            Dim blnActive_Record As Boolean
        Dim strName As String
        Dim blnISPBox As Boolean
        Dim strDescription As String
        Dim intAmmo As Short
        Dim intROF As Short
        Dim intConcealability As Short
        Dim intRequired_Strength As Short
        Dim intRequired_Dexterity As Short
        Dim intRequired_Intelligence As Short
        Dim intRequired_Space As Short
        Dim intPrice As Short
    End Structure
    Structure sctData_Buildings
            Dim blnActive_Record As Boolean
        Dim strName As String
        Dim strLocation As String
        Dim intFloors As Short
        Dim intGuards As Short
        Dim intCameras As Short
        Dim strSecurity As String
        Dim intEmployees As Short
        Dim intVisitors As Short
        Dim intPoliceETA As Short
    End Structure
    Structure sctData_Computers
            Dim blnActive_Record As Boolean
        Dim strName As String
        Dim strPicture As String
        Dim strCPU As String
        Dim strMemory As String
        Dim strVideo_Card As String
        Dim strHard_Drive As String
        Dim blnModem As Boolean
        Dim blnLAN As Boolean
        Dim blnWireless As Boolean
        Dim blnOptical As Boolean
        Dim intPrice As Short
        Dim intRating As Short
        Dim intSize As Integer
    End Structure
    Structure sctData_Servers
            Dim blnActive_Record As Boolean
        Dim blnGame_Server As Boolean
        Dim strName As String
        Dim strDescription As String
        Dim strServer_Email As String
        Dim blnStatic_IP As Boolean
        Dim strWANIP_Address As String
        ''' <summary>
        ''' Here the LAN address is only a Boolean flag, whereas sctUser_Servers stores both the WAN
        ''' and LAN addresses as strings.
        ''' </summary>
        Dim blnLANIP_Address As Boolean
        Dim intSecurity_Level As Short
        Dim intBenchmark As Short
        Dim intBandwidth As Short
        Dim strAntivirus As String
        Dim strOS_Preset As String
        Dim idxLogin_Username As Short
        Dim idxLogin_Password As Short
        Dim strRunning_Ports As String
        ''' <summary>
        ''' As in sctUser_Servers, this array is Nothing until it is sized with ReDim.
        ''' </summary>
        Dim Installed_Programs() As Boolean
    End Structure
    Structure sctData_Companies
            Dim blnActive_Record As Boolean
        Dim blnGame_Company As Boolean
        Dim strName As String
        Dim strSector As String
        Dim strAgent1 As String
        Dim strAgent2 As String
        Dim strAgent3 As String
        Dim strServer1 As String
        Dim strServer2 As String
        Dim strServer3 As String
        Dim strServer4 As String
        Dim intAssets As Short
        Dim Aff1, Aff2, Aff3, Aff4, Aff5, Aff6, Aff7, Aff8, Aff9, Aff10 As Short
        Dim Aff11, Aff12, Aff13, Aff14, Aff15, Aff16, Aff17, Aff18, Aff19, Aff20 As Short
        Dim Aff21, Aff22, Aff23, Aff24, Aff25, Aff26, Aff27, Aff28, Aff29, Aff30 As Short
        Dim Aff31, Aff32, Aff33, Aff34, Aff35, Aff36, Aff37, Aff38, Aff39, Aff40 As Short
    End Structure
    Structure sctData_Ports
            Dim blnActive_Record As Boolean
        Dim strName As String
        Dim intPort As Short
        Dim intLevel As Short
        Dim intType As Short
    End Structure
    Structure sctData_People
            Dim blnActive_Record As Boolean
        Dim strName As String
        Dim intPicture_File As Short
        Dim strLocation As String
        Dim strAccount_Number As String
        Dim strPhone_Number As String
        Dim strStreet_Address As String
        Dim strEMail_Address As String
    End Structure
    Structure sctData_Dialogs
            Dim blnActive_Record As Boolean
        Dim intType As Short
        Dim strDialog As String
    End Structure
    Structure sctData_Help
            Dim blnActive_Record As Boolean
        Dim strType As String
        Dim strSubject As String
        Dim strAssistant_Dialog As String
        Dim strTopic As String
        Dim strHelp_Data As String
    End Structure
    ''' <summary>
    ''' strProgram_Relations starts with a two-character type code such as "s*", followed by the
    ''' relation name. Retrieve_MCFTag_Type reads the code and Generate_MCFiles_From_Preset_Relation
    ''' matches the name.
    ''' </summary>
    Structure sctData_MCFiles
            Dim blnActive_Record As Boolean
        Dim strFile_Name As String
        Dim strFile_Directory As String
        Dim strProgram_Relations As String
        Dim strFile_Type As String
        Dim intFile_Size As Integer
        Dim intEncrypted As Short
        Dim intCompressed As Short
        Dim blnFile_System As Boolean
        Dim strFile_Data As String
    End Structure
    ''' <summary>
    ''' Holds twenty Tag, twenty Insertion and twenty Removal strings as separate named fields
    ''' rather than arrays.
    ''' </summary>
    Structure sctMCFiles
        Dim Tag1 As String
        Dim Tag2 As String
        Dim Tag3 As String
        Dim Tag4 As String
        Dim Tag5 As String
        Dim Tag6 As String
        Dim Tag7 As String
        Dim Tag8 As String
        Dim Tag9 As String
        Dim Tag10 As String
        Dim Tag11 As String
        Dim Tag12 As String
        Dim Tag13 As String
        Dim Tag14 As String
        Dim Tag15 As String
        Dim Tag16 As String
        Dim Tag17 As String
        Dim Tag18 As String
        Dim Tag19 As String
        Dim Tag20 As String
        Dim Insertion1 As String
        Dim Insertion2 As String
        Dim Insertion3 As String
        Dim Insertion4 As String
        Dim Insertion5 As String
        Dim Insertion6 As String
        Dim Insertion7 As String
        Dim Insertion8 As String
        Dim Insertion9 As String
        Dim Insertion10 As String
        Dim Insertion11 As String
        Dim Insertion12 As String
        Dim Insertion13 As String
        Dim Insertion14 As String
        Dim Insertion15 As String
        Dim Insertion16 As String
        Dim Insertion17 As String
        Dim Insertion18 As String
        Dim Insertion19 As String
        Dim Insertion20 As String
        Dim Removal1 As String
        Dim Removal2 As String
        Dim Removal3 As String
        Dim Removal4 As String
        Dim Removal5 As String
        Dim Removal6 As String
        Dim Removal7 As String
        Dim Removal8 As String
        Dim Removal9 As String
        Dim Removal10 As String
        Dim Removal11 As String
        Dim Removal12 As String
        Dim Removal13 As String
        Dim Removal14 As String
        Dim Removal15 As String
        Dim Removal16 As String
        Dim Removal17 As String
        Dim Removal18 As String
        Dim Removal19 As String
        Dim Removal20 As String
    End Structure
    Structure sctData_Virus
            Dim blnActive_Record As Boolean
        Dim strAlias As String
        Dim intMalice As Short
        Dim intPrice As Short
        Dim intClass As Short
        Dim strDescription As String
    End Structure
    ''' <summary>
    ''' Has the same field list as sctData_MCFiles. Generate_Files_From_Preset_Relation, however,
    ''' compares the whole strProgram_Relations value rather than a part after a type code.
    ''' </summary>
    Structure sctData_File_Presets
            Dim blnActive_Record As Boolean
        Dim strFile_Name As String
        Dim strFile_Directory As String
        Dim strProgram_Relations As String
        Dim strFile_Type As String
        Dim intFile_Size As Integer
        Dim intEncrypted As Short
        Dim intCompressed As Short
        Dim blnFile_System As Boolean
        Dim strFile_Data As String
    End Structure
#End Region

#End Region

#Region "Main GDM Procedures"
    ''' <summary>
    ''' Maps a Short score to a colour. Exactly 50 gives dark grey. Values from 1 to 49 shade toward
    ''' red as they fall, and values from 51 to 99 shade toward blue as they rise. Anything at 0 or
    ''' below is pure red, and anything at 100 or above is pure blue. Every Short value reaches one
    ''' of the five branches.
    ''' </summary>
    Public Function Affiliation_Color(ByVal intAffiliation As Short) As System.Drawing.Color

        'Shows if Company is liked or hated
        If intAffiliation = 50 Then
            Return System.Drawing.Color.FromArgb(50, 50, 50)
        ElseIf intAffiliation < 50 And intAffiliation > 0 Then
            ' Red rises from 54 at 49 to 251 at 1. For example, 25 gives (1 - 0.5) * 205 + 50 =
            ' 152.5, which Short conversion rounds to even, giving 152. Green and Blue are then
            ' (255 - 152) / 4 = 25.75, which rounds to 26.
            Dim Red As Short = ((1 - (intAffiliation / 50)) * 205) + 50
            Dim Green As Short = (255 - Red) / 4
            Dim Blue As Short = Green
            Return System.Drawing.Color.FromArgb(Red, Green, Blue)
        ElseIf intAffiliation > 50 And intAffiliation < 100 Then
            ' This mirrors the red band. For example, 75 gives 25 / 50 * 205 + 50 = 152.5, which
            ' rounds to 152 for Blue, and Green and Red become 26.
            Dim Blue As Short = ((intAffiliation - 50) / 50 * 205) + 50
            Dim Green As Short = (255 - Blue) / 4
            Dim Red As Short = Green
            Return System.Drawing.Color.FromArgb(Red, Green, Blue)
        ElseIf intAffiliation < 50 Then
            Return System.Drawing.Color.FromArgb(255, 0, 0)
        ElseIf intAffiliation > 50 Then
            Return System.Drawing.Color.FromArgb(0, 0, 255)
        End If

    End Function
    ''' <summary>
    ''' Uses the same mapping as the overload above, but also writes the graded components back to
    ''' the caller. For 50, for values of 0 or below, and for values of 100 or above, the ByRef
    ''' arguments are left unchanged.
    ''' </summary>
    Public Function Affiliation_Color(ByVal intAffiliation As Short, ByRef Red As Short, ByRef Green As Short, ByRef Blue As Short) As System.Drawing.Color

        'Shows if Company is liked or hated
        If intAffiliation = 50 Then

            Return System.Drawing.Color.FromArgb(50, 50, 50)

        ElseIf intAffiliation < 50 And intAffiliation > 0 Then
            Red = ((1 - (intAffiliation / 50)) * 205) + 50
            Green = (255 - Red) / 4
            Blue = Green
            Return System.Drawing.Color.FromArgb(Red, Green, Blue)
        ElseIf intAffiliation > 50 And intAffiliation < 100 Then
            Blue = ((intAffiliation - 50) / 50 * 205) + 50
            Green = (255 - Blue) / 4
            Red = Green
            Return System.Drawing.Color.FromArgb(Red, Green, Blue)
        ElseIf intAffiliation < 50 Then
            Return System.Drawing.Color.FromArgb(255, 0, 0)
        ElseIf intAffiliation > 50 Then
            Return System.Drawing.Color.FromArgb(0, 0, 255)
        End If

    End Function


    ''' <summary>
    ''' Always shows an error icon and a fixed caption. Only blnCreate_Yes_No_Buttons changes the
    ''' box, choosing Yes/No buttons instead of OK. The result is the button the user pressed.
    ''' </summary>
    Public Function Message_Prompt(ByVal strMessage As String, Optional ByVal blnCreate_Yes_No_Buttons As Boolean = False, Optional ByVal intSpecific_Line_Count As Integer = 1, Optional ByVal blnPrepare_Window_As_Parent As Boolean = False, Optional ByVal blnCenter_Text As Boolean = True) As System.Windows.Forms.DialogResult
        If blnCreate_Yes_No_Buttons = True Then
            Return MessageBox.Show(strMessage, "Mission Designer", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
        Else
            Return MessageBox.Show(strMessage, "Mission Designer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Function

    ''' <summary>
    ''' Walks the string one 1-based position at a time and rebuilds it as it goes. Spaces become
    ''' underscores, and listed punctuation is removed. For example, "a b!c" becomes "a_bc".
    ''' Directory mode keeps "\" and ":", email mode keeps "@", and blnIgnore_Spaces leaves spaces
    ''' as they are.
    ''' </summary>
    Public Function Illegal_Text_Scanner(ByVal strIncoming As String, Optional ByVal blnString_IS_Directory As Boolean = False, _
                                         Optional ByVal blnString_IS_Email As Boolean = False, Optional ByVal blnIgnore_Spaces As Boolean = False) As String

        Dim i As Short = 1, blnRemove_Character As Boolean, strText_Version As String = strIncoming
        ' Len is evaluated again on every pass because removals shorten the string. An empty input
        ' ends the loop immediately and returns "".
        Do Until i = Len(strIncoming) + 1

            blnRemove_Character = False

            Select Case Mid(strIncoming, i, 1)
                ' A replacement keeps the length the same, so i simply advances to the next
                ' character.
                Case " " : If blnIgnore_Spaces = False Then strText_Version = Mid(strIncoming, 1, i - 1) & "_" & Mid(strIncoming, i + 1, Len(strIncoming) - i) : strIncoming = strText_Version
                Case "/" : blnRemove_Character = True
                Case "\" : If blnString_IS_Directory = False Then blnRemove_Character = True
                Case "!" : blnRemove_Character = True
                Case "@" : If blnString_IS_Email = False Then blnRemove_Character = True
                Case "#" : blnRemove_Character = True
                Case "$" : blnRemove_Character = True
                Case "%" : blnRemove_Character = True
                Case "^" : blnRemove_Character = True
                Case "&" : blnRemove_Character = True
                Case "*" : blnRemove_Character = True
                Case "=" : blnRemove_Character = True
                Case "+" : blnRemove_Character = True
                Case "?" : blnRemove_Character = True
                Case "'" : blnRemove_Character = True
                Case "~" : blnRemove_Character = True
                Case "`" : blnRemove_Character = True
                Case ":" : If blnString_IS_Directory = False Then blnRemove_Character = True
                Case ";" : blnRemove_Character = True
                Case "|" : blnRemove_Character = True
                Case "<" : blnRemove_Character = True
                Case ">" : blnRemove_Character = True
                Case "," : blnRemove_Character = True
                Case "[" : blnRemove_Character = True
                Case "]" : blnRemove_Character = True
                Case "{" : blnRemove_Character = True
                Case "}" : blnRemove_Character = True
                Case """" : blnRemove_Character = True
                ' Select Case takes the first Case that matches, so this branch only sees
                ' characters not listed above. Under Option Compare Binary, it removes anything
                ' ordering after "~", such as DEL and non-ASCII characters.
                Case Is >= "~" : blnRemove_Character = True
            End Select

            If blnRemove_Character = True Then
                strText_Version = Mid(strIncoming, 1, i - 1) & Mid(strIncoming, i + 1, Len(strIncoming) - i)
                strIncoming = strText_Version
                ' Steps back one position so that the character which slid into position i is
                ' examined on the next pass.
                i = i - 1
            End If

            i = i + 1

        Loop

        Return strText_Version

    End Function

    Public Function Parse_IP_Address(ByVal strIncoming_IP As String, Optional ByRef Return_Node1 As Integer = 0, Optional ByRef Return_Node2 As Integer = 0, _
                                     Optional ByRef Return_Node3 As Integer = 0, Optional ByRef Return_Node4 As Integer = 0) As String

        Dim intOld_Position As Integer, blnParse_Nodes(2) As Boolean
        Dim i As Short = 1
        Try

            ' And binds tighter than Or. The loop ends once all three dots are found, or when i
            ' reaches the last character, which is never itself checked as a dot.
            Do Until blnParse_Nodes(0) = True And blnParse_Nodes(1) = True And blnParse_Nodes(2) = True Or i = Len(strIncoming_IP)

                If blnParse_Nodes(0) = False Then
                    If Mid(strIncoming_IP, i, 1) = "." Then
                        blnParse_Nodes(0) = True
                        ' This is the text before the first dot. A leading dot gives "", which
                        ' IsNumeric rejects.
                        If IsNumeric(Mid(strIncoming_IP, 1, i - 1)) = True Then
                            Return_Node1 = CInt(Mid(strIncoming_IP, 1, i - 1))
                        Else : Return "Program failed to Parse [IP ADDRESS]" : Exit Function
                        End If
                        intOld_Position = i : i = i + 1
                    Else
                        i = i + 1
                    End If

                ElseIf blnParse_Nodes(1) = False Then
                    If Mid(strIncoming_IP, i, 1) = "." Then
                        blnParse_Nodes(1) = True
                        If IsNumeric(Mid(strIncoming_IP, intOld_Position + 1, i - (intOld_Position + 1))) = True Then
                            Return_Node2 = CInt(Mid(strIncoming_IP, intOld_Position + 1, i - (intOld_Position + 1)))
                        Else : Return "Program failed to Parse [IP ADDRESS]" : Exit Function
                        End If
                        intOld_Position = i : i = i + 1
                    Else
                        i = i + 1
                    End If

                ElseIf blnParse_Nodes(2) = False Then
                    If Mid(strIncoming_IP, i, 1) = "." Then
                        blnParse_Nodes(2) = True
                        If IsNumeric(Mid(strIncoming_IP, intOld_Position + 1, i - (intOld_Position + 1))) = True Then
                            Return_Node3 = CInt(Mid(strIncoming_IP, intOld_Position + 1, i - (intOld_Position + 1)))
                        Else : Return "Program failed to Parse [IP ADDRESS]" : Exit Function
                        End If
                        intOld_Position = i : i = i + 1
                        If IsNumeric(Mid$(strIncoming_IP, intOld_Position + 1, 3)) = True Then
                            Return_Node4 = CInt(Mid$(strIncoming_IP, intOld_Position + 1, 3))
                        Else : Return "Program failed to Parse [IP ADDRESS]" : Exit Function
                        End If
                    Else
                        i = i + 1
                    End If
                End If

            Loop

        Catch
            ' Conversion errors, such as a CInt overflow on a very long numeric part, end up here
            ' as the same failure message.
            Return "Program failed to Parse [IP ADDRESS]" : Exit Function
        End Try

        If Return_Node1 <= 0 Or Return_Node1 >= 255 Then
            Return "Program failed to Parse [IP ADDRESS]" : Exit Function
        ElseIf Return_Node2 <= 0 Or Return_Node2 >= 255 Then
            Return "Program failed to Parse [IP ADDRESS]" : Exit Function
        ElseIf Return_Node3 <= 0 Or Return_Node3 >= 255 Then
            Return "Program failed to Parse [IP ADDRESS]" : Exit Function
        ElseIf Return_Node4 <= 0 Or Return_Node4 >= 255 Then
            Return "Program failed to Parse [IP ADDRESS]" : Exit Function
        End If

        ' Guards against fewer than three dots. For example, "1.2.3" leaves the third and fourth
        ' nodes at 0, and that input already fails the range check above.
        If blnParse_Nodes(0) = False Or blnParse_Nodes(1) = False Or blnParse_Nodes(2) = False Then
            Return "Program failed to Parse [IP ADDRESS]" : Exit Function
        End If

    End Function

    ''' <summary>
    ''' Accepts only paths longer than three characters that start with "c:\" or with one of the
    ''' placeholders "(programs)\", "(system)\" or "(documents)\". The prefix match is
    ''' case-sensitive under binary comparison.
    ''' </summary>
    Public Function IS_Valid_File_Path(ByVal strComplete_Filepath As String) As Boolean

        If Len(strComplete_Filepath) > Len("c:\") Then
            If Mid(strComplete_Filepath, 1, Len("c:\")) = "c:\" Then
                ' The fourth character from the end must be a dot, which requires an extension of
                ' exactly three characters. For example, "c:\a.txt" passes and "c:\a.jpeg" fails.
                If Mid(strComplete_Filepath, Len(strComplete_Filepath) - 3, 1) = "." Then
                    Return True
                Else
                    Return False
                End If
            ElseIf Mid(strComplete_Filepath, 1, Len("(programs)\")) = "(programs)\" Then
                If Mid(strComplete_Filepath, Len(strComplete_Filepath) - 3, 1) = "." Then
                    Return True
                Else
                    Return False
                End If
            ElseIf Mid(strComplete_Filepath, 1, Len("(system)\")) = "(system)\" Then
                If Mid(strComplete_Filepath, Len(strComplete_Filepath) - 3, 1) = "." Then
                    Return True
                Else
                    Return False
                End If
            ElseIf Mid(strComplete_Filepath, 1, Len("(documents)\")) = "(documents)\" Then
                If Mid(strComplete_Filepath, Len(strComplete_Filepath) - 3, 1) = "." Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns False when a static-IP predefined server already uses the address. Servers without a
    ''' static IP are ignored even if they store the same text.
    ''' </summary>
    Public Function IS_WANIP_Unique(ByVal strWANIP_Address As String) As Boolean

        Dim idxHold_Servers As Short = idxData_Servers, blnResult As Boolean = True

        'Check prediministic servers
        If Nav.db_Data_Servers("first") = True Then
            Do
                If Data_Servers(idxData_Servers).blnStatic_IP = True Then
                    If Data_Servers(idxData_Servers).strWANIP_Address = strWANIP_Address Then
                        blnResult = False
                    End If
                End If
            Loop Until blnResult = False OrElse Nav.db_Data_Servers("next") = False
        End If

        ' Puts the shared cursor back because Nav moved it during the walk.
        idxData_Servers = idxHold_Servers
        Return blnResult

    End Function

    ''' <summary>
    ''' Checks an address against both server and people emails. The cursor of each table that was
    ''' walked is reset before returning.
    ''' </summary>
    Public Function IS_Email_Unique(ByVal strEmail_Address As String) As Boolean

        Dim idxHold_Servers As Short = idxData_Servers, idxHold_People As Short = idxData_People

        'Make sure email is unique

        If Nav.db_Data_Servers("first") = True Then
            Do
                If Data_Servers(idxData_Servers).strServer_Email = strEmail_Address Then
                    idxData_Servers = idxHold_Servers
                    Return False
                End If
            Loop Until Nav.db_Data_Servers("next") = False
        End If

        ' People are checked only after no server email matched. A match in either table is enough
        ' to return False.
        If Nav.db_Data_People("first") = True Then
            Do
                If Data_People(idxData_People).strEMail_Address = strEmail_Address Then
                    idxData_Servers = idxHold_Servers
                    idxData_People = idxHold_People
                    Return False
                End If
            Loop Until Nav.db_Data_People("next") = False
        End If

        idxData_Servers = idxHold_Servers
        idxData_People = idxHold_People

        Return True

    End Function

    ''' <summary>
    ''' Builds a "[TAG]" prefix plus five random digits, ten characters in all, and retries until
    ''' Search finds no Data_MCFiles record using those digits. Retrieve_MCFTag and Remove_MCFTAG
    ''' depend on this fixed layout.
    ''' </summary>
    Public Function Generate_MCFTag() As String

        Dim strTag, strDigits(4) As String

        Do

            ' The digits are joined as text, so leading zeros survive. For example, draws of 0, 4,
            ' 0, 1 and 9 give "04019".
            strDigits(0) = RandomNumber.Generate(0, 9)
            strDigits(1) = RandomNumber.Generate(0, 9)
            strDigits(2) = RandomNumber.Generate(0, 9)
            strDigits(3) = RandomNumber.Generate(0, 9)
            strDigits(4) = RandomNumber.Generate(0, 9)
            strTag = strDigits(0) & strDigits(1) & strDigits(2) & strDigits(3) & strDigits(4)

            If Search.db_Data_MCFiles_Tags(strTag, True, True) = False Then
                Return "[TAG]" & strTag
            End If

        Loop

    End Function
    ''' <summary>
    ''' Draws random dotted addresses until Search reports that no predefined server uses one, then
    ''' restores the server cursor the search may have moved.
    ''' </summary>
    Public Function Generate_WANIP_Address() As String

        Dim strAddress As String, idxHold_Servers As Short = idxData_Servers, blnResults As Boolean

        Do Until blnResults = True

            ' Each part is drawn between 1 and 254, the range Parse_IP_Address accepts.
            strAddress = RandomNumber.Generate(1, 254) & "." & RandomNumber.Generate(1, 254) & "." & RandomNumber.Generate(1, 254) & "." & RandomNumber.Generate(1, 254)

            If Search.db_Data_Servers(strAddress, True, True) = False Then
                blnResults = True
            End If

        Loop

        idxData_Servers = idxHold_Servers
        Return strAddress

    End Function

    ''' <summary>
    ''' Compares the name against the four CFG.OS entries. If none matches, the function returns
    ''' Nothing, which the &amp; operator treats as "". In that case the preset-generation subs
    ''' produce only the relative remainder of the path.
    ''' </summary>
    Public Function Retrieve_OS_Programs_DIR(ByVal strOS As String) As String

        If strOS = CFG.OS(0).Name Then
            Return CFG.OS(0).Paths.Programs_DIR
        ElseIf strOS = CFG.OS(1).Name Then
            Return CFG.OS(1).Paths.Programs_DIR
        ElseIf strOS = CFG.OS(2).Name Then
            Return CFG.OS(2).Paths.Programs_DIR
        ElseIf strOS = CFG.OS(3).Name Then
            Return CFG.OS(3).Paths.Programs_DIR
        End If

    End Function

    ''' <summary>
    ''' Uses the same lookup as Retrieve_OS_Programs_DIR but returns the system folder of the
    ''' matched OS.
    ''' </summary>
    Public Function Retrieve_OS_System_DIR(ByVal strOS As String) As String

        If strOS = CFG.OS(0).Name Then
            Return CFG.OS(0).Paths.System_DIR
        ElseIf strOS = CFG.OS(1).Name Then
            Return CFG.OS(1).Paths.System_DIR
        ElseIf strOS = CFG.OS(2).Name Then
            Return CFG.OS(2).Paths.System_DIR
        ElseIf strOS = CFG.OS(3).Name Then
            Return CFG.OS(3).Paths.System_DIR
        End If

    End Function


    ''' <summary>
    ''' Uses the same lookup again and returns the documents folder.
    ''' </summary>
    Public Function Retrieve_OS_Documents_DIR(ByVal strOS As String) As String

        If strOS = CFG.OS(0).Name Then
            Return CFG.OS(0).Paths.Documents_DIR
        ElseIf strOS = CFG.OS(1).Name Then
            Return CFG.OS(1).Paths.Documents_DIR
        ElseIf strOS = CFG.OS(2).Name Then
            Return CFG.OS(2).Paths.Documents_DIR
        ElseIf strOS = CFG.OS(3).Name Then
            Return CFG.OS(3).Paths.Documents_DIR
        End If

    End Function


    ''' <summary>
    ''' Reads from Data_MCFiles when blnData_MCFiles is True and from User_File_Archive otherwise.
    ''' It returns the five characters after a leading "[TAG]", or Nothing when the data has no such
    ''' prefix.
    ''' </summary>
    Public Function Retrieve_MCFTag(ByVal index As Short, Optional ByVal blnData_MCFiles As Boolean = False) As String
        If blnData_MCFiles = True Then
            If Mid$(Data_MCFiles(index).strFile_Data, 1, Len("[TAG]")) = "[TAG]" Then
                ' Starts at position 6, just past "[TAG]". For example, "[TAG]04019rest" yields
                ' "04019".
                Return Mid$(Data_MCFiles(index).strFile_Data, "[TAG]".Length + 1, 5)
            End If
        Else
            If Mid$(User_File_Archive(index).strFile_Data, 1, Len("[TAG]")) = "[TAG]" Then
                Return Mid$(User_File_Archive(index).strFile_Data, "[TAG]".Length + 1, 5)
            End If
        End If
    End Function

    ''' <summary>
    ''' Applies the same extraction to a raw data string. Empty input, or input without the prefix,
    ''' returns Nothing.
    ''' </summary>
    Public Function Retrieve_MCFTag(ByVal strFile_Data As String) As String
        If strFile_Data = "" Then
            Exit Function
        ElseIf Mid$(strFile_Data, 1, Len("[TAG]")) = "[TAG]" Then
            Return Mid$(strFile_Data, "[TAG]".Length + 1, 5)
        End If
    End Function

    ''' <summary>
    ''' Maps a tagged file to a one-letter type taken from the first two characters of the related
    ''' Data_MCFiles record's strProgram_Relations. It returns Nothing when the file has no tag, no
    ''' matching record, or an unknown code.
    ''' </summary>
    Public Function Retrieve_MCFTag_Type(ByVal index As Short, Optional ByVal blnData_MCFiles As Boolean = False, Optional ByVal blnCombine_Replace_Types As Boolean = False) As String

        Dim intHold_idxData_MCFiles As Short = idxData_MCFiles
        Dim strMCFTag As String = Retrieve_MCFTag(index, blnData_MCFiles)

        If strMCFTag <> "" Then
            If blnData_MCFiles = True Then
                If Mid(Data_MCFiles(index).strProgram_Relations, 1, 2) = "s*" Then
                    'Steal
                    Retrieve_MCFTag_Type = "s"
                ElseIf Mid(Data_MCFiles(index).strProgram_Relations, 1, 2) = "d*" Then
                    'Delete
                    Retrieve_MCFTag_Type = "d"
                ElseIf Mid(Data_MCFiles(index).strProgram_Relations, 1, 2) = "m*" Then
                    'Modify
                    Retrieve_MCFTag_Type = "m"
                ElseIf Mid(Data_MCFiles(index).strProgram_Relations, 1, 2) = "e*" Then
                    'Replace
                    If blnCombine_Replace_Types = True Then
                        ' With blnCombine_Replace_Types set, replace files report "r", the same
                        ' letter as retrieve files.
                        Retrieve_MCFTag_Type = "r"
                    Else
                        Retrieve_MCFTag_Type = "e"
                    End If
                ElseIf Mid(Data_MCFiles(index).strProgram_Relations, 1, 2) = "r*" Then
                    'Retrieve
                    Retrieve_MCFTag_Type = "r"
                End If
            Else
                ' User archive records have no relations field, so the tag is looked up in
                ' Data_MCFiles. A True result leaves idxData_MCFiles on the matching record, which
                ' the code below reads.
                If Search.db_Data_MCFiles_Tags(strMCFTag, False, True) = True Then
                    If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "s*" Then
                        'Steal
                        Retrieve_MCFTag_Type = "s"
                    ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "d*" Then
                        'Delete
                        Retrieve_MCFTag_Type = "d"
                    ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "m*" Then
                        'Modify
                        Retrieve_MCFTag_Type = "m"
                    ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "e*" Then
                        'Replace
                        If blnCombine_Replace_Types = True Then
                            Retrieve_MCFTag_Type = "r"
                        Else
                            Retrieve_MCFTag_Type = "e"
                        End If
                    ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "r*" Then
                        'Retrieve
                        Retrieve_MCFTag_Type = "r"
                    End If
                End If
            End If
        End If

        ' Restores the cursor that the tag search may have moved.
        idxData_MCFiles = intHold_idxData_MCFiles

    End Function

    'Remove [TAG] HEADERS
    Public Function Remove_MCFTAG(ByVal strFile_Data As String) As String
        ' Strips the first ten characters ("[TAG]" plus five digits) and keeps up to 30000
        ' characters after them. For example, "[TAG]04019hello" becomes "hello". Untagged data is
        ' returned unchanged, and empty data returns Nothing.
        If strFile_Data = "" Then
            Exit Function
        ElseIf Mid$(strFile_Data, 1, Len("[TAG]")) = "[TAG]" Then
            Return Mid$(strFile_Data, 11, 30000)
        Else
            Return strFile_Data
        End If
    End Function

    ''' <summary>
    ''' Walks every predefined port without stopping early, so when several records share the number
    ''' the last one wins. Type 1 gives "File Upload", type 2 gives "Connection", and any other type
    ''' gives "Miscellaneous". A port that is not found returns Nothing.
    ''' </summary>
    Public Function Retrieve_Port_Type(ByVal intPort_Number As Short) As String

        Dim idxHold_Ports As Short = idxData_Ports

        If Nav.db_Data_Ports("first") = True Then
            Do
                If Data_Ports(idxData_Ports).intPort = intPort_Number Then
                    If Data_Ports(idxData_Ports).intType = 1 Then
                        Retrieve_Port_Type = "File Upload"
                    ElseIf Data_Ports(idxData_Ports).intType = 2 Then
                        Retrieve_Port_Type = "Connection"
                    Else : Retrieve_Port_Type = "Miscellaneous"
                    End If
                End If
            Loop Until Nav.db_Data_Ports("next") = False
        End If

        ' Restores the port cursor that the walk moved.
        idxData_Ports = idxHold_Ports

    End Function

    ''' <summary>
    ''' Copies every file preset whose relation matches, case-insensitively, into the user file
    ''' archive at the given address, with each placeholder folder resolved for the given OS.
    ''' Presets that carry file data are stored as a "[LINKED]" reference to their preset index
    ''' instead of their data.
    ''' </summary>
    Public Sub Generate_Files_From_Preset_Relation(ByVal strRelation As String, ByVal strOS As String, Optional ByVal strIP_Address As String = "users")

        'List Duplicates Enabled to allow multiple programs in database
        'Build files on Database Preset folder, use Path clearance to Override

        Dim strCorrected_Path As String, strOverride_File_Data As String = ""

        strRelation = strRelation.ToLower

        ' "users" is a marker meaning the currently selected user PC's address.
        If strIP_Address = "users" Then
            strIP_Address = User_PC(idxUser_PC).strIP
        End If

        If Nav.db_Data_File_Presets("first") = True Then
            Do
                ' The walk keeps going after a match, so several presets sharing a relation are
                ' all copied.
                If Data_File_Presets(idxData_File_Presets).strProgram_Relations.ToLower = strRelation Then

                    With Data_File_Presets(idxData_File_Presets)

                        If Mid(.strFile_Directory, 1, Len("(programs)")) = "(programs)" Then
                            ' The Mid call skips the placeholder and the separator after it, then
                            ' appends up to 50 characters. For example, "(programs)\tools\"
                            ' becomes the OS programs folder followed by "tools\".
                            strCorrected_Path = Retrieve_OS_Programs_DIR(strOS) & Mid(.strFile_Directory, Len("(programs)") + 2, 50)
                        ElseIf Mid(.strFile_Directory, 1, Len("(system)")) = "(system)" Then
                            strCorrected_Path = Retrieve_OS_System_DIR(strOS) & Mid(.strFile_Directory, Len("(system)") + 2, 50)
                        ElseIf Mid(.strFile_Directory, 1, Len("(documents)")) = "(documents)" Then
                            strCorrected_Path = Retrieve_OS_Documents_DIR(strOS) & Mid(.strFile_Directory, Len("(documents)") + 2, 50)
                        Else : strCorrected_Path = .strFile_Directory
                        End If

                        If .strFile_Data = "" Then
                            Add.db_User_File_Archive(strIP_Address, .strFile_Name, strCorrected_Path, _
                                       .strFile_Type, .intFile_Size, .intEncrypted, .intCompressed, strOverride_File_Data, _
                                       .blnFile_System, "", True, False, False)
                        Else
                            ' For example, a preset at index 17 is stored with the file data
                            ' "[LINKED]17".
                            Add.db_User_File_Archive(strIP_Address, .strFile_Name, strCorrected_Path, _
                                       .strFile_Type, .intFile_Size, .intEncrypted, .intCompressed, strOverride_File_Data, _
                                       .blnFile_System, "[LINKED]" & idxData_File_Presets, True, False, False)
                        End If

                    End With

                End If
            Loop Until Nav.db_Data_File_Presets("next") = False
        End If


    End Sub

    ''' <summary>
    ''' Works like Generate_Files_From_Preset_Relation but reads Data_MCFiles, matches only the
    ''' relation name after the two-character type code, and skips files whose tag type is "r".
    ''' </summary>
    Public Sub Generate_MCFiles_From_Preset_Relation(ByVal strRelation As String, ByVal strOS As String, Optional ByVal strIP_Address As String = "users")

        'List Duplicates Enabled to allow multiple programs in database
        'Build files on Database Preset folder, use Path clearance to Override

        '** Do not generate files on LANIP servers, LANIP servers cannot be infiltrated without 'LOCAL_ZONE' program

        Dim strCorrected_Path As String, strOverride_File_Data As String = ""

        strRelation = strRelation.ToLower

        If strIP_Address = "users" Then
            strIP_Address = User_PC(idxUser_PC).strIP
        End If

        If Nav.db_Data_MCFiles("first") = True Then
            Do
                ' Eight characters are read starting at position 3. For example, "s*firewall"
                ' yields "firewall". A relation longer than eight characters can never match here.
                ' Only strRelation is lowercased, so the stored name must already be in lowercase.
                If Mid$(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 3, 8) = strRelation Then
                    ' blnCombine_Replace_Types is False here, so replace files keep the type "e"
                    ' and are still generated. An untagged file gives Nothing, which compares
                    ' unequal to "r", so it is generated too.
                    If Retrieve_MCFTag_Type(idxData_MCFiles, True) <> "r" Then

                        With Data_MCFiles(idxData_MCFiles)

                            If Mid(.strFile_Directory, 1, Len("(programs)")) = "(programs)" Then
                                strCorrected_Path = Retrieve_OS_Programs_DIR(strOS) & Mid(.strFile_Directory, Len("(programs)") + 2, 50)
                            ElseIf Mid(.strFile_Directory, 1, Len("(system)")) = "(system)" Then
                                strCorrected_Path = Retrieve_OS_System_DIR(strOS) & Mid(.strFile_Directory, Len("(system)") + 2, 50)
                            ElseIf Mid(.strFile_Directory, 1, Len("(documents)")) = "(documents)" Then
                                strCorrected_Path = Retrieve_OS_Documents_DIR(strOS) & Mid(.strFile_Directory, Len("(documents)") + 2, 50)
                            Else : strCorrected_Path = .strFile_Directory
                            End If

                            If .strFile_Data = "" Then
                                Add.db_User_File_Archive(strIP_Address, .strFile_Name, strCorrected_Path, _
                                           .strFile_Type, .intFile_Size, .intEncrypted, .intCompressed, strOverride_File_Data, _
                                           .blnFile_System, "", True, False, False)
                            Else
                                Add.db_User_File_Archive(strIP_Address, .strFile_Name, strCorrected_Path, _
                                           .strFile_Type, .intFile_Size, .intEncrypted, .intCompressed, strOverride_File_Data, _
                                           .blnFile_System, "[LINKED]" & idxData_MCFiles, True, False, False)
                            End If

                        End With

                    End If
                End If
            Loop Until Nav.db_Data_MCFiles("next") = False
        End If

    End Sub

    Public Function Replace_Linked_File_Data(Optional ByVal idxUser_File_Archive_Index As Short = -1, Optional ByVal blnAutoReplace As Boolean = True) As String


    End Function

#End Region

    Public Function FutureTime(ByVal i As Short, Optional ByVal j As Short = 0, Optional ByVal z As Short = 0, Optional ByVal bln As Boolean = True, Optional ByVal bln2 As Boolean = True) As String


    End Function

    Public Function LocalTime(ByVal mode As String)


    End Function

    Public Function Generate_LANIP_Address(ByVal str As String)
        Return ""
    End Function

End Module
