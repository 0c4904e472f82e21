' Saves the in-memory record arrays for news, hardware, people, computers, buildings, viruses,
' help, dialogs, file presets, MC files and servers back to their database files, each method
' replacing one file. Every method opens a StreamWriter at strDatabase_DIR plus its table's file
' name and walks that table's shared array with its shared index. It skips records whose
' blnActive_Record is False and passes each output line through RFE.Encrypt with that table's
' recursion count. Most tables write an encrypted field-header line first, then one line per
' record, built either from fixed widths through Inflate.Inflate or from fields joined by a
' separator through PadRight.Pad. News and file records may spread long text over extra lines that
' start with "*", and the dialog writer instead groups its records under bracketed type headings.
' Most methods set their shared index back to 0 when done.
Partial Public Module DBAdapter
Partial Public Class Write_Database
#Region "Mail_Subsystem"
    ''' <summary>
    ''' Writes the news file as an encrypted header line, then, for each active entry, one line
    ''' holding topic, date and newspaper, each followed by "]|[". That line is followed by one or
    ''' more content lines that each begin with "*", which is how a reader tells content lines apart
    ''' from the next entry's field line.
    ''' </summary>
    Public Sub db_User_News()
        idxUser_News = 0 'Purge the Index
        ' Constructing a StreamWriter from a path creates the file or overwrites it, so each save
        ' writes the whole table from the array instead of appending to the old file.
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strUser_News_FileName)
        Dim strRAW_LINE As String
        ' The header goes through the same recursion count as the records, so a reader has to
        ' decrypt every line, header included, with intUser_News_Recursions.
        DataStream_OUT.WriteLine(RFE.Encrypt(strUser_News_Field_Headers, intUser_News_Recursions))
        ' The Do...Loop Until only tests the index after the first pass, so User_News is expected
        ' to hold at least one element when this runs.
        Do
            If User_News(idxUser_News).blnActive_Record Then 'Don't save Flagged as Deleted Records
                strRAW_LINE = ""
                strRAW_LINE = strRAW_LINE & PadRight.Pad(User_News(idxUser_News).strTopic, 1) & "]|["
                strRAW_LINE = strRAW_LINE & PadRight.Pad(User_News(idxUser_News).strDate, 1) & "]|["
                strRAW_LINE = strRAW_LINE & PadRight.Pad(User_News(idxUser_News).strNewspaper, 1) & "]|["
                DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intUser_News_Recursions))
                ' Empty content still gets a content line, "* ", so each active entry is always
                ' followed by at least one "*" line.
                If User_News(idxUser_News).strContent = "" Then
                    DataStream_OUT.WriteLine(RFE.Encrypt("* ", intUser_News_Recursions))
                ElseIf Len(User_News(idxUser_News).strContent) < 1000 Then
                    DataStream_OUT.WriteLine(RFE.Encrypt("*" & User_News(idxUser_News).strContent, intUser_News_Recursions))
                Else
                    ' Content of 1000 or more characters is cut into 999-character pieces. Example
                    ' with 2500 characters: characters 1 to 999 are written, leaving 1501. Since
                    ' 1501 >= 1000, characters 1000 to 1998 are written, leaving 502. The loop
                    ' then ends and the final line carries those 502, for 999 + 999 + 502 = 2500
                    ' with nothing lost.
                    Dim strSRC As String
                    strSRC = User_News(idxUser_News).strContent
                    Do
                        DataStream_OUT.WriteLine(RFE.Encrypt("*" & Mid(strSRC, 1, 999), intUser_News_Recursions))
                        ' Starting Mid at position 1000 drops exactly the 999 characters just
                        ' written. A length argument that reaches past the end simply returns the
                        ' rest of the string.
                        strSRC = Mid(strSRC, 1000, Len(strSRC))
                    Loop While Len(strSRC) >= 1000
                    ' Writes the remainder, which is now under 1000 characters. Content of exactly
                    ' 1000 characters therefore gives one 999-character line and then a
                    ' 1-character line.
                    DataStream_OUT.WriteLine(RFE.Encrypt("*" & Mid(strSRC, 1, 999), intUser_News_Recursions))
                End If
            End If
            idxUser_News = idxUser_News + 1
        Loop Until idxUser_News = User_News.GetLength(0)
        ' Puts the shared index back on the first record so that code reading idxUser_News later
        ' does not start from the end of the array.
        idxUser_News = 0
        DataStream_OUT.Close()
    End Sub
#End Region
#Region "Data Subsystem"
    ''' <summary>
    ''' Writes hardware records as fixed-width lines. The widths passed to Inflate are 30, 2, 60 and
    ''' then eight fields of 5, which sum to 132. A reader that slices the line by position has to
    ''' use the same order and widths.
    ''' </summary>
    Public Sub db_Data_Hardware()
        idxData_Hardware = 0 'Purge the Index
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strData_Hardware_FileName)
        Dim strRAW_LINE As String
        DataStream_OUT.WriteLine(RFE.Encrypt(strData_Hardware_Field_Headers, intData_Hardware_Recursions))
        Do
            If Data_Hardware(idxData_Hardware).blnActive_Record Then 'Don't save Flagged as Deleted Records
                strRAW_LINE = ""
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Hardware(idxData_Hardware).strName, 30, False, " "c)
                ' blnISPBox is turned into a number by cbln_to_int before it is padded, so the
                ' field holds that number instead of a True/False word.
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(cbln_to_int(Data_Hardware(idxData_Hardware).blnISPBox), 2, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Hardware(idxData_Hardware).strDescription, 60, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Hardware(idxData_Hardware).intAmmo, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Hardware(idxData_Hardware).intROF, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Hardware(idxData_Hardware).intConcealability, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Hardware(idxData_Hardware).intRequired_Strength, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Hardware(idxData_Hardware).intRequired_Dexterity, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Hardware(idxData_Hardware).intRequired_Intelligence, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Hardware(idxData_Hardware).intRequired_Space, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Hardware(idxData_Hardware).intPrice, 5, False, " "c)
                DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_Hardware_Recursions))
            End If
            idxData_Hardware = idxData_Hardware + 1
        Loop Until idxData_Hardware = Data_Hardware.GetLength(0)
        ' Resets the shared index to the first record once every row has been written.
        idxData_Hardware = 0
        DataStream_OUT.Close()
    End Sub

    ''' <summary>
    ''' Writes people records as seven fields, each passed through Remove_Parser and followed by
    ''' "§". The last field is terminated too, so every record line ends in "§".
    ''' </summary>
    Public Sub db_Data_People()
        idxData_People = 0 'Purge the Index
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strData_People_FileName)
        Dim strRAW_LINE As String
        DataStream_OUT.WriteLine(RFE.Encrypt(strData_People_Field_Headers, intData_People_Recursions))
        Do
            If Data_People(idxData_People).blnActive_Record Then 'Don't save Flagged as Deleted Records
                strRAW_LINE = ""
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_People(idxData_People).strName), 1) & "§"
                ' The numeric picture field goes through Remove_Parser and PadRight.Pad in the
                ' same way as the text fields, so it is written in its string form.
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_People(idxData_People).intPicture_File), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_People(idxData_People).strLocation), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_People(idxData_People).strAccount_Number), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_People(idxData_People).strPhone_Number), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_People(idxData_People).strStreet_Address), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_People(idxData_People).strEMail_Address), 1) & "§"
                DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_People_Recursions))
            End If
            idxData_People = idxData_People + 1
        Loop Until idxData_People = Data_People.GetLength(0)
        idxData_People = 0
        DataStream_OUT.Close()
    End Sub

    ''' <summary>
    ''' Writes computer records as thirteen fields, each followed by "|", including the last. The
    ''' four hardware flags pass through Cbln_to_int, so they are stored as numbers.
    ''' </summary>
    Public Sub db_Data_Computers()
        idxData_Computers = 0 'Purge the Index
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strData_Computers_FileName)
        Dim strRAW_LINE As String
        DataStream_OUT.WriteLine(Rfe.Encrypt(strData_Computers_Field_Headers, intData_Computers_Recursions))
        Do
            If Data_Computers(idxData_Computers).blnActive_Record Then 'Don't save Flagged as Deleted Records
                strRAW_LINE = ""
                strRAW_LINE = strRAW_LINE & Padright.Pad(Data_Computers(idxData_Computers).strName, 1) & "|"
                ' Only the first two characters of strPicture are stored. A shorter value is kept
                ' whole, since Mid returns whatever characters exist.
                strRAW_LINE = strRAW_LINE & Padright.Pad(Mid(Data_Computers(idxData_Computers).strPicture, 1, 2), 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Data_Computers(idxData_Computers).strCPU, 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Data_Computers(idxData_Computers).strMemory, 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Data_Computers(idxData_Computers).strVideo_Card, 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Data_Computers(idxData_Computers).strHard_Drive, 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Cbln_to_int(Data_Computers(idxData_Computers).blnModem), 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Cbln_to_int(Data_Computers(idxData_Computers).blnLAN), 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Cbln_to_int(Data_Computers(idxData_Computers).blnWireless), 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Cbln_to_int(Data_Computers(idxData_Computers).blnOptical), 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Data_Computers(idxData_Computers).intPrice, 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Data_Computers(idxData_Computers).intRating, 1) & "|"
                strRAW_LINE = strRAW_LINE & Padright.Pad(Data_Computers(idxData_Computers).intSize, 1) & "|"

                DataStream_OUT.WriteLine(Rfe.Encrypt(strRAW_LINE, intData_Computers_Recursions))
            End If
            idxData_Computers = idxData_Computers + 1
        Loop Until idxData_Computers = Data_Computers.GetLength(0)
        idxData_Computers = 0
        DataStream_OUT.Close()
    End Sub

    ''' <summary>
    ''' Writes building records as fixed-width lines with widths 30, 15, 5, 5, 5, 15, 5 and 5, which
    ''' sum to 85. Name, location and security are text, and the other five are counts.
    ''' </summary>
    Public Sub db_Data_Buildings()
        idxData_Buildings = 0 'Purge the Index
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strData_Buildings_FileName)
        Dim strRAW_LINE As String
        DataStream_OUT.WriteLine(RFE.Encrypt(strData_Buildings_Field_Headers, intData_Buildings_Recursions))
        Do
            If Data_Buildings(idxData_Buildings).blnActive_Record Then 'Don't save Flagged as Deleted Records
                strRAW_LINE = ""
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Buildings(idxData_Buildings).strName, 30, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Buildings(idxData_Buildings).strLocation, 15, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Buildings(idxData_Buildings).intFloors, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Buildings(idxData_Buildings).intGuards, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Buildings(idxData_Buildings).intCameras, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Buildings(idxData_Buildings).strSecurity, 15, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Buildings(idxData_Buildings).intEmployees, 5, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Buildings(idxData_Buildings).intVisitors, 5, False, " "c)
                DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_Buildings_Recursions))
            End If
            idxData_Buildings = idxData_Buildings + 1
        Loop Until idxData_Buildings = Data_Buildings.GetLength(0)
        idxData_Buildings = 0
        DataStream_OUT.Close()
    End Sub

    ''' <summary>
    ''' Writes virus records as four padded fields of widths 20, 10, 10 and 5 (45 in total),
    ''' followed by the description.
    ''' </summary>
    Public Sub db_Data_Virus()
        idxData_Virus = 0 'Purge the Index
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strData_Virus_FileName)
        Dim strRAW_LINE As String
        DataStream_OUT.WriteLine(RFE.Encrypt(strData_Virus_Field_Headers, intData_Virus_Recursions))
        Do
            If Data_Virus(idxData_Virus).blnActive_Record Then 'Don't save Flagged as Deleted Records
                strRAW_LINE = ""
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Virus(idxData_Virus).strAlias, 20, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Virus(idxData_Virus).intMalice, 10, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Virus(idxData_Virus).intPrice, 10, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Virus(idxData_Virus).intClass, 5, False, " "c)
                ' The description is appended with no width and no separator, so it is simply the
                ' rest of the line after the padded fields.
                strRAW_LINE = strRAW_LINE & Data_Virus(idxData_Virus).strDescription
                DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_Virus_Recursions))
            End If
            idxData_Virus = idxData_Virus + 1
        Loop Until idxData_Virus = Data_Virus.GetLength(0)
        idxData_Virus = 0
        DataStream_OUT.Close()
    End Sub

    ''' <summary>
    ''' Writes help records as four padded fields of widths 10, 30, 60 and 30 (130 in total),
    ''' followed by strHelp_Data.
    ''' </summary>
    Public Sub db_Data_Help()
        idxData_Help = 0 'Purge the Index
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strData_Help_FileName)
        Dim strRAW_LINE As String
        DataStream_OUT.WriteLine(RFE.Encrypt(strData_Help_Field_Headers, intData_Help_Recursions))
        Do
            If Data_Help(idxData_Help).blnActive_Record Then 'Don't save Flagged as Deleted Records
                strRAW_LINE = ""
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Help(idxData_Help).strType, 10, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Help(idxData_Help).strSubject, 30, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Help(idxData_Help).strAssistant_Dialog, 60, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Help(idxData_Help).strTopic, 30, False, " "c)
                ' strHelp_Data takes no width or separator, so it runs to the end of the line and
                ' must stay on the final position.
                strRAW_LINE = strRAW_LINE & Data_Help(idxData_Help).strHelp_Data
                DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_Help_Recursions))
            End If
            idxData_Help = idxData_Help + 1
        Loop Until idxData_Help = Data_Help.GetLength(0)
        idxData_Help = 0
        DataStream_OUT.Close()
    End Sub

    ''' <summary>
    ''' Writes the dialog file without a field-header line. For each type index whose Dialog_Totals
    ''' count is above zero, it writes a blank line and an encrypted "[type name]" heading, then
    ''' every active dialog of that type as "type|text". Each type with dialogs triggers a full scan
    ''' of Data_Dialogs, so the work grows as the number of such types times the number of dialogs.
    ''' </summary>
    Public Sub db_Data_Dialogs()
        idxData_Dialogs = 0 'Purge the Index
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strData_Dialogs_FileName)
        Dim strRAW_LINE As String
        Dim intCount As Short
        ' The loop runs over Dialog_Totals, but the same intCount also indexes strDialog_Types, so
        ' that array needs at least as many entries.
        For intCount = 0 To Dialog_Totals.GetLength(0) - 1
            If Dialog_Totals(intCount) > 0 Then
                ' This blank separator line is written as-is and is not passed through
                ' RFE.Encrypt, unlike the heading and record lines.
                DataStream_OUT.WriteLine("")
                DataStream_OUT.WriteLine(RFE.Encrypt("[" & strDialog_Types(intCount) & "]", intData_Dialogs_Recursions))
                For idxData_Dialogs = 0 To Data_Dialogs.GetLength(0) - 1
                    If Data_Dialogs(idxData_Dialogs).blnActive_Record Then 'Don't save Flagged as Deleted Records
                        ' A dialog is written only under the heading whose index equals its
                        ' intType. A dialog whose type is outside the Dialog_Totals range, or
                        ' whose type total is zero, does not appear in the file.
                        If Data_Dialogs(idxData_Dialogs).intType = intCount Then
                            strRAW_LINE = ""
                            strRAW_LINE = strRAW_LINE & PadRight.Pad(Data_Dialogs(idxData_Dialogs).intType & "|", 1)
                            ' The dialog text is trimmed of leading and trailing whitespace before
                            ' padding, while the type number and its "|" are padded together as
                            ' one piece.
                            strRAW_LINE = strRAW_LINE & PadRight.Pad(Data_Dialogs(idxData_Dialogs).strDialog.Trim(), 1)
                            DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_Dialogs_Recursions))
                        End If
                    End If
                Next
            End If
        Next
        DataStream_OUT.Close()
    End Sub

    ''' <summary>
    ''' Writes file-preset records as eight fields, each followed by "§", plus a ninth data field.
    ''' Empty data is written as " §". Data of up to 840 characters goes on the same line after
    ''' Compress_WS. Longer data puts a "[Long File Data]§" marker on the record line and follows it
    ''' with "*" lines.
    ''' </summary>
    Public Sub db_Data_File_Presets()
        idxData_File_Presets = 0 'Purge the Index
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strData_File_Presets_FileName)
        Dim strRAW_LINE As String
        DataStream_OUT.WriteLine(RFE.Encrypt(strData_File_Presets_Field_Headers, intData_File_Presets_Recursions))
        Do
            If Data_File_Presets(idxData_File_Presets).blnActive_Record Then 'Don't save Flagged as Deleted Records
                strRAW_LINE = ""
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_File_Presets(idxData_File_Presets).strFile_Name), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_File_Presets(idxData_File_Presets).strFile_Directory), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_File_Presets(idxData_File_Presets).strProgram_Relations), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_File_Presets(idxData_File_Presets).strFile_Type), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_File_Presets(idxData_File_Presets).intFile_Size), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_File_Presets(idxData_File_Presets).intEncrypted), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_File_Presets(idxData_File_Presets).intCompressed), 1) & "§"
                ' blnFile_System is stored as the number returned by Cbln_to_int, while the three
                ' numeric fields before it go through Remove_Parser like the text fields.
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Cbln_to_int(Data_File_Presets(idxData_File_Presets).blnFile_System), 1) & "§"
                If Data_File_Presets(idxData_File_Presets).strFile_Data = "" Then
                    strRAW_LINE = strRAW_LINE & " §"
                    DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_File_Presets_Recursions))
                ElseIf Len(Data_File_Presets(idxData_File_Presets).strFile_Data) <= 840 Then
                    strRAW_LINE = strRAW_LINE & PadRight.Pad(Compress_WS(Remove_Parser(Data_File_Presets(idxData_File_Presets).strFile_Data)), 1) & "§"
                    DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_File_Presets_Recursions))
                Else
                    ' The marker closes the record line, and the data then follows on its own
                    ' "*"-prefixed lines using the same 999-character split as the news writer.
                    strRAW_LINE = strRAW_LINE & "[Long File Data]§"
                    DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_File_Presets_Recursions))
                    Dim strSRC As String
                    ' Here the data passes only through Compress_WS, so the chunk boundaries are
                    ' counted on the whitespace-compressed text rather than on the stored value.
                    strSRC = Compress_WS(Data_File_Presets(idxData_File_Presets).strFile_Data)
                    Do
                        strRAW_LINE = "*" & Mid(strSRC, 1, 999)
                        DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_File_Presets_Recursions))
                        strSRC = Mid(strSRC, 1000, Len(strSRC))
                    Loop While Len(strSRC) >= 1000
                    strRAW_LINE = "*" & Mid(strSRC, 1, 999)
                    DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_File_Presets_Recursions))
                End If
            End If
            idxData_File_Presets = idxData_File_Presets + 1
        Loop Until idxData_File_Presets = Data_File_Presets.GetLength(0)
        idxData_File_Presets = 0
        DataStream_OUT.Close()
    End Sub

    ''' <summary>
    ''' Writes MC file records in the same nine-field "§" layout and with the same three data cases
    ''' as the file-preset writer.
    ''' </summary>
    Public Sub db_Data_MCFiles()
        idxData_MCFiles = 0 'Purge the Index
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strData_MCFiles_FileName)
        Dim strRAW_LINE As String
        DataStream_OUT.WriteLine(RFE.Encrypt(strData_MCFiles_Field_Headers, intData_MCFiles_Recursions))
        Do
            If Data_MCFiles(idxData_MCFiles).blnActive_Record Then 'Don't save Flagged as Deleted Records
                strRAW_LINE = ""
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_MCFiles(idxData_MCFiles).strFile_Name), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_MCFiles(idxData_MCFiles).strFile_Directory), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_MCFiles(idxData_MCFiles).strProgram_Relations), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_MCFiles(idxData_MCFiles).strFile_Type), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_MCFiles(idxData_MCFiles).intFile_Size), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_MCFiles(idxData_MCFiles).intEncrypted), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Remove_Parser(Data_MCFiles(idxData_MCFiles).intCompressed), 1) & "§"
                strRAW_LINE = strRAW_LINE & PadRight.Pad(Cbln_to_int(Data_MCFiles(idxData_MCFiles).blnFile_System), 1) & "§"
                If Data_MCFiles(idxData_MCFiles).strFile_Data = "" Then
                    strRAW_LINE = strRAW_LINE & " §"
                    DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_MCFiles_Recursions))
                ElseIf Len(Data_MCFiles(idxData_MCFiles).strFile_Data) <= 840 Then
                    ' In this inline case the cleaned and compressed data is appended directly,
                    ' without PadRight.Pad, and then terminated with "§".
                    strRAW_LINE = strRAW_LINE & Compress_WS(Remove_Parser(Data_MCFiles(idxData_MCFiles).strFile_Data)) & "§"
                    DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_MCFiles_Recursions))
                Else
                    strRAW_LINE = strRAW_LINE & "[Long File Data]§"
                    DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_MCFiles_Recursions))
                    Dim strSRC As String
                    ' Long data is passed through Remove_Parser and then Compress_WS before it is
                    ' split, so the 999-character pieces are taken from the cleaned text.
                    strSRC = Compress_WS(Remove_Parser(Data_MCFiles(idxData_MCFiles).strFile_Data))
                    Do
                        strRAW_LINE = "*" & Mid(strSRC, 1, 999)
                        DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_MCFiles_Recursions))
                        strSRC = Mid(strSRC, 1000, Len(strSRC))
                    Loop While Len(strSRC) >= 1000
                    strRAW_LINE = "*" & Mid(strSRC, 1, 999)
                    DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_MCFiles_Recursions))
                End If
            End If
            idxData_MCFiles = idxData_MCFiles + 1
        Loop Until idxData_MCFiles = Data_MCFiles.GetLength(0)
        idxData_MCFiles = 0
        DataStream_OUT.Close()
    End Sub

    ''' <summary>
    ''' Writes server records as fourteen fixed-width fields whose widths sum to 231. These are
    ''' followed by one flag per CFG.Preset_Programs entry, a space, and the running-ports text.
    ''' </summary>
    Public Sub db_Data_Servers()
        idxData_Servers = 0 'Purge the Index
        Dim DataStream_OUT As New System.IO.StreamWriter(strDatabase_DIR & strData_Servers_FileName)
        Dim strRAW_LINE As String
        DataStream_OUT.WriteLine(RFE.Encrypt(strData_Servers_Field_Headers, intData_Servers_Recursions))
        Do
            If Data_Servers(idxData_Servers).blnActive_Record Then 'Don't save Flagged as Deleted Records
                strRAW_LINE = ""
                ' The game-server flag is turned into a number by cbln_to_int and padded to width
                ' 3, which makes it the first column of the line.
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(cbln_to_int(Data_Servers(idxData_Servers).blnGame_Server), 3, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).strName, 30, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).strDescription, 70, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).strServer_Email, 30, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).blnStatic_IP, 10, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).strWANIP_Address, 20, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).blnLANIP_Address, 10, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).intSecurity_Level, 10, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).intBenchmark, 10, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).intBandwidth, 10, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).strAntivirus, 10, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).strOS_Preset, 10, False, " "c)
                ' The login username and password indices are padded to width 4 each, and they
                ' close the fixed-width part of the line.
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).idxLogin_Username, 4, False, " "c)
                strRAW_LINE = strRAW_LINE & Inflate.Inflate(Data_Servers(idxData_Servers).idxLogin_Password, 4, False, " "c)
                Dim iCount As Short
                ' One Cbln_to_int flag is written per configured preset program, reading
                ' Installed_Programs at the same positions. Installed_Programs therefore needs at
                ' least as many elements as CFG.Preset_Programs.
                For iCount = 0 To CFG.Preset_Programs.GetLength(0) - 1
                    strRAW_LINE = strRAW_LINE & PadRight.Pad(cbln_to_int(Data_Servers(idxData_Servers).Installed_Programs(iCount)), 1)
                Next
                ' The space marks the end of the flag run. Because the number of flags equals the
                ' preset count, a reader needs that same count to find where the running ports
                ' begin.
                strRAW_LINE = strRAW_LINE & " " & PadRight.Pad(Data_Servers(idxData_Servers).strRunning_Ports, 1)
                DataStream_OUT.WriteLine(RFE.Encrypt(strRAW_LINE, intData_Servers_Recursions))
            End If
            idxData_Servers = idxData_Servers + 1
        Loop Until idxData_Servers = Data_Servers.GetLength(0)
        ' Returns the shared server index to the first record after the last line is written.
        idxData_Servers = 0
        DataStream_OUT.Close()
    End Sub
#End Region
End Class
End Module
