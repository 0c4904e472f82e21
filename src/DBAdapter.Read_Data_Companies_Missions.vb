' Loads two fixed-width data files, one of companies and one of missions, into the shared GDM
' record arrays. Each function first checks the file name with Test_Filepath and opens a reader on
' GDM.strDatabase_DIR joined to that name. It stores the decoded first line as the field headers,
' then decodes each later line and slices it by a running character position into the next array
' slot. A mission spans several physical lines: one fixed-width line, five text lines, then any
' number of "*" lines that attach MCFiles entries to the mission just read. Both functions set
' idxCurrent to 0 first and leave it equal to the record counter; any exception closes the reader
' and returns False, keeping the records already stored.
Imports RFE
Imports Tools.Tools

Partial Public Module DBAdapter
    Partial Public Class Read_Database
        ''' <summary>
        ''' Returns False when the path test fails or any record line throws, and True after reading
        ''' to the end of the file. The record layout totals 323 characters: a 3-character flag, a
        ''' 30-character name, eight 20-character columns (sector, three agents, four servers), a
        ''' 10-character assets column, then forty 3-character Aff columns.
        ''' </summary>
        Public Function db_Data_Companies() As Boolean
            Dim oStreamReader As System.IO.StreamReader
            Dim line As String
            Dim intPos As Integer
            ' The local slot index always starts at 0 on each call, while the GDM counters below
            ' are only added to here and never reset, so the two agree only if the counters were 0
            ' beforehand.
            Dim idxRecord As Short

            ' Set before the path test, so a failed test still leaves idxCurrent at 0.
            idxCurrent = 0

            If Not Test_Filepath(strData_Companies_FileName) Then Return False

            ' The directory and file name are joined with no separator inserted, so
            ' strDatabase_DIR has to end with one for the path to resolve.
            oStreamReader = New System.IO.StreamReader(GDM.strDatabase_DIR & strData_Companies_FileName)
            ' The header line is decoded with the same recursion count as the data lines and kept
            ' as text; it is not parsed into a record and does not use a slot.
            strData_Companies_Field_Headers = GDM.RFE.Decrypt(oStreamReader.ReadLine(), intData_Companies_Recursions)

            ' Peek returns -1 only at end of stream, so every remaining physical line is visited
            ' once.
            Do While oStreamReader.Peek <> -1
                ' Each physical line of this file is exactly one company record.
                line = GDM.RFE.Decrypt(oStreamReader.ReadLine(), intData_Companies_Recursions)
                ' Mid is 1-based, so each record's parse begins at position 1.
                intPos = 1
                ' Empty lines are skipped without using a slot or changing any counter.
                If (line <> "") Then
                    Try
                        ' Mid returns an empty string when the start lies past the end of the
                        ' line, so a short line gives empty trailing fields instead of an index
                        ' error; each slice is trimmed, so padding spaces are dropped.
                        GDM.Data_Companies(idxRecord).blnGame_Company = cint_to_bln(Mid(line, intPos,
                            3).Trim)
                        intPos += 3
                        ' Worked offsets: the flag spans 1 to 3, so the name starts at 4 and the
                        ' sector at 34, the agents at 54, 74 and 94, and the servers at 114, 134,
                        ' 154 and 174.
                        GDM.Data_Companies(idxRecord).strName = Mid(line, intPos, 30).Trim
                        intPos += 30
                        GDM.Data_Companies(idxRecord).strSector = Mid(line, intPos, 20).Trim
                        intPos += 20
                        GDM.Data_Companies(idxRecord).strAgent1 = Mid(line, intPos, 20).Trim
                        intPos += 20
                        GDM.Data_Companies(idxRecord).strAgent2 = Mid(line, intPos, 20).Trim
                        intPos += 20
                        GDM.Data_Companies(idxRecord).strAgent3 = Mid(line, intPos, 20).Trim
                        intPos += 20
                        GDM.Data_Companies(idxRecord).strServer1 = Mid(line, intPos, 20).Trim
                        intPos += 20
                        GDM.Data_Companies(idxRecord).strServer2 = Mid(line, intPos, 20).Trim
                        intPos += 20
                        GDM.Data_Companies(idxRecord).strServer3 = Mid(line, intPos, 20).Trim
                        intPos += 20
                        GDM.Data_Companies(idxRecord).strServer4 = Mid(line, intPos, 20).Trim
                        intPos += 20
                        ' Assets start at position 194. The trimmed text is assigned directly and
                        ' relies on implicit conversion to the field's type, so text the
                        ' conversion rejects throws and ends the whole load through the Catch.
                        GDM.Data_Companies(idxRecord).intAssets = Mid(line, intPos, 10).Trim
                        intPos += 10

                        ' Aff1 starts at 204, and each following Aff column starts 3 later, so
                        ' Aff40 starts at 204 + 39 × 3 = 321 and ends at 323.
                        GDM.Data_Companies(idxRecord).Aff1 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff2 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff3 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff4 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff5 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff6 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff7 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff8 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff9 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff10 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff11 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff12 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff13 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff14 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff15 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff16 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff17 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff18 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff19 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff20 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff21 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff22 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff23 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff24 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff25 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff26 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff27 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff28 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff29 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff30 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff31 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff32 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff33 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff34 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff35 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff36 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff37 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff38 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff39 = Mid(line, intPos, 3).Trim
                        intPos += 3
                        GDM.Data_Companies(idxRecord).Aff40 = Mid(line, intPos, 3).Trim
                        intPos += 3

                        ' Set only after every column has parsed. A line that throws partway
                        ' leaves its earlier columns written into the slot but does not set this
                        ' flag or advance any counter.
                        GDM.Data_Companies(idxRecord).blnActive_Record = True

                        ' The slot index and both GDM counters advance together, only for a line
                        ' that parsed fully, so the next record goes into the next slot.
                        idxRecord += 1
                        GDM.intData_Companies_Records += 1
                        GDM.intData_Companies_Actual_Records += 1

                        ' Left equal to the record count, which is the next free slot when the
                        ' counter began at 0.
                        idxCurrent = GDM.intData_Companies_Records
                    Catch
                        ' The reader is closed before the early return, and the lines after the
                        ' failing one are not read.
                        oStreamReader.Close()
                        Return False
                    End Try
                End If
            Loop
            oStreamReader.Close()
            Return True
        End Function

        ''' <summary>
        ''' Returns False when the path test fails or anything in the loop throws, and True at end
        ''' of file. A record is one 286-character fixed-width line followed by five text lines. Any
        ''' "*" lines after them add up to twenty MCFiles entries to that record.
        ''' </summary>
        Public Function db_Data_Missions() As Boolean
            Dim oStreamReader As System.IO.StreamReader
            Dim line As String
            Dim intPos As Integer
            ' Starts at 0 on each call and, like the company loader, indexes GDM.Data_Missions
            ' independently of the GDM counters.
            Dim idxRecord As Short

            ' Reset before the path test, so even a failed load leaves idxCurrent at 0.
            idxCurrent = 0

            If Not Test_Filepath(strData_Missions_FileName) Then Return False

            oStreamReader = New System.IO.StreamReader(GDM.strDatabase_DIR & strData_Missions_FileName)
            ' The header line is read first and stored, so the first loop pass starts on the first
            ' record or "*" line.
            strData_Missions_Field_Headers = GDM.RFE.Decrypt(oStreamReader.ReadLine(), intData_Missions_Recursions)

            Do While oStreamReader.Peek <> -1
                ' Only record lines and "*" lines are read here; the five text lines of a record
                ' are consumed inside the record branch.
                line = GDM.RFE.Decrypt(oStreamReader.ReadLine(), intData_Missions_Recursions)
                intPos = 1
                If (line <> "") Then
                    ' Bound 2 gives three elements (tag, insertion, removal), made fresh for each
                    ' non-empty line.
                    Dim arrMCFiles_Details(2) As String
                    Try
                        ' The first character selects the line kind: a "*" line adds MCFiles
                        ' details to the previous mission, and any other line starts a new
                        ' mission.
                        If Mid(line, 1, 1) <> "*" Then
                            ' Offsets: the 2-character flag spans 1 to 2, the funder starts at 3
                            ' and the target company at 33.
                            GDM.Data_Missions(idxRecord).blnGame_Mission = cint_to_bln(Mid(line, intPos, 2).
                                Trim)
                            intPos += 2
                            GDM.Data_Missions(idxRecord).strFunded_By = Mid(line, intPos, 30).Trim
                            intPos += 30
                            GDM.Data_Missions(idxRecord).strTarget_Company = Mid(line, intPos, _
                                30).Trim
                            intPos += 30
                            ' The WAN IP column starts at 63 and is 20 characters wide, but only
                            ' its first 15 are read; advancing by 20 keeps every later offset
                            ' aligned with the file.
                            GDM.Data_Missions(idxRecord).strTarget_Server_WANIP = Mid(line, intPos, 15).
                                Trim
                            intPos += 20
                            ' The three 2-character trust and market columns start at 83, 85 and
                            ' 87. Like the other numeric columns, they rely on implicit conversion
                            ' from the trimmed text.
                            GDM.Data_Missions(idxRecord).intFunder_Trust_Earned = Mid(line, intPos, 2).
                                Trim
                            intPos += 2
                            GDM.Data_Missions(idxRecord).intTarget_Trust_Lost = Mid(line, intPos, 2).Trim
                            intPos += 2
                            GDM.Data_Missions(idxRecord).intTarget_Market_Loss = Mid(line, intPos, 2).Trim
                            intPos += 2
                            ' The title starts at 89. The payment, deadline and minimum-trust
                            ' columns follow at 149, 154 and 159, each 5 wide.
                            GDM.Data_Missions(idxRecord).strMission_Title = Mid(line, intPos, 60).Trim
                            intPos += 60
                            GDM.Data_Missions(idxRecord).intMission_Payment = Mid(line, intPos, 5).Trim
                            intPos += 5
                            GDM.Data_Missions(idxRecord).intMission_Deadline = Mid(line, intPos, 5).Trim
                            intPos += 5
                            GDM.Data_Missions(idxRecord).intMin_Funder_Trust = Mid(line, intPos, 5).Trim
                            intPos += 5
                            ' The three 1-character flags sit at 164, 165 and 166, each passed
                            ' through cint_to_bln.
                            GDM.Data_Missions(idxRecord).blnWhen_Server_Destroyed = cint_to_bln(Mid(line, intPos, 1).
                                Trim)
                            intPos += 1
                            GDM.Data_Missions(idxRecord).blnWhen_Server_Taken_Offline = cint_to_bln(Mid(line, intPos, 1).
                                Trim)
                            intPos += 1
                            GDM.Data_Missions(idxRecord).blnWhen_MCFiles_Dealt = cint_to_bln(Mid(line, intPos, 1).
                                Trim)
                            intPos += 1
                            ' The continued-mission and retaliation-mission names start at 167 and
                            ' 227, each 60 wide, so the record ends at 286.
                            GDM.Data_Missions(idxRecord).strContinued_Mission = Mid(line, intPos, 60).Trim
                            intPos += 60
                            GDM.Data_Missions(idxRecord).strRetaliation_Mission = Mid(line, intPos, 60).Trim
                            intPos += 60

                            ' The five text lines are always read in this fixed order: briefing,
                            ' successful broadcast, failed broadcast, successful email, failed
                            ' email. They are not tested for "*" or emptiness, so a missing line
                            ' shifts everything after it. The marker "[NULL]" stores an empty
                            ' string.
                            line = GDM.RFE.Decrypt(oStreamReader.ReadLine(), intData_Missions_Recursions)
                            If line <> "[NULL]" Then
                                GDM.Data_Missions(idxRecord).strBriefing = line
                            Else
                                GDM.Data_Missions(idxRecord).strBriefing = ""
                            End If

                            ' A blank decoded line here is stored as an empty string, the same as
                            ' the "[NULL]" marker.
                            line = GDM.RFE.Decrypt(oStreamReader.ReadLine(), intData_Missions_Recursions)
                            If line <> "[NULL]" Then
                                GDM.Data_Missions(idxRecord).strBroadcast_Successfull = line
                            Else
                                GDM.Data_Missions(idxRecord).strBroadcast_Successfull = ""
                            End If

                            line = GDM.RFE.Decrypt(oStreamReader.ReadLine(), intData_Missions_Recursions)
                            If line <> "[NULL]" Then
                                GDM.Data_Missions(idxRecord).strBroadcast_Failure = line
                            Else
                                GDM.Data_Missions(idxRecord).strBroadcast_Failure = ""
                            End If

                            line = GDM.RFE.Decrypt(oStreamReader.ReadLine(), intData_Missions_Recursions)
                            If line <> "[NULL]" Then
                                GDM.Data_Missions(idxRecord).strEMail_Successfull = line
                            Else
                                GDM.Data_Missions(idxRecord).strEMail_Successfull = ""
                            End If

                            line = GDM.RFE.Decrypt(oStreamReader.ReadLine(), intData_Missions_Recursions)
                            If line <> "[NULL]" Then
                                GDM.Data_Missions(idxRecord).strEMail_Failure = line
                            Else
                                GDM.Data_Missions(idxRecord).strEMail_Failure = ""
                            End If

                            ' The record becomes active only after its fixed-width line and all
                            ' five text lines have been read without an exception.
                            GDM.Data_Missions(idxRecord).blnActive_Record = True

                            ' Only mission record lines advance the index and the counters; "*"
                            ' lines never do, so idxRecord - 1 always points at the latest
                            ' mission.
                            idxRecord += 1
                            GDM.intData_Missions_Records += 1
                            GDM.intData_Missions_Actual_Records += 1

                            idxCurrent = GDM.intData_Missions_Records
                        Else
                            ' Drops the leading "*" and keeps at most 1500 characters of the rest.
                            line = Mid(line, 2, 1500)

                            ' The three elements are used only when Parse_to_Array, splitting on
                            ' "):|:(", returns True; otherwise the line is skipped. The tag is
                            ' stored as given, while insertion and removal are trimmed.
                            If Parse_to_Array(line, arrMCFiles_Details, "):|:(") Then
                                ' Fills the first MCFiles slot whose Tag is empty, checking Tag1
                                ' to Tag20 in order; VB treats Nothing as equal to "" here.
                                ' Example: a mission already holding Tag1 and Tag2 gets its third
                                ' "*" line in slot 3. A line arriving when all twenty tags are set
                                ' is ignored, and an entry with an empty tag leaves its slot free
                                ' for the next line. A "*" line before any mission indexes -1,
                                ' throws, and ends the load with False.
                                If GDM.Data_Missions(idxRecord - 1).MCFiles.Tag1 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag1 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion1 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal1 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag2 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag2 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion2 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal2 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag3 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag3 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion3 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal3 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag4 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag4 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion4 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal4 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag5 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag5 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion5 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal5 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag6 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag6 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion6 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal6 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag7 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag7 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion7 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal7 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag8 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag8 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion8 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal8 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag9 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag9 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion9 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal9 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag10 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag10 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion10 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal10 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag11 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag11 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion11 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal11 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag12 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag12 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion12 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal12 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag13 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag13 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion13 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal13 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag14 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag14 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion14 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal14 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag15 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag15 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion15 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal15 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag16 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag16 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion16 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal16 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag17 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag17 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion17 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal17 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag18 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag18 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion18 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal18 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag19 = "" Then
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag19 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion19 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal19 =
                                        arrMCFiles_Details(2).Trim
                                ElseIf GDM.Data_Missions(idxRecord - 1).MCFiles.Tag20 = "" Then
                                    ' Slot 20 is the last one; when it is already filled, no
                                    ' branch matches and the line is dropped without error.
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Tag20 =
                                        arrMCFiles_Details(0)
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Insertion20 =
                                        arrMCFiles_Details(1).Trim
                                    GDM.Data_Missions(idxRecord - 1).MCFiles.Removal20 =
                                        arrMCFiles_Details(2).Trim
                                End If
                            End If
                        End If
                    Catch
                        ' An exception from any line closes the reader and ends the load at once,
                        ' leaving earlier missions and their MCFiles entries in place.
                        oStreamReader.Close()
                        Return False
                    End Try
                End If
            Loop
            ' Reaching end of file, including right after a record's text lines, closes the reader
            ' and reports success.
            oStreamReader.Close()
            Return True
        End Function
    End Class
End Module
