' Checks the mission designer form before a mission is accepted, and keeps links between missions
' consistent when a mission's unique key changes. Validation collects every problem into one
' message and shows it once, returning False, or returns True when nothing was found.
' Unique_Mission_Title_Changed steps through all mission records with Nav.db_Data_Missions,
' reading Data_Missions(idxData_Missions) after each step, so it saves that index first and puts
' it back afterwards.
Partial Public Class mdesigner
    Inherits System.Windows.Forms.Form

#Region "Validation"
    Private Function Validation() As Boolean
        Dim strError_Msg As String

        If Me.lstFunder.Text = "" Then strError_Msg = strError_Msg & "Please Select the Funder for this Mission" & vbNewLine
        If Me.lstTarget_Company.Text = "" Then strError_Msg = strError_Msg & "Please Select the Target Company for this Mission" & vbNewLine
        If Me.lstTarget_Server.Text = "" Then strError_Msg = strError_Msg & "Please Select the Target Server for this Mission" & vbNewLine
        If Me.txtMission_Title.Text = "" Then
            strError_Msg = strError_Msg & "Enter a Mission Title" & vbNewLine
        Else
            ' Len counts characters, so a 9-character title fails here and a 10-character one
            ' passes.
            If Len(Me.txtMission_Title.Text) < 10 Then strError_Msg = strError_Msg & "The Missions Title is not long enough" & vbNewLine
        End If
        ' This runs before the briefing check, so that check sees strBriefing as it is after this
        ' call.
        Save_Current_Mission_Dialog()
        If Me.strBriefing = "" Then strError_Msg = strError_Msg & "Enter a Mission Briefing" & vbNewLine
        If lstCompleted.SelectedIndex = -1 Then
            strError_Msg = strError_Msg & "You must select how this mission can be completed." & vbNewLine
        ElseIf lstCompleted.SelectedIndex = 2 Then
            If lstMCFiles.Items.Count = 0 Then strError_Msg = strError_Msg & vbNewLine & vbNewLine & _
                "You have selected for this mission to be completed when all Mission Critical files have been dealt with by the player however you have not prepared any mission critical files for this mission."
        End If
        If strError_Msg = "" Then Return True
        MessageBox.Show(strError_Msg, "Mission Validation Errors", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Return False
    End Function
#End Region

#Region "Unique Mission Title has been changed"
    Private Sub Unique_Mission_Title_Changed(ByVal strOLD_ID_KEY As String, ByVal strNEW_ID_KEY As String)
        Dim idxMission_Entry As Int16
        ' A DATA ITEM HAS A DIFFERENT UNIQUE IDENTIFIER NOW AND IS BEING REFERENCED.
        idxMission_Entry = idxData_Missions
        ' An empty key, or an unchanged one, leaves every record as it was.
        If strOLD_ID_KEY = "" Then Exit Sub
        If strNEW_ID_KEY = "" Then Exit Sub
        If strOLD_ID_KEY = strNEW_ID_KEY Then Exit Sub
        If Nav.db_Data_Missions("first") = True Then
            Do
                ' Both the continuation and retaliation links are moved to the new key, so neither
                ' still points at the old one.
                If Data_Missions(idxData_Missions).strContinued_Mission = strOLD_ID_KEY Then Data_Missions(idxData_Missions).strContinued_Mission = strNEW_ID_KEY
                If Data_Missions(idxData_Missions).strRetaliation_Mission = strOLD_ID_KEY Then Data_Missions(idxData_Missions).strRetaliation_Mission = strNEW_ID_KEY
            Loop While Nav.db_Data_Missions("next") = True
        End If
        idxData_Missions = idxMission_Entry
    End Sub

#End Region

    Public Enum Dialog_Modes
        Briefing
        News_Successfull
        News_Unsuccessfull
        EMail_Successfull
        EMail_Unsuccessfull
    End Enum
End Class
