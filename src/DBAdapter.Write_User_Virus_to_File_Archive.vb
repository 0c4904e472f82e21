' Saves five in-memory record arrays held in the shared GDM state to their database files, one
' file per array, replacing whatever the file held before. Every method follows the same pattern:
' open a StreamWriter on GDM.strDatabase_DIR plus that array's file name, write the array's
' field-header string, then walk the array with its matching GDM index field and write one line
' for each record whose blnActive_Record is True. Every line, header included, goes separately
' through GDM.RFE.Encrypt with that array's own recursion count, so a reader has to decrypt line
' by line with the same count. Virus, hardware and company records are fixed-order runs of
' Inflate-sized fields, while queue and file-archive records are joined by separator strings. Each
' shared index field is left at 0 when its method ends.
Imports System.IO
Imports Tools

Partial Public Module DBAdapter

    Partial Public Class Write_Database

        ''' <summary>
        ''' Writes the active virus records as one encrypted line each. The widths handed to Inflate
        ''' add up to 296 characters per record: 20 for the name, 70 for the description, 20 for the
        ''' purpose and so on down to the two cost fields. A loader has to read the fields back in
        ''' exactly this order and with these widths, so adding, removing or resizing a field
        ''' changes every position after it.
        ''' </summary>
        Public Sub db_User_Virus()
            Dim strData As String
            ' The single-argument StreamWriter constructor creates the file or overwrites it.
            ' Inactive records are therefore dropped from disk on each save, not kept.
            Dim objWriter As New StreamWriter(GDM.strDatabase_DIR & strUser_Virus_FileName)

            'Write the field headers at the top
            objWriter.WriteLine(GDM.RFE.Encrypt(strUser_Virus_Field_Headers, intUser_Virus_Recursions))

            'LOOP ALL ARRAY IDX's
            GDM.idxUser_Virus = 0
            ' A Do…Loop Until runs its body before the test, so index 0 is read before the length
            ' is compared. The loop expects the array to have at least one element.
            Do
                'If the record is active write it to the file
                If GDM.User_Virus(GDM.idxUser_Virus).blnActive_Record = True Then
                    ' strData is rebuilt from empty for each active record, so nothing from the
                    ' previous record carries over into this line.
                    strData = ""
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Virus(GDM.idxUser_Virus).strName, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Virus(GDM.idxUser_Virus).strDescription, 70, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Virus(GDM.idxUser_Virus).strPurpose, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Virus(GDM.idxUser_Virus).strClass, 10, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Virus(GDM.idxUser_Virus).strInfects, 15, False, " "c)
                    ' Numeric fields are turned to text with CStr before sizing. decSize gets 5
                    ' characters, the same width as the other numbers here.
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).decSize), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Virus(GDM.idxUser_Virus).strBitrate, 10, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Virus(GDM.idxUser_Virus).strStatus, 10, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).intQuarantined), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).intCodeSequence), 5, False, " "c)
                    ' The six flags from blnMemoryResistant to blnMimic go through cbln_to_int and
                    ' get one character each, so each takes a single column in the line.
                    strData = strData & GDM.Inflate.Inflate(CStr(cbln_to_int(GDM.User_Virus(GDM.idxUser_Virus).blnMemoryResistant)), 1, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(cbln_to_int(GDM.User_Virus(GDM.idxUser_Virus).blnSizeStealth)), 1, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(cbln_to_int(GDM.User_Virus(GDM.idxUser_Virus).blnFullStealth)), 1, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(cbln_to_int(GDM.User_Virus(GDM.idxUser_Virus).blnEncrypting)), 1, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(cbln_to_int(GDM.User_Virus(GDM.idxUser_Virus).blnPolymorphic)), 1, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(cbln_to_int(GDM.User_Virus(GDM.idxUser_Virus).blnMimic)), 1, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Virus(GDM.idxUser_Virus).strAI, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).intMalice), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).intUsed), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).intBuildTime), 10, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).intWorkTime), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Virus(GDM.idxUser_Virus).strOrderDate, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Virus(GDM.idxUser_Virus).strProccessDate, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).decAV1), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).decAV2), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).decAV3), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).decAV4), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).decAV5), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).intTotalCost), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Virus(GDM.idxUser_Virus).intUpgradeCost), 5, False, " "c)
                    ' Only the finished record is encrypted, never the separate fields. The whole
                    ' 296-column string becomes one line in the file.
                    objWriter.WriteLine(GDM.RFE.Encrypt(strData, intUser_Virus_Recursions))
                End If
                ' This is the manual step that stands in for a For loop's increment. The stop test
                ' compares for equality with GetLength(0), so the index must go up by exactly one
                ' each pass.
                GDM.idxUser_Virus = GDM.idxUser_Virus + 1 'FOR increments
            Loop Until GDM.idxUser_Virus = GDM.User_Virus.GetLength(0)
            ' GDM.idxUser_Virus is shared state, so it is reset to 0 here. Other code then finds
            ' it at the start of the array, not one past the end.
            GDM.idxUser_Virus = 0
            ' Close flushes the buffered lines to disk. Lines still sitting in the writer's buffer
            ' are not in the file until this runs.
            objWriter.Close()
        End Sub

        ''' <summary>
        ''' Writes the active hardware records with the same header, loop and encryption pattern as
        ''' the virus file. Each record is a 30-character name followed by five 5-character fields,
        ''' 55 columns in all.
        ''' </summary>
        Public Sub db_User_Hardware()
            Dim strData As String
            Dim objWriter As New StreamWriter(GDM.strDatabase_DIR & strUser_Hardware_FileName)

            'Write the field headers at the top
            objWriter.WriteLine(GDM.RFE.Encrypt(strUser_Hardware_Field_Headers, intUser_Hardware_Recursions))

            'LOOP ALL ARRAY IDX's
            GDM.idxUser_Hardware = 0
            Do
                'If the record is active write it to the file
                If GDM.User_Hardware(GDM.idxUser_Hardware).blnActive_Record = True Then
                    strData = ""
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Hardware(GDM.idxUser_Hardware).strName, 30, False, " "c)
                    ' Unlike the other flags in this module, blnISPBox goes through CStr directly
                    ' and not through cbln_to_int. It is stored as the text "True" or "False", and
                    ' the 5-character width fits "False" exactly.
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Hardware(GDM.idxUser_Hardware).blnISPBox), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Hardware(GDM.idxUser_Hardware).intAmmo), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Hardware(GDM.idxUser_Hardware).intROF), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Hardware(GDM.idxUser_Hardware).intConcealability), 5, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Hardware(GDM.idxUser_Hardware).intRequired_Space), 5, False, " "c)
                    objWriter.WriteLine(GDM.RFE.Encrypt(strData, intUser_Hardware_Recursions))
                End If
                GDM.idxUser_Hardware = GDM.idxUser_Hardware + 1 'FOR increments
            Loop Until GDM.idxUser_Hardware = GDM.User_Hardware.GetLength(0)
            GDM.idxUser_Hardware = 0
            objWriter.Close()
        End Sub

        ''' <summary>
        ''' Writes the active company records using the same header, loop and encryption pattern.
        ''' The widths come to 325 columns per line: a 30-character name, eight 20-character text
        ''' fields (sector, three agents, four servers), a 10-character asset figure, a 2-character
        ''' bankrupt flag, a 3-character relationship value, and forty 3-character fields from Aff1
        ''' to Aff40.
        ''' </summary>
        Public Sub db_User_Companies()
            Dim strData As String
            Dim objWriter As New StreamWriter(GDM.strDatabase_DIR & strUser_Companies_FileName)

            'Write the field headers at the top
            objWriter.WriteLine(GDM.RFE.Encrypt(strUser_Companies_Field_Headers, intUser_Companies_Recursions))
            'LOOP ALL ARRAY IDX's
            GDM.idxUser_Companies = 0
            Do
                'If the record is active write it to the file
                If GDM.User_Companies(GDM.idxUser_Companies).blnActive_Record = True Then
                    strData = ""
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Companies(GDM.idxUser_Companies).strName, 30, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Companies(GDM.idxUser_Companies).strSector, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Companies(GDM.idxUser_Companies).strAgent1, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Companies(GDM.idxUser_Companies).strAgent2, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Companies(GDM.idxUser_Companies).strAgent3, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Companies(GDM.idxUser_Companies).strServer1, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Companies(GDM.idxUser_Companies).strServer2, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Companies(GDM.idxUser_Companies).strServer3, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(GDM.User_Companies(GDM.idxUser_Companies).strServer4, 20, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).intAssets), 10, False, " "c)
                    ' The bankrupt flag is turned into a number by cbln_to_int but is given 2
                    ' columns, where the virus flags get 1. The loader has to skip both of these
                    ' columns.
                    strData = strData & GDM.Inflate.Inflate(CStr(cbln_to_int(GDM.User_Companies(GDM.idxUser_Companies).blnIS_Bankrupt)), 2, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).intUser_Relationship), 3, False, " "c)
                    ' Aff1 through Aff40 are written as separate members in numeric order, each as
                    ' 3 columns. Aff1 starts at column 206, right after the name, text, asset,
                    ' bankrupt and relationship fields (30 + 160 + 10 + 2 + 3 = 205).
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff1), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff2), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff3), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff4), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff5), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff6), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff7), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff8), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff9), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff10), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff11), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff12), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff13), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff14), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff15), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff16), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff17), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff18), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff19), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff20), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff21), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff22), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff23), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff24), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff25), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff26), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff27), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff28), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff29), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff30), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff31), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff32), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff33), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff34), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff35), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff36), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff37), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff38), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff39), 3, False, " "c)
                    strData = strData & GDM.Inflate.Inflate(CStr(GDM.User_Companies(GDM.idxUser_Companies).Aff40), 3, False, " "c)
                    objWriter.WriteLine(GDM.RFE.Encrypt(strData, intUser_Companies_Recursions))
                End If
                GDM.idxUser_Companies = GDM.idxUser_Companies + 1 'done with increments
            Loop Until GDM.idxUser_Companies = GDM.User_Companies.GetLength(0)
            GDM.idxUser_Companies = 0
            objWriter.Close()
        End Sub

        ''' <summary>
        ''' Writes the active queue records as delimited lines instead of fixed-width ones. The four
        ''' values are joined with "]|[", and no separator follows the last value.
        ''' </summary>
        Public Sub db_User_QUE()
            Dim strData As String
            Dim objWriter As New StreamWriter(GDM.strDatabase_DIR & strUser_QUE_FileName)

            'Write the field headers at the top
            objWriter.WriteLine(GDM.RFE.Encrypt(strUser_QUE_Field_Headers, intUser_QUE_Recursions))
            'LOOP ALL ARRAY IDX's
            GDM.idxUser_QUE = 0
            Do
                'If the record is active write it to the file
                If GDM.User_QUE(GDM.idxUser_QUE).blnActive_Record = True Then
                    strData = ""
                    ' The separator goes after each of the first three fields only. A line
                    ' therefore has three "]|[" markers between four values, for example
                    ' strID]|[strTime_Date]|[strOpt_Value1]|[strOpt_Value2.
                    strData = strData & GDM.PadRight.Pad(GDM.User_QUE(GDM.idxUser_QUE).strID, 1) & "]|["
                    strData = strData & GDM.PadRight.Pad(GDM.User_QUE(GDM.idxUser_QUE).strTime_Date, 1) & "]|["
                    strData = strData & GDM.PadRight.Pad(GDM.User_QUE(GDM.idxUser_QUE).strOpt_Value1, 1) & "]|["
                    strData = strData & GDM.PadRight.Pad(GDM.User_QUE(GDM.idxUser_QUE).strOpt_Value2, 1)
                    objWriter.WriteLine(GDM.RFE.Encrypt(strData, intUser_QUE_Recursions))
                End If
                GDM.idxUser_QUE = GDM.idxUser_QUE + 1 'FOR increments
            Loop Until GDM.idxUser_QUE = GDM.User_QUE.GetLength(0)
            GDM.idxUser_QUE = 0
            objWriter.Close()
        End Sub

        ''' <summary>
        ''' Writes the active file-archive records, grouped under encrypted "//=" address marker
        ''' lines. Each record's fields end in "§". File data up to 840 characters is written
        ''' inline. Longer data is moved to continuation lines, each starting with "*" and holding
        ''' at most 999 characters.
        ''' </summary>
        Public Sub db_User_File_Archive()
            Dim strData, strTmp As String
            Dim strCurrentIP As String
            Dim objWriter As New StreamWriter(GDM.strDatabase_DIR & strUser_File_Archive_FileName)

            'Write the field headers at the top
            objWriter.WriteLine(GDM.RFE.Encrypt(strUser_File_Archive_Field_Headers, intUser_File_Archive_Recursions))

            'LOOP ALL ARRAY IDX's
            GDM.idxUser_File_Archive = 0
            Do
                'If the record is active write it to the file
                If GDM.User_File_Archive(GDM.idxUser_File_Archive).blnActive_Record = True Then
                    ' strCurrentIP starts out as Nothing, which VB string comparison treats as
                    ' empty. A marker is written only when the address differs from the previous
                    ' active record's, so records with the same address get one shared marker only
                    ' if they sit next to each other in the array. A first record with an empty
                    ' address gets no marker.
                    If strCurrentIP <> GDM.User_File_Archive(GDM.idxUser_File_Archive).strIP_Address Then
                        strCurrentIP = GDM.User_File_Archive(GDM.idxUser_File_Archive).strIP_Address
                        ' Every record line after this marker, up to the next marker, belongs to
                        ' this address. The loader has to track the most recent "//=" line to link
                        ' files to addresses.
                        objWriter.WriteLine(GDM.RFE.Encrypt("//=" & strCurrentIP, intUser_File_Archive_Recursions))
                    End If
                    strData = ""
                    ' Every field, including the last, is followed by "§", so a normal record has
                    ' nine fields and ends with a separator. Text and numeric fields pass through
                    ' Remove_Parser before the separator is added.
                    strData = strData & GDM.PadRight.Pad(Remove_Parser(GDM.User_File_Archive(GDM.idxUser_File_Archive).strFile_Name), 1) & "§"
                    strData = strData & GDM.PadRight.Pad(Remove_Parser(GDM.User_File_Archive(GDM.idxUser_File_Archive).strFile_Directory), 1) & "§"
                    strData = strData & GDM.PadRight.Pad(Remove_Parser(GDM.User_File_Archive(GDM.idxUser_File_Archive).strFile_Type), 1) & "§"
                    strData = strData & GDM.PadRight.Pad(Remove_Parser(GDM.User_File_Archive(GDM.idxUser_File_Archive).strFile_Date), 1) & "§"
                    strData = strData & GDM.PadRight.Pad(Remove_Parser(CStr(GDM.User_File_Archive(GDM.idxUser_File_Archive).intFile_Size)), 1) & "§"
                    strData = strData & GDM.PadRight.Pad(Remove_Parser(CStr(GDM.User_File_Archive(GDM.idxUser_File_Archive).intEncrypted)), 1) & "§"
                    strData = strData & GDM.PadRight.Pad(Remove_Parser(CStr(GDM.User_File_Archive(GDM.idxUser_File_Archive).intCompressed)), 1) & "§"
                    ' The file-system flag is written through cbln_to_int without Remove_Parser,
                    ' as a number from a Boolean.
                    strData = strData & GDM.PadRight.Pad(CStr(cbln_to_int(GDM.User_File_Archive(GDM.idxUser_File_Archive).blnFile_System)), 1) & "§"
                    ' Empty file data is written as a single space before the final "§", so the
                    ' ninth field always has content.
                    If GDM.User_File_Archive(GDM.idxUser_File_Archive).strFile_Data = "" Then
                        strData = strData & " §"
                        objWriter.WriteLine(GDM.RFE.Encrypt(strData, intUser_File_Archive_Recursions))
                    Else
                        ' The 840-character limit is checked on the raw data, before Compress_WS
                        ' and Remove_Parser run. The size actually written can therefore differ
                        ' from the size tested.
                        If Len(GDM.User_File_Archive(GDM.idxUser_File_Archive).strFile_Data) <= 840 Then
                            strData = strData & GDM.PadRight.Pad(Compress_WS(Remove_Parser(GDM.User_File_Archive(GDM.idxUser_File_Archive).strFile_Data)), 1) & "§"
                            objWriter.WriteLine(GDM.RFE.Encrypt(strData, intUser_File_Archive_Recursions))
                        Else
                            ' This text takes the place of the data field and tells the reader
                            ' that "*" continuation lines follow right after this record line.
                            strData = strData & "[Long File Data]§"
                            objWriter.WriteLine(GDM.RFE.Encrypt(strData, intUser_File_Archive_Recursions))
                            ' strTmp holds the processed data that is cut into 999-character
                            ' chunks. Each chunk becomes its own encrypted line with the same
                            ' recursion count.
                            strTmp = Compress_WS(Remove_Parser(GDM.User_File_Archive(GDM.idxUser_File_Archive).strFile_Data))
                            Do
                                ' Mid starts counting at 1, so this takes characters 1 to 999.
                                ' Because the loop runs its body before the test, at least one
                                ' chunk is always written here, even when processing has made
                                ' strTmp shorter than 1000 characters.
                                strData = "*" & Mid(strTmp, 1, 999)
                                objWriter.WriteLine(GDM.RFE.Encrypt(strData, intUser_File_Archive_Recursions))
                                ' Starting at character 1000 drops exactly the 999 characters just
                                ' written, so chunks neither overlap nor skip anything. Mid
                                ' returns an empty string when the start is past the end. Worked
                                ' example with 2500 characters: the first chunk covers 1–999 and
                                ' leaves 1501, the second covers 1000–1998 and leaves 502, then
                                ' the loop stops.
                                strTmp = Mid(strTmp, 1000, Len(strTmp))
                            Loop Until Len(strTmp) < 1000
                            ' Writes what is left after the loop, which is under 1000 characters.
                            ' In the 2500-character example this is the last 502 characters. When
                            ' the remainder is empty, for example because processing shrank the
                            ' data below 1000 characters, this writes a line that holds only "*".
                            strData = "*" & Mid(strTmp, 1, 999)
                            objWriter.WriteLine(GDM.RFE.Encrypt(strData, intUser_File_Archive_Recursions))
                        End If
                    End If
                End If
                ' The index goes up once for every array element, active or not, so inactive slots
                ' are skipped without ending the loop.
                GDM.idxUser_File_Archive = GDM.idxUser_File_Archive + 1
            Loop Until GDM.idxUser_File_Archive = GDM.User_File_Archive.GetLength(0)
            ' Resets the shared archive index and then closes the writer to flush the encrypted
            ' lines to disk.
            GDM.idxUser_File_Archive = 0
            objWriter.Close()
        End Sub

    End Class

End Module
