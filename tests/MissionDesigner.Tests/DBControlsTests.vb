' DBControls (issue 4): the record rules the jobs rest on, through the program's own forms.
Imports System.IO
Imports System.Reflection

Public Class DBControlsTests

    ''' <summary>Raises a control's click (or other) event as the user's mouse would.</summary>
    Private Shared Sub Raise(ByVal ctl As Control, ByVal strEvent As String)
        ctl.GetType().GetMethod("On" & strEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>A company line of a .shm file, in the columns Import_Data_Companies reads.</summary>
    Private Shared Function Company_Line(ByVal strName As String, ByVal strSector As String) As String
        ' The widths passed, 3 + 30 + 20 + 140 + 10, place the name at offset 3, the sector at 33
        ' and the last field at 193, provided Inflate fills each field out to its width.
        Return GDM.Inflate.Inflate("0", 3, False, " "c) & GDM.Inflate.Inflate(strName, 30, False, " "c) &
               GDM.Inflate.Inflate(strSector, 20, False, " "c) & Space(140) & GDM.Inflate.Inflate("100", 10, False, " "c)
    End Function

    <Fact>
    Public Sub A_deleted_mission_leaves_the_list_and_its_slot_takes_the_next_new_one()
        Make_World()
        Mission(0, "Alpha job one")
        Mission(1, "Bravo job two")

        ' The Yes answer confirms the delete prompt that btnDelete raises.
        Using ans As New Answers With {.Answer = DialogResult.Yes}, frm As New mdsplash()
            frm.Show()
            frm.btnEdit_Missions.PerformClick()
            frm.lstMissions.SelectedItem = "Alpha job one"
            frm.btnDelete.PerformClick()
            Assert.Equal({"Bravo job two"}, Items(frm.lstMissions))

            ' The handler only posts the fill and save through BeginInvoke, so they run from the
            ' designer's message loop once it is up rather than inside the handler itself.
            ans.On(Of mdesigner)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                              Fill_Mission(f, "Charlie job three", 0)
                                                                              f.btnSave_Mission.PerformClick()
                                                                          End Sub)))
            frm.btnNew.PerformClick()
            ' The list walks the slots in order: the new mission sits in the deleted one's slot.
            Assert.Equal({"Charlie job three", "Bravo job two"}, Items(frm.lstMissions))
        End Using
    End Sub

    <Fact>
    Public Sub Import_skips_a_company_that_exists_and_keeps_the_new_one_in_the_slot_it_filled()
        Make_World()
        Dim strFile As String = Path.GetTempFileName()
        ' A header line, then the section marker and two company lines, each passed through
        ' Encrypt with the same key.
        File.WriteAllLines(strFile, {"[Street Hacker Mission Data]", GDM.RFE.Encrypt("//=COMPANIES", "5"),
                                     GDM.RFE.Encrypt(Company_Line("Zeta Labs", "Forgery"), "5"),
                                     GDM.RFE.Encrypt(Company_Line("Nova Media", "Media"), "5")})

        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            frm.OpenFile.FileName = strFile
            GetType(mdsplash).GetMethod("Import_Mission_Data", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
            ' The world already holds Zeta Labs, so it gives one skip message, and the run still
            ' ends with the success message.
            Assert.Equal({"Company Zeta Labs Already Exists", "Import Successfull"}, ans.Messages)
        End Using

        Assert.True(Search.db_Data_Companies("Zeta Labs"))
        ' The stored sector is still Research, so the skipped line did not overwrite the existing
        ' record.
        Assert.Equal("Research", Data_Companies(idxData_Companies).strSector)
        Assert.True(Search.db_Data_Companies("Nova Media"))
        ' The new company's record is the one at slot 3, and it is the last one the import
        ' touched.
        Assert.Equal(3, idxData_Companies)
        Assert.Equal("Media", Data_Companies(3).strSector)
    End Sub

    <Fact>
    Public Sub A_new_agent_comes_back_sorted_among_the_people()
        Fresh_Data()
        ' Slot 1 stays empty between the two people, so the sort has to close a gap as well as
        ' reorder.
        Data_People(0) = New sctData_People With {.blnActive_Record = True, .strName = "Zed Marks", .strLocation = "Boston", .strEMail_Address = "zed@daemon.net"}
        Data_People(2) = New sctData_People With {.blnActive_Record = True, .strName = "Carl Jones", .strLocation = "Boston", .strEMail_Address = "carl@daemon.net"}

        Using ans As New Answers With {.Answer = DialogResult.Yes}, frm As New agent()
            frm.Prepare_Existing_Agent("")
            frm.Show()
            ' A check box has no PerformClick, so its Click goes through Raise.
            Raise(frm.chkCreate_New_Person, "Click")
            frm.txtAgent_Name.Text = "Anna Smith"
            frm.txtAgent_Address.Text = "12 High Street"
            frm.txtAgent_EMail.Text = "anna.s"
            ' Closing with an unsaved new agent asks once; the Yes answer saves it, and it is the
            ' only message.
            frm.Close()
            Assert.Single(ans.Messages)
        End Using

        ' The dialog maps list rows to array slots, so the sort must pack the people in name order.
        Using frm As New agent()
            frm.Prepare_Existing_Agent("Zed Marks")
            ' Each row starts with the name in its first 20 characters.
            Assert.Equal({"Anna Smith", "Carl Jones", "Zed Marks"}, Items(frm.lstPeople).Select(Function(s) s.Substring(0, 20).Trim()).ToArray())
            Assert.Equal("Zed Marks", frm.txtAgent_Name.Text)
        End Using
    End Sub

End Class
