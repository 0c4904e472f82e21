#Region "Imports"
Imports System.IO

#End Region

Partial Public Class mcfiles
    Inherits System.Windows.Forms.Form

#Region "Methods"
#Region "Form"

#End Region

#Region "Selection"
    ''' <summary>
    ''' Fills up to eight detail panels, one for each selected entry of lstPool_Files in selection
    ''' order. Entries past the eighth are not shown. Panel n uses strMCFTag(n) and strFile_Data(n),
    ''' so both arrays need slots 1 to 8.
    ''' </summary>
    Private Sub Prepare_Selected_File()
        'Reset the controls
        Call Clear_Controls()
        ' This is called with 0 before any count test, so with nothing selected only this reset
        ' takes effect and no panel is filled.
        Call Unlock_Controls(0)

        'Display the controls
        Dim indexNum As Short 'Hook to peak into the selected listbox
        If lstPool_Files.SelectedItems.Count >= 1 Then
            ' Each entry must end in its record index, padded to five characters. Mid from Len - 4
            ' for 5 characters takes the last five, and Trim drops the padding. For "intro.mcf
            ' 42" (14 characters) that is Mid from 10, giving "   42" and then "42". An entry
            ' shorter than five characters puts the start position below 1, and Mid throws.
            Call Unlock_Controls(1)
            'Extract the Index from the chosen entry
            idxData_MCFiles = Mid(lstPool_Files.SelectedItems(indexNum), Len(lstPool_Files.SelectedItems(indexNum)) - 4, 5).Trim

            ' indexNum starts at 0 and goes up after every read, so block n reads selected item n
            ' - 1. This only holds because the blocks run in order, and each count test implies
            ' the earlier ones passed.
            indexNum = indexNum + 1
            'Find the directory assignments
            txtDIR1.Text = Data_MCFiles(idxData_MCFiles).strFile_Directory
            'Find the filename
            txtFileName1.Text = Data_MCFiles(idxData_MCFiles).strFile_Name
            'Find the file type
            txtType1.SelectedIndex = -1
            ' Clearing the selection first keeps the previous file's type from staying selected
            ' when the stored type is not one of the list's items.
            txtType1.Text = Data_MCFiles(idxData_MCFiles).strFile_Type
            'Find the file size
            txtSize1.Text = Data_MCFiles(idxData_MCFiles).intFile_Size
            'Is the file encrypted?
            btnEncrypted1.Text = Data_MCFiles(idxData_MCFiles).intEncrypted
            'Is the file compressed?
            btnCompressed1.Text = Data_MCFiles(idxData_MCFiles).intCompressed
            'Find the MCF Tag
            strMCFTag(1) = "[TAG]" & Retrieve_MCFTag(idxData_MCFiles, True)
            ' When no stored tag comes back, only the "[TAG]" prefix is left, so a newly generated
            ' tag is used instead. The generated value replaces the whole entry, prefix included.
            If strMCFTag(1) = "[TAG]" Then strMCFTag(1) = Generate_MCFTag()
            'Find the data storage
            strFile_Data(1) = Remove_MCFTAG(Multiline_Converter.Converter(Data_MCFiles(idxData_MCFiles).strFile_Data, False, False))
            'Find out the file's relationship to a program
            If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "d*" Then
                ' The first two characters of strProgram_Relations pick the list item: d* gives 0,
                ' m* 1, e* 2, r* 3 and s* 4, so the list's items must stay in that order. Any
                ' other prefix, including a shorter string, leaves the selection as it was before
                ' this block.
                lstPool1.SelectedIndex = 0
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "m*" Then
                lstPool1.SelectedIndex = 1
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "e*" Then
                lstPool1.SelectedIndex = 2
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "r*" Then
                lstPool1.SelectedIndex = 3
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "s*" Then
                lstPool1.SelectedIndex = 4
            End If
        End If
        ' Panel 2 repeats the steps of the first block. Only the control names and the slot in
        ' strMCFTag and strFile_Data change, so an edit to one block has to be made in all eight.
        If lstPool_Files.SelectedItems.Count >= 2 Then
            'Display the controls
            Call Unlock_Controls(2)
            'Extract the Index from the selected listbox
            idxData_MCFiles = Mid(lstPool_Files.SelectedItems(indexNum), Len(lstPool_Files.SelectedItems(indexNum)) - 4, 5).Trim

            indexNum = indexNum + 1
            'Find the directory assignments
            txtDIR2.Text = Data_MCFiles(idxData_MCFiles).strFile_Directory
            'Find the filename
            txtFileName2.Text = Data_MCFiles(idxData_MCFiles).strFile_Name
            'Find the file type
            txtType2.SelectedIndex = -1
            txtType2.Text = Data_MCFiles(idxData_MCFiles).strFile_Type
            'Find the file size
            txtSize2.Text = Data_MCFiles(idxData_MCFiles).intFile_Size
            'Is the file encrypted?
            btnEncrypted2.Text = Data_MCFiles(idxData_MCFiles).intEncrypted
            'Is the file compressed?
            btnCompressed2.Text = Data_MCFiles(idxData_MCFiles).intCompressed
            'Find the MCF Tag
            strMCFTag(2) = "[TAG]" & Retrieve_MCFTag(idxData_MCFiles, True)
            If strMCFTag(2) = "[TAG]" Then strMCFTag(2) = Generate_MCFTag()
            'Find the data storage
            strFile_Data(2) = Remove_MCFTAG(Multiline_Converter.Converter(Data_MCFiles(idxData_MCFiles).strFile_Data, False, False))
            'Find out the file's relationship to a program
            If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "d*" Then
                lstPool2.SelectedIndex = 0
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "m*" Then
                lstPool2.SelectedIndex = 1
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "e*" Then
                lstPool2.SelectedIndex = 2
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "r*" Then
                lstPool2.SelectedIndex = 3
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "s*" Then
                lstPool2.SelectedIndex = 4
            End If
        End If
        If lstPool_Files.SelectedItems.Count >= 3 Then
            'Display the controls
            Call Unlock_Controls(3)
            'Extract the Index from the selected listbox
            idxData_MCFiles = Mid(lstPool_Files.SelectedItems(indexNum), Len(lstPool_Files.SelectedItems(indexNum)) - 4, 5).Trim

            indexNum = indexNum + 1
            'Find the directory assignments
            txtDIR3.Text = Data_MCFiles(idxData_MCFiles).strFile_Directory
            'Find the filename
            txtFileName3.Text = Data_MCFiles(idxData_MCFiles).strFile_Name
            'Find the file type
            txtType3.SelectedIndex = -1
            txtType3.Text = Data_MCFiles(idxData_MCFiles).strFile_Type
            'Find the file size
            txtSize3.Text = Data_MCFiles(idxData_MCFiles).intFile_Size
            'Is the file encrypted?
            btnEncrypted3.Text = Data_MCFiles(idxData_MCFiles).intEncrypted
            'Is the file compressed?
            btnCompressed3.Text = Data_MCFiles(idxData_MCFiles).intCompressed
            'Find the MCF Tag
            strMCFTag(3) = "[TAG]" & Retrieve_MCFTag(idxData_MCFiles, True)
            If strMCFTag(3) = "[TAG]" Then strMCFTag(3) = Generate_MCFTag()
            'Find the data storage
            strFile_Data(3) = Remove_MCFTAG(Multiline_Converter.Converter(Data_MCFiles(idxData_MCFiles).strFile_Data, False, False))
            'Find out the file's relationship to a program
            If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "d*" Then
                lstPool3.SelectedIndex = 0
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "m*" Then
                lstPool3.SelectedIndex = 1
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "e*" Then
                lstPool3.SelectedIndex = 2
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "r*" Then
                lstPool3.SelectedIndex = 3
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "s*" Then
                lstPool3.SelectedIndex = 4
            End If
        End If
        If lstPool_Files.SelectedItems.Count >= 4 Then
            'Display the controls
            Call Unlock_Controls(4)
            'Extract the Index from the selected listbox
            idxData_MCFiles = Mid(lstPool_Files.SelectedItems(indexNum), Len(lstPool_Files.SelectedItems(indexNum)) - 4, 5).Trim

            indexNum = indexNum + 1
            'Find the directory assignments
            txtDIR4.Text = Data_MCFiles(idxData_MCFiles).strFile_Directory
            'Find the filename
            txtFileName4.Text = Data_MCFiles(idxData_MCFiles).strFile_Name
            'Find the file type
            txtType4.SelectedIndex = -1
            txtType4.Text = Data_MCFiles(idxData_MCFiles).strFile_Type
            'Find the file size
            txtSize4.Text = Data_MCFiles(idxData_MCFiles).intFile_Size
            'Is the file encrypted?
            btnEncrypted4.Text = Data_MCFiles(idxData_MCFiles).intEncrypted
            'Is the file compressed?
            btnCompressed4.Text = Data_MCFiles(idxData_MCFiles).intCompressed
            'Find the MCF Tag
            strMCFTag(4) = "[TAG]" & Retrieve_MCFTag(idxData_MCFiles, True)
            If strMCFTag(4) = "[TAG]" Then strMCFTag(4) = Generate_MCFTag()
            'Find the data storage
            strFile_Data(4) = Remove_MCFTAG(Multiline_Converter.Converter(Data_MCFiles(idxData_MCFiles).strFile_Data, False, False))
            'Find out the file's relationship to a program
            If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "d*" Then
                lstPool4.SelectedIndex = 0
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "m*" Then
                lstPool4.SelectedIndex = 1
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "e*" Then
                lstPool4.SelectedIndex = 2
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "r*" Then
                lstPool4.SelectedIndex = 3
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "s*" Then
                lstPool4.SelectedIndex = 4
            End If
        End If
        If lstPool_Files.SelectedItems.Count >= 5 Then
            'Display the controls
            Call Unlock_Controls(5)
            'Extract the Index from the selected listbox
            idxData_MCFiles = Mid(lstPool_Files.SelectedItems(indexNum), Len(lstPool_Files.SelectedItems(indexNum)) - 4, 5).Trim

            indexNum = indexNum + 1
            'Find the directory assignments
            txtDIR5.Text = Data_MCFiles(idxData_MCFiles).strFile_Directory
            'Find the filename
            txtFileName5.Text = Data_MCFiles(idxData_MCFiles).strFile_Name
            'Find the file type
            txtType5.SelectedIndex = -1
            txtType5.Text = Data_MCFiles(idxData_MCFiles).strFile_Type
            'Find the file size
            txtSize5.Text = Data_MCFiles(idxData_MCFiles).intFile_Size
            'Is the file encrypted?
            btnEncrypted5.Text = Data_MCFiles(idxData_MCFiles).intEncrypted
            'Is the file compressed?
            btnCompressed5.Text = Data_MCFiles(idxData_MCFiles).intCompressed
            'Find the MCF Tag
            strMCFTag(5) = "[TAG]" & Retrieve_MCFTag(idxData_MCFiles, True)
            If strMCFTag(5) = "[TAG]" Then strMCFTag(5) = Generate_MCFTag()
            'Find the data storage
            strFile_Data(5) = Remove_MCFTAG(Multiline_Converter.Converter(Data_MCFiles(idxData_MCFiles).strFile_Data, False, False))
            'Find out the file's relationship to a program
            If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "d*" Then
                lstPool5.SelectedIndex = 0
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "m*" Then
                lstPool5.SelectedIndex = 1
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "e*" Then
                lstPool5.SelectedIndex = 2
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "r*" Then
                lstPool5.SelectedIndex = 3
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "s*" Then
                lstPool5.SelectedIndex = 4
            End If
        End If
        If lstPool_Files.SelectedItems.Count >= 6 Then
            'Display the controls
            Call Unlock_Controls(6)
            'Extract the Index from the selected listbox
            idxData_MCFiles = Mid(lstPool_Files.SelectedItems(indexNum), Len(lstPool_Files.SelectedItems(indexNum)) - 4, 5).Trim

            indexNum = indexNum + 1
            'Find the directory assignments
            txtDIR6.Text = Data_MCFiles(idxData_MCFiles).strFile_Directory
            'Find the filename
            txtFileName6.Text = Data_MCFiles(idxData_MCFiles).strFile_Name
            'Find the file type
            txtType6.SelectedIndex = -1
            txtType6.Text = Data_MCFiles(idxData_MCFiles).strFile_Type
            'Find the file size
            txtSize6.Text = Data_MCFiles(idxData_MCFiles).intFile_Size
            'Is the file encrypted?
            btnEncrypted6.Text = Data_MCFiles(idxData_MCFiles).intEncrypted
            'Is the file compressed?
            btnCompressed6.Text = Data_MCFiles(idxData_MCFiles).intCompressed
            'Find the MCF Tag
            strMCFTag(6) = "[TAG]" & Retrieve_MCFTag(idxData_MCFiles, True)
            If strMCFTag(6) = "[TAG]" Then strMCFTag(6) = Generate_MCFTag()
            'Find the data storage
            strFile_Data(6) = Remove_MCFTAG(Multiline_Converter.Converter(Data_MCFiles(idxData_MCFiles).strFile_Data, False, False))
            'Find out the file's relationship to a program
            If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "d*" Then
                lstPool6.SelectedIndex = 0
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "m*" Then
                lstPool6.SelectedIndex = 1
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "e*" Then
                lstPool6.SelectedIndex = 2
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "r*" Then
                lstPool6.SelectedIndex = 3
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "s*" Then
                lstPool6.SelectedIndex = 4
            End If
        End If
        If lstPool_Files.SelectedItems.Count >= 7 Then
            'Display the controls
            Call Unlock_Controls(7)
            'Extract the Index from the selected listbox
            idxData_MCFiles = Mid(lstPool_Files.SelectedItems(indexNum), Len(lstPool_Files.SelectedItems(indexNum)) - 4, 5).Trim

            indexNum = indexNum + 1
            'Find the directory assignments
            txtDIR7.Text = Data_MCFiles(idxData_MCFiles).strFile_Directory
            'Find the filename
            txtFileName7.Text = Data_MCFiles(idxData_MCFiles).strFile_Name
            'Find the file type
            txtType7.SelectedIndex = -1
            txtType7.Text = Data_MCFiles(idxData_MCFiles).strFile_Type
            'Find the file size
            txtSize7.Text = Data_MCFiles(idxData_MCFiles).intFile_Size
            'Is the file encrypted?
            btnEncrypted7.Text = Data_MCFiles(idxData_MCFiles).intEncrypted
            'Is the file compressed?
            btnCompressed7.Text = Data_MCFiles(idxData_MCFiles).intCompressed
            'Find the MCF Tag
            strMCFTag(7) = "[TAG]" & Retrieve_MCFTag(idxData_MCFiles, True)
            If strMCFTag(7) = "[TAG]" Then strMCFTag(7) = Generate_MCFTag()
            'Find the data storage
            strFile_Data(7) = Remove_MCFTAG(Multiline_Converter.Converter(Data_MCFiles(idxData_MCFiles).strFile_Data, False, False))
            'Find out the file's relationship to a program
            If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "d*" Then
                lstPool7.SelectedIndex = 0
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "m*" Then
                lstPool7.SelectedIndex = 1
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "e*" Then
                lstPool7.SelectedIndex = 2
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "r*" Then
                lstPool7.SelectedIndex = 3
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "s*" Then
                lstPool7.SelectedIndex = 4
            End If
        End If
        If lstPool_Files.SelectedItems.Count >= 8 Then
            'Display the controls
            Call Unlock_Controls(8)
            'Extract the Index from the selected listbox
            idxData_MCFiles = Mid(lstPool_Files.SelectedItems(indexNum), Len(lstPool_Files.SelectedItems(indexNum)) - 4, 5).Trim

            indexNum = indexNum + 1
            'Find the directory assignments
            txtDIR8.Text = Data_MCFiles(idxData_MCFiles).strFile_Directory
            'Find the filename
            txtFileName8.Text = Data_MCFiles(idxData_MCFiles).strFile_Name
            'Find the file type
            txtType8.SelectedIndex = -1
            txtType8.Text = Data_MCFiles(idxData_MCFiles).strFile_Type
            'Find the file size
            txtSize8.Text = Data_MCFiles(idxData_MCFiles).intFile_Size
            'Is the file encrypted?
            btnEncrypted8.Text = Data_MCFiles(idxData_MCFiles).intEncrypted
            'Is the file compressed?
            btnCompressed8.Text = Data_MCFiles(idxData_MCFiles).intCompressed
            'Find the MCF Tag
            strMCFTag(8) = "[TAG]" & Retrieve_MCFTag(idxData_MCFiles, True)
            If strMCFTag(8) = "[TAG]" Then strMCFTag(8) = Generate_MCFTag()
            'Find the data storage
            strFile_Data(8) = Remove_MCFTAG(Multiline_Converter.Converter(Data_MCFiles(idxData_MCFiles).strFile_Data, False, False))
            'Find out the file's relationship to a program
            If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "d*" Then
                lstPool8.SelectedIndex = 0
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "m*" Then
                lstPool8.SelectedIndex = 1
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "e*" Then
                lstPool8.SelectedIndex = 2
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "r*" Then
                lstPool8.SelectedIndex = 3
            ElseIf Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) = "s*" Then
                lstPool8.SelectedIndex = 4
            End If
        End If
    End Sub

#End Region

#End Region
End Class
