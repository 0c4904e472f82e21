' Builds the blank table files for the user databases. Each Sub opens one file under the database
' directory, assembles a single header line naming that table's columns, encrypts it and writes it
' as the file's only line. Every Sub follows the same path: it appends column names onto the
' table's own header variable, passes the finished string with that table's recursion count to
' GDM.RFE.Encrypt, then writes the result and closes the file. The Subs touch no common variable
' except strDatabase_DIR, so they can run in any order. Except in the News table, each column name
' goes to GDM.Inflate with a width and a space character, and the order of those calls is the
' order of the columns in the header.
Imports System.IO


Partial Public Module DBAdapter
    ''User Databases
    Partial Public Class Write_Blank_Database

        ''' <summary>
        ''' Writes the finance table header: six columns with Inflate widths of 10+10+25+10+10+20 =
        ''' 85 in total.
        ''' </summary>
        Sub db_User_Finance()
            ' The path is a plain concatenation with no separator added, so strDatabase_DIR must
            ' already end with one; "DB" & "Fin.dat" would give "DBFin.dat". A StreamWriter opened
            ' on a path creates the file or overwrites an existing one, so any rows already in
            ' this table are discarded.
            Dim FileStrWriter As New StreamWriter(strDatabase_DIR & strUser_Finance_FileName)
            ' The header is appended onto whatever strUser_Finance_Field_Headers already holds
            ' rather than onto a fresh empty string, so the line written depends on that
            ' variable's value when the Sub is called.
            strUser_Finance_Field_Headers = strUser_Finance_Field_Headers & GDM.Inflate("AccountNumber", 10, False, " "c) 'Account Number
            strUser_Finance_Field_Headers = strUser_Finance_Field_Headers & GDM.Inflate("ToFrom", 10, False, " "c) 'To Or From Account
            strUser_Finance_Field_Headers = strUser_Finance_Field_Headers & GDM.Inflate("Contact", 25, False, " "c)
            strUser_Finance_Field_Headers = strUser_Finance_Field_Headers & GDM.Inflate("ContactNumber", 10, False, " "c)
            strUser_Finance_Field_Headers = strUser_Finance_Field_Headers & GDM.Inflate("Amount", 10, False, " "c) 'Amount In Dollars
            strUser_Finance_Field_Headers = strUser_Finance_Field_Headers & GDM.Inflate("TimeDate", 20, False, " "c)  'Time & Date Logged
            ' Encrypt receives the complete header and this table's recursion count, and WriteLine
            ' adds a line terminator, so the new file holds exactly one encrypted line.
            FileStrWriter.WriteLine(GDM.RFE.Encrypt(strUser_Finance_Field_Headers, intUser_Finance_Recursions)) 'Write The Field Names Encrypted "Just so no one tampers with it"
            ' Close flushes the writer's buffer and releases the file handle; without it the
            ' header may not reach disk and the file stays open for any later reader.
            FileStrWriter.Close()
        End Sub 'Creates a Datatbase For Users

        ''' <summary>
        ''' Writes the virus table header: 30 columns whose widths total 296, made up of 170 for
        ''' Name through Vs, 6 for the one-letter flags, 85 for AI through ProccessDate, 25 for AV1
        ''' to AV5 and 10 for Total and Upgrd.
        ''' </summary>
        Sub db_User_Virus()
            ' Same path rule as the finance table: the directory string needs its trailing
            ' separator, and any existing file of this name is replaced.
            Dim FileStrWriter As New StreamWriter(strDatabase_DIR & strUser_Virus_FileName)
            ' The header variable is extended in place, so the order of these appends fixes the
            ' column order in the written line.
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Name", 20, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Description", 70, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Purpose", 20, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Class", 10, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Infects", 15, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Size", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Bitrate", 10, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Status", 10, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Quar", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Vs", 5, False, " "c)
            'Slashdot Emulation & Infection Method Values
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("R", 1, False, " "c)
            ' The R column above and these five each get width 1, adding 6 to the total; removing
            ' or reordering one changes the position of every column that follows it in the
            ' header.
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("S", 1, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("F", 1, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("E", 1, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("P", 1, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("M", 1, False, " "c)

            ' AI is 20 wide, one of the three widest columns here after Description at 70, tied
            ' with Name, Purpose and the two date columns.
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("AI", 20, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Malice", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Used", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Build", 10, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Work", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("OrderDate", 20, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("ProccessDate", 20, False, " "c)
            ' AV1 to AV5 are five separate width-5 columns, 25 in all, each added by its own call.
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("AV1", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("AV2", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("AV3", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("AV4", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("AV5", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Total", 5, False, " "c)
            strUser_Virus_Field_Headers = strUser_Virus_Field_Headers & GDM.Inflate("Upgrd", 5, False, " "c)

            ' Uses intUser_Virus_Recursions rather than another table's count; each table has its
            ' own recursion variable, so passing a different one would change the encrypted line
            ' written to this file.
            FileStrWriter.WriteLine(GDM.RFE.Encrypt(strUser_Virus_Field_Headers, intUser_Virus_Recursions)) 'Write The Field Names Encrypted "Just so no one tampers with it"
            FileStrWriter.Close()
        End Sub 'Creates a Datatbase For Users

        ''' <summary>
        ''' Writes the hardware table header: Name at width 30 and five width-5 columns, 55 in
        ''' total.
        ''' </summary>
        Sub db_User_Hardware()
            Dim FileStrWriter As New StreamWriter(strDatabase_DIR & strUser_Hardware_FileName)
            strUser_Hardware_Field_Headers = strUser_Hardware_Field_Headers & GDM.Inflate("Name", 30, False, " "c)
            strUser_Hardware_Field_Headers = strUser_Hardware_Field_Headers & GDM.Inflate("ISBox", 5, False, " "c)
            strUser_Hardware_Field_Headers = strUser_Hardware_Field_Headers & GDM.Inflate("Ammo", 5, False, " "c)
            strUser_Hardware_Field_Headers = strUser_Hardware_Field_Headers & GDM.Inflate("ROF", 5, False, " "c)
            ' Concealability is 14 characters long but is passed with width 5, the same width as
            ' the shorter names around it.
            strUser_Hardware_Field_Headers = strUser_Hardware_Field_Headers & GDM.Inflate("Concealability", 5, False, " "c)
            strUser_Hardware_Field_Headers = strUser_Hardware_Field_Headers & GDM.Inflate("Space", 5, False, " "c)

            ' Encrypted with intUser_Hardware_Recursions and written as the file's only line.
            FileStrWriter.WriteLine(GDM.RFE.Encrypt(strUser_Hardware_Field_Headers, intUser_Hardware_Recursions)) 'Write The Field Names Encrypted "Just so no one tampers with it"
            FileStrWriter.Close()
        End Sub 'Creates a Datatbase For Users

        ''' <summary>
        ''' Writes the company table header: ten named columns totalling 30+20+60+80+10 = 200, then
        ''' BT at 2, USR at 3 and forty numbered columns at width 3 each (120), for 52 columns and
        ''' 325 in total.
        ''' </summary>
        Sub db_User_Companies()
            Dim FileStrWriter As New StreamWriter(strDatabase_DIR & strUser_Companies_FileName)
            ' The first column's name contains a space, which is kept as part of the header text.
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("Company Name", 30, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("Sector", 20, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("Agent1", 20, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("Agent2", 20, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("Agent3", 20, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("Server 1", 20, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("Server 2", 20, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("Server 3", 20, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("Server 4", 20, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("Asset", 10, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("BT", 2, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("USR", 3, False, " "c)
            ' The numbered columns run 01 through 40 without a gap, each added by its own call, so
            ' adding or removing one changes the total width by 3 and the position of every later
            ' column.
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("01", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("02", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("03", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("04", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("05", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("06", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("07", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("08", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("09", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("10", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("11", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("12", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("13", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("14", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("15", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("16", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("17", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("18", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("19", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("20", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("21", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("22", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("23", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("24", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("25", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("26", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("27", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("28", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("29", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("30", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("31", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("32", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("33", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("34", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("35", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("36", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("37", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("38", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("39", 3, False, " "c)
            strUser_Companies_Field_Headers = strUser_Companies_Field_Headers & GDM.Inflate("40", 3, False, " "c)
            ' Encrypted with intUser_Companies_Recursions; the whole 52-column header goes through
            ' Encrypt as one string.
            FileStrWriter.WriteLine(GDM.RFE.Encrypt(strUser_Companies_Field_Headers, intUser_Companies_Recursions)) 'Write The Field Names Encrypted "Just so no one tampers with it"
            FileStrWriter.Close()
        End Sub 'Creates a Databas

        ''' <summary>
        ''' Writes the queue table header: an ID at width 3, a time-date at 20 and two option values
        ''' at 20 each, 63 in total.
        ''' </summary>
        Sub db_User_QUE()
            Dim FileStrWriter As New StreamWriter(strDatabase_DIR & strUser_QUE_FileName)

            ' The names keep their str prefixes, so the header text itself reads strID,
            ' strTime_Date and so on.
            strUser_QUE_Field_Headers = strUser_QUE_Field_Headers & GDM.Inflate("strID", 3, False, " "c) '  Task ID Number  
            strUser_QUE_Field_Headers = strUser_QUE_Field_Headers & GDM.Inflate("strTime_Date", 20, False, " "c) '  Time Date Of Occurance 
            strUser_QUE_Field_Headers = strUser_QUE_Field_Headers & GDM.Inflate("strOpt_Value1", 20, False, " "c) ' Task Option Value 1
            strUser_QUE_Field_Headers = strUser_QUE_Field_Headers & GDM.Inflate("strOpt_Value2", 20, False, " "c) ' Task Option Value 2

            ' Encrypted with intUser_QUE_Recursions, then written and closed like the other
            ' tables.
            FileStrWriter.WriteLine(GDM.RFE.Encrypt(strUser_QUE_Field_Headers, intUser_QUE_Recursions)) 'Write The Field Names Encrypted "Just so no one tampers with it"
            FileStrWriter.Close()
        End Sub 'Creates a Database For Users

        ''' <summary>
        ''' Writes the file archive header: eight Inflate columns totalling 30+50+5+10+10+2+2+2 =
        ''' 111, followed by a plain text tail for the data field.
        ''' </summary>
        Sub db_User_File_Archive()
            Dim FileStrWriter As New StreamWriter(strDatabase_DIR & strUser_File_Archive_FileName)

            ' The directory column is the widest Inflate column in this table at 50.
            strUser_File_Archive_Field_Headers = strUser_File_Archive_Field_Headers & GDM.Inflate("strFile_Name", 30, False, " "c)  ' File Name "that you saved it as"
            strUser_File_Archive_Field_Headers = strUser_File_Archive_Field_Headers & GDM.Inflate("strFile_Directory", 50, False, " "c) 'File Directory "for backup findage"
            strUser_File_Archive_Field_Headers = strUser_File_Archive_Field_Headers & GDM.Inflate("Type", 5, False, " "c)
            strUser_File_Archive_Field_Headers = strUser_File_Archive_Field_Headers & GDM.Inflate("Date", 10, False, " "c)
            strUser_File_Archive_Field_Headers = strUser_File_Archive_Field_Headers & GDM.Inflate("Size", 10, False, " "c) 'Files Print Size "for size of virus reasons"
            ' The names "E " and "C " include a trailing space and get width 2, the same width as
            ' FS.
            strUser_File_Archive_Field_Headers = strUser_File_Archive_Field_Headers & GDM.Inflate("E ", 2, False, " "c)
            strUser_File_Archive_Field_Headers = strUser_File_Archive_Field_Headers & GDM.Inflate("C ", 2, False, " "c)
            strUser_File_Archive_Field_Headers = strUser_File_Archive_Field_Headers & GDM.Inflate("FS", 2, False, " "c)
            ' This tail is appended directly without Inflate, so it has no width argument; the 840
            ' is only text inside the header, and nothing in this Sub reserves or checks that
            ' length.
            strUser_File_Archive_Field_Headers = strUser_File_Archive_Field_Headers & "strFile_Data   840 CHARACTERS RESERVED FOR THIS FIELD"
            ' The tail is encrypted together with the Inflate columns as one string under
            ' intUser_File_Archive_Recursions.
            FileStrWriter.WriteLine(GDM.RFE.Encrypt(strUser_File_Archive_Field_Headers, intUser_File_Archive_Recursions)) 'Write The Field Names Encrypted "Just so no one tampers with it"
            FileStrWriter.Close()
        End Sub 'Creates a Datatbase For Users

        ''' <summary>
        ''' Writes the servers table header: eighteen columns totalling 190, six of them width-1
        ''' columns whose names are empty strings, so they hold a position in the layout without a
        ''' visible name.
        ''' </summary>
        Sub db_User_Servers()
            Dim FileStrWriter As New StreamWriter(strDatabase_DIR & strUser_Servers_FileName)

            ' Both address columns are 16 wide, together the first 32 of the 190.
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("WANIP_Address", 16, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("LANIP_Address", 16, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("strName", 30, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("Bench", 5, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("Band", 5, False, " "c)
            ' An empty name still counts as a column here; deleting one of these lines removes a
            ' width-1 slot and moves every later column one place earlier.
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("", 1, False, " "c) ' c
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("", 1, False, " "c) ' honey
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("OS Preset", 10, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("Name", 4, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("Pass", 4, False, " "c)
            ' Four more unnamed width-1 columns come between Pass and Programs, so Programs starts
            ' 4 places after Pass ends.
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("", 1, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("", 1, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("", 1, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("", 1, False, " "c)
            ' Programs is 19 wide; the last three columns after it add 30, 30 and 15.
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("Programs", 19, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("strDescription", 30, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("Running Ports", 30, False, " "c)
            strUser_Servers_Field_Headers = strUser_Servers_Field_Headers & GDM.Inflate("Times Hacked", 15, False, " "c)

            ' Encrypted with intUser_Servers_Recursions and written as the file's only line.
            FileStrWriter.WriteLine(GDM.RFE.Encrypt(strUser_Servers_Field_Headers, intUser_Servers_Recursions)) 'Write The Field Names Encrypted "Just so no one tampers with it"
            FileStrWriter.Close()
        End Sub 'Creates a Datatbase For Users

        ''' <summary>
        ''' Writes the missions table header: seventeen columns totalling 312, where Mission Title
        ''' and the last two columns take 60 each, 180 of that total.
        ''' </summary>
        Sub db_User_Missions()
            Dim FileStrWriter As New StreamWriter(strDatabase_DIR & strUser_Missions_FileName)
            ' Only the string literal and the width passed to Inflate affect the header; the
            ' trailing comments on these lines name other variables that are not used in this Sub.
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("GM", 2, False, " "c) 'mission base Level
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("TM", 2, False, " "c) 'mission Title
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("Funding Company", 30, False, " "c) 'strD2_Mission_Posting_Company
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("Agent Contact", 20, False, " "c) 'strD2_Mission_Posting_Resource_Title 
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("Target Company", 30, False, " "c) 'strD2_Mission_Target_Company
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("Target Server", 20, False, " "c) 'Server Known Title
            ' TE, TL and ML are each 2 wide, matching GM and TM at the start.
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("TE", 2, False, " "c) 'strOpt_End_Level
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("TL", 2, False, " "c) 'strOpt_Transfer_Level 
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("ML", 2, False, " "c) 'strOpt_Mission_Title
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("Mission Title", 60, False, " "c) 'strOpt_Mission_Title
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("L", 2, False, " "c) 'mission base Level
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("Paymt", 5, False, " "c) 'strD2_Mission_Payment_Amount 
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("DL", 5, False, " "c) 'strOpt_Deliver_Level
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("FT", 5, False, " "c) 'strOpt_Files_Transfered_Amount
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("DOD", 5, False, " "c) 'strOpt_Degree_of_Demand 
            ' The two widest columns come last, so changing either width does not move any earlier
            ' column.
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("To be Continued Mission", 60, False, " "c)
            strUser_Missions_Field_Headers = strUser_Missions_Field_Headers & GDM.Inflate("Retaliation", 60, False, " "c) ' recall retaliation mission 

            ' Encrypted with intUser_Missions_Recursions, then written and closed.
            FileStrWriter.WriteLine(GDM.RFE.Encrypt(strUser_Missions_Field_Headers, intUser_Missions_Recursions)) 'Write The Field Names Encrypted "Just so no one tampers with it"
            FileStrWriter.Close()
        End Sub 'Creates a Database For Users

        ''' <summary>
        ''' Builds the news header from four literal pieces with their own spacing instead of
        ''' Inflate, so it has no width arguments; joined, it reads "Topic   Date   Newspaper
        ''' &gt;&gt; Content".
        ''' </summary>
        Sub db_User_News()
            Dim FileStrWriter As New StreamWriter(strDatabase_DIR & strUser_News_FileName)
            ' The trailing spaces inside each literal are the only separation between names;
            ' removing them would run the names together.
            strUser_News_Field_Headers = strUser_News_Field_Headers & "Topic   " 'New Sub-Topic of News
            strUser_News_Field_Headers = strUser_News_Field_Headers & "Date   " 'Date and Time of News to Display
            strUser_News_Field_Headers = strUser_News_Field_Headers & "Newspaper   " 'Where the news came From to Display
            strUser_News_Field_Headers = strUser_News_Field_Headers & ">> Content" ' content of the news.... 

            ' Same encrypt, write and close sequence as the other tables, using
            ' intUser_News_Recursions.
            FileStrWriter.WriteLine(GDM.RFE.Encrypt(strUser_News_Field_Headers, intUser_News_Recursions)) 'Write The Field Names Encrypted "Just so no one tampers with it"
            FileStrWriter.Close()
        End Sub 'Creates a Database For Users
    End Class
End Module
