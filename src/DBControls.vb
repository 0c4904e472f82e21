Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic

''' <summary>
''' Record controls over the in-memory tables in GDM. Each table has its cursor idxData_X; these
''' classes move it, search with it and fill slots. Only the counters that callers leave to them
''' are touched here.
''' </summary>
Partial Public Module DBControls

#Region "Class: Navigate"
    Public Class Navigate

        ' Every call below walks the whole array, up to its upper bound, in index order. The
        ' counters are not used as a bound: deletes and imports leave inactive gaps with live
        ' records above them.
        '   "first" moves the cursor to the lowest active record.
        '   "next"  moves it to the next active record after the cursor (a cursor of -1 starts at 0).
        '   "null"  moves it to the lowest inactive slot and clears that slot. The slot is not
        '           activated or counted; the caller does that, so a second "null" returns the
        '           same slot.
        ' When nothing qualifies the result is False and the cursor stays where it was.

        Public Function db_Data_Companies(ByVal strMode As String) As Boolean
            Return Move_Cursor(strMode, idxData_Companies, Data_Companies, Function(r) r.blnActive_Record)
        End Function

        Public Function db_Data_Missions(ByVal strMode As String) As Boolean
            Return Move_Cursor(strMode, idxData_Missions, Data_Missions, Function(r) r.blnActive_Record)
        End Function

        Public Function db_Data_MCFiles(ByVal strMode As String) As Boolean
            Return Move_Cursor(strMode, idxData_MCFiles, Data_MCFiles, Function(r) r.blnActive_Record)
        End Function

        Public Function db_Data_Servers(ByVal strMode As String) As Boolean
            Return Move_Cursor(strMode, idxData_Servers, Data_Servers, Function(r) r.blnActive_Record)
        End Function

        Public Function db_Data_People(ByVal strMode As String) As Boolean
            Return Move_Cursor(strMode, idxData_People, Data_People, Function(r) r.blnActive_Record)
        End Function

        Public Function db_Data_Ports(ByVal strMode As String) As Boolean
            Return Move_Cursor(strMode, idxData_Ports, Data_Ports, Function(r) r.blnActive_Record)
        End Function

        Public Function db_Data_File_Presets(ByVal strMode As String) As Boolean
            Return Move_Cursor(strMode, idxData_File_Presets, Data_File_Presets, Function(r) r.blnActive_Record)
        End Function

        ''' <summary>
        ''' Moves idxCursor to the slot the mode asks for, clearing it for "null". Returns False, with
        ''' the cursor left alone, when there is none or the mode is unknown.
        ''' </summary>
        Private Function Move_Cursor(Of T As New)(ByVal strMode As String, ByRef idxCursor As Short, ByVal Table() As T, ByVal IS_Active As Func(Of T, Boolean)) As Boolean
            Dim idx, idxFrom As Integer
            Dim blnWant_Active As Boolean = True
            Select Case strMode.ToLower
                Case "first"
                Case "next" : idxFrom = idxCursor + 1
                Case "null" : blnWant_Active = False
                Case Else : Return False
            End Select
            For idx = idxFrom To Table.GetUpperBound(0)
                If IS_Active(Table(idx)) = blnWant_Active Then
                    idxCursor = idx
                    If Not blnWant_Active Then Table(idx) = New T
                    Return True
                End If
            Next
            Return False
        End Function

    End Class
#End Region

#Region "Class: Find_Record"
    Public Class Find_Record

        ' Each search is an exact match, ignoring case, over active records only. On a match the
        ' cursor stays on it unless blnBackup_Index is set; with blnBackup_Index the cursor is put
        ' back where it was, match or not (the imports test a filled but inactive slot and keep
        ' working on it). blnReset_Index starts the scan at the first record; without it the scan
        ' goes on from the cursor. An empty or Nothing key finds nothing.

        Public Function db_Data_Companies(ByVal strSearch_Key As String, Optional ByVal blnBackup_Index As Boolean = False, Optional ByVal blnReset_Index As Boolean = True) As Boolean
            Dim strKey As String = LCase(strSearch_Key)
            Return Find(idxData_Companies, AddressOf Nav.db_Data_Companies, strSearch_Key, Function() Data_Companies(idxData_Companies).blnActive_Record AndAlso LCase(Data_Companies(idxData_Companies).strName) = strKey, blnBackup_Index, blnReset_Index)
        End Function

        Public Function db_Data_People(ByVal strSearch_Key As String, Optional ByVal blnBackup_Index As Boolean = False, Optional ByVal blnReset_Index As Boolean = True) As Boolean
            Dim strKey As String = LCase(strSearch_Key)
            Return Find(idxData_People, AddressOf Nav.db_Data_People, strSearch_Key, Function() Data_People(idxData_People).blnActive_Record AndAlso LCase(Data_People(idxData_People).strName) = strKey, blnBackup_Index, blnReset_Index)
        End Function

        Public Function db_Data_Missions(ByVal strSearch_Key As String, Optional ByVal blnBackup_Index As Boolean = False, Optional ByVal blnReset_Index As Boolean = True) As Boolean
            Dim strKey As String = LCase(strSearch_Key)
            Return Find(idxData_Missions, AddressOf Nav.db_Data_Missions, strSearch_Key, Function() Data_Missions(idxData_Missions).blnActive_Record AndAlso LCase(Data_Missions(idxData_Missions).strMission_Title) = strKey, blnBackup_Index, blnReset_Index)
        End Function

        ''' <summary>
        ''' Servers are keyed by WAN IP address.
        ''' </summary>
        Public Function db_Data_Servers(ByVal strSearch_Key As String, Optional ByVal blnBackup_Index As Boolean = False, Optional ByVal blnReset_Index As Boolean = True) As Boolean
            Dim strKey As String = LCase(strSearch_Key)
            Return Find(idxData_Servers, AddressOf Nav.db_Data_Servers, strSearch_Key, Function() Data_Servers(idxData_Servers).blnActive_Record AndAlso LCase(Data_Servers(idxData_Servers).strWANIP_Address) = strKey, blnBackup_Index, blnReset_Index)
        End Function

        ''' <summary>
        ''' An MC file matches when its folder and name together equal strSearch_Key and its program
        ''' relation equals strProgram_Relations, both compared trimmed.
        ''' </summary>
        Public Function db_Data_MCFiles(ByVal strSearch_Key As String, ByVal strProgram_Relations As String, Optional ByVal blnBackup_Index As Boolean = False, Optional ByVal blnReset_Index As Boolean = True) As Boolean
            Dim strKey As String = LCase(Trim(strSearch_Key)), strRelations As String = LCase(Trim(strProgram_Relations))
            Return Find(idxData_MCFiles, AddressOf Nav.db_Data_MCFiles, strSearch_Key,
                        Function()
                            With Data_MCFiles(idxData_MCFiles)
                                Return .blnActive_Record AndAlso LCase(Trim(.strFile_Directory & .strFile_Name)) = strKey AndAlso LCase(Trim(.strProgram_Relations)) = strRelations
                            End With
                        End Function, blnBackup_Index, blnReset_Index)
        End Function

        ''' <summary>
        ''' strSearch_Key is the five digits of a tag, without the "[TAG]" header.
        ''' </summary>
        Public Function db_Data_MCFiles_Tags(ByVal strSearch_Key As String, Optional ByVal blnBackup_Index As Boolean = False, Optional ByVal blnReset_Index As Boolean = True) As Boolean
            Return Find(idxData_MCFiles, AddressOf Nav.db_Data_MCFiles, strSearch_Key, Function() Data_MCFiles(idxData_MCFiles).blnActive_Record AndAlso Retrieve_MCFTag(idxData_MCFiles, True) = strSearch_Key, blnBackup_Index, blnReset_Index)
        End Function

        ''' <summary>
        ''' The walk every search above shares. Move steps the table's cursor as Nav does ("first",
        ''' "next") and IS_Match tests the record under it; idxCursor is that same cursor, put back
        ''' for blnBackup_Index.
        ''' </summary>
        Private Function Find(ByRef idxCursor As Short, ByVal Move As Func(Of String, Boolean), ByVal strSearch_Key As String, ByVal IS_Match As Func(Of Boolean), ByVal blnBackup_Index As Boolean, ByVal blnReset_Index As Boolean) As Boolean
            Dim Backup_Index As Short = idxCursor
            If blnReset_Index AndAlso Not Move("first") Then Return False
            If strSearch_Key <> "" Then
                Do
                    If IS_Match() Then Find = True
                Loop While Not Find AndAlso Move("next")
            End If
            If blnBackup_Index Then idxCursor = Backup_Index
        End Function

    End Class
#End Region

#Region "Class: Add_Record"
    Public Class Add_Record

        ''' <summary>
        ''' Fills the first inactive archive slot with the given fields, activates it and counts it
        ''' on both counters. Returns False when every slot is in use. The archive cursor is not
        ''' moved. Both callers pass True, False, False for the three trailing flags; nothing in the
        ''' program says what they select, and they do not change how the record is filled.
        ''' </summary>
        Public Function db_User_File_Archive(ByVal strIP_Address As String, ByVal strFile_Name As String, ByVal strFile_Directory As String, _
                                             ByVal strFile_Type As String, ByVal intFile_Size As Integer, ByVal intEncrypted As Short, ByVal intCompressed As Short, _
                                             ByVal strFile_Date As String, ByVal blnFile_System As Boolean, ByVal strFile_Data As String, _
                                             ByVal blnFlag1 As Boolean, ByVal blnFlag2 As Boolean, ByVal blnFlag3 As Boolean) As Boolean
            For idxSlot As Short = 0 To User_File_Archive.GetUpperBound(0)
                If Not User_File_Archive(idxSlot).blnActive_Record Then
                    User_File_Archive(idxSlot) = New sctUser_File_Archive
                    With User_File_Archive(idxSlot)
                        .strIP_Address = strIP_Address
                        .strFile_Name = strFile_Name
                        .strFile_Directory = strFile_Directory
                        .strFile_Type = strFile_Type
                        .intFile_Size = intFile_Size
                        .intEncrypted = intEncrypted
                        .intCompressed = intCompressed
                        .strFile_Date = strFile_Date
                        .blnFile_System = blnFile_System
                        .strFile_Data = strFile_Data
                        .blnActive_Record = True
                    End With
                    intUser_File_Archive_Records += 1
                    intUser_File_Archive_Actual_Records += 1
                    Return True
                End If
            Next
            Return False
        End Function

    End Class
#End Region

#Region "Class: Sort_Records"
    Public Class Sort_Records

        ' Both sorts pack the active records into slots 0 to N-1 in key order (ignoring case;
        ' equal keys keep their slot order), with the inactive slots after them in their old
        ' order. Whole records move, and the cursor follows the record it was on.

        ''' <summary>
        ''' People are ordered by name. The agent dialog maps list rows straight to array slots, so
        ''' it relies on this packing.
        ''' </summary>
        Public Sub db_Data_People()
            Pack(Data_People, idxData_People, Function(r) r.blnActive_Record, Function(r) r.strName)
        End Sub

        ''' <summary>
        ''' MC files are ordered by folder and name together.
        ''' </summary>
        Public Sub db_Data_MCFiles()
            Pack(Data_MCFiles, idxData_MCFiles, Function(r) r.blnActive_Record, Function(r) r.strFile_Directory & r.strFile_Name)
        End Sub

        Private Sub Pack(Of T)(ByVal Table() As T, ByRef idxCursor As Short, ByVal IS_Active As Func(Of T, Boolean), ByVal Sort_Key As Func(Of T, String))
            Dim Active As New List(Of Integer), Inactive As New List(Of Integer)
            For idx As Integer = 0 To Table.GetUpperBound(0)
                If IS_Active(Table(idx)) Then Active.Add(idx) Else Inactive.Add(idx)
            Next
            ' List.Sort is not stable, so equal keys fall back to slot order.
            Active.Sort(Function(a, b)
                            Dim intResult As Integer = StrComp(Sort_Key(Table(a)), Sort_Key(Table(b)), CompareMethod.Text)
                            If intResult = 0 Then intResult = a.CompareTo(b)
                            Return intResult
                        End Function)
            Active.AddRange(Inactive)

            ' Each new slot takes the record of the old slot listed for it.
            Dim Sorted(Table.GetUpperBound(0)) As T
            Dim idxNew_Cursor As Short = idxCursor
            For idx As Integer = 0 To Active.Count - 1
                Sorted(idx) = Table(Active(idx))
                If Active(idx) = idxCursor Then idxNew_Cursor = idx
            Next
            Array.Copy(Sorted, Table, Sorted.Length)
            idxCursor = idxNew_Cursor
        End Sub

    End Class
#End Region

#Region "Class: Delete_Record"
    ''' <summary>
    ''' GDM creates it, but no member of it is called: deletes are done by the forms themselves.
    ''' </summary>
    Public Class Delete_Record
    End Class
#End Region

End Module
