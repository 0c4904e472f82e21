' Loads two encrypted text tables, the user file archive and the user missions, into GDM's record
' arrays. Each method first resets GDM's counters and idxCurrent. It returns True when its file is
' absent; otherwise it decrypts the first line as the field header and each later line as data.
' Ordinary lines start a new record, while lines beginning with "*" attach extra content to the
' record read just before them, so the order of lines in the file matters. Any exception while
' parsing closes the reader and returns False, and the records loaded up to that point stay in
' place. Patch_115 switches both readers between layouts with and without a leading owner field.
Imports System.IO
Imports Tools

Partial Public Module DBAdapter

#Region " Database Read Functions "
    Partial Public Class Read_Database

#Region " User_File_Archive "
        ''' <summary>
        ''' Reads the archive as §-separated records. A "//=" line sets the WAN IP given to each
        ''' record that follows until the next such line, and "*" lines carry further file data for
        ''' the latest record. Returns True when the file is missing or fully read, and False as
        ''' soon as any line fails to convert or store.
        ''' </summary>
        Public Function db_User_File_Archive() As Boolean
            ' Next free slot in GDM.User_File_Archive, starting at 0. It advances in step with
            ' intUser_File_Archive_Records, so both always hold the number of records stored so
            ' far.
            Dim idxRecord As Short
            ' Stays Nothing until the first "//=" line is read, so records that appear before any
            ' such line get Nothing as their address.
            Dim strWAN_IP As String

            ' Counters are reset before the file check, so a missing file leaves zero records
            ' rather than counts from an earlier load.
            idxCurrent = 0
            GDM.intUser_File_Archive_Records = 0
            GDM.intUser_File_Archive_Actual_Records = 0

            If Not Test_Filepath(strUser_File_Archive_FileName) Then
                ' A missing archive is handed to the blank writer and still counts as a successful
                ' read with no records.
                GDM.Write_Blank_DB.db_User_File_Archive()
                Return True
            End If

            Dim sr_Data_In As New StreamReader(GDM.strDatabase_DIR & strUser_File_Archive_FileName)
            ' The first line is always taken as the header, whatever it holds, and is decrypted
            ' with the same recursion count as the data lines.
            strUser_File_Archive_Field_Headers = GDM.RFE.Decrypt(sr_Data_In.ReadLine, intUser_File_Archive_Recursions)

            Dim strLine As String
            ' Peek returns -1 only at end of stream, so every remaining line is read, including
            ' ones that decrypt to blank.
            Do While sr_Data_In.Peek <> -1
                strLine = GDM.RFE.Decrypt(sr_Data_In.ReadLine, intUser_File_Archive_Recursions)
                ' Blank lines are skipped without touching any counter.
                If strLine = "" Then
                    Continue Do
                End If

                Try
                    If Mid(strLine, 1, 3) = "//=" Then
                        ' Takes up to 100 characters after the three-character "//=" marker,
                        ' trimmed so that padding does not become part of the address.
                        strWAN_IP = Mid(strLine, 4, 100).Trim
                    ElseIf Mid(strLine, 1, 1) <> "*" Then
                        ' A fresh 11-slot array is created for each line, so a line that parses
                        ' into fewer fields cannot pick up values left by the previous one.
                        Dim strData(10) As String
                        ' The record is stored only when Parse_to_Array reports success; otherwise
                        ' the line is dropped and the counts stay unchanged.
                        If Parse_to_Array(strLine, strData, "§") Then
                            ' With Patch_115 off, field 0 is an owner number converted by
                            ' cint_to_Owner and the file fields sit at 1 to 9. With it on there is
                            ' no owner field and everything moves down one place, so the file name
                            ' comes from strData(0) instead of strData(1).
                            If Patch_115 = False Then
                                GDM.User_File_Archive(idxRecord).strOwner = cint_to_Owner(CShort(strData(0)))
                                GDM.User_File_Archive(idxRecord).strIP_Address = strWAN_IP
                                GDM.User_File_Archive(idxRecord).strFile_Name = strData(1)
                                GDM.User_File_Archive(idxRecord).strFile_Directory = strData(2)
                                GDM.User_File_Archive(idxRecord).strFile_Type = strData(3)
                                GDM.User_File_Archive(idxRecord).strFile_Date = strData(4)
                                ' CInt and CShort throw on empty or non-numeric text, and the
                                ' Catch below turns that into a False return.
                                GDM.User_File_Archive(idxRecord).intFile_Size = CInt(strData(5))
                                GDM.User_File_Archive(idxRecord).intEncrypted = CShort(strData(6))
                                GDM.User_File_Archive(idxRecord).intCompressed = CShort(strData(7))
                                GDM.User_File_Archive(idxRecord).blnFile_System = cint_to_bln(CShort(strData(8)))
                                GDM.User_File_Archive(idxRecord).strFile_Data = Decompress_WS(strData(9))
                                ' The "[Long File Data]" placeholder is cleared so that the "*"
                                ' continuation lines that follow build the data up from an empty
                                ' string.
                                If GDM.User_File_Archive(idxRecord).strFile_Data = "[Long File Data]" Then
                                    GDM.User_File_Archive(idxRecord).strFile_Data = ""
                                End If
                            Else
                                GDM.User_File_Archive(idxRecord).strIP_Address = strWAN_IP
                                GDM.User_File_Archive(idxRecord).strFile_Name = strData(0)
                                GDM.User_File_Archive(idxRecord).strFile_Directory = strData(1)
                                GDM.User_File_Archive(idxRecord).strFile_Type = strData(2)
                                GDM.User_File_Archive(idxRecord).strFile_Date = strData(3)
                                GDM.User_File_Archive(idxRecord).intFile_Size = CInt(strData(4))
                                GDM.User_File_Archive(idxRecord).intEncrypted = CShort(strData(5))
                                GDM.User_File_Archive(idxRecord).intCompressed = CShort(strData(6))
                                GDM.User_File_Archive(idxRecord).blnFile_System = cint_to_bln(CShort(strData(7)))
                                GDM.User_File_Archive(idxRecord).strFile_Data = Decompress_WS(strData(8))
                                If GDM.User_File_Archive(idxRecord).strFile_Data = "[Long File Data]" Then
                                    GDM.User_File_Archive(idxRecord).strFile_Data = ""
                                End If
                            End If
                            GDM.User_File_Archive(idxRecord).blnActive_Record = True
                            idxRecord += 1
                            GDM.intUser_File_Archive_Records += 1
                            GDM.intUser_File_Archive_Actual_Records += 1
                            ' idxCurrent ends up equal to the number of archive records loaded.
                            idxCurrent = GDM.intUser_File_Archive_Records
                        End If
                    Else
                        ' Continuation line: up to 999 characters after the "*" are decompressed
                        ' and appended to the previous record's data. A "*" line before any record
                        ' gives index -1, which throws, so the method returns False.
                        GDM.User_File_Archive(idxRecord - 1).strFile_Data &= Decompress_WS(Mid(strLine, 2, 999))
                    End If
                Catch
                    ' The reader is closed on the error path as well. Records already stored stay
                    ' in GDM, and the counters reflect them.
                    sr_Data_In.Close()
                    Return False
                End Try
            Loop
            sr_Data_In.Close()
            Return True
        End Function
#End Region

#Region " User_Missions "
        ''' <summary>
        ''' Reads the missions file. Each record line has fixed-width columns, read left to right by
        ''' a moving position, and is followed by five text lines. "*" lines add tag, insertion and
        ''' removal triples to the last mission. Unlike the archive reader, a missing file is not
        ''' recreated.
        ''' </summary>
        Public Function db_User_Missions() As Boolean
            Dim idxRecord As Short
            ' Column where the next field starts; 1-based, as Mid expects.
            Dim intPosition As Integer

            idxCurrent = 0
            GDM.intUser_Missions_Records = 0
            GDM.intUser_Missions_Actual_Records = 0

            If Not Test_Filepath(strUser_Missions_FileName) Then
                ' A missing file still returns True, leaving zero missions.
                Return True
            End If

            Dim sr_Data_In As New StreamReader(GDM.strDatabase_DIR & strUser_Missions_FileName)
            strUser_Missions_Field_Headers = GDM.RFE.Decrypt(sr_Data_In.ReadLine, intUser_Missions_Recursions)

            Dim strLine As String
            Do While sr_Data_In.Peek <> -1
                strLine = GDM.RFE.Decrypt(sr_Data_In.ReadLine, intUser_Missions_Recursions)
                ' Reset for each line, since every record line starts its columns at 1.
                intPosition = 1
                If strLine <> "" Then
                    ' Three slots, for tag, insertion and removal; a fresh array is made for each
                    ' line.
                    Dim strData(2) As String
                    Try
                        If Mid(strLine, 1, 1) <> "*" Then
                            ' The owner takes the first 2 columns only when Patch_115 is off,
                            ' which moves every later column 2 to the right. For example,
                            ' Funded_By starts at column 7 with an owner and at column 5 without
                            ' one.
                            If Not Patch_115 Then
                                ' Each numeric column is trimmed and then passed to CShort. A
                                ' blank column throws, so the whole load returns False.
                                GDM.User_Missions(idxRecord).strOwner = cint_to_Owner(CShort(Mid(strLine, intPosition, 2).Trim))
                                intPosition += 2
                            End If
                            GDM.User_Missions(idxRecord).blnGame_Mission = cint_to_bln(CShort(Mid(strLine, intPosition, 2).Trim))
                            intPosition += 2
                            GDM.User_Missions(idxRecord).blnTaken_Mission = cint_to_bln(CShort(Mid(strLine, intPosition, 2).Trim))
                            intPosition += 2
                            GDM.User_Missions(idxRecord).strFunded_By = Mid(strLine, intPosition, 30).Trim
                            intPosition += 30
                            GDM.User_Missions(idxRecord).strAgent_Contact = Mid(strLine, intPosition, 20).Trim
                            intPosition += 20
                            GDM.User_Missions(idxRecord).strTarget_Company = Mid(strLine, intPosition, 30).Trim
                            intPosition += 30
                            ' Reads 15 characters but advances 20, so this column is 20 wide and
                            ' its last 5 characters are ignored.
                            GDM.User_Missions(idxRecord).strTarget_Server_WANIP = Mid(strLine, intPosition, 15).Trim
                            intPosition += 20
                            GDM.User_Missions(idxRecord).intFunder_Trust_Earned = CShort(Mid(strLine, intPosition, 2).Trim)
                            intPosition += 2
                            GDM.User_Missions(idxRecord).intTarget_Trust_Lost = CShort(Mid(strLine, intPosition, 2).Trim)
                            intPosition += 2
                            GDM.User_Missions(idxRecord).intTarget_Market_Loss = CShort(Mid(strLine, intPosition, 2).Trim)
                            intPosition += 2
                            ' Worked offset: with an owner, 2+2+2+30+20+30+20+2+2+2 = 112 columns
                            ' come before this field, so the title starts at column 113, or 111
                            ' without an owner.
                            GDM.User_Missions(idxRecord).strMission_Title = Mid(strLine, intPosition, 60).Trim
                            intPosition += 60
                            GDM.User_Missions(idxRecord).intMission_Level = CShort(Mid(strLine, intPosition, 2).Trim)
                            intPosition += 2
                            ' The 5-column numeric fields can hold values above 32767. CShort
                            ' rejects these with an overflow, so such a line makes the method
                            ' return False.
                            GDM.User_Missions(idxRecord).intMission_Payment = CShort(Mid(strLine, intPosition, 5).Trim)
                            intPosition += 5
                            GDM.User_Missions(idxRecord).intMission_Deadline = CShort(Mid(strLine, intPosition, 5).Trim)
                            intPosition += 5
                            GDM.User_Missions(idxRecord).intMin_Funder_Trust = CShort(Mid(strLine, intPosition, 5).Trim)
                            intPosition += 5
                            ' The three flags take one column each.
                            GDM.User_Missions(idxRecord).blnWhen_Server_Destroyed = cint_to_bln(CShort(Mid(strLine, intPosition, 1).Trim))
                            intPosition += 1
                            GDM.User_Missions(idxRecord).blnWhen_Server_Taken_Offline = cint_to_bln(CShort(Mid(strLine, intPosition, 1).Trim))
                            intPosition += 1
                            GDM.User_Missions(idxRecord).blnWhen_MCFiles_Dealt = cint_to_bln(CShort(Mid(strLine, intPosition, 1).Trim))
                            intPosition += 1
                            GDM.User_Missions(idxRecord).strContinued_Mission = Mid(strLine, intPosition, 60).Trim
                            intPosition += 60
                            ' After this field the position has moved past 312 columns with an
                            ' owner, or 310 without. A short line gives "" from Mid for trailing
                            ' text fields, but a missing numeric column throws.
                            GDM.User_Missions(idxRecord).strRetaliation_Mission = Mid(strLine, intPosition, 60).Trim
                            intPosition += 60

                            ' The next five lines are read directly, without Peek or a blank
                            ' check. In this fixed order they are the briefing, broadcast success,
                            ' broadcast failure, e-mail success and e-mail failure. "[NULL]" marks
                            ' an empty value.
                            strLine = GDM.RFE.Decrypt(sr_Data_In.ReadLine, intUser_Missions_Recursions)
                            If strLine <> "[NULL]" Then
                                GDM.User_Missions(idxRecord).strBriefing = strLine
                            Else
                                GDM.User_Missions(idxRecord).strBriefing = ""
                            End If
                            strLine = GDM.RFE.Decrypt(sr_Data_In.ReadLine, intUser_Missions_Recursions)
                            If strLine <> "[NULL]" Then
                                GDM.User_Missions(idxRecord).strBroadcast_Successfull = strLine
                            Else
                                GDM.User_Missions(idxRecord).strBroadcast_Successfull = ""
                            End If
                            strLine = GDM.RFE.Decrypt(sr_Data_In.ReadLine, intUser_Missions_Recursions)
                            If strLine <> "[NULL]" Then
                                GDM.User_Missions(idxRecord).strBroadcast_Failure = strLine
                            Else
                                GDM.User_Missions(idxRecord).strBroadcast_Failure = ""
                            End If
                            strLine = GDM.RFE.Decrypt(sr_Data_In.ReadLine, intUser_Missions_Recursions)
                            If strLine <> "[NULL]" Then
                                GDM.User_Missions(idxRecord).strEMail_Successfull = strLine
                            Else
                                GDM.User_Missions(idxRecord).strEMail_Successfull = ""
                            End If
                            strLine = GDM.RFE.Decrypt(sr_Data_In.ReadLine, intUser_Missions_Recursions)
                            If strLine <> "[NULL]" Then
                                GDM.User_Missions(idxRecord).strEMail_Failure = strLine
                            Else
                                GDM.User_Missions(idxRecord).strEMail_Failure = ""
                            End If
                            ' A mission counts only after all five text lines have been read, so a
                            ' failure inside them leaves it uncounted.
                            GDM.User_Missions(idxRecord).blnActive_Record = True
                            idxRecord += 1
                            GDM.intUser_Missions_Records += 1
                            GDM.intUser_Missions_Actual_Records += 1
                            idxCurrent = GDM.intUser_Missions_Records

                        ElseIf Mid(strLine, 1, 1) = "*" Then
                            ' Drops the "*" and keeps up to 1500 characters.
                            strLine = Mid(strLine, 2, 1500)

                            ' Splits on the "):|:(" separator into tag, insertion and removal.
                            If Parse_to_Array(strLine, strData, "):|:(") Then
                                ' Fills the first of 20 slots whose tag is empty. VB string
                                ' equality treats Nothing as "", so slots never set count as
                                ' empty. Once all 20 hold tags, further lines are ignored. A tag
                                ' that parses as empty leaves its slot looking free, so the next
                                ' "*" line overwrites it. As with the archive, a "*" line before
                                ' any mission uses index -1 and returns False.
                                If GDM.User_Missions(idxRecord - 1).MCFiles.Tag1 = "" Then
                                    ' The tag is stored untrimmed, unlike the insertion and
                                    ' removal values.
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag1 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion1 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal1 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag2 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag2 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion2 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal2 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag3 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag3 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion3 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal3 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag4 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag4 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion4 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal4 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag5 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag5 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion5 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal5 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag6 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag6 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion6 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal6 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag7 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag7 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion7 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal7 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag8 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag8 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion8 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal8 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag9 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag9 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion9 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal9 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag10 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag10 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion10 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal10 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag11 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag11 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion11 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal11 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag12 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag12 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion12 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal12 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag13 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag13 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion13 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal13 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag14 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag14 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion14 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal14 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag15 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag15 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion15 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal15 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag16 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag16 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion16 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal16 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag17 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag17 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion17 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal17 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag18 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag18 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion18 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal18 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag19 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag19 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion19 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal19 = strData(2).Trim
                                ElseIf GDM.User_Missions(idxRecord - 1).MCFiles.Tag20 = "" Then
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Tag20 = strData(0)
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Insertion20 = strData(1).Trim
                                    GDM.User_Missions(idxRecord - 1).MCFiles.Removal20 = strData(2).Trim
                                End If
                            End If
                        End If
                    Catch
                        ' Same error path as the archive reader: close the reader and keep the
                        ' missions loaded so far.
                        sr_Data_In.Close()
                        Return False
                    End Try
                End If
            Loop
            sr_Data_In.Close()
            Return True
        End Function
#End Region

    End Class

#End Region

End Module
