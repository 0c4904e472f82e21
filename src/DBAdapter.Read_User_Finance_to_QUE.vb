' Loads five per-user tables (finance, virus, hardware, companies and queue) from their files into
' the shared arrays User_Finance, User_Virus, User_Hardware, User_Companies and User_QUE. Each
' reader resets its counters and falls back when Test_Filepath reports no file. Otherwise it
' stores the first line as that table's field headers and turns each later non-empty line into one
' array entry, after passing it through RFE.Decrypt with the table's recursion count. The first
' four tables use fixed-width columns cut with Mid, while the queue splits each line on "]|[".
' Patch_115 decides whether a leading owner column is present, so it must match the layout the
' files were written with. Every reader returns False on the first line it cannot parse and True
' otherwise, and all of them overwrite the shared idxCurrent.
Partial Public Module DBAdapter
    Partial Public Class Read_Database
        ''' <summary>
        ''' Returns True when the file is missing or every line loads, and False as soon as a line
        ''' fails. With Patch_115 False a record is 95 characters: owner 1-10, account 11-20,
        ''' to/from 21-30, contact 31-55, contact number 56-65, amount 66-75 and time/date 76-95.
        ''' With Patch_115 True the owner column is absent and every later field shifts left by 10,
        ''' so amount sits at 56-65.
        ''' </summary>
        Public Function db_User_Finance() As Boolean
            ' Write position into User_Finance, starting at 0; it only advances after a record
            ' parses, so skipped blank lines leave no gaps in the array.
            Dim idxFileData As Short
            ' Counters are zeroed before the file check, so a missing file still leaves the table
            ' reported as empty rather than showing counts from an earlier load.
            idxCurrent = 0
            intUser_Finance_Records = 0
            intUser_Finance_Actual_Records = 0
            ' With no file, Write_Blank_DB.db_User_Finance is called and the method reports
            ' success with zero records loaded.
            If Not Test_Filepath(strUser_Finance_FileName) Then
                Write_Blank_DB.db_User_Finance()
                Return True
            End If
            Dim srDBFile As New System.IO.StreamReader(strDatabase_DIR & strUser_Finance_FileName)
            ' The first line is a header row: it is decoded with the same recursion count as the
            ' records and kept in strUser_Finance_Field_Headers, never parsed as data.
            strUser_Finance_Field_Headers = RFE.Decrypt(srDBFile.ReadLine(), intUser_Finance_Recursions)
            While srDBFile.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srDBFile.ReadLine(), intUser_Finance_Recursions)
                Dim i As Integer
                ' This reset is needed because a local declared inside a VB loop without an
                ' initializer keeps its value from the previous pass; without it the second record
                ' would be cut starting where the first one ended.
                i = 1
                ' Lines that decode to an empty string are skipped before the Try, so they neither
                ' take an array slot nor abort the load.
                If strRecord = "" Then Continue While
                Try
                    ' If Patch_115 disagrees with how the file was written, every later column is
                    ' cut 10 characters off, and numeric fields may then fail to convert.
                    If Not Patch_115 Then
                        User_Finance(idxFileData).strOwner = Mid(strRecord, i, 10).Trim
                        i += 10
                    End If
                    ' Mid is 1-based and returns an empty string once the start passes the end of
                    ' the line, so a short record gives empty trailing fields instead of failing
                    ' here.
                    User_Finance(idxFileData).strAccountNumber = Mid(strRecord, i, 10).Trim
                    i += 10
                    User_Finance(idxFileData).strToFrom = Mid(strRecord, i, 10).Trim
                    i += 10
                    User_Finance(idxFileData).strContact = Mid(strRecord, i, 25).Trim
                    i += 25
                    User_Finance(idxFileData).strContactNumber = Mid(strRecord, i, 10).Trim
                    i += 10
                    ' If the field is numeric, the trimmed text is converted implicitly, and an
                    ' empty or non-numeric amount throws into the Catch below.
                    User_Finance(idxFileData).intAmount = Mid(strRecord, i, 10).Trim
                    i += 10
                    User_Finance(idxFileData).strTimeDate = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Finance(idxFileData).blnActive_Record = True
                    idxFileData += 1
                    intUser_Finance_Records += 1
                    intUser_Finance_Actual_Records += 1
                    ' Both counters rise together and idxCurrent ends equal to the count, one past
                    ' the last filled index: three records leave entries 0-2 filled and idxCurrent
                    ' = 3.
                    idxCurrent = intUser_Finance_Records
                Catch
                    ' Any exception in a record closes the reader and returns False, including a
                    ' failed conversion or an index past the array's bounds. Entries and counters
                    ' from lines already read stay as loaded.
                    srDBFile.Close()
                    Return False
                End Try
            End While
            srDBFile.Close()
            Return True
        End Function

        ''' <summary>
        ''' Fills User_Virus the same way. A record spans 296 characters without the owner column
        ''' and 306 with it. For example, status starts at 151 without the owner, because
        ''' 20+70+20+10+15+5+10 = 150 characters come before it, and at 161 with it.
        ''' </summary>
        Public Function db_User_Virus() As Boolean
            Dim idxFileData As Short
            idxCurrent = 0
            intUser_Virus_Records = 0
            intUser_Virus_Actual_Records = 0
            If Not Test_Filepath(strUser_Virus_FileName) Then
                Write_Blank_DB.db_User_Virus()
                Return True
            End If
            Dim srDBFile As New System.IO.StreamReader(strDatabase_DIR & strUser_Virus_FileName)
            strUser_Virus_Field_Headers = RFE.Decrypt(srDBFile.ReadLine(), intUser_Virus_Recursions)
            While srDBFile.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srDBFile.ReadLine(), intUser_Virus_Recursions)
                Dim i As Integer
                i = 1
                If strRecord = "" Then Continue While
                Try
                    If Not Patch_115 Then
                        User_Virus(idxFileData).strOwner = Mid(strRecord, i, 10).Trim
                        i += 10
                    End If
                    User_Virus(idxFileData).strName = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Virus(idxFileData).strDescription = Mid(strRecord, i, 70).Trim
                    i += 70
                    User_Virus(idxFileData).strPurpose = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Virus(idxFileData).strClass = Mid(strRecord, i, 10).Trim
                    i += 10
                    User_Virus(idxFileData).strInfects = Mid(strRecord, i, 15).Trim
                    i += 15
                    User_Virus(idxFileData).decSize = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).strBitrate = Mid(strRecord, i, 10).Trim
                    i += 10
                    User_Virus(idxFileData).strStatus = Mid(strRecord, i, 10).Trim
                    i += 10
                    ' A stored status of "Active" becomes "Contained" while loading, so no virus
                    ' is in the "Active" state straight after a load; other values pass through
                    ' unchanged.
                    If User_Virus(idxFileData).strStatus = "Active" Then
                        User_Virus(idxFileData).strStatus = "Contained"
                    End If
                    User_Virus(idxFileData).intQuarantined = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).intCodeSequence = Mid(strRecord, i, 5).Trim
                    i += 5
                    ' Six one-character flags sit at consecutive positions and go through
                    ' cint_to_bln; each takes exactly one column whatever its value.
                    User_Virus(idxFileData).blnMemoryResistant = cint_to_bln(Mid(strRecord, i, 1).Trim)
                    i += 1
                    User_Virus(idxFileData).blnSizeStealth = cint_to_bln(Mid(strRecord, i, 1).Trim)
                    i += 1
                    User_Virus(idxFileData).blnFullStealth = cint_to_bln(Mid(strRecord, i, 1).Trim)
                    i += 1
                    User_Virus(idxFileData).blnEncrypting = cint_to_bln(Mid(strRecord, i, 1).Trim)
                    i += 1
                    User_Virus(idxFileData).blnPolymorphic = cint_to_bln(Mid(strRecord, i, 1).Trim)
                    i += 1
                    User_Virus(idxFileData).blnMimic = cint_to_bln(Mid(strRecord, i, 1).Trim)
                    i += 1
                    User_Virus(idxFileData).strAI = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Virus(idxFileData).intMalice = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).intUsed = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).intBuildTime = Mid(strRecord, i, 10).Trim
                    i += 10
                    User_Virus(idxFileData).intWorkTime = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).strOrderDate = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Virus(idxFileData).strProccessDate = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Virus(idxFileData).decAV1 = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).decAV2 = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).decAV3 = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).decAV4 = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).decAV5 = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).intTotalCost = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).intUpgradeCost = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Virus(idxFileData).blnActive_Record = True
                    idxFileData += 1
                    intUser_Virus_Records += 1
                    intUser_Virus_Actual_Records += 1
                    idxCurrent = intUser_Virus_Records
                Catch
                    srDBFile.Close()
                    Return False
                End Try
            End While
            srDBFile.Close()
            Return True
        End Function

        ''' <summary>
        ''' Fills User_Hardware. A record is 55 characters without the owner column and 65 with it:
        ''' a 30-character name followed by five 5-character fields.
        ''' </summary>
        Public Function db_User_Hardware() As Boolean
            Dim idxFileData As Short
            idxCurrent = 0
            intUser_Hardware_Records = 0
            intUser_Hardware_Actual_Records = 0
            If Not Test_Filepath(strUser_Hardware_FileName) Then
                Write_Blank_DB.db_User_Hardware()
                Return True
            End If
            Dim srDBFile As New System.IO.StreamReader(strDatabase_DIR & strUser_Hardware_FileName)
            strUser_Hardware_Field_Headers = RFE.Decrypt(srDBFile.ReadLine(), intUser_Hardware_Recursions)
            While srDBFile.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srDBFile.ReadLine(), intUser_Hardware_Recursions)
                Dim i As Integer
                i = 1
                If strRecord = "" Then Continue While
                Try
                    If Not Patch_115 Then
                        User_Hardware(idxFileData).strOwner = Mid(strRecord, i, 10).Trim
                        i += 10
                    End If
                    User_Hardware(idxFileData).strName = Mid(strRecord, i, 30).Trim
                    i += 30
                    ' blnISPBox is assigned straight from its trimmed 5-character text, without
                    ' the cint_to_bln step the virus flags use.
                    User_Hardware(idxFileData).blnISPBox = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Hardware(idxFileData).intAmmo = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Hardware(idxFileData).intROF = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Hardware(idxFileData).intConcealability = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Hardware(idxFileData).intRequired_Space = Mid(strRecord, i, 5).Trim
                    i += 5
                    User_Hardware(idxFileData).blnActive_Record = True
                    idxFileData += 1
                    intUser_Hardware_Records += 1
                    intUser_Hardware_Actual_Records += 1
                    idxCurrent = intUser_Hardware_Records
                Catch
                    srDBFile.Close()
                    Return False
                End Try
            End While
            srDBFile.Close()
            Return True
        End Function

        ''' <summary>
        ''' Unlike the other readers, a missing file returns True with zero records and no
        ''' Write_Blank_DB call. The owner column here is 2 characters passed through cint_to_Owner,
        ''' so Patch_115 shifts the later fields by 2, not 10.
        ''' </summary>
        Public Function db_User_Companies() As Boolean
            Dim idxFileData As Short
            idxCurrent = 0
            intUser_Companies_Records = 0
            intUser_Companies_Actual_Records = 0
            If Not Test_Filepath(strUser_Companies_FileName) Then
                Return True
            End If
            Dim srDBFile As New System.IO.StreamReader(strDatabase_DIR & strUser_Companies_FileName)
            strUser_Companies_Field_Headers = RFE.Decrypt(srDBFile.ReadLine(), intUser_Companies_Recursions)
            While srDBFile.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srDBFile.ReadLine(), intUser_Companies_Recursions)
                Dim i As Integer
                i = 1
                If strRecord = "" Then Continue While
                Try
                    If Not Patch_115 Then
                        User_Companies(idxFileData).strOwner = cint_to_Owner(Mid(strRecord, i, 2).Trim)
                        i += 2
                    End If
                    User_Companies(idxFileData).strName = Mid(strRecord, i, 30).Trim
                    i += 30
                    User_Companies(idxFileData).strSector = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Companies(idxFileData).strAgent1 = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Companies(idxFileData).strAgent2 = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Companies(idxFileData).strAgent3 = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Companies(idxFileData).strServer1 = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Companies(idxFileData).strServer2 = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Companies(idxFileData).strServer3 = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Companies(idxFileData).strServer4 = Mid(strRecord, i, 20).Trim
                    i += 20
                    User_Companies(idxFileData).intAssets = Mid(strRecord, i, 10).Trim
                    i += 10
                    ' The bankrupt flag takes a 2-character column, not the single character used
                    ' by the virus flags.
                    User_Companies(idxFileData).blnIS_Bankrupt = cint_to_bln(Mid(strRecord, i, 2).Trim)
                    i += 2
                    User_Companies(idxFileData).intUser_Relationship = Mid(strRecord, i, 3).Trim
                    i += 3
                    ' Forty 3-character fields, Aff1 to Aff40, close the record. Without the owner
                    ' column Aff1 starts at 206, because 30+20+60+80+10+2+3 = 205 characters come
                    ' before it, and Aff40 ends at 325, the last character of the record. With the
                    ' owner column, add 2 to both.
                    User_Companies(idxFileData).Aff1 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff2 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff3 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff4 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff5 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff6 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff7 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff8 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff9 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff10 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff11 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff12 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff13 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff14 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff15 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff16 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff17 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff18 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff19 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff20 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff21 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff22 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff23 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff24 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff25 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff26 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff27 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff28 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff29 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff30 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff31 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff32 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff33 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff34 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff35 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff36 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff37 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff38 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff39 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).Aff40 = Mid(strRecord, i, 3).Trim
                    i += 3
                    User_Companies(idxFileData).blnActive_Record = True
                    idxFileData += 1
                    intUser_Companies_Records += 1
                    intUser_Companies_Actual_Records += 1
                    idxCurrent = intUser_Companies_Records
                Catch
                    srDBFile.Close()
                    Return False
                End Try
            End While
            srDBFile.Close()
            Return True
        End Function

        ''' <summary>
        ''' Fills User_QUE from delimiter-separated lines instead of fixed columns, so field widths
        ''' are free and only the field order matters.
        ''' </summary>
        Public Function db_User_QUE() As Boolean
            Dim idxFileData As Short
            idxCurrent = 0
            intUser_QUE_Records = 0
            intUser_QUE_Actual_Records = 0
            If Not Test_Filepath(strUser_QUE_FileName) Then
                Write_Blank_DB.db_User_QUE()
                Return True
            End If
            Dim srDBFile As New System.IO.StreamReader(strDatabase_DIR & strUser_QUE_FileName)
            strUser_QUE_Field_Headers = RFE.Decrypt(srDBFile.ReadLine(), intUser_QUE_Recursions)
            While srDBFile.Peek <> -1
                Dim strRecord As String = RFE.Decrypt(srDBFile.ReadLine(), intUser_QUE_Recursions)
                If strRecord = "" Then Continue While

                ' Because the array is declared with bounds inside the loop, a new five-slot array
                ' (indexes 0 to 4) is created for each record and no field carries over from the
                ' previous line.
                Dim strQUE_Record(4) As String

                Try
                    ' The record is split on the three-character separator "]|[". If a slot is
                    ' left unset it stays Nothing, and its Trim below throws, ending the load with
                    ' False.
                    Tools.Tools.Parse_to_Array(strRecord, strQUE_Record, "]|[")
                    ' With the owner present the fields use indexes 0-4; with Patch_115 True they
                    ' move down to 0-3 and slot 4 is never read.
                    If Not Patch_115 Then
                        User_QUE(idxFileData).strOwner = cint_to_Owner(strQUE_Record(0).Trim)
                        User_QUE(idxFileData).strID = strQUE_Record(1).Trim
                        User_QUE(idxFileData).strTime_Date = strQUE_Record(2).Trim
                        User_QUE(idxFileData).strOpt_Value1 = strQUE_Record(3).Trim
                        User_QUE(idxFileData).strOpt_Value2 = strQUE_Record(4).Trim
                    Else
                        User_QUE(idxFileData).strID = strQUE_Record(0).Trim
                        User_QUE(idxFileData).strTime_Date = strQUE_Record(1).Trim
                        User_QUE(idxFileData).strOpt_Value1 = strQUE_Record(2).Trim
                        User_QUE(idxFileData).strOpt_Value2 = strQUE_Record(3).Trim
                    End If
                    User_QUE(idxFileData).blnActive_Record = True
                    idxFileData += 1
                    intUser_QUE_Records += 1
                    intUser_QUE_Actual_Records += 1
                    idxCurrent = intUser_QUE_Records
                Catch
                    ' A line that fails here stops the whole queue load, not only that line, and
                    ' the entries read before it are kept.
                    srDBFile.Close()
                    Return False
                End Try
            End While
            srDBFile.Close()
            Return True
        End Function

    End Class
End Module
