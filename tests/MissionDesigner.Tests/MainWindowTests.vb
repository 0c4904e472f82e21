Imports System.IO
Imports System.Reflection

''' <summary>
''' The main window's jobs: Edit Missions, Edit Servers, Export, Import and the game override.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub Edit_Missions_lists_opens_a_blank_or_the_chosen_mission_and_Delete_rewrites_the_file()
        Fresh_Data()
        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            ' The records are made after Show, so the list reflects them only when the button is
            ' clicked.
            Make_Two_Companies()
            frm.btnEdit_Missions.PerformClick()
            Assert.Equal({"Drain the Ledger", "Silence the Press"}, frm.lstMissions.Items.Cast(Of String)())

            Dim strShown As String = Nothing
            ' The handler notes the title and funder the designer shows, then posts its exit so
            ' that the designer closes.
            ans.On(Of mdesigner)(Sub(f)
                                     strShown = f.txtMission_Title.Text & "/" & f.lstFunder.Text
                                     f.BeginInvoke(Sub() f.btnExit_MD.PerformClick())
                                 End Sub)
            frm.btnNew.PerformClick()
            ' A new mission opens with an empty title and funder.
            Assert.Equal("/", strShown)

            frm.lstMissions.SelectedIndex = 1
            Double_Click(frm.lstMissions)
            Assert.Equal("Silence the Press/Beta Works", strShown)

            ans.Answer = DialogResult.Yes
            frm.lstMissions.SelectedIndex = 1
            ' With Yes, the selected mission is deleted from the list and from the missions file.
            frm.btnDelete.PerformClick()
            Assert.Equal({"Drain the Ledger"}, frm.lstMissions.Items.Cast(Of String)())
            Reread()
            Assert.False(Search.db_Data_Missions("Silence the Press"))
            Assert.True(Search.db_Data_Missions("Drain the Ledger"))
        End Using
    End Sub

    <Fact>
    Public Sub Edit_Servers_opens_the_listed_server_past_a_hidden_game_server_and_saves_the_edit()
        Fresh_Data()
        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            ' A game server is left out of the list, so list rows do not match record slots.
            Add_Server("Core Node", "10.9.9.9", True)
            Add_Server("Mail Hub", "10.1.1.1")
            Add_Server("Web Front", "10.1.1.2")
            frm.btnEdit_Servers.PerformClick()
            Assert.Equal({"Mail Hub", "Web Front"}, frm.lstServers.Items.Cast(Of String)())

            Dim strShown As String = Nothing
            ans.On(Of server)(Sub(f)
                                  strShown = f.txtServer_Name.Text
                                  f.txtDescription.Text = "Front door"
                                  f.btnSave.PerformClick()
                              End Sub)
            ' Row 1 is Web Front even though the hidden server comes first in the records.
            frm.lstServers.SelectedIndex = 1
            Double_Click(frm.lstServers)
            Assert.Equal("Web Front", strShown)
            ' Saving the edit raised no message.
            Assert.Empty(ans.Messages)

            Reread()
            ' Search finds the record by its IP, and the test then reads it through
            ' idxData_Servers.
            Assert.True(Search.db_Data_Servers("10.1.1.2"))
            Assert.Equal("Front door", Data_Servers(idxData_Servers).strDescription)
        End Using
    End Sub

    <Fact>
    Public Sub Export_then_import_into_empty_databases_gives_back_the_same_records()
        Fresh_Data()
        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            Make_Two_Companies()
            ' The snapshot is taken before the export, so the import is compared with the original
            ' records.
            Dim strBefore As String = Records()
            Dim strFile As String = Export(frm, ans)

            ' Fresh_Data empties the tables, so every record in the import has to come from the
            ' file.
            Fresh_Data()
            Import(frm, ans, strFile)
            Assert.Equal("Import Successfull", ans.Messages.Last())
            ' The records match in memory, and after Reread they match again, so the import also
            ' wrote its files.
            Assert.Equal(strBefore, Records())
            Reread()
            Assert.Equal(strBefore, Records())

            ' A stored file already holds the long file's tag: the imported one gets a new tag.
            Fresh_Data()
            ' Tag 22222 is already taken by a file of another company.
            Add_MCFile("old.bin", "d*gamma co", "[TAG]22222 old")
            Import(frm, ans, strFile)
            Assert.True(Search.db_Data_MCFiles("c:\docs\vault.bin", "m*alpha co"))
            ' The imported vault.bin is found, and its tag is no longer 22222.
            Assert.NotEqual("22222", Retrieve_MCFTag(idxData_MCFiles, True))
        End Using
    End Sub

    <Fact>
    Public Sub Importing_the_same_file_again_skips_everything_and_changes_nothing()
        Fresh_Data()
        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            Make_Two_Companies()
            Dim strFile As String = Export(frm, ans)
            Dim strDir As String = Fresh_Data()
            Import(frm, ans, strFile)
            ' Records, file contents and record counters are all captured, so the second import
            ' must change none of them.
            Dim strBefore As String = Records() & Files(strDir) & Counters()

            ans.Messages.Clear()
            Import(frm, ans, strFile)
            Assert.Equal({"Company Alpha Corp Already Exists", "Company Beta Works Already Exists", "Import Successfull"}, ans.Messages)
            Assert.Equal(strBefore, Records() & Files(strDir) & Counters())
        End Using
    End Sub

    <Fact>
    Public Sub Skipped_companies_keep_all_their_records_out_and_do_not_hold_back_a_later_import()
        Fresh_Data()
        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            Make_Two_Companies()
            Dim strFile As String = Export(frm, ans)

            ' Both companies already exist, without agents or anything else.
            Fresh_Data()
            ' The companies exist with no agents or servers, and their records in the file must
            ' stay out.
            Add_Company("Alpha Corp", "", {}, {})
            Add_Company("Beta Works", "", {}, {})
            Import(frm, ans, strFile)
            ' Only the two existing companies are counted; nothing from the file was added.
            Assert.Equal("2 companies, 0 agents, 0 servers, 0 MC files, 0 missions", Counts())

            ' Once Alpha Corp is gone, importing in the same run brings it with everything it has.
            Search.db_Data_Companies("Alpha Corp")
            ' Deactivating the record and lowering both counters by hand stands for a delete, all
            ' in the same run.
            Data_Companies(idxData_Companies).blnActive_Record = False
            intData_Companies_Records -= 1S : intData_Companies_Actual_Records -= 1S
            Import(frm, ans, strFile)
            ' Alpha Corp's three agents, two servers, two MC files and one mission now arrive,
            ' while Beta Works is still skipped.
            Assert.Equal("2 companies, 3 agents, 2 servers, 2 MC files, 1 missions", Counts())
            Assert.True(Search.db_Data_Missions("Drain the Ledger"))
        End Using
    End Sub

    <Fact>
    Public Sub Import_refuses_a_foreign_file_and_writes_nothing_after_a_broken_section()
        Dim strDir As String = Fresh_Data()
        Dim strFile As String = strDir & "broken.shm"
        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            Dim strBefore As String = Files(strDir)

            ' A file without the header line is refused.
            File.WriteAllText(strFile, "Some other file" & vbCrLf)
            Import(frm, ans, strFile)
            Assert.Equal("This is not a Street Hacker Mission Data File.", ans.Messages.Last())

            ' A servers section holding a line that is not a server fails that section.
            File.WriteAllLines(strFile, {"[Street Hacker Mission Data]", GDM.RFE.Encrypt("//=SERVERS", "5"), GDM.RFE.Encrypt("not a server", "5")})
            Import(frm, ans, strFile)
            Assert.Equal("There were Errors Loading the Servers Region", ans.Messages.Last())
            ' The data files match the earlier snapshot, so nothing was written.
            Assert.Equal(strBefore, Files(strDir))
        End Using
    End Sub

    <Fact>
    Public Sub Import_replaces_a_stored_mission_of_the_same_title_only_when_the_user_agrees()
        Fresh_Data()
        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            Make_Two_Companies()
            Dim strFile As String = Export(frm, ans)

            ' The same case is run once refusing the override and once accepting it.
            For Each rsp As DialogResult In {DialogResult.No, DialogResult.Yes}
                Fresh_Data()
                Add_Mission("Drain the Ledger", "Gamma Ltd", "Beta Works", "10.2.2.1", "")
                ans.Answer = rsp
                Import(frm, ans, strFile)
                Assert.Contains("Would you like to override Static Mission Drain the Ledger", ans.Messages)
                Assert.True(Search.db_Data_Missions("Drain the Ledger"))
                ' Yes replaces the stored mission with the file's, funded by Alpha Corp with tag
                ' 11111; No keeps the Gamma Ltd mission with an empty tag.
                Assert.Equal(If(rsp = DialogResult.Yes, "Alpha Corp 11111", "Gamma Ltd "),
                             Data_Missions(idxData_Missions).strFunded_By & " " & Data_Missions(idxData_Missions).MCFiles.Tag1)
                ' The counts match either way, because Silence the Press is imported in both runs.
                Assert.Equal("2 companies, 5 agents, 3 servers, 3 MC files, 2 missions", Counts())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Game_override_takes_F1_F2_F4_in_order_then_lists_game_records_and_opens_the_misc_pool()
        Fresh_Data()
        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            Add_Company("Omni Bank", "Banking", {}, {}, True)
            Add_Server("Core Node", "10.9.9.9", True)
            Add_Mission("Break the Bank", "Omni Bank", "", "", "", True)
            Add_MCFile("notes.txt", "d*misc", "[TAG]44444 misc")
            frm.btnEdit_Missions.PerformClick()

            ' F2, F1, F4 does not unlock the override.
            Press(frm, Keys.F2, Keys.F1, Keys.F4)
            Assert.False(frm.btnEdit_MISC_MCFiles.Visible)
            Assert.Empty(frm.lstMissions.Items)

            ' The test expects these keys, following the earlier F1, to complete the order, so the
            ' stray keys before them did not start the count over.
            Press(frm, Keys.F2, Keys.F4)
            Assert.True(frm.btnEdit_MISC_MCFiles.Visible)
            Assert.Equal({"Break the Bank"}, frm.lstMissions.Items.Cast(Of String)())
            Assert.Equal({"Core Node"}, frm.lstServers.Items.Cast(Of String)())
            Assert.Equal({"Omni Bank"}, frm.lstCompanies.Items.Cast(Of String)())

            Dim strPool As String = Nothing
            ' The handler records the tag and the rows that the misc pool opens with, then posts a
            ' close.
            ans.On(Of mcfiles)(Sub(f)
                                   strPool = f.strCompany_Preset_Tag & ": " & String.Join(",", f.lstPool_Files.Items.Cast(Of String)())
                                   f.BeginInvoke(Sub() f.Close())
                               End Sub)
            frm.btnEdit_MISC_MCFiles.PerformClick()
            Assert.StartsWith("misc: c:\docs\notes.txt", strPool)
        End Using
    End Sub

#Region " Data made the way the editors make it "

    ''' <summary>
    ''' Alpha Corp (three agents, two servers, a short and a long MC file, a mission with two MC
    ''' file lines and empty texts) and Beta Works (two agents, one server, one MC file, a mission).
    ''' </summary>
    Private Sub Make_Two_Companies()
        ' Each listed IP also gets a server record of its own, through Add_Server.
        Add_Company("Alpha Corp", "Banking", {"Ann Alpha", "Bob Alpha", "Cid Alpha"}, {"10.1.1.1", "10.1.1.2"})
        Add_Company("Beta Works", "Media", {"Dee Beta", "Eve Beta"}, {"10.2.2.1"})
        Add_MCFile("ledger.dat", "d*alpha co", "[TAG]11111 balance 900")
        ' The long file holds 500 four-digit numbers, each followed by a space: 2,500 characters
        ' after the tag.
        Add_MCFile("vault.bin", "m*alpha co", "[TAG]22222" & String.Concat(Enumerable.Range(0, 500).Select(Function(i) i.ToString("0000") & " ")))
        Add_MCFile("plan.doc", "s*beta wor", "[TAG]33333 launch plan")
        Add_Mission("Drain the Ledger", "Alpha Corp", "Beta Works", "10.2.2.1", "")
        With Data_Missions(idxData_Missions).MCFiles
            .Tag1 = "11111" : .Insertion1 = "k1" : .Removal1 = ""
            .Tag2 = "22222" : .Insertion2 = "" : .Removal2 = "r2"
        End With
        Add_Mission("Silence the Press", "Beta Works", "Alpha Corp", "10.1.1.1", "Shut them down.")
    End Sub

    Private Sub Add_Company(ByVal strName As String, ByVal strSector As String, ByVal strAgents() As String, ByVal strServers() As String, Optional ByVal blnGame As Boolean = False)
        ' strAgent(2) has three elements and strServer(3) has four; unused entries stay Nothing,
        ' and more names than that make CopyTo throw.
        Dim strAgent(2), strServer(3) As String
        strAgents.CopyTo(strAgent, 0) : strServers.CopyTo(strServer, 0)
        Assert.True(Nav.db_Data_Companies("null"))
        With Data_Companies(idxData_Companies)
            .blnGame_Company = blnGame : .strName = strName : .strSector = strSector : .intAssets = 750
            .strAgent1 = strAgent(0) : .strAgent2 = strAgent(1) : .strAgent3 = strAgent(2)
            .strServer1 = strServer(0) : .strServer2 = strServer(1) : .strServer3 = strServer(2) : .strServer4 = strServer(3)
            .blnActive_Record = True
        End With
        ' The record counters are raised by hand to match the record just made.
        intData_Companies_Records += 1S : intData_Companies_Actual_Records += 1S
        For Each strAgent_Name As String In strAgents
            Assert.True(Nav.db_Data_People("null"))
            With Data_People(idxData_People)
                .strName = strAgent_Name : .intPicture_File = 7 : .strLocation = "Chicago" : .strAccount_Number = "12345"
                ' The address is built from the first word of the agent's name.
                .strPhone_Number = "(312) 555-0101" : .strStreet_Address = "1 Main St" : .strEMail_Address = Split(strAgent_Name)(0) & "@example.com"
                .blnActive_Record = True
            End With
            intData_People_Records += 1S : intData_People_Actual_Records += 1S
        Next
        For Each strIP As String In strServers
            Add_Server(strName & " " & strIP, strIP)
        Next
    End Sub

    Private Sub Add_Server(ByVal strName As String, ByVal strIP As String, Optional ByVal blnGame As Boolean = False)
        Assert.True(Nav.db_Data_Servers("null"))
        With Data_Servers(idxData_Servers)
            .blnGame_Server = blnGame : .strName = strName : .strDescription = "Serves " & strName : .strServer_Email = "root@" & strIP
            .blnStatic_IP = True : .strWANIP_Address = strIP : .intSecurity_Level = 3 : .intBenchmark = 200 : .intBandwidth = 50
            .strAntivirus = CFG.Antiviruses.AV2 : .strOS_Preset = CFG.OS(1).Name : .idxLogin_Username = 1 : .idxLogin_Password = 2
            .strRunning_Ports = "21,80"
            ' The array is sized to the first dimension of Preset_Programs, so it needs at least
            ' four entries for index 3 below.
            .Installed_Programs = New Boolean(CFG.Preset_Programs.GetLength(0) - 1) {}
            .Installed_Programs(0) = True : .Installed_Programs(3) = True
            .blnActive_Record = True
        End With
        intData_Servers_Records += 1S : intData_Servers_Actual_Records += 1S
    End Sub

    Private Sub Add_MCFile(ByVal strName As String, ByVal strRelation As String, ByVal strData As String)
        Assert.True(Nav.db_Data_MCFiles("null"))
        With Data_MCFiles(idxData_MCFiles)
            .strFile_Name = strName : .strFile_Directory = "c:\docs\" : .strProgram_Relations = strRelation : .strFile_Type = "Data"
            .intFile_Size = 64 : .intEncrypted = 1 : .intCompressed = 0 : .blnFile_System = False : .strFile_Data = strData
            .blnActive_Record = True
        End With
        intData_MCFiles_Records += 1S : intData_MCFiles_Actual_Records += 1S
    End Sub

    Private Sub Add_Mission(ByVal strTitle As String, ByVal strFunder As String, ByVal strTarget As String, ByVal strIP As String, ByVal strBriefing As String, Optional ByVal blnGame As Boolean = False)
        Assert.True(Nav.db_Data_Missions("null"))
        With Data_Missions(idxData_Missions)
            .blnGame_Mission = blnGame : .strMission_Title = strTitle : .strFunded_By = strFunder : .strTarget_Company = strTarget
            .strTarget_Server_WANIP = strIP : .intFunder_Trust_Earned = 5 : .intTarget_Trust_Lost = 3 : .intTarget_Market_Loss = 2
            .intMission_Payment = 1200 : .intMission_Deadline = 7 : .intMin_Funder_Trust = 10 : .blnWhen_Server_Destroyed = True
            .strBriefing = strBriefing : .strBroadcast_Successfull = "The bank is empty." : .strBroadcast_Failure = ""
            .strEMail_Successfull = "Well done." : .strEMail_Failure = ""
            .blnActive_Record = True
        End With
        intData_Missions_Records += 1S : intData_Missions_Actual_Records += 1S
    End Sub

#End Region

#Region " Driving the window and reading back "

    ''' <summary>
    ''' Export, select every listed company, Save Selected and name a new file in the dialog.
    ''' </summary>
    Private Function Export(ByVal frm As mdsplash, ByVal ans As Answers) As String
        ' A new GUID name in a shared temp folder keeps exports from different runs apart.
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "md_tests", Guid.NewGuid().ToString("N") & ".shm")
        ' Export makes a Missions folder in the install folder: keep it out of the test host's.
        strInstall_DIR = Path.GetDirectoryName(strFile) & "\"
        frm.btnExport.PerformClick()
        ' Every company is selected so that all of them go into the file.
        For i As Integer = 0 To frm.lstCompanies.Items.Count - 1
            frm.lstCompanies.SetSelected(i, True)
        Next
        ' The next file dialog is answered with this path.
        ans.OnFile(strFile)
        frm.btnSave.PerformClick()
        Assert.Equal("Mission Data Saved To:" & vbCrLf & strFile, ans.Messages.Last())
        Return strFile
    End Function

    Private Sub Import(ByVal frm As mdsplash, ByVal ans As Answers, ByVal strFile As String)
        ans.OnFile(strFile)
        frm.btnImport.PerformClick()
    End Sub

    Private Sub Double_Click(ByVal lst As ListBox)
        ' OnDoubleClick is protected, so it is reached through reflection.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lst, {EventArgs.Empty})
    End Sub

    Private Sub Press(ByVal frm As mdsplash, ByVal ParamArray keys() As Keys)
        ' The keys go to ProcessCmdKey one at a time, in the order given.
        Dim mi As MethodInfo = GetType(mdsplash).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each k As Keys In keys
            mi.Invoke(frm, {New Message(), k})
        Next
    End Sub

    ''' <summary>
    ''' Reads the five tables an import writes back from their files.
    ''' </summary>
    Private Sub Reread()
        For Each tbl As Array In Tables()
            ' The tables are cleared so that only what the files hold survives the read.
            Array.Clear(tbl, 0, tbl.Length)
        Next
        ' And, unlike AndAlso, runs all five reads even when one fails.
        Assert.True(Read_DB.db_Data_Companies() And Read_DB.db_Data_People() And Read_DB.db_Data_Servers() And
                    Read_DB.db_Data_MCFiles() And Read_DB.db_Data_Missions())
    End Sub

    Private Function Tables() As Array()
        Return New Array() {Data_Companies, Data_People, Data_Servers, Data_MCFiles, Data_Missions}
    End Function

    Private Function Active(ByVal tbl As Array) As IEnumerable(Of Object)
        ' Each table's record type must have a public blnActive_Record field, or GetField returns
        ' Nothing and the call fails.
        Return tbl.Cast(Of Object)().Where(Function(rec) CBool(rec.GetType().GetField("blnActive_Record").GetValue(rec)))
    End Function

    Private Function Counts() As String
        ' The counts follow the order of Tables(): companies, people, servers, MC files, missions.
        Dim n = Tables().Select(Function(tbl) Active(tbl).Count()).ToArray()
        Return String.Format("{0} companies, {1} agents, {2} servers, {3} MC files, {4} missions", n(0), n(1), n(2), n(3), n(4))
    End Function

    ''' <summary>
    ''' Every field of every active record of the five tables, sorted. A company's affiliations are
    ''' left out: the file does not carry them.
    ''' </summary>
    Private Function Records() As String
        ' The ordinal sort makes the comparison independent of which slots the records sit in.
        Dim lst As List(Of String) = Tables().SelectMany(Function(tbl) Active(tbl).Select(AddressOf Fields)).ToList()
        lst.Sort(StringComparer.Ordinal)
        Return String.Join(vbLf, lst)
    End Function

    Private Function Fields(ByVal rec As Object) As String
        Return String.Join("|", rec.GetType().GetFields().Where(Function(f) Not f.Name.StartsWith("Aff")).Select(
            Function(f)
                Dim value As Object = f.GetValue(rec)
                ' Array fields are joined by commas, and the nested MC file block is flattened
                ' through the same method.
                If TypeOf value Is Array Then Return String.Join(",", DirectCast(value, Array).Cast(Of Object)())
                If f.FieldType Is GetType(sctMCFiles) Then Return Fields(value)
                Return CStr(value)
            End Function))
    End Function

    Private Function Counters() As String
        ' The counters are compared too, so a skipped import must not raise them.
        Return String.Join(",", intData_Companies_Records, intData_People_Records, intData_Servers_Records, intData_MCFiles_Records, intData_Missions_Records)
    End Function

    Private Function Files(ByVal strDir As String) As String
        ' The five data files are read from strDir, whose name must end in a separator.
        Return String.Join(vbLf, {"Companies", "People", "Servers", "MCFiles", "Missions"}.Select(Function(s) File.ReadAllText(strDir & "Data_" & s & ".dat")))
    End Function

#End Region

End Class
