' Persists in-memory game tables to flat files in GDM.strDatabase_DIR, writing one line per row
' and passing every line through GDM.RFE.Encrypt with that table's recursion count. Write_Database
' walks GDM.Data_Missions and GDM.Data_Ports from the first slot to the last. It writes a header
' line first, then builds fixed-width rows with GDM.Inflate.get_Inflate for active records only.
' Write_Blank_Database produces user data and user PC files that hold nothing but a header row.
' The shared GDM index fields serve as loop counters and are set back to 0 afterwards, so other
' code reading them sees 0 once a write finishes.
Imports System.IO

Partial Public Module DBAdapter
#Region "Partial Class: Write_Database"
    Partial Public Class Write_Database
#Region "Data_Missions"
        ''' <summary>
        ''' Each active mission becomes a group of lines: one fixed-width row, then exactly five
        ''' text lines, then zero to twenty lines for its MCFiles slots. Rows follow array order,
        ''' and inactive slots leave no gap in the file.
        ''' </summary>
        Public Sub db_Data_Missions()
            Dim objWriter As StreamWriter
            Dim strTemp As String
            ' The loop below is post-tested and stops on equality with the array length, so the
            ' shared index must begin at 0 for every slot to be visited exactly once.
            GDM.idxData_Missions = 0
            ' The constructor with only a path creates the file or overwrites an existing one. The
            ' path is plain concatenation, so no separator is inserted between the directory and
            ' the file name.
            objWriter = New StreamWriter(GDM.strDatabase_DIR & strData_Missions_FileName)
            ' The header is encrypted with the same recursion count as the data rows, so every
            ' line of the file goes through one consistent transform.
            objWriter.WriteLine(GDM.RFE.Encrypt(strData_Missions_Field_Headers, intData_Missions_Recursions))
            Do
                ' Inactive records are skipped entirely, and no placeholder line is written for
                ' them.
                If GDM.Data_Missions(GDM.idxData_Missions).blnActive_Record = True Then
                    ' strTemp is reset for each record because it also carries MCFiles lines from
                    ' the previous record.
                    strTemp = ""
                    'FRONT END VALIDATION ALLEVIATES THE NEED TO HAVE MIN LEGNTHS HERE
                    strTemp = strTemp & GDM.Inflate.get_Inflate(DBAdapter.cbln_to_int(GDM.Data_Missions(GDM.idxData_Missions).blnGame_Mission), 2, False, " "c)
                    ' The width arguments across this row sum to 286
                    ' (2+30+30+20+2+2+2+60+5+5+5+1+1+1+60+60). Any change to a width or to the
                    ' field order changes every column position after it.
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).strFunded_By, 30, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).strTarget_Company, 30, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).strTarget_Server_WANIP, 20, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).intFunder_Trust_Earned, 2, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).intTarget_Trust_Lost, 2, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).intTarget_Market_Loss, 2, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).strMission_Title, 60, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).intMission_Payment, 5, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).intMission_Deadline, 5, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).intMin_Funder_Trust, 5, False, " "c)
                    ' Each of the three flags goes through cbln_to_int and then receives a width
                    ' of 1, so it occupies a single column.
                    strTemp = strTemp & GDM.Inflate.get_Inflate(DBAdapter.cbln_to_int(GDM.Data_Missions(GDM.idxData_Missions).blnWhen_Server_Destroyed), 1, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(DBAdapter.cbln_to_int(GDM.Data_Missions(GDM.idxData_Missions).blnWhen_Server_Taken_Offline), 1, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(DBAdapter.cbln_to_int(GDM.Data_Missions(GDM.idxData_Missions).blnWhen_MCFiles_Dealt), 1, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).strContinued_Mission, 60, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).strRetaliation_Mission, 60, False, " "c)
                    ' The fixed row is written as one encrypted line before the variable-length
                    ' text fields that follow it.
                    objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    ' A text of length 2 or less becomes the literal "[NULL]". Len of Nothing is
                    ' 0, so a missing string takes this branch too, and a two-character value such
                    ' as "OK" is also written as "[NULL]". This keeps exactly five text lines
                    ' after every fixed row.
                    If Len(GDM.Data_Missions(GDM.idxData_Missions).strBriefing) > 2 Then
                        objWriter.WriteLine(GDM.RFE.Encrypt(GDM.Data_Missions(GDM.idxData_Missions).strBriefing, intData_Missions_Recursions))
                    Else
                        objWriter.WriteLine(GDM.RFE.Encrypt("[NULL]", intData_Missions_Recursions))
                    End If
                    ' Same rule as the briefing: a value needs at least three characters to be
                    ' written as itself.
                    If Len(GDM.Data_Missions(GDM.idxData_Missions).strBroadcast_Successfull) > 2 Then
                        objWriter.WriteLine(GDM.RFE.Encrypt(GDM.Data_Missions(GDM.idxData_Missions).strBroadcast_Successfull, intData_Missions_Recursions))
                    Else
                        objWriter.WriteLine(GDM.RFE.Encrypt("[NULL]", intData_Missions_Recursions))
                    End If
                    If Len(GDM.Data_Missions(GDM.idxData_Missions).strBroadcast_Failure) > 2 Then
                        objWriter.WriteLine(GDM.RFE.Encrypt(GDM.Data_Missions(GDM.idxData_Missions).strBroadcast_Failure, intData_Missions_Recursions))
                    Else
                        objWriter.WriteLine(GDM.RFE.Encrypt("[NULL]", intData_Missions_Recursions))
                    End If
                    ' The two e-mail texts follow the same length-2 cutoff as the broadcast texts
                    ' above.
                    If Len(GDM.Data_Missions(GDM.idxData_Missions).strEMail_Successfull) > 2 Then
                        objWriter.WriteLine(GDM.RFE.Encrypt(GDM.Data_Missions(GDM.idxData_Missions).strEMail_Successfull, intData_Missions_Recursions))
                    Else
                        objWriter.WriteLine(GDM.RFE.Encrypt("[NULL]", intData_Missions_Recursions))
                    End If
                    If Len(GDM.Data_Missions(GDM.idxData_Missions).strEMail_Failure) > 2 Then
                        objWriter.WriteLine(GDM.RFE.Encrypt(GDM.Data_Missions(GDM.idxData_Missions).strEMail_Failure, intData_Missions_Recursions))
                    Else
                        objWriter.WriteLine(GDM.RFE.Encrypt("[NULL]", intData_Missions_Recursions))
                    End If
                    ' A slot is written only when its tag is non-empty, and VB string comparison
                    ' treats Nothing as equal to "", so a Nothing tag is skipped too. The line
                    ' starts with "*" and joins the tag (width 5) with the insertion and removal
                    ' values (each through get_Pad with 1) using the literal "):|:(" between
                    ' parts.
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag1 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag1, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion1, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal1, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    ' Slots 2 through 20 repeat the slot 1 pattern with their own numbered fields.
                    ' The output keeps slot order, and empty slots are skipped without a trace, so
                    ' a record with tags only in slots 3 and 7 yields two lines.
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag2 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag2, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion2, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal2, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag3 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag3, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion3, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal3, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag4 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag4, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion4, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal4, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag5 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag5, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion5, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal5, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag6 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag6, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion6, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal6, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag7 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag7, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion7, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal7, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag8 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag8, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion8, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal8, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag9 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag9, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion9, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal9, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag10 <> "" Then
                        ' Slot 10 builds its line the same way; only the field suffix changes.
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag10, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion10, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal10, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag11 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag11, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion11, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal11, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag12 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag12, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion12, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal12, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag13 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag13, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion13, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal13, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag14 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag14, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion14, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal14, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag15 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag15, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion15, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal15, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag16 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag16, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion16, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal16, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag17 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag17, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion17, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal17, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag18 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag18, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion18, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal18, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag19 <> "" Then
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag19, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion19, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal19, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                    If GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag20 <> "" Then
                        ' Slot 20 is the last one written, so a record produces at most twenty
                        ' MCFiles lines.
                        strTemp = "*" & GDM.Inflate.get_Inflate(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Tag20, 5, False, " "c) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Insertion20, 1) & "):|:(" & GDM.PadRight.get_Pad(GDM.Data_Missions(GDM.idxData_Missions).MCFiles.Removal20, 1)
                        objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Missions_Recursions))
                    End If
                End If
                ' The increment sits outside the active check, so inactive slots still advance the
                ' index.
                GDM.idxData_Missions += 1
            Loop Until GDM.idxData_Missions = GDM.Data_Missions.GetLength(0)
            ' The shared index is returned to 0 so that later code using GDM.idxData_Missions does
            ' not start from the array length.
            GDM.idxData_Missions = 0
            ' Close flushes the buffered encrypted lines to disk and releases the file.
            objWriter.Close()
        End Sub
#End Region
#Region "Data_Ports"
        ''' <summary>
        ''' Writes the ports table using the same pattern as the missions writer: a header line
        ''' first, then one encrypted fixed-width line per active port. No extra lines follow each
        ''' row.
        ''' </summary>
        Public Sub db_Data_Ports()
            Dim objWriter As StreamWriter
            Dim strTemp As String
            ' The reset is required for the same reason as in the missions writer: the post-tested
            ' loop stops only when the index equals the array length.
            GDM.idxData_Ports = 0
            objWriter = New StreamWriter(GDM.strDatabase_DIR & strData_Ports_FileName)
            ' The header uses intData_Ports_Recursions, the same count the rows below are written
            ' with.
            objWriter.WriteLine(GDM.RFE.Encrypt(strData_Ports_Field_Headers, intData_Ports_Recursions))
            Do
                ' Only active port records are written, and inactive ones disappear from the file
                ' without a placeholder.
                If GDM.Data_Ports(GDM.idxData_Ports).blnActive_Record = True Then
                    strTemp = ""
                    'FRONT END VALIDATION ALLEVIATES THE NEED TO HAVE MIN LEGNTHS HERE
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Ports(GDM.idxData_Ports).strName, 30, False, " "c)
                    ' Port number, level and type are each given width 10, so together with the
                    ' 30-wide name each row's width arguments sum to 60.
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Ports(GDM.idxData_Ports).intPort, 10, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Ports(GDM.idxData_Ports).intLevel, 10, False, " "c)
                    strTemp = strTemp & GDM.Inflate.get_Inflate(GDM.Data_Ports(GDM.idxData_Ports).intType, 10, False, " "c)
                    ' The whole port row is encrypted as a single line.
                    objWriter.WriteLine(GDM.RFE.Encrypt(strTemp, intData_Ports_Recursions))
                End If
                ' The increment runs for inactive slots as well, so the loop always reaches the
                ' array length.
                GDM.idxData_Ports += 1
            Loop Until GDM.idxData_Ports = GDM.Data_Ports.GetLength(0)
            ' Leaves GDM.idxData_Ports at 0 for any code that reads it afterwards.
            GDM.idxData_Ports = 0
            objWriter.Close()
        End Sub
#End Region
#Region "Encryption Routines"
        ''' <summary>
        ''' Returns the input with every "§" removed, and returns an empty string unchanged. For
        ''' example, "a§b§" becomes "ab".
        ''' </summary>
        Private Function Remove_Parser(ByVal strIncoming As String) As String
            If strIncoming <> "" Then
                Return strIncoming.Replace("§", "")
            Else
                Return strIncoming
            End If
        End Function
        ''' <summary>
        ''' Removes every existing "¡" first, so that after each run of three spaces is replaced by
        ''' "¡", any "¡" in the result comes only from spaces. Replace works left to right without
        ''' overlap: "a" plus six spaces plus "b" becomes "a¡¡b", and four spaces become "¡"
        ''' followed by one space.
        ''' </summary>
        Private Function Compress_WS(ByVal strIncoming As String) As String
            If strIncoming <> "" Then
                strIncoming = strIncoming.Replace("¡", "")
                strIncoming = strIncoming.Replace("   ", "¡")
                Return strIncoming
            Else
                ' An empty input is returned as-is without any replacement.
                Return strIncoming
            End If
        End Function
#End Region
    End Class
#End Region
#Region "Partial Class: Write_Blank_Database"
    Partial Public Class Write_Blank_Database
#Region "User_Data"
        ''' <summary>
        ''' Creates or overwrites the user data file with only an encrypted header line and no data
        ''' rows. The header is rebuilt into the shared strUser_Data_Field_Headers field, which is
        ''' why it must be assigned before the write.
        ''' </summary>
        Public Sub db_User_Data()
            Dim objWriter As New StreamWriter(GDM.strDatabase_DIR & strUser_Data_FileName)
            ' Plain assignment starts the header from scratch, so repeated calls produce the same
            ' header. The width arguments sum to 290: eight names at 10 make 80, Location adds 15,
            ' twelve more at 10 add 120, two at 30 add 60, and the last adds 15.
            strUser_Data_Field_Headers = GDM.Inflate.get_Inflate("Name", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Password", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Character", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Strength", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Dex", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Intel", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("DuffleBag", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Phreakbox", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Location", 15, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Cash", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Loan", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Balance", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Account", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("TimeMonth", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("TimeDay", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("TimeYear", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("TimeHour", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("TimeMinute", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("TimeAMPM", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Demo Mode", 10, False, " "c)
            ' This name is longer than its width of 10, while the two company names at width 30
            ' below are shorter than their widths.
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Inprisonments", 10, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("SOURCE Company", 30, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Rival Company", 30, False, " "c)
            strUser_Data_Field_Headers &= GDM.Inflate.get_Inflate("Ionix Password", 15, False, " "c)
            ' The header is encrypted with intUser_Data_Recursions and is the file's only line.
            objWriter.WriteLine(GDM.RFE.Encrypt(strUser_Data_Field_Headers, intUser_Data_Recursions))
            objWriter.Close()
        End Sub
#End Region
#Region "User_PC"
        ''' <summary>
        ''' Creates or overwrites the user PC file with only an encrypted header line. The header is
        ''' built into the shared strUser_PC_Field_Headers field.
        ''' </summary>
        Public Sub db_User_PC()
            Dim objWriter As New StreamWriter(GDM.strDatabase_DIR & strUser_PC_FileName)
            ' The first step appends with &= rather than assigning, so the header written depends
            ' on whatever strUser_PC_Field_Headers already holds before the call. The widths
            ' appended here sum to 95 (10+10+10+20+10+10+15+10).
            strUser_PC_Field_Headers &= GDM.Inflate.get_Inflate("SoftwareAge", 10, False, " "c)
            strUser_PC_Field_Headers &= GDM.Inflate.get_Inflate("PCQ_Version", 10, False, " "c)
            strUser_PC_Field_Headers &= GDM.Inflate.get_Inflate("PCQ_Space", 10, False, " "c)
            strUser_PC_Field_Headers &= GDM.Inflate.get_Inflate("Notebook_Model", 20, False, " "c)
            strUser_PC_Field_Headers &= GDM.Inflate.get_Inflate("Benchmark", 10, False, " "c)
            strUser_PC_Field_Headers &= GDM.Inflate.get_Inflate("Bandwidth", 10, False, " "c)
            strUser_PC_Field_Headers &= GDM.Inflate.get_Inflate("WANIP", 15, False, " "c)
            strUser_PC_Field_Headers &= GDM.Inflate.get_Inflate("Firewall", 10, False, " "c)
            ' Uses intUser_PC_Recursions, and this header is the only line the file receives
            ' before it is closed.
            objWriter.WriteLine(GDM.RFE.Encrypt(strUser_PC_Field_Headers, intUser_PC_Recursions))
            objWriter.Close()
        End Sub
#End Region
    End Class
#End Region
End Module
