' Saves two in-memory tables on GDM, the user servers and the user missions, to files under
' GDM.strDatabase_DIR, with one method per table inside the nested Write_Database class. Both
' methods follow the same path. Each resets the shared GDM row index, opens a writer that replaces
' the file, and writes the encrypted field-header line. It then walks every array slot and emits
' only rows flagged blnActive_Record, passing each text line through GDM.RFE.Encrypt with that
' table's own recursion count. Servers become one pipe-delimited line per row, while missions
' become a block of lines whose length varies, and each method leaves its GDM index at 0 when it
' finishes normally.
Partial Public Module DBAdapter


#Region "Write_Database"

    Partial Public Class Write_Database

        ''' <summary>
        ''' Writes one line per active server. The line holds 14 fixed fields, then one flag per
        ''' configured preset program, then three trailing fields, in the order the header string is
        ''' expected to describe.
        ''' </summary>
        Public Sub db_User_Servers()

            ' The loop uses the shared GDM.idxUser_Servers field as its cursor rather than a
            ' local, so it must start from 0 here wherever other code left it.
            GDM.idxUser_Servers = 0
            ' Opening with only a path makes the StreamWriter create the file or overwrite it, so
            ' each save replaces the whole table instead of appending to it.
            Dim objWriter As New System.IO.StreamWriter(GDM.strDatabase_DIR & strUser_Servers_FileName)
            'Variable Headers
            objWriter.WriteLine(GDM.RFE.Encrypt(strUser_Servers_Field_Headers, intUser_Servers_Recursions))
            ' The exit test comes after the body, so slot 0 is read before the length is ever
            ' checked; User_Servers must hold at least one slot.
            Do
                ' Inactive slots are skipped but still advance the index, so the file holds only
                ' live rows and does not record their array positions.
                If GDM.User_Servers(GDM.idxUser_Servers).blnActive_Record Then
                    Dim line = ""
                    ' Every field, including the last one, is followed by "|", so a line ends with
                    ' "|" and splitting it on "|" gives one empty trailing piece.
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).strWANIP_Address, 1) & "|"
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).strLANIP_Address, 1) & "|"
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).strName, 1) & "|"
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).intBenchmark, 1) & "|"
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).intBandwidth, 1) & "|"
                    ' The antivirus value is stored through cVClass_to_Int rather than as its
                    ' text.
                    line = line & GDM.PadRight.Pad(cVClass_to_Int(GDM.User_Servers(GDM.idxUser_Servers).strAntivirus), 1) & "|"
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).intSecurity_Level, 1) & "|"
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).strOS_Preset, 1) & "|"
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).idxLogin_Username, 1) & "|"
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).idxLogin_Password, 1) & "|"
                    ' Booleans go through cbln_to_int, so the four status flags and the program
                    ' flags below are written as numbers rather than True or False.
                    line = line & GDM.PadRight.Pad(cbln_to_int(GDM.User_Servers(GDM.idxUser_Servers).blnStatic_IP), 1) & "|"
                    line = line & GDM.PadRight.Pad(cbln_to_int(GDM.User_Servers(GDM.idxUser_Servers).blnIS_Server), 1) & "|"
                    line = line & GDM.PadRight.Pad(cbln_to_int(GDM.User_Servers(GDM.idxUser_Servers).blnSystem_Operable), 1) & "|"
                    line = line & GDM.PadRight.Pad(cbln_to_int(GDM.User_Servers(GDM.idxUser_Servers).blnArchive_Created), 1) & "|"
                    ' The number of program columns comes from GDM.CFG.Preset_Programs, not from
                    ' Installed_Programs. Each server's Installed_Programs therefore needs at
                    ' least that many entries, and changing the preset list changes the width of
                    ' every row. For example, with 3 presets a row has 14 leading fields, 3
                    ' program flags and 3 trailing fields, 20 pipe-terminated fields in all.
                    For i As Short = 0 To GDM.CFG.Preset_Programs.GetLength(0) - 1
                        line = line & GDM.PadRight.Pad(cbln_to_int(GDM.User_Servers(GDM.idxUser_Servers).Installed_Programs(i)), 1) & "|"
                    Next
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).strDescription, 1) & "|"
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).strRunning_Ports, 1) & "|"
                    line = line & GDM.PadRight.Pad(GDM.User_Servers(GDM.idxUser_Servers).intTimes_Hacked, 1) & "|"
                    ' The header and every row are encrypted with the same
                    ' intUser_Servers_Recursions value, so the whole file is produced under one
                    ' setting.
                    objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Servers_Recursions))
                End If
                ' The index increments for every slot, active or not. The loop ends when the index
                ' equals the array length, so the last slot read is GetLength(0) - 1.
                GDM.idxUser_Servers = GDM.idxUser_Servers + 1
            Loop Until GDM.idxUser_Servers = GDM.User_Servers.GetLength(0)
            ' Resetting leaves the shared index at 0 for other code once every slot has been
            ' written.
            GDM.idxUser_Servers = 0
            ' Closing flushes the writer's buffered lines to the file, so lines written above may
            ' not be on disk until this runs.
            objWriter.Close()

        End Sub
        ''' <summary>
        ''' Writes each active mission as a block: one encrypted record line, five encrypted text
        ''' lines, then one line per non-empty MC tag among the twenty slots. Because the last part
        ''' varies, a block is between 6 and 26 lines long.
        ''' </summary>
        Public Sub db_User_Missions()

            ' This is the same shared-cursor reset as for servers, here using
            ' GDM.idxUser_Missions.
            GDM.idxUser_Missions = 0
            Dim objWriter As New System.IO.StreamWriter(GDM.strDatabase_DIR & strUser_Missions_FileName)
            'Variable Headers
            objWriter.WriteLine(GDM.RFE.Encrypt(strUser_Missions_Field_Headers, intUser_Missions_Recursions))
            ' As with servers, slot 0 is read before the length test, so User_Missions must not be
            ' empty.
            Do
                If GDM.User_Missions(GDM.idxUser_Missions).blnActive_Record Then
                    Dim line = ""
                    ' Unlike the server line, the record line has no separators. Its 19 fields are
                    ' joined directly, each passed through GDM.Inflate.Inflate with its own number
                    ' (2, 30, 20, 60 and so on). Changing one of those numbers, or the field
                    ' order, changes the layout of every saved mission line.
                    line = line & GDM.Inflate.Inflate(cbln_to_int(GDM.User_Missions(GDM.idxUser_Missions).blnGame_Mission), 2)
                    line = line & GDM.Inflate.Inflate(cbln_to_int(GDM.User_Missions(GDM.idxUser_Missions).blnTaken_Mission), 2)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).strFunded_By, 30)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).strAgent_Contact, 20)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).strTarget_Company, 30)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).strTarget_Server_WANIP, 20)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).intFunder_Trust_Earned, 2)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).intTarget_Trust_Lost, 2)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).intTarget_Market_Loss, 2)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).strMission_Title, 60)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).intMission_Level, 2)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).intMission_Payment, 5)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).intMission_Deadline, 5)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).intMin_Funder_Trust, 5)
                    ' The three "When" flags are given 1, where the two mission flags at the top
                    ' of the line are given 2.
                    line = line & GDM.Inflate.Inflate(cbln_to_int(GDM.User_Missions(GDM.idxUser_Missions).blnWhen_Server_Destroyed), 1)
                    line = line & GDM.Inflate.Inflate(cbln_to_int(GDM.User_Missions(GDM.idxUser_Missions).blnWhen_Server_Taken_Offline), 1)
                    line = line & GDM.Inflate.Inflate(cbln_to_int(GDM.User_Missions(GDM.idxUser_Missions).blnWhen_MCFiles_Dealt), 1)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).strContinued_Mission, 60)
                    line = line & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).strRetaliation_Mission, 60)
                    ' The record line is written before the text lines, so each block begins with
                    ' it, right after the header or the previous mission's block.
                    objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    ' A text field is written only when it is longer than two characters;
                    ' otherwise the literal "[NULL]" takes its place, so every block keeps exactly
                    ' five text lines. For example, "OK" (length 2) becomes "[NULL]" while "Yes"
                    ' (length 3) is written as is. Len of Nothing is 0, so an unset string also
                    ' gives "[NULL]".
                    If Len(GDM.User_Missions(GDM.idxUser_Missions).strBriefing) > 2 Then
                        objWriter.WriteLine(GDM.RFE.Encrypt(GDM.User_Missions(GDM.idxUser_Missions).strBriefing, intUser_Missions_Recursions))
                    Else
                        objWriter.WriteLine(GDM.RFE.Encrypt("[NULL]", intUser_Missions_Recursions))
                    End If
                    ' The same length rule applies here. The five text lines always appear in this
                    ' order: briefing, broadcast success, broadcast failure, e-mail success,
                    ' e-mail failure.
                    If Len(GDM.User_Missions(GDM.idxUser_Missions).strBroadcast_Successfull) > 2 Then
                        objWriter.WriteLine(GDM.RFE.Encrypt(GDM.User_Missions(GDM.idxUser_Missions).strBroadcast_Successfull, intUser_Missions_Recursions))
                    Else
                        objWriter.WriteLine(GDM.RFE.Encrypt("[NULL]", intUser_Missions_Recursions))
                    End If
                    If Len(GDM.User_Missions(GDM.idxUser_Missions).strBroadcast_Failure) > 2 Then
                        objWriter.WriteLine(GDM.RFE.Encrypt(GDM.User_Missions(GDM.idxUser_Missions).strBroadcast_Failure, intUser_Missions_Recursions))
                    Else
                        objWriter.WriteLine(GDM.RFE.Encrypt("[NULL]", intUser_Missions_Recursions))
                    End If
                    If Len(GDM.User_Missions(GDM.idxUser_Missions).strEMail_Successfull) > 2 Then
                        objWriter.WriteLine(GDM.RFE.Encrypt(GDM.User_Missions(GDM.idxUser_Missions).strEMail_Successfull, intUser_Missions_Recursions))
                    Else
                        objWriter.WriteLine(GDM.RFE.Encrypt("[NULL]", intUser_Missions_Recursions))
                    End If
                    If Len(GDM.User_Missions(GDM.idxUser_Missions).strEMail_Failure) > 2 Then
                        objWriter.WriteLine(GDM.RFE.Encrypt(GDM.User_Missions(GDM.idxUser_Missions).strEMail_Failure, intUser_Missions_Recursions))
                    Else
                        objWriter.WriteLine(GDM.RFE.Encrypt("[NULL]", intUser_Missions_Recursions))
                    End If

                    'MC files data
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag1 <> "" Then
                        ' Each MC line starts with "*" and joins the tag (passed to Inflate with
                        ' 5), the insertion value and the removal value, using "):|:(" between
                        ' them. Only the order of these lines is written, not the slot number, so
                        ' tags set in slots 1 and 3 produce two consecutive lines with nothing
                        ' marking the gap.
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag1, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion1, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal1, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    ' Each of the twenty slots is tested on its own, so an empty slot in the
                    ' middle does not stop later slots from being written. A Nothing tag compares
                    ' equal to "" in Visual Basic, so it is skipped as well.
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag2 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag2, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion2, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal2, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag3 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag3, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion3, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal3, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag4 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag4, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion4, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal4, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag5 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag5, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion5, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal5, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag6 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag6, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion6, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal6, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag7 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag7, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion7, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal7, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag8 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag8, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion8, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal8, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag9 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag9, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion9, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal9, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag10 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag10, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion10, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal10, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag11 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag11, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion11, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal11, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag12 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag12, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion12, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal12, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag13 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag13, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion13, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal13, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag14 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag14, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion14, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal14, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag15 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag15, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion15, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal15, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag16 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag16, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion16, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal16, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag17 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag17, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion17, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal17, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag18 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag18, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion18, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal18, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag19 <> "" Then
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag19, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion19, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal19, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                    If GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag20 <> "" Then
                        ' Slot 20 is the last one checked. A mission with tags only in slots 2, 5
                        ' and 20 produces a block of 1 + 5 + 3 = 9 lines.
                        line = "*" & GDM.Inflate.Inflate(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Tag20, 5) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Insertion20, 1) & "):|:(" & GDM.PadRight.Pad(GDM.User_Missions(GDM.idxUser_Missions).MCFiles.Removal20, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(line, intUser_Missions_Recursions))
                    End If
                End If
                ' The index advances for inactive missions too, so their blocks are simply absent
                ' from the file.
                GDM.idxUser_Missions = GDM.idxUser_Missions + 1
            Loop Until GDM.idxUser_Missions = GDM.User_Missions.GetLength(0)
            ' This leaves the shared mission index at 0 for other code once all slots are written.
            GDM.idxUser_Missions = 0
            ' Close flushes the final mission block's buffered lines to the file.
            objWriter.Close()

        End Sub

    End Class
#End Region

End Module
