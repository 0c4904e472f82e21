' Loads several record tables from files in the database directory into in-memory arrays, one
' function per table. Each function checks its file with Test_Filepath, opens a StreamReader,
' decrypts and stores the first line as the field headers, then decrypts each later line with the
' table's recursion count and fills the next array slot. It then marks the slot active and
' advances that table's record counters along with the shared idxCurrent. User_Servers, User_News,
' Data_People and Data_Computers split records on delimiters, while Data_Hardware, Data_Buildings
' and Data_Servers cut them at fixed character widths. An exception while filling a record closes
' the reader and returns False; reaching the end of the stream returns True.
Imports System.IO
Imports Tools.Tools
Imports RFE

Partial Public Module DBAdapter
#Region "Database Declarations"

    ' User_Servers 
    Partial Public Class Read_Database

        ''' <summary>
        ''' Reads the user server table, one comma-free '|' separated record per line, with the
        ''' field layout chosen by Patch_115.
        ''' </summary>
        Public Function db_User_Servers() As Boolean
            Dim idxUser_Servers As Short
            ' The counters and idxCurrent are zeroed first, so a reload overwrites the array from
            ' slot 0 rather than appending after earlier records.
            idxCurrent = 0
            intUser_Servers_Records = 0
            intUser_Servers_Actual_Records = 0

            ' A missing file is not a failure here: a blank table is written through
            ' Write_Blank_DB and the function reports True with zero records loaded, unlike the
            ' Data_ readers below, which return False.
            If Not Test_Filepath(strUser_Servers_FileName) Then
                Write_Blank_DB.db_User_Servers()
                Return True
            End If

            Dim srdUser_Servers As New StreamReader(strDatabase_DIR & strUser_Servers_FileName)

            ' READ RECORD FIELD HEADERS
            strUser_Servers_Field_Headers = RFE.Decrypt(srdUser_Servers.ReadLine, intUser_Servers_Recursions)

            ' READ VALUES
            While srdUser_Servers.Peek <> -1
                ' Each line is decrypted with the same recursion count used for the header line,
                ' so both must have been written with that count.
                Dim strRecord As String = RFE.Decrypt(srdUser_Servers.ReadLine, intUser_Servers_Recursions)
                ' Lines that decrypt to an empty string are skipped without using an array slot or
                ' changing any counter.
                If strRecord <> "" Then
                    ' strFields(100) holds indexes 0 to 100; a layout index above 100 raises an
                    ' exception, which the Catch turns into a False result.
                    Dim strFields(100) As String
                    Try
                        If Parse_to_Array(strRecord, strFields, "|") Then
                            ' When Patch_115 is False, field 0 carries an owner code, so every
                            ' later field sits one index higher than in the Else branch (WAN
                            ' address at 1 here, at 0 there).
                            If Not Patch_115 Then
                                ' The owner is stored as whatever cint_to_Owner returns for the
                                ' numeric code; a non-numeric or out-of-range code throws and ends
                                ' the load with False.
                                User_Servers(idxUser_Servers).strOwner = cint_to_Owner(CType(strFields(0).Trim, Short))
                                User_Servers(idxUser_Servers).strWANIP_Address = strFields(1).Trim
                                User_Servers(idxUser_Servers).strLANIP_Address = strFields(2).Trim
                                User_Servers(idxUser_Servers).strName = strFields(3).Trim
                                User_Servers(idxUser_Servers).intBenchmark = CType(strFields(4).Trim, Short)
                                User_Servers(idxUser_Servers).intBandwidth = CType(strFields(5).Trim, Short)
                                User_Servers(idxUser_Servers).strAntivirus = cInt_to_VClass(CType(strFields(6), Short)).Trim
                                User_Servers(idxUser_Servers).intSecurity_Level = CType(strFields(7).Trim, Short)
                                User_Servers(idxUser_Servers).strOS_Preset = strFields(8).Trim
                                User_Servers(idxUser_Servers).idxLogin_Username = CType(strFields(9).Trim, Short)
                                User_Servers(idxUser_Servers).idxLogin_Password = CType(strFields(10).Trim, Short)
                                ' Flag columns are stored as numbers and turned into Booleans
                                ' through cint_to_bln, so these fields must hold numeric text.
                                User_Servers(idxUser_Servers).blnStatic_IP = cint_to_bln(CType(strFields(11), Short))

                                User_Servers(idxUser_Servers).blnIS_Server = cint_to_bln(CType(strFields(12), Short))
                                User_Servers(idxUser_Servers).blnSystem_Operable = cint_to_bln(CType(strFields(13), Short))
                                User_Servers(idxUser_Servers).blnArchive_Created = cint_to_bln(CType(strFields(14), Short))

                                Dim blnInstalled_Programs() As Boolean
                                ' The flag array gets one entry per row of CFG.Preset_Programs, so
                                ' the record must carry exactly that many flag columns in preset
                                ' order.
                                ReDim blnInstalled_Programs(CFG.Preset_Programs.GetLength(0) - 1)
                                For idxPrograms As Short = 0 To CFG.Preset_Programs.GetLength(0) - 1
                                    ' Flags start at field 15. With 10 preset programs they occupy
                                    ' fields 15 to 24, the description is field 25, the running
                                    ' ports field 26 and the hack count field 27.
                                    blnInstalled_Programs(idxPrograms) = cint_to_bln(CType(strFields(15 + idxPrograms), Short))
                                Next
                                User_Servers(idxUser_Servers).Installed_Programs = blnInstalled_Programs
                                ' These trailing fields are located after the flag columns, so
                                ' changing the number of preset programs moves them and older
                                ' files will then be read with shifted fields.
                                User_Servers(idxUser_Servers).strDescription = strFields(15 + CFG.Preset_Programs.GetLength(0)).Trim
                                User_Servers(idxUser_Servers).strRunning_Ports = strFields(16 + CFG.Preset_Programs.GetLength(0)).Trim
                                User_Servers(idxUser_Servers).intTimes_Hacked = CType(strFields(17 + CFG.Preset_Programs.GetLength(0)).Trim, Short)
                            Else
                                ' This layout has no owner column and leaves strOwner untouched,
                                ' so the slot keeps whatever owner value it already held.
                                User_Servers(idxUser_Servers).strWANIP_Address = strFields(0).Trim
                                User_Servers(idxUser_Servers).strLANIP_Address = strFields(1).Trim
                                User_Servers(idxUser_Servers).strName = strFields(2).Trim
                                User_Servers(idxUser_Servers).intBenchmark = CType(strFields(3).Trim, Short)
                                User_Servers(idxUser_Servers).intBandwidth = CType(strFields(4).Trim, Short)
                                User_Servers(idxUser_Servers).strAntivirus = cInt_to_VClass(CType(strFields(5), Short)).Trim
                                User_Servers(idxUser_Servers).intSecurity_Level = CType(strFields(6).Trim, Short)
                                User_Servers(idxUser_Servers).strOS_Preset = strFields(7).Trim
                                User_Servers(idxUser_Servers).idxLogin_Username = CType(strFields(8).Trim, Short)
                                User_Servers(idxUser_Servers).idxLogin_Password = CType(strFields(9).Trim, Short)
                                User_Servers(idxUser_Servers).blnStatic_IP = cint_to_bln(CType(strFields(10), Short))
                                User_Servers(idxUser_Servers).blnIS_Server = cint_to_bln(CType(strFields(11), Short))
                                User_Servers(idxUser_Servers).blnSystem_Operable = cint_to_bln(CType(strFields(12), Short))
                                User_Servers(idxUser_Servers).blnArchive_Created = cint_to_bln(CType(strFields(13), Short))

                                Dim blnInstalled_Programs() As Boolean
                                ReDim blnInstalled_Programs(CFG.Preset_Programs.GetLength(0) - 1)
                                For idxPrograms As Short = 0 To CFG.Preset_Programs.GetLength(0) - 1
                                    ' Flags start at field 14 in this layout. With 10 presets they
                                    ' fill 14 to 23, followed by the description at 24, the ports
                                    ' at 25 and the hack count at 26.
                                    blnInstalled_Programs(idxPrograms) = cint_to_bln(CType(strFields(14 + idxPrograms), Short))
                                Next
                                User_Servers(idxUser_Servers).Installed_Programs = blnInstalled_Programs
                                User_Servers(idxUser_Servers).strDescription = strFields(14 + CFG.Preset_Programs.GetLength(0)).Trim
                                User_Servers(idxUser_Servers).strRunning_Ports = strFields(15 + CFG.Preset_Programs.GetLength(0)).Trim
                                User_Servers(idxUser_Servers).intTimes_Hacked = CType(strFields(16 + CFG.Preset_Programs.GetLength(0)).Trim, Short)
                            End If
                        End If
                        ' A non-empty LAN address switches blnFirewall on; an empty one leaves the
                        ' flag as it was in the slot.
                        If User_Servers(idxUser_Servers).strLANIP_Address <> "" Then
                            User_Servers(idxUser_Servers).blnFirewall = True
                        End If

                        ' The slot is marked active and the counters advance even when
                        ' Parse_to_Array returns False, so such a line still consumes a slot.
                        User_Servers(idxUser_Servers).blnActive_Record = True
                        idxUser_Servers += 1
                        intUser_Servers_Records += 1
                        intUser_Servers_Actual_Records += 1
                        ' idxCurrent ends equal to the number of records loaded, which is the next
                        ' free slot.
                        idxCurrent = intUser_Servers_Records
                    Catch
                        srdUser_Servers.Close()
                        Return False
                    End Try
                End If
            End While
            srdUser_Servers.Close()
            Return True
        End Function
        ''' <summary>
        ''' Reads the user news table, where a line starting with "*" continues the body text of the
        ''' previous article instead of starting a new record.
        ''' </summary>
        Public Function db_User_News() As Boolean
            Dim idxUser_News As Short
            idxCurrent = 0
            intUser_News_Records = 0
            intUser_News_Actual_Records = 0

            ' As with User_Servers, a missing file produces a blank table and a True result.
            If Not Test_Filepath(strUser_News_FileName) Then
                Write_Blank_DB.db_User_News()
                Return True
            End If

            Dim srdUser_News As New StreamReader(strDatabase_DIR & strUser_News_FileName)

            ' READ RECORD FIELD HEADERS
            strUser_News_Field_Headers = RFE.Decrypt(srdUser_News.ReadLine, intUser_News_Recursions)

            ' READ VALUES
            While srdUser_News.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srdUser_News.ReadLine, intUser_News_Recursions)
                If strRecord <> "" Then
                    ' strFields(4) gives five slots, indexes 0 to 4, which is enough for either
                    ' layout's three or four fields.
                    Dim strFields(4) As String
                    Try
                        ' Only lines without a leading "*" are parsed as article headers; all
                        ' others go to the Else branch as content.
                        If Mid(strRecord, 1, 1) <> "*" Then
                            ' The separator is the three-character sequence "]|[", so a single "|"
                            ' inside a topic or newspaper name does not split the field.
                            If Parse_to_Array(strRecord, strFields, "]|[") Then
                                ' As in db_User_Servers, Patch_115 False means an owner code leads
                                ' the record and shifts topic, date and newspaper up by one index.
                                If Not Patch_115 Then
                                    User_News(idxUser_News).strOwner = cint_to_Owner(CType(strFields(0).Trim, Short))
                                    User_News(idxUser_News).strTopic = strFields(1).Trim
                                    User_News(idxUser_News).strDate = strFields(2).Trim
                                    User_News(idxUser_News).strNewspaper = strFields(3).Trim
                                Else
                                    User_News(idxUser_News).strTopic = strFields(0).Trim
                                    User_News(idxUser_News).strDate = strFields(1).Trim
                                    User_News(idxUser_News).strNewspaper = strFields(2).Trim
                                End If
                                ' Unlike db_User_Servers, the slot and counters advance only when
                                ' Parse_to_Array returns True.
                                User_News(idxUser_News).blnActive_Record = True
                                idxUser_News += 1
                                intUser_News_Records += 1
                                intUser_News_Actual_Records += 1
                                idxCurrent = intUser_News_Records
                            End If
                        Else
                            ' The leading "*" is dropped and up to 999 following characters are
                            ' appended to the newest article. "*Storm hits" adds "Storm hits", and
                            ' several continuation lines are joined in file order with no
                            ' separator. A continuation line before any header would index slot
                            ' -1, and the Catch would turn that into False.
                            User_News(idxUser_News - 1).strContent &= Mid(strRecord, 2, 999)
                        End If
                    Catch
                        srdUser_News.Close()
                        Return False
                    End Try
                End If
            End While
            srdUser_News.Close()
            Return True
        End Function
        ''' <summary>
        ''' Reads the people table, whose fields are separated by "§". A missing file returns False
        ''' without writing a blank table, and the record counters are only incremented here, never
        ''' reset.
        ''' </summary>
        Public Function db_Data_People() As Boolean
            Dim idxData_People As Short
            idxCurrent = 0

            ' The field array is declared once, outside the loop, and reused for every record.
            Dim strFields(7) As String
            If Not Test_Filepath(strData_People_FileName) Then Return False
            Dim srdData_People As New StreamReader(strDatabase_DIR & strData_People_FileName)

            ' READ RECORD FIELD HEADERS
            strData_People_Field_Headers = RFE.Decrypt(srdData_People.ReadLine, intData_People_Recursions)

            ' READ VALUES
            While srdData_People.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srdData_People.ReadLine, intData_People_Recursions)
                If strRecord <> "" Then
                    Try
                        ' Field values are stored exactly as parsed, without Trim, unlike the
                        ' other delimited tables.
                        If Parse_to_Array(strRecord, strFields, "§") Then
                            Data_People(idxData_People).strName = strFields(0)
                            ' The picture file number must be numeric text that fits in a Short,
                            ' or the load stops with False.
                            Data_People(idxData_People).intPicture_File = CType(strFields(1), Short)
                            Data_People(idxData_People).strLocation = strFields(2)
                            Data_People(idxData_People).strAccount_Number = strFields(3)
                            Data_People(idxData_People).strPhone_Number = strFields(4)
                            Data_People(idxData_People).strStreet_Address = strFields(5)
                            Data_People(idxData_People).strEMail_Address = strFields(6)

                            Data_People(idxData_People).blnActive_Record = True
                            idxData_People += 1
                            intData_People_Records += 1
                            intData_People_Actual_Records += 1
                            idxCurrent = intData_People_Records
                        End If
                    Catch
                        srdData_People.Close()
                        Return False
                    End Try
                End If
            End While
            srdData_People.Close()
            Return True
        End Function
        ''' <summary>
        ''' Reads the computer catalogue, '|' separated, returning False if the file is missing; as
        ''' with db_Data_People the counters are not reset.
        ''' </summary>
        Public Function db_Data_Computers() As Boolean
            Dim idxData_Computers As Short
            idxCurrent = 0
            Dim strFields(20) As String
            If Not Test_Filepath(strData_Computers_FileName) Then Return False
            Dim srdData_Computers As New StreamReader(strDatabase_DIR & strData_Computers_FileName)

            ' READ RECORD FIELD HEADERS
            strData_Computers_Field_Headers = RFE.Decrypt(srdData_Computers.ReadLine, intData_Computers_Recursions)

            ' READ VALUES
            While srdData_Computers.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srdData_Computers.ReadLine, intData_Computers_Recursions)
                If strRecord <> "" Then
                    Try
                        If Parse_to_Array(strRecord, strFields, "|") Then
                            Data_Computers(idxData_Computers).strName = strFields(0).Trim
                            ' Only the base picture name is stored in the file; ".jpg" is appended
                            ' on load, so "pc01" becomes "pc01.jpg".
                            Data_Computers(idxData_Computers).strPicture = strFields(1).Trim & ".jpg"
                            Data_Computers(idxData_Computers).strCPU = strFields(2).Trim
                            Data_Computers(idxData_Computers).strMemory = strFields(3).Trim
                            Data_Computers(idxData_Computers).strVideo_Card = strFields(4).Trim
                            Data_Computers(idxData_Computers).strHard_Drive = strFields(5).Trim
                            Data_Computers(idxData_Computers).blnModem = cint_to_bln(CType(strFields(6).Trim, Short))
                            Data_Computers(idxData_Computers).blnLAN = cint_to_bln(CType(strFields(7).Trim, Short))
                            Data_Computers(idxData_Computers).blnWireless = cint_to_bln(CType(strFields(8).Trim, Short))
                            Data_Computers(idxData_Computers).blnOptical = cint_to_bln(CType(strFields(9).Trim, Short))
                            Data_Computers(idxData_Computers).intPrice = CType(strFields(10).Trim, Short)
                            Data_Computers(idxData_Computers).intRating = CType(strFields(11).Trim, Short)
                            ' Size is converted to Integer rather than Short, so it can exceed
                            ' 32767 where the price and rating fields cannot.
                            Data_Computers(idxData_Computers).intSize = CType(strFields(12).Trim, Integer)
                        End If

                        ' The slot is marked active and the counters advance even when
                        ' Parse_to_Array returns False.
                        Data_Computers(idxData_Computers).blnActive_Record = True
                        idxData_Computers += 1
                        intData_Computers_Records += 1
                        intData_Computers_Actual_Records += 1
                        idxCurrent = intData_Computers_Records
                    Catch
                        srdData_Computers.Close()
                        Return False
                    End Try
                End If
            End While
            srdData_Computers.Close()
            Return True
        End Function
        ''' <summary>
        ''' Reads the hardware table from fixed-width columns addressed through a running 1-based
        ''' position, returning False if the file is missing.
        ''' </summary>
        Public Function db_Data_Hardware() As Boolean
            Dim idxData_Hardware As Short
            idxCurrent = 0
            If Not Test_Filepath(strData_Hardware_FileName) Then Return False
            Dim srdData_Hardware As New StreamReader(strDatabase_DIR & strData_Hardware_FileName)
            'READ RECORD FIELD HEADERS
            strData_Hardware_Field_Headers = RFE.Decrypt(srdData_Hardware.ReadLine, intData_Hardware_Recursions)

            ' READ VALUES
            While srdData_Hardware.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srdData_Hardware.ReadLine, intData_Hardware_Recursions)
                ' intCurrPos starts at 1 because Mid counts characters from 1; each step adds the
                ' width just read.
                Dim intCurrPos As Integer = 1
                If strRecord <> "" Then
                    Try
                        ' Columns: name 1 to 30, ISP box flag 31 to 32, description 33 to 92, then
                        ' eight five-character numbers from 93 up to 132, so a full record is 132
                        ' characters long.
                        Data_Hardware(idxData_Hardware).strName = Mid(strRecord, intCurrPos, 30).Trim
                        intCurrPos += 30
                        ' Mid returns an empty string past the end of a short line, and converting
                        ' that empty text to Short throws, so a truncated record stops the load
                        ' with False.
                        Data_Hardware(idxData_Hardware).blnISPBox = cint_to_bln(CType(Mid(strRecord, intCurrPos, 2).Trim, Short))
                        intCurrPos += 2
                        Data_Hardware(idxData_Hardware).strDescription = Mid(strRecord, intCurrPos, 60).Trim
                        intCurrPos += 60
                        ' Each numeric column is trimmed before conversion, so right- or
                        ' left-padded numbers both read correctly, but values must fit in a Short.
                        Data_Hardware(idxData_Hardware).intAmmo = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        Data_Hardware(idxData_Hardware).intROF = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        Data_Hardware(idxData_Hardware).intConcealability = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        Data_Hardware(idxData_Hardware).intRequired_Strength = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        Data_Hardware(idxData_Hardware).intRequired_Dexterity = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        Data_Hardware(idxData_Hardware).intRequired_Intelligence = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        Data_Hardware(idxData_Hardware).intRequired_Space = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        Data_Hardware(idxData_Hardware).intPrice = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        ' The final advance leaves intCurrPos at 133, one past the last column;
                        ' nothing reads it afterwards.
                        intCurrPos += 5

                        Data_Hardware(idxData_Hardware).blnActive_Record = True
                        idxData_Hardware += 1
                        intData_Hardware_Records += 1
                        intData_Hardware_Actual_Records += 1
                        idxCurrent = intData_Hardware_Records
                    Catch
                        srdData_Hardware.Close()
                        Return False
                    End Try
                End If
            End While
            srdData_Hardware.Close()
            Return True
        End Function
        ''' <summary>
        ''' Reads the buildings table from fixed-width columns, returning False if the file is
        ''' missing.
        ''' </summary>
        Public Function db_Data_Buildings() As Boolean
            Dim idxData_Buildings As Short
            idxCurrent = 0

            If Not Test_Filepath(strData_Buildings_FileName) Then Return False
            Dim srdData_Buildings As New StreamReader(strDatabase_DIR & strData_Buildings_FileName)

            ' READ RECORD FIELD HEADERS
            strData_Buildings_Field_Headers = RFE.Decrypt(srdData_Buildings.ReadLine, intData_Buildings_Recursions)

            ' READ VALUES
            While srdData_Buildings.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srdData_Buildings.ReadLine, intData_Buildings_Recursions)
                Dim intCurrPos As Integer = 1
                If strRecord <> "" Then
                    Try
                        ' Columns: name 1 to 30, location 31 to 45, floors 46 to 50, guards 51 to
                        ' 55, cameras 56 to 60, security text 61 to 75, employees 76 to 80,
                        ' visitors 81 to 85.
                        Data_Buildings(idxData_Buildings).strName = Mid(strRecord, intCurrPos, 30).Trim
                        intCurrPos += 30
                        Data_Buildings(idxData_Buildings).strLocation = Mid(strRecord, intCurrPos, 15).Trim
                        intCurrPos += 15
                        Data_Buildings(idxData_Buildings).intFloors = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        Data_Buildings(idxData_Buildings).intGuards = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        Data_Buildings(idxData_Buildings).intCameras = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        ' The security column is kept as trimmed text, not converted, so any
                        ' wording is accepted.
                        Data_Buildings(idxData_Buildings).strSecurity = Mid(strRecord, intCurrPos, 15).Trim
                        intCurrPos += 15
                        Data_Buildings(idxData_Buildings).intEmployees = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5
                        Data_Buildings(idxData_Buildings).intVisitors = CType(Mid(strRecord, intCurrPos, 5).Trim, Short)
                        intCurrPos += 5

                        Data_Buildings(idxData_Buildings).blnActive_Record = True
                        idxData_Buildings += 1
                        intData_Buildings_Records += 1
                        intData_Buildings_Actual_Records += 1
                        idxCurrent = intData_Buildings_Records
                    Catch
                        srdData_Buildings.Close()
                        Return False
                    End Try
                End If
            End While
            srdData_Buildings.Close()
            Return True
        End Function
        ''' <summary>
        ''' Reads the server table from fixed-width columns, ending with one flag character per
        ''' preset program and a free-form ports string; returns False if the file is missing.
        ''' </summary>
        Public Function db_Data_Servers() As Boolean
            Dim idxData_Servers As Short
            idxCurrent = 0

            If Not Test_Filepath(strData_Servers_FileName) Then Return False
            Dim srdData_Servers As New StreamReader(strDatabase_DIR & strData_Servers_FileName)

            ' READ RECORD FIELD HEADERS
            strData_Servers_Field_Headers = RFE.Decrypt(srdData_Servers.ReadLine, intData_Servers_Recursions)

            ' READ VALUES
            While srdData_Servers.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srdData_Servers.ReadLine, intData_Servers_Recursions)
                Dim intCurrPos As Integer = 1
                If strRecord <> "" Then
                    Try
                        ' Columns: game flag 1 to 3, name 4 to 33, description 34 to 103, email
                        ' 104 to 133, static IP flag 134 to 143, WAN address 144 to 163.
                        Data_Servers(idxData_Servers).blnGame_Server = cint_to_bln(CType(Mid(strRecord, intCurrPos, 3).Trim, Short))
                        intCurrPos += 3
                        Data_Servers(idxData_Servers).strName = Mid(strRecord, intCurrPos, 30).Trim
                        intCurrPos += 30
                        Data_Servers(idxData_Servers).strDescription = Mid(strRecord, intCurrPos, 70).Trim
                        intCurrPos += 70
                        Data_Servers(idxData_Servers).strServer_Email = Mid(strRecord, intCurrPos, 30).Trim
                        intCurrPos += 30
                        ' These ten-character flags go through CType to Boolean, which accepts
                        ' "True" or "False" in any case or a number (non-zero is True); empty or
                        ' other text throws and ends the load.
                        Data_Servers(idxData_Servers).blnStatic_IP = CType(Mid(strRecord, intCurrPos, 10).Trim, Boolean)
                        intCurrPos += 10
                        Data_Servers(idxData_Servers).strWANIP_Address = Mid(strRecord, intCurrPos, 20).Trim
                        intCurrPos += 20
                        Data_Servers(idxData_Servers).blnLANIP_Address = CType(Mid(strRecord, intCurrPos, 10).Trim, Boolean)
                        intCurrPos += 10
                        ' Security, benchmark and bandwidth take ten characters each at 174, 184
                        ' and 194; antivirus and OS preset are text columns at 204 and 214.
                        Data_Servers(idxData_Servers).intSecurity_Level = CType(Mid(strRecord, intCurrPos, 10).Trim, Short)
                        intCurrPos += 10
                        Data_Servers(idxData_Servers).intBenchmark = CType(Mid(strRecord, intCurrPos, 10).Trim, Short)
                        intCurrPos += 10
                        Data_Servers(idxData_Servers).intBandwidth = CType(Mid(strRecord, intCurrPos, 10).Trim, Short)
                        intCurrPos += 10
                        Data_Servers(idxData_Servers).strAntivirus = Mid(strRecord, intCurrPos, 10).Trim
                        intCurrPos += 10
                        Data_Servers(idxData_Servers).strOS_Preset = Mid(strRecord, intCurrPos, 10).Trim
                        intCurrPos += 10
                        ' The username and password indexes are four-character numbers at 224 and
                        ' 228.
                        Data_Servers(idxData_Servers).idxLogin_Username = CType(Mid(strRecord, intCurrPos, 4).Trim, Short)
                        intCurrPos += 4
                        Data_Servers(idxData_Servers).idxLogin_Password = CType(Mid(strRecord, intCurrPos, 4).Trim, Short)
                        intCurrPos += 4
                        ' Program flags begin at column 232, one character each, with one flag per
                        ' preset program in CFG.Preset_Programs order.
                        Dim blnInstalled_Programs() As Boolean
                        ReDim blnInstalled_Programs(CFG.Preset_Programs.GetLength(0) - 1)
                        For idxPrograms As Short = 0 To CFG.Preset_Programs.GetLength(0) - 1
                            ' Each flag character is converted without Trim, so a space in a flag
                            ' column throws and the load returns False.
                            blnInstalled_Programs(idxPrograms) = cint_to_bln(CType(Mid(strRecord, intCurrPos, 1), Short))
                            intCurrPos += 1
                        Next
                        Data_Servers(idxData_Servers).Installed_Programs = blnInstalled_Programs
                        ' One character after the last flag is skipped. With 10 presets the flags
                        ' fill 232 to 241, column 242 is skipped and the ports start at 243.
                        intCurrPos += 1
                        ' Up to 200 characters of ports are kept untrimmed, including any trailing
                        ' padding; a line ending before this point yields an empty string.
                        Data_Servers(idxData_Servers).strRunning_Ports = Mid(strRecord, intCurrPos, 200)
                        Data_Servers(idxData_Servers).blnActive_Record = True
                        idxData_Servers += 1
                        intData_Servers_Records += 1
                        intData_Servers_Actual_Records += 1
                        idxCurrent = intData_Servers_Records
                    Catch
                        srdData_Servers.Close()
                        Return False
                    End Try
                End If
            End While
            ' The reader is closed only on the two exit paths shown; an exception thrown outside
            ' the Try, such as from Decrypt, leaves it open.
            srdData_Servers.Close()
            Return True
        End Function
    End Class
#End Region
End Module
