Partial Public Class mcfiles
    Inherits System.Windows.Forms.Form

#Region "File Pool"

    ''' <summary>
    ''' Lists every active MC file whose relation carries strCompany_Preset_Tag in characters 3 to
    ''' 10, kept by the pool type chosen in btnFilter ("All", or no choice yet, keeps every type).
    ''' Each row ends with its record index right-aligned in the last five characters, which the
    ''' edit and delete code parse back.
    ''' </summary>
    Public Sub Download_File_Pool()
        Dim strType As String
        Dim strPool_Entry As String

        lstPool_Files.Items.Clear()

        ' Each pool type names the relation prefix that Add_Preset_File writes for it. Any other
        ' filter text leaves strType empty, which keeps every type.
        Select Case btnFilter.Text
            Case "Destroy" : strType = "d*"
            Case "Modify" : strType = "m*"
            Case "Replacee" : strType = "e*"
            Case "Replacer" : strType = "r*"
            Case "Steal" : strType = "s*"
        End Select

        If Nav.db_Data_MCFiles("first") = True Then
            Do
                With Data_MCFiles(idxData_MCFiles)
                    ' Only files whose relation has "*" as its second character belong to a pool.
                    If Mid(.strProgram_Relations, 2, 1) = "*" Then
                        If Mid(.strProgram_Relations, 3, 8).Trim.ToLower = strCompany_Preset_Tag Then
                            If strType = "" Or Mid(.strProgram_Relations, 1, 2) = strType Then

                                ' The widths follow the columns of lblPool_Label.
                                strPool_Entry = GDM.Inflate.Inflate(.strFile_Directory & .strFile_Name & .strFile_Type, 49, False, " "c)
                                strPool_Entry &= GDM.Inflate.Inflate(.intFile_Size & "kb", 11, False, " "c)
                                strPool_Entry &= GDM.Inflate.Inflate(.intEncrypted, 3, False, " "c)
                                strPool_Entry &= GDM.Inflate.Inflate(.intCompressed, 3, False, " "c)
                                ' D is 1 when the file holds data besides its tag.
                                If Remove_MCFTAG(.strFile_Data) = "" Then
                                    strPool_Entry &= GDM.Inflate.Inflate(0, 5, False, " "c)
                                Else
                                    strPool_Entry &= GDM.Inflate.Inflate(1, 5, False, " "c)
                                End If

                                If Mid(.strProgram_Relations, 1, 2) = "d*" Then
                                    strPool_Entry &= GDM.Inflate.Inflate("Destroy", 15, False, " "c)
                                ElseIf Mid(.strProgram_Relations, 1, 2) = "m*" Then
                                    strPool_Entry &= GDM.Inflate.Inflate("Modify", 15, False, " "c)
                                ElseIf Mid(.strProgram_Relations, 1, 2) = "r*" Then
                                    strPool_Entry &= GDM.Inflate.Inflate("Replacer", 15, False, " "c)
                                ElseIf Mid(.strProgram_Relations, 1, 2) = "e*" Then
                                    strPool_Entry &= GDM.Inflate.Inflate("Replacee", 15, False, " "c)
                                ElseIf Mid(.strProgram_Relations, 1, 2) = "s*" Then
                                    strPool_Entry &= GDM.Inflate.Inflate("Steal", 15, False, " "c)
                                End If

                                ' The index must stay last: it is read back as the row's last five
                                ' characters.
                                strPool_Entry &= GDM.Inflate.Inflate(idxData_MCFiles, 5, True, " "c)

                                lstPool_Files.Items.Add(strPool_Entry)
                            End If
                        End If
                    End If
                End With
            Loop Until Nav.db_Data_MCFiles("next") = False
        End If
    End Sub

#End Region

#Region "Saving Entries"

    ''' <summary>
    ''' Checks every row that has a file name, and that a company tag is set. On any fault the user
    ''' is shown one message listing them all and False comes back, so nothing is saved.
    ''' </summary>
    Private Function Validation() As Boolean
        Dim strError_Msg As String
        Dim intLines As Integer
        Dim intRow As Short
        Dim intSize As Integer
        ' Slot 0 is unused, so slot n holds the control of row n.
        Dim txtNames() As TextBox = {Nothing, txtFileName1, txtFileName2, txtFileName3, txtFileName4, txtFileName5, txtFileName6, txtFileName7, txtFileName8}
        Dim txtDIRs() As TextBox = {Nothing, txtDIR1, txtDIR2, txtDIR3, txtDIR4, txtDIR5, txtDIR6, txtDIR7, txtDIR8}
        Dim txtTypes() As ComboBox = {Nothing, txtType1, txtType2, txtType3, txtType4, txtType5, txtType6, txtType7, txtType8}
        Dim txtSizes() As TextBox = {Nothing, txtSize1, txtSize2, txtSize3, txtSize4, txtSize5, txtSize6, txtSize7, txtSize8}
        Dim lstPools() As ComboBox = {Nothing, lstPool1, lstPool2, lstPool3, lstPool4, lstPool5, lstPool6, lstPool7, lstPool8}

        If strCompany_Preset_Tag = "" Then
            strError_Msg &= "No company is set for these files" & vbNewLine
            intLines += 1
        End If

        For intRow = 1 To 8
            ' Rows without a file name are not saved, so they are not checked.
            If Not txtNames(intRow).Text = "" Then
                If Not (Len(txtTypes(intRow).Text) = 4 And Mid(txtTypes(intRow).Text, 1, 1) = ".") Then
                    strError_Msg &= "Row " & intRow & ": Enter a file type such as .txt" & vbNewLine
                    intLines += 1
                ElseIf Not IS_Valid_File_Path(txtDIRs(intRow).Text & txtNames(intRow).Text & txtTypes(intRow).Text) Then
                    ' With a good type, only the folder can make the path invalid.
                    strError_Msg &= "Row " & intRow & ": The directory must start with c:\, (programs)\, (system)\ or (documents)\" & vbNewLine
                    intLines += 1
                End If
                If Not Integer.TryParse(txtSizes(intRow).Text, intSize) Then
                    strError_Msg &= "Row " & intRow & ": The file size must be a whole number" & vbNewLine
                    intLines += 1
                End If
                If lstPools(intRow).SelectedIndex = -1 Then
                    strError_Msg &= "Row " & intRow & ": Select a Pool Type" & vbNewLine
                    intLines += 1
                End If
            End If
        Next

        If strError_Msg = "" Then Return True
        GDM.Message_Prompt(strError_Msg, False, intLines, False, False)
        Return False
    End Function

    ''' <summary>
    ''' Writes row 1 to 8 into Data_MCFiles; the table is written to disk when the window closes. A
    ''' new row takes a free slot, and in edit mode the row goes back over the record it was loaded
    ''' from. Validation must have passed first.
    ''' </summary>
    Private Sub Add_Preset_File(ByVal row As Short)
        Dim strItem As String
        Dim txtNames() As TextBox = {Nothing, txtFileName1, txtFileName2, txtFileName3, txtFileName4, txtFileName5, txtFileName6, txtFileName7, txtFileName8}
        Dim txtDIRs() As TextBox = {Nothing, txtDIR1, txtDIR2, txtDIR3, txtDIR4, txtDIR5, txtDIR6, txtDIR7, txtDIR8}
        Dim txtTypes() As ComboBox = {Nothing, txtType1, txtType2, txtType3, txtType4, txtType5, txtType6, txtType7, txtType8}
        Dim txtSizes() As TextBox = {Nothing, txtSize1, txtSize2, txtSize3, txtSize4, txtSize5, txtSize6, txtSize7, txtSize8}
        Dim btnEncrypteds() As Button = {Nothing, btnEncrypted1, btnEncrypted2, btnEncrypted3, btnEncrypted4, btnEncrypted5, btnEncrypted6, btnEncrypted7, btnEncrypted8}
        Dim btnCompresseds() As Button = {Nothing, btnCompressed1, btnCompressed2, btnCompressed3, btnCompressed4, btnCompressed5, btnCompressed6, btnCompressed7, btnCompressed8}
        Dim lstPools() As ComboBox = {Nothing, lstPool1, lstPool2, lstPool3, lstPool4, lstPool5, lstPool6, lstPool7, lstPool8}

        ' An edited row already holds its record's own tag, loaded by Prepare_Selected_File, so only
        ' a new row can come here without one. The tag is drawn before the cursor is placed, as the
        ' tag search walks the MC-file table.
        If strMCFTag(row) = "" Then strMCFTag(row) = Generate_MCFTag()

        If blnEdit_Mode = True Then
            ' Row n was filled from the n-th selected pool entry, which ends with its record index.
            strItem = lstPool_Files.SelectedItems(row - 1)
            idxData_MCFiles = CShort(Mid(strItem, Len(strItem) - 4, 5).Trim)
        Else
            If Nav.db_Data_MCFiles("null") = False Then
                GDM.Message_Prompt("There are no Records Slots available for another Mission Critical File", False, 1, False, True)
                Exit Sub
            End If
            Data_MCFiles(idxData_MCFiles).blnActive_Record = True
            intData_MCFiles_Records += 1
            intData_MCFiles_Actual_Records += 1
        End If

        With Data_MCFiles(idxData_MCFiles)
            .strFile_Name = txtNames(row).Text
            .strFile_Directory = txtDIRs(row).Text
            .strFile_Type = txtTypes(row).Text
            .intFile_Size = CInt(txtSizes(row).Text)
            .intEncrypted = CShort(btnEncrypteds(row).Text)
            .intCompressed = CShort(btnCompresseds(row).Text)
            ' The reverse of Prepare_Selected_File: list items 0 to 4 are d*, m*, e*, r* and s*.
            Select Case lstPools(row).SelectedIndex
                Case 0 : .strProgram_Relations = "d*" & strCompany_Preset_Tag
                Case 1 : .strProgram_Relations = "m*" & strCompany_Preset_Tag
                Case 2 : .strProgram_Relations = "e*" & strCompany_Preset_Tag
                Case 3 : .strProgram_Relations = "r*" & strCompany_Preset_Tag
                Case 4 : .strProgram_Relations = "s*" & strCompany_Preset_Tag
            End Select
            .strFile_Data = strMCFTag(row) & Multiline_Converter.Converter(strFile_Data(row), True, False)
        End With
    End Sub

#End Region

End Class
