''' <summary>
''' Builds the mission designer's five texts from the Data_Dialogs fragments. Each text joins one
''' random fragment of every Dialog_Types value it needs (the reader already ends each fragment
''' with two spaces), then fills the bracketed placeholders: [FUNDER], [TARGET], [SERVER], [IP],
''' and in the briefing also [DEADLINE] and [FILES]. Line breaks in fragments are the literal "\n",
''' which the caller converts for the text box.
''' </summary>
Public Class Mission_Dialogs

    ''' <summary>
    ''' Leadin, the body for intAdvancement (none for 0 or an unknown value), then leadout.
    ''' strTags(n), strInsertion_Keys(n) and strRemoval_Keys(n) belong to list row n-1, so slot 0
    ''' is not read. blnReserved is always False from the designer and is not read.
    ''' </summary>
    Public Function Briefing(ByVal idxFunder As Short, ByVal idxTarget_Company As Short, ByVal idxTarget_Server As Short, ByVal intAdvancement As Short, ByVal strDeadline As String, ByVal strTags() As String, ByVal strInsertion_Keys() As String, ByVal strRemoval_Keys() As String, ByVal blnReserved As Boolean) As String

        Dim strDialog, strFiles, strFile As String
        Dim intCount As Short

        strDialog = Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_MISSION_LEADIN)

        Select Case intAdvancement
            Case 1 : strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_DELETE_FILE)
            Case 2 : strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_STEAL_FILE)
            Case 4 : strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_REPLACE_FILE)
            Case 5 : strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_MODIFY_FILE)
            Case 7 : strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_DELETE_FILES)
            Case 8 : strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_STEAL_FILES)
            Case 10 : strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_REPLACE_FILES)
            Case 11 : strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_MODIFY_FILES)
            Case 17 : strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_TAKE_OFFLINE)
            Case 19 : strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_DESTROY_SERVER)
        End Select

        strDialog &= Random_Dialog(Dialog_Types.BRIEFING_DIALOGS_MISSION_LEADOUT)

        ' [FILES] lists the folder and name of each tagged file, comma separated. A Modify file
        ' also shows its keys; every other file has both keys empty. The search moves
        ' idxData_MCFiles, which the caller puts back.
        For intCount = 1 To strTags.GetLength(0) - 1
            If strTags(intCount) <> "" Then
                If Search.db_Data_MCFiles_Tags(strTags(intCount), False, True) = True Then
                    strFile = Data_MCFiles(idxData_MCFiles).strFile_Directory & Data_MCFiles(idxData_MCFiles).strFile_Name
                    If strRemoval_Keys(intCount) <> "" Then strFile &= " (remove """ & strRemoval_Keys(intCount) & """)"
                    If strInsertion_Keys(intCount) <> "" Then strFile &= " (insert """ & strInsertion_Keys(intCount) & """)"
                    If strFiles <> "" Then strFiles &= ", "
                    strFiles &= strFile
                End If
            End If
        Next

        strDialog = strDialog.Replace("[DEADLINE]", strDeadline)
        strDialog = strDialog.Replace("[FILES]", strFiles)

        Return Fill_Placeholders(strDialog, idxTarget_Company, idxTarget_Server, idxFunder)

    End Function

    ''' <summary>
    ''' The news body for the kind of job in intAdvancement, then the news leadout.
    ''' </summary>
    Public Function Successfull_News(ByVal idxFunder As Short, ByVal idxTarget_Company As Short, ByVal idxTarget_Server As Short, ByVal intAdvancement As Short, ByVal blnReserved As Boolean) As String

        Dim strDialog As String

        Select Case intAdvancement
            Case 1, 7 : strDialog = Random_Dialog(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_DESTROYED_FILES)
            Case 2, 8 : strDialog = Random_Dialog(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_STOLEN_FILES)
            Case 4, 10 : strDialog = Random_Dialog(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_REPLACED_FILES)
            Case 5, 11 : strDialog = Random_Dialog(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_MODIFIED_FILES)
            Case 17 : strDialog = Random_Dialog(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_SERVER_SHUTDOWN)
            Case 19 : strDialog = Random_Dialog(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_SERVER_DESTROYED)
        End Select

        strDialog &= Random_Dialog(Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_LEADOUT)

        Return Fill_Placeholders(strDialog, idxTarget_Company, idxTarget_Server, idxFunder)

    End Function

    ''' <summary>
    ''' No funder is passed, so [FUNDER] is left as it is.
    ''' </summary>
    Public Function Unsuccessfull_News(ByVal idxTarget_Company As Short, ByVal idxTarget_Server As Short, ByVal blnReserved As Boolean) As String

        Return Fill_Placeholders(Random_Dialog(Dialog_Types.UNSUCCESSFULL_NEWS_DIALOGS), idxTarget_Company, idxTarget_Server)

    End Function

    Public Function Success_Email(ByVal idxFunder As Short, ByVal idxTarget_Company As Short, ByVal idxTarget_Server As Short, ByVal intAdvancement As Short, ByVal blnReserved As Boolean) As String

        Return Fill_Placeholders(Random_Dialog(Dialog_Types.SUCCESSFULL_MISSION_EMAILS), idxTarget_Company, idxTarget_Server, idxFunder)

    End Function

    Public Function Failure_Email(ByVal idxFunder As Short, ByVal idxTarget_Company As Short, ByVal idxTarget_Server As Short, ByVal intAdvancement As Short, ByVal blnReserved As Boolean) As String

        Return Fill_Placeholders(Random_Dialog(Dialog_Types.UNSUCCESSFULL_MISSION_EMAILS), idxTarget_Company, idxTarget_Server, idxFunder)

    End Function

    ''' <summary>
    ''' One active fragment of the type, drawn at random among the Dialog_Totals(intType) loaded
    ''' for it. A type with no fragment gives "".
    ''' </summary>
    Private Function Random_Dialog(ByVal intType As Dialog_Types) As String

        Dim intPick, idxDialog As Short

        If Dialog_Totals(intType) = 0 Then Return ""
        intPick = RandomNumber.Generate(1, Dialog_Totals(intType), 0)

        For idxDialog = 0 To Data_Dialogs.GetLength(0) - 1
            If Data_Dialogs(idxDialog).blnActive_Record AndAlso Data_Dialogs(idxDialog).intType = intType Then
                intPick -= 1
                If intPick = 0 Then Return Data_Dialogs(idxDialog).strDialog
            End If
        Next

        Return ""

    End Function

    ''' <summary>
    ''' Fills [TARGET], [SERVER] and [IP], and [FUNDER] when a funder index is given. The joined
    ''' text loses the spacing left after its last fragment.
    ''' </summary>
    Private Function Fill_Placeholders(ByVal strDialog As String, ByVal idxTarget_Company As Short, ByVal idxTarget_Server As Short, Optional ByVal idxFunder As Short = -1) As String

        If idxFunder >= 0 Then strDialog = strDialog.Replace("[FUNDER]", Data_Companies(idxFunder).strName)
        strDialog = strDialog.Replace("[TARGET]", Data_Companies(idxTarget_Company).strName)
        strDialog = strDialog.Replace("[SERVER]", Data_Servers(idxTarget_Server).strName)
        strDialog = strDialog.Replace("[IP]", Data_Servers(idxTarget_Server).strWANIP_Address)

        Return strDialog.Trim

    End Function

End Class
