' The company editor, the agent dialog and the statistics window (jobs 7-15, 28-29), driven through
' their own menus and buttons on data the tests make.
Imports System.Drawing
Imports System.Reflection

''' <summary>
''' Each test builds its own companies, people, servers, missions and files in the shared global
''' tables, then drives the company editor and the dialogs it opens by clicking their buttons. The
''' Answers object records message-box texts in Messages, gives Answer to confirmations, and runs
''' the action passed to On when a form of that type opens. Results are checked on the forms, and
''' also after Reread, which reads the tables back from disk and so shows what was written there.
''' </summary>
Public Class CompanyTests

#Region "Set-up"

    ''' <summary>Starts the program on fresh data: the main window reads the databases and loads the
    ''' portraits. The readers add to the record counters, so those start again from 0.</summary>
    Private Shared Function Start() As mdsplash
        ' The order matters: fresh data first, then zeroed counters, and only then the main
        ' window, whose readers add to those counters. If the counters were not reset, totals from
        ' earlier tests would carry into this one.
        Fresh_Data()
        Zero_Counters()
        Dim main As New mdsplash()
        main.Show()
        Return main
    End Function

    ''' <summary>New, name, sector, three agents as the agent dialog would put them, Save.</summary>
    Private Shared Sub New_Company(ByVal frm As company, ByVal strName As String, ByVal strSector As String)
        ' Save refuses a company without its three agents, so the buttons get agent names
        ' directly. The name must have at least four characters or Substring throws. For example,
        ' "Acme Holdings" gives "Acme Agent1".
        frm.btnNew.PerformClick()
        frm.txtCompanyName.Text = strName
        frm.lstSectors.Text = strSector
        frm.btnSelect_Agent1.Text = strName.Substring(0, 4) & " Agent1"
        frm.btnSelect_Agent2.Text = strName.Substring(0, 4) & " Agent2"
        frm.btnSelect_Agent3.Text = strName.Substring(0, 4) & " Agent3"
        frm.btnSave.PerformClick()
    End Sub

    ''' <summary>
    ''' Every table has a nominal and an actual record counter, except passwords, which has one.
    ''' Dialog_Totals is cleared along with them so no totals carry over.
    ''' </summary>
    Private Shared Sub Zero_Counters()
        intData_People_Records = 0 : intData_People_Actual_Records = 0
        intData_Servers_Records = 0 : intData_Servers_Actual_Records = 0
        intData_MCFiles_Records = 0 : intData_MCFiles_Actual_Records = 0
        intData_File_Presets_Records = 0 : intData_File_Presets_Actual_Records = 0
        intData_Companies_Records = 0 : intData_Companies_Actual_Records = 0
        intData_Dialogs_Records = 0 : intData_Dialogs_Actual_Records = 0
        intData_Missions_Records = 0 : intData_Missions_Actual_Records = 0
        intData_Ports_Records = 0 : intData_Ports_Actual_Records = 0
        intData_Passwords_Records = 0
        Array.Clear(Dialog_Totals, 0, Dialog_Totals.Length)
    End Sub

    ''' <summary>Picks a company in the editor's list (the change event reloads the form).</summary>
    Private Shared Sub Pick(ByVal frm As company, ByVal idx As Integer)
        ' A ListBox raises its change event only when the index really changes. Going through -1
        ' first makes the reload happen even when idx is already selected.
        frm.lstCompanies.SelectedIndex = -1
        frm.lstCompanies.SelectedIndex = idx
    End Sub

    Private Shared Sub Add_Person(ByVal strName As String, ByVal strEMail As String, ByVal intPicture As Short)
        ' The navigation call must succeed and leave idxData_People on the slot that the With
        ' block fills. Nothing here raises the counters, so they are raised by hand below.
        Assert.True(Nav.db_Data_People("null"))
        With Data_People(idxData_People)
            .blnActive_Record = True : .strName = strName : .strEMail_Address = strEMail : .intPicture_File = intPicture
            .strLocation = "Boston" : .strAccount_Number = "12345" : .strPhone_Number = "(442)123-4567" : .strStreet_Address = "1 Main Street"
        End With
        intData_People_Records += 1 : intData_People_Actual_Records += 1
    End Sub

    Private Shared Sub Add_Server(ByVal strName As String, ByVal strIP As String)
        Assert.True(Nav.db_Data_Servers("null"))
        With Data_Servers(idxData_Servers)
            .blnActive_Record = True : .strName = strName : .strWANIP_Address = strIP : .strDescription = "" : .strServer_Email = ""
            .strAntivirus = CFG.Antiviruses.AV0 : .strOS_Preset = CFG.OS(0).Name : .strRunning_Ports = ""
            ' New Boolean(n - 1) {} has one element per row of the first dimension of
            ' Preset_Programs, and each starts False.
            .Installed_Programs = New Boolean(CFG.Preset_Programs.GetLength(0) - 1) {}
        End With
        intData_Servers_Records += 1 : intData_Servers_Actual_Records += 1
    End Sub

    Private Shared Sub Add_Mission(ByVal strTitle As String, ByVal strFunder As String, ByVal strTarget As String, ByVal strServer_IP As String)
        Assert.True(Nav.db_Data_Missions("null"))
        With Data_Missions(idxData_Missions)
            .blnActive_Record = True : .strMission_Title = strTitle : .strFunded_By = strFunder : .strTarget_Company = strTarget
            .strTarget_Server_WANIP = strServer_IP
        End With
        intData_Missions_Records += 1 : intData_Missions_Actual_Records += 1
    End Sub

    ''' <summary>
    ''' The relation tag is a letter, "*", and the first eight characters of the company name in
    ''' lower case, as the rename test expects. Directory "c:\" and type ".txt" make the pool row
    ''' start with "c:\plans.txt".
    ''' </summary>
    Private Shared Sub Add_MCFile(ByVal strName As String, ByVal strRelation As String)
        Assert.True(Nav.db_Data_MCFiles("null"))
        With Data_MCFiles(idxData_MCFiles)
            .blnActive_Record = True : .strFile_Name = strName : .strFile_Directory = "c:\" : .strFile_Type = ".txt"
            .intFile_Size = 4 : .strProgram_Relations = strRelation : .strFile_Data = ""
        End With
        intData_MCFiles_Records += 1 : intData_MCFiles_Actual_Records += 1
    End Sub

    ''' <summary>Reads the tables back from the files, as the next start would.</summary>
    Private Shared Sub Reread()
        ' The readers add to the counters, so the counters are zeroed first. Each table is cleared
        ' to default elements so that only what is on disk comes back.
        Zero_Counters()
        For Each tbl As Array In New Array() {Data_People, Data_Servers, Data_MCFiles, Data_Companies, Data_Missions}
            Array.Clear(tbl, 0, tbl.Length)
        Next
        ' VB's And on Booleans does not short-circuit, so every reader runs even if an earlier one
        ' returns False. The assertion then fails as a whole.
        Assert.True(Read_DB.db_Data_People() And Read_DB.db_Data_Servers() And Read_DB.db_Data_MCFiles() And
                    Read_DB.db_Data_Companies() And Read_DB.db_Data_Missions())
    End Sub

    Private Shared Function Company(ByVal strName As String) As sctData_Companies
        ' The search moves idxData_Companies onto the match, and the record is taken from that
        ' cursor.
        Assert.True(Search.db_Data_Companies(strName), strName & " not found")
        Return Data_Companies(idxData_Companies)
    End Function

    ''' <summary>Raises a protected OnX event method the way user input would (hover, scroll, paint).</summary>
    Private Shared Sub Raise(ByVal ctl As Control, ByVal strMethod As String, ByVal e As EventArgs)
        ' GetMethod looks for a parameter list of exactly e's runtime type. EventArgs.Empty
        ' therefore finds OnMouseEnter(EventArgs), and a ScrollEventArgs finds OnScroll. Protected
        ' methods of base classes are found through the control's own type. If there is no match,
        ' GetMethod returns Nothing and the Invoke fails.
        ctl.GetType().GetMethod(strMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing).Invoke(ctl, New Object() {e})
    End Sub

    Private Shared Sub Slide(ByVal bar As ScrollBar, ByVal intValue As Integer)
        ' Setting Value alone does not raise Scroll, so the scroll a dragged thumb would raise is
        ' sent by hand at the same value.
        bar.Value = intValue
        Raise(bar, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, intValue))
    End Sub

    ''' <summary>Paints a chart box onto magenta, so every other pixel is something it drew.</summary>
    Private Shared Function Painted(ByVal pic As PictureBox) As Bitmap
        ' Only OnPaint is called, so the magenta fill stays wherever the handler draws nothing.
        ' The Graphics is disposed before the bitmap is returned, and the caller keeps the bitmap.
        Dim bmp As New Bitmap(pic.Width, pic.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Magenta)
            Raise(pic, "OnPaint", New PaintEventArgs(g, New Rectangle(0, 0, pic.Width, pic.Height)))
        End Using
        Return bmp
    End Function

    Private Shared Function Drawn_In(ByVal bmp As Bitmap, ByVal rect As Rectangle) As Boolean
        ' Right and Bottom are exclusive. Rectangle(495, 28, 100, 12) tests x 495 to 594 and y 28
        ' to 39. The rectangle must lie inside the bitmap or GetPixel throws. The scan stops at
        ' the first pixel that is not magenta.
        For x As Integer = rect.Left To rect.Right - 1
            For y As Integer = rect.Top To rect.Bottom - 1
                If bmp.GetPixel(x, y).ToArgb() <> Color.Magenta.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>Fills the server dialog with what a user must give and clicks Save.</summary>
    Private Shared Sub Fill_Server(ByVal f As server, ByVal strName As String)
        ' No WAN IP is typed here. The create test reads the address the dialog supplies from the
        ' company's IP label afterwards.
        f.txtServer_Name.Text = strName
        f.txtSecurity_Level.Text = "2"
        f.txtBenchmark.Text = "100"
        f.txtBandwidth.Text = "10"
        f.cmbAntivirus.SelectedIndex = 0
        f.cmbOS.SelectedIndex = 0
        f.btnSave.PerformClick()
    End Sub

    ''' <summary>Runs an action on a modal form after the answering timer's tick has returned, so the
    ''' action may open message boxes of its own.</summary>
    Private Shared Sub Later(ByVal f As Form, ByVal act As Action)
        ' BeginInvoke queues the action on the form's message loop. The modal dialog's own loop
        ' then runs the action after the current tick returns, while the dialog is still open. Any
        ' assertion failure inside it would surface on that loop, so the tests store results in
        ' locals and assert after the Using.
        f.BeginInvoke(New MethodInvoker(Sub() act()))
    End Sub

#End Region

    <Fact>
    Public Sub Browse_shows_sector_agents_servers_assets_and_affiliations()
        Using ans As New Answers(), main As mdsplash = Start()
            ' The set-up editor is disposed before the table is changed directly. The editor under
            ' test then opens on records that include those in-memory changes.
            Using setup As New company()
                setup.Show()
                New_Company(setup, "Acme Holdings", "retail")
                New_Company(setup, "Zenith Works", "banking")
            End Using
            Add_Person("Dana Grant", "dana@daemon.net", 7)
            Add_Server("acme-web", "10.1.2.3")
            With Data_Companies(0)
                ' These fields are set only in memory: the first agent is the person with portrait
                ' 7, the server is the one just added, and there is one affiliation value.
                .strAgent1 = "Dana Grant" : .strServer1 = "10.1.2.3" : .intAssets = 600 : .Aff2 = 80
            End With

            ' The editor opens on the first company.
            Using frm As New company()
                frm.Show()
                ' Hovering the first agent button is expected to show that agent's portrait, the
                ' same Image instance held in Photo_People(7).
                Raise(frm.btnSelect_Agent1, "OnMouseEnter", EventArgs.Empty)

                Assert.Equal({"Acme Holdings", "retail"}, {frm.lstCompanies.Text, CStr(frm.lstSectors.SelectedItem)})
                Assert.Equal({"Dana Grant", "Acme Agent2", "Acme Agent3"}, {frm.btnSelect_Agent1.Text, frm.btnSelect_Agent2.Text, frm.btnSelect_Agent3.Text})
                Assert.Same(Photo_People(7), frm.picAgent.Image)
                Assert.Equal({"acme-web", "10.1.2.3", ""}, {frm.lblServer1.Text, frm.lblServer_IP1.Text, frm.lblServer2.Text})
                Assert.Equal(600, frm.Company_Assets.Value)
                ' With only two companies, the third affiliation label is expected to stay empty.
                Assert.Equal({"Acme Holdings", "Zenith Works", ""}, {frm.lblcomp1.Text, frm.lblcomp2.Text, frm.lblcomp3.Text})
                Assert.Equal(80, frm.aff2.Value)
                Assert.Equal(Affiliation_Color(80), frm.lblcomp2.BackColor)

                Pick(frm, 1)
                ' The second company has no servers, and its first affiliation was never set. The
                ' test expects that affiliation to show 50.
                Assert.Equal({"banking", "", "50"}, {CStr(frm.lstSectors.SelectedItem), frm.lblServer1.Text, CStr(frm.aff1.Value)})
            End Using
            Assert.Empty(ans.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub New_company_needs_its_agents_then_is_added_and_written()
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            frm.btnNew.PerformClick()
            frm.txtCompanyName.Text = "Acme Holdings"
            frm.lstSectors.Text = "retail"
            frm.Company_Assets.Value = 500
            ' The first Save has no agents, so the only expected outcome is the message and a
            ' record count that stays at 0.
            frm.btnSave.PerformClick()
            Assert.Equal({"Please Select this companies Representative Agents"}, ans.Messages)
            Assert.Equal(0, intData_Companies_Records)

            frm.btnSelect_Agent1.Text = "Ann Bell"
            frm.btnSelect_Agent2.Text = "Bo Ames"
            frm.btnSelect_Agent3.Text = "Cy Dunn"
            frm.btnSave.PerformClick()
            ' After a successful save, the test expects the list to hold the new company and the
            ' New button's caption to read "New".
            Assert.Equal({"Acme Holdings"}, frm.lstCompanies.Items.Cast(Of String)())
            Assert.Equal("New", frm.btnNew.Text)
            frm.Close()
        End Using

        ' Reread runs after the forms are disposed, so the assertions below check what the Save
        ' wrote to disk.
        Reread()
        With Company("Acme Holdings")
            Assert.Equal({"retail", "Ann Bell", "Bo Ames", "Cy Dunn"}, {.strSector, .strAgent1, .strAgent2, .strAgent3})
            Assert.Equal(500S, .intAssets)
        End With
    End Sub

    <Fact>
    Public Sub Edit_company_rename_reaches_missions_and_files_on_disk_and_sliders_change_the_record()
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            New_Company(frm, "Acme Holdings", "retail")
            New_Company(frm, "Zenith Works", "banking")
            Add_Mission("Steal the plans", "Acme Holdings", "Zenith Works", "")
            ' The tag "d*acme hol" belongs to the first company, whose rename must rewrite it.
            Add_MCFile("plans", "d*acme hol")

            Pick(frm, 0)
            frm.btnEdit.PerformClick()
            frm.txtCompanyName.Text = "Apex Industries"
            frm.lstSectors.Text = "energy"
            frm.Company_Assets.Value = 700
            ' For the first company its own slot, aff1, is expected to be disabled, while the slot
            ' for the second company, aff2, can be changed.
            Assert.True(frm.aff2.Enabled)
            Assert.False(frm.aff1.Enabled)
            ' This goes through the Scroll event, as a drag would. The saved record must then hold
            ' 85 in Aff2.
            Slide(frm.aff2, 85)
            frm.btnSave.PerformClick()
            Assert.Equal({"Apex Industries", "Zenith Works"}, frm.lstCompanies.Items.Cast(Of String)())
            Assert.Empty(ans.Messages)
            frm.Close()
        End Using

        Reread()
        With Company("Apex Industries")
            Assert.Equal("energy", .strSector)
            Assert.Equal(700S, .intAssets)
            Assert.Equal(85S, .Aff2)
        End With
        Assert.True(Search.db_Data_Missions("Steal the plans"))
        ' The rename must reach the mission's funder. The file tag must follow the new name's
        ' first eight lower-case characters, "apex ind".
        Assert.Equal("Apex Industries", Data_Missions(idxData_Missions).strFunded_By)
        Assert.True(Nav.db_Data_MCFiles("first"))
        Assert.Equal("d*apex ind", Data_MCFiles(idxData_MCFiles).strProgram_Relations)
    End Sub

    <Fact>
    Public Sub Delete_company_removes_its_servers_missions_and_files_and_later_companies_keep_their_game_flag()
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            New_Company(frm, "Acme Holdings", "retail")
            New_Company(frm, "Bolt Systems", "retail")
            New_Company(frm, "Crown Games", "games")
            ' The game flag is set only in memory before the deletion, which rewrites the
            ' companies file.
            Data_Companies(2).blnGame_Company = True
            Add_Server("acme-web", "10.1.2.3")
            Data_Companies(0).strServer1 = "10.1.2.3"
            Add_Mission("Steal the plans", "Acme Holdings", "Bolt Systems", "")
            Add_Mission("Crash the game", "Bolt Systems", "Crown Games", "")
            Add_MCFile("plans", "d*acme hol")

            Pick(frm, 0)
            ans.Answer = DialogResult.Yes
            frm.btnDelete.PerformClick()
            ' The third company is flagged as a game company. The test expects the list to show
            ' only the second company, while both remaining records are still on disk.
            Assert.Equal({"Bolt Systems"}, frm.lstCompanies.Items.Cast(Of String)())
            Assert.Equal({"Bolt Systems", "retail"}, {frm.lstCompanies.Text, CStr(frm.lstSectors.SelectedItem)})
        End Using

        Reread()
        ' The deleted company's server, the mission it funds, and its tagged file must all be
        ' gone. The mission between the other two companies must survive. The game flag must move
        ' with the third company to index 1.
        Assert.Equal(2, intData_Companies_Records)
        Assert.Equal({"Bolt Systems", "Crown Games"}, {Data_Companies(0).strName, Data_Companies(1).strName})
        Assert.Equal({False, True}, {Data_Companies(0).blnGame_Company, Data_Companies(1).blnGame_Company})
        Assert.False(Search.db_Data_Servers("10.1.2.3"))
        Assert.False(Search.db_Data_Missions("Steal the plans"))
        Assert.True(Search.db_Data_Missions("Crash the game"))
        Assert.False(Nav.db_Data_MCFiles("first"))
    End Sub

    <Fact>
    Public Sub Agent_button_takes_a_person_from_the_agent_dialog_unless_another_company_has_them()
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            Add_Person("Dana Grant", "dana@daemon.net", 7)
            Add_Person("Eli Hart", "eli@daemon.net", 8)
            New_Company(frm, "Acme Holdings", "retail")
            New_Company(frm, "Bolt Systems", "retail")
            Data_Companies(1).strAgent1 = "Eli Hart"
            ' Yes answers any confirmation the agent dialog asks for.
            ans.Answer = DialogResult.Yes

            Pick(frm, 0)
            frm.btnEdit.PerformClick()
            ' The second person already represents the second company, so picking them must be
            ' refused. The button then keeps its placeholder name.
            ans.On(Of agent)(Sub(f) Later(f, Sub()
                                                 f.lstPeople.SelectedIndex = 1
                                                 f.Close()
                                             End Sub))
            frm.btnSelect_Agent1.PerformClick()
            Assert.Equal("Acme Agent1", frm.btnSelect_Agent1.Text)
            Assert.Equal("Eli Hart is already representing another company.", ans.Messages.Last())

            ' The first person is free and is taken. The saved in-memory record then holds that
            ' name without a reread.
            ans.On(Of agent)(Sub(f) Later(f, Sub()
                                                 f.lstPeople.SelectedIndex = 0
                                                 f.Close()
                                             End Sub))
            frm.btnSelect_Agent1.PerformClick()
            Assert.Equal("Dana Grant", frm.btnSelect_Agent1.Text)
            frm.btnSave.PerformClick()
            Assert.Equal("Dana Grant", Company("Acme Holdings").strAgent1)
        End Using
    End Sub

    <Fact>
    Public Sub Create_and_edit_server_fill_the_first_free_slot_and_the_servers_file()
        Dim owners As New List(Of String)
        Dim strIP1, strIP2 As String
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            New_Company(frm, "Acme Holdings", "retail")
            Pick(frm, 0)

            ' Each handler is registered before the click that opens the server dialog. It records
            ' the owner label the dialog shows, then fills the dialog and saves it.
            ans.On(Of server)(Sub(f)
                                  owners.Add(f.lblOwned_by_Company.Text)
                                  Fill_Server(f, "acme-web")
                              End Sub)
            frm.btnAdd_Server.PerformClick()
            ans.On(Of server)(Sub(f)
                                  owners.Add(f.lblOwned_by_Company.Text)
                                  Fill_Server(f, "acme-db")
                              End Sub)
            frm.btnAdd_Server.PerformClick()
            strIP1 = frm.lblServer_IP1.Text
            strIP2 = frm.lblServer_IP2.Text
            Assert.Equal({"acme-web", "acme-db", ""}, {frm.lblServer1.Text, frm.lblServer2.Text, frm.lblServer3.Text})
            ' The test expects Parse_IP_Address to give an empty string for the address the dialog
            ' assigned.
            Assert.True(String.IsNullOrEmpty(Parse_IP_Address(strIP1)))
            Assert.Equal({strIP1, strIP2}, {Company("Acme Holdings").strServer1, Company("Acme Holdings").strServer2})

            ans.On(Of server)(Sub(f)
                                  owners.Add(f.lblOwned_by_Company.Text)
                                  Fill_Server(f, "acme-www")
                              End Sub)
            ' Editing the first slot renames its server but must keep the same IP. The owner label
            ' must name the company each of the three times.
            frm.btnEdit_Server1.PerformClick()
            Assert.Equal({"acme-www", strIP1}, {frm.lblServer1.Text, frm.lblServer_IP1.Text})
            Assert.Equal({"Acme Holdings", "Acme Holdings", "Acme Holdings"}, owners)
            Assert.Empty(ans.Messages)
            frm.Close()
        End Using

        Reread()
        Assert.True(Search.db_Data_Servers(strIP1))
        Assert.Equal("acme-www", Data_Servers(idxData_Servers).strName)
        Assert.True(Search.db_Data_Servers(strIP2))
        Assert.Equal("acme-db", Data_Servers(idxData_Servers).strName)
        Assert.Equal({strIP1, strIP2}, {Company("Acme Holdings").strServer1, Company("Acme Holdings").strServer2})
    End Sub

    <Fact>
    Public Sub Create_server_refuses_a_duplicate_name_and_a_malformed_IP()
        Dim blnClosed As Boolean
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            New_Company(frm, "Acme Holdings", "retail")
            Add_Server("acme-web", "10.1.2.3")
            Data_Companies(0).strServer1 = "10.1.2.3"
            Pick(frm, 0)

            ' The first Save repeats an existing name in different letter case. The second Save
            ' uses a new name with a malformed address. Both must be refused in that order,
            ' leaving the dialog open, before Cancel closes it.
            ans.On(Of server)(Sub(f) Later(f, Sub()
                                                  Fill_Server(f, "ACME-WEB")
                                                  f.txtServer_Name.Text = "acme-db"
                                                  f.txtWANIP_Address.Text = "10.300"
                                                  f.btnSave.PerformClick()
                                                  blnClosed = Not f.Visible
                                                  f.btnCancel.PerformClick()
                                              End Sub))
            frm.btnAdd_Server.PerformClick()
            Assert.False(blnClosed)
            Assert.Equal({"The Server Name is already in use", "Program failed to Parse [IP ADDRESS]"}, ans.Messages)
            Assert.Equal({"acme-web", ""}, {frm.lblServer1.Text, frm.lblServer2.Text})
            ' After both refusals, the count must still be the one server added directly.
            Assert.Equal(1, intData_Servers_Records)
        End Using
    End Sub

    <Fact>
    Public Sub Remove_server_shifts_the_slots_and_points_missions_at_the_next_server_on_disk()
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            New_Company(frm, "Acme Holdings", "retail")
            New_Company(frm, "Bolt Systems", "retail")
            New_Company(frm, "Crown Games", "games")
            New_Company(frm, "Delta Foods", "food")
            Add_Server("acme-web", "10.1.2.3")
            Add_Server("acme-db", "10.1.2.4")
            Data_Companies(0).strServer1 = "10.1.2.3"
            Data_Companies(0).strServer2 = "10.1.2.4"
            Add_Mission("Crash the web", "Bolt Systems", "Acme Holdings", "10.1.2.3")
            ' Yes confirms the removal.
            ans.Answer = DialogResult.Yes

            Pick(frm, 0)
            Assert.True(frm.btnStats.Enabled)
            ' Removing slot 1 must move slot 2 up. The mission that targeted the removed address
            ' must be reported under "Affected Missions" and repointed on disk at the server that
            ' moved up.
            frm.btnRemove_Server1.PerformClick()
            Assert.Equal({"acme-db", "10.1.2.4", ""}, {frm.lblServer1.Text, frm.lblServer_IP1.Text, frm.lblServer2.Text})
            Assert.Equal("Affected Missions" & vbNewLine & "Crash the web", ans.Messages.Last())
            Assert.True(frm.btnStats.Enabled)
            frm.Close()
        End Using

        Reread()
        Assert.False(Search.db_Data_Servers("10.1.2.3"))
        Assert.True(Search.db_Data_Missions("Crash the web"))
        Assert.Equal("10.1.2.4", Data_Missions(idxData_Missions).strTarget_Server_WANIP)
        Assert.Equal({"10.1.2.4", ""}, {Company("Acme Holdings").strServer1, Company("Acme Holdings").strServer2})
    End Sub

    <Fact>
    Public Sub File_pool_opens_on_the_company_tag()
        Dim rows As List(Of String) = Nothing
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            New_Company(frm, "Acme Holdings", "retail")
            New_Company(frm, "Bolt Systems", "retail")
            Add_MCFile("plans", "d*acme hol")
            Add_MCFile("ledger", "s*bolt sys")

            Pick(frm, 0)
            ' Only the file whose tag matches the selected company is expected in the pool. Its
            ' row starts with directory, name and type.
            ans.On(Of mcfiles)(Sub(f)
                                   rows = f.lstPool_Files.Items.Cast(Of String)().ToList()
                                   f.Close()
                               End Sub)
            frm.btnMCFiles.PerformClick()
        End Using
        Assert.Single(rows)
        Assert.StartsWith("c:\plans.txt", rows(0))
    End Sub

    <Fact>
    Public Sub Process_Statistics_opens_the_window_and_the_editor_stays_on_the_selected_company()
        Dim blnOpened As Boolean
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            New_Company(frm, "Acme Holdings", "retail")
            New_Company(frm, "Bolt Systems", "retail")
            New_Company(frm, "Crown Games", "games")
            ' The test expects the statistics button to stay disabled with three companies and to
            ' be enabled once a fourth exists.
            Assert.False(frm.btnStats.Enabled)
            New_Company(frm, "Delta Foods", "food")
            Assert.True(frm.btnStats.Enabled)

            Pick(frm, 0)
            ans.On(Of statistics)(Sub(f)
                                      blnOpened = True
                                      f.Close()
                                  End Sub)
            frm.btnStats.PerformClick()
            Assert.True(blnOpened)

            ans.Answer = DialogResult.Yes
            ' The confirmation must be the only message, and it must name the first company. This
            ' shows the statistics window left the editor's selection unchanged.
            frm.btnDelete.PerformClick()
            Assert.StartsWith("Are you sure you want to Delete Acme Holdings", ans.Messages.Single())
            Assert.Equal({"Bolt Systems", "Crown Games", "Delta Foods"}, frm.lstCompanies.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub Create_New_Agent_saves_the_shown_portrait_account_and_city_phone()
        Dim first As Image = Nothing, shown As Image = Nothing, back As Image = Nothing
        Dim strAccount As String = "", strPhone As String = ""
        ' The portraits and texts are caught in locals and asserted after the dialog closes,
        ' because an exception inside the queued action would not fail the test where it happens.
        Dim untick As Exception = Nothing
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            New_Company(frm, "Acme Holdings", "retail")
            Pick(frm, 0)
            frm.btnEdit.PerformClick()
            ans.Answer = DialogResult.Yes
            ans.On(Of agent)(Sub(f) Later(f, Sub()
                                                 ' With no people listed, unticking again leaves the list unselected.
                                                 Raise(f.chkCreate_New_Person, "OnClick", EventArgs.Empty)
                                                 ' The box is ticked, unticked and ticked again.
                                                 ' Unticking with no people listed must not throw.
                                                 untick = Record.Exception(Sub() Raise(f.chkCreate_New_Person, "OnClick", EventArgs.Empty))
                                                 Raise(f.chkCreate_New_Person, "OnClick", EventArgs.Empty)
                                                 f.txtAgent_Name.Text = "Zed Moore"
                                                 f.lstAgent_Location.SelectedItem = "Boston"
                                                 f.txtAgent_Address.Text = "9 Elm Street"
                                                 f.txtAgent_EMail.Text = "zedm"
                                                 first = f.picCharacter1.Image
                                                 ' Next must show a different portrait, and Back must
                                                 ' restore the very same instance. The final Next
                                                 ' leaves the second portrait shown, and that is the
                                                 ' one the saved person must point to.
                                                 f.btnNext.PerformClick()
                                                 shown = f.picCharacter1.Image
                                                 f.btnBack.PerformClick()
                                                 back = f.picCharacter1.Image
                                                 f.btnNext.PerformClick()
                                                 strAccount = f.txtAgent_Account.Text
                                                 strPhone = f.txtAgent_Phone.Text
                                                 f.Close()
                                             End Sub))
            frm.btnSelect_Agent1.PerformClick()
            Assert.Equal("Zed Moore", frm.btnSelect_Agent1.Text)
            ' One message, answered Yes, is allowed. No other message may follow it.
            Assert.Empty(ans.Messages.Skip(1))
        End Using

        Assert.Null(untick)
        Assert.NotSame(first, shown)
        Assert.Same(first, back)
        ' The account must be five digits and the phone must have area code 442. The e-mail typed
        ' as a bare name must be saved with a domain appended.
        Assert.Matches("^\d{5}$", strAccount)
        Assert.Matches("^\(442\)\d{3}-\d{4}$", strPhone)
        Reread()
        Assert.True(Search.db_Data_People("Zed Moore"))
        With Data_People(idxData_People)
            Assert.Same(shown, Photo_People(.intPicture_File))
            Assert.Equal({"Boston", strAccount, strPhone, "9 Elm Street", "zedm@daemon.net"}, {.strLocation, .strAccount_Number, .strPhone_Number, .strStreet_Address, .strEMail_Address})
        End With
    End Sub

    <Fact>
    Public Sub Create_New_Agent_refuses_an_email_already_in_use()
        Dim blnStayed As Boolean
        Dim idxServer_After As Short
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            Add_Person("Dana Grant", "dana@daemon.net", 7)
            ' Two servers are added so that the e-mail check has more than one server record to
            ' walk through.
            Add_Server("Mail Hub", "10.1.1.1")
            Add_Server("Web Front", "10.1.1.2")
            New_Company(frm, "Acme Holdings", "retail")
            Pick(frm, 0)
            frm.btnEdit.PerformClick()
            ans.Answer = DialogResult.Yes
            ans.On(Of agent)(Sub(f) Later(f, Sub()
                                                 Raise(f.chkCreate_New_Person, "OnClick", EventArgs.Empty)
                                                 f.txtAgent_Name.Text = "Zed Moore"
                                                 f.txtAgent_Address.Text = "9 Elm Street"
                                                 f.txtAgent_EMail.Text = "dana"
                                                 ' The check walks the servers too and puts their cursor back.
                                                 idxData_Servers = 0
                                                 ' With Yes, closing tries to save. The duplicate
                                                 ' e-mail must keep the dialog open and leave the
                                                 ' server cursor at 0. Closing again with No discards
                                                 ' the new person.
                                                 f.Close()
                                                 idxServer_After = idxData_Servers
                                                 blnStayed = f.Visible
                                                 ans.Answer = DialogResult.No
                                                 f.Close()
                                             End Sub))
            frm.btnSelect_Agent1.PerformClick()
            Assert.True(blnStayed)
            Assert.Equal(0S, idxServer_After)
            Assert.Contains("The E-mail address is already in use", ans.Messages)
            ' The agent button must keep its placeholder, and no person record for the typed name
            ' may exist.
            Assert.Equal("Acme Agent1", frm.btnSelect_Agent1.Text)
            Assert.False(Search.db_Data_People("Zed Moore"))
        End Using
    End Sub

    <Fact>
    Public Sub Statistics_views_paint_and_Process_runs_its_batches_to_the_end()
        Using ans As New Answers(), main As mdsplash = Start(), frm As New company()
            frm.Show()
            New_Company(frm, "Acme Holdings", "retail")
            New_Company(frm, "Bolt Systems", "tech")
            New_Company(frm, "Crown Games", "games")
            New_Company(frm, "Delta Foods", "food")
            New_Company(frm, "Eagle Bank", "banking")
            ' All five are mutual allies, so the groups view has more groups than fit one column.
            For k As Integer = 0 To 4
                With Data_Companies(k)
                    .Aff1 = 80 : .Aff2 = 80 : .Aff3 = 80 : .Aff4 = 80 : .Aff5 = 80
                End With
            Next

            ' The other three views are painted only to show that their handlers run on this data.
            ' Their bitmaps are not checked.
            Using f As New statistics()
                f.Show()
                Dim listing As Bitmap = Painted(f.picMarket_Value)
                Painted(f.picAffiliations)
                Painted(f.picDomination)
                ' Rows start at y 26, 17 pixels apart; the second column of groups starts past x 491,
                ' where the first column ends.
                Assert.True(Drawn_In(Painted(f.picAffiliation_Groups), New Rectangle(495, 28, 100, 12)))

                ' With no shared sectors the companies go bankrupt long before 1000 missions; the
                ' batches must still end.
                f.Proccessing_Times.Value = 2
                ' If the batches never end, the click never returns. After 60 seconds the timer
                ' then ends the whole process instead of leaving the run hung. Disposing the timer
                ' at End Using cancels it.
                Using watchdog As New Threading.Timer(Sub(o) Environment.FailFast("Process never ended its batches"), Nothing, 60000, Threading.Timeout.Infinite)
                    f.btnProccess.PerformClick()
                End Using
                ' When Process is done, the test expects its button to be shown again and Stop to
                ' be hidden.
                Assert.True(f.btnProccess.Visible And Not f.btnStop.Visible)
                Dim after As Bitmap = Painted(f.picMarket_Value)
                Dim blnChanged As Boolean
                ' Only columns 0 to 300 of the market value chart are compared with the painting
                ' made before the run. At least one pixel there must differ.
                For y As Integer = 0 To after.Height - 1
                    For x As Integer = 0 To 300
                        If after.GetPixel(x, y) <> listing.GetPixel(x, y) Then blnChanged = True
                    Next
                Next
                Assert.True(blnChanged)
            End Using
            ' Neither the statistics window nor the editor may have shown any message during the
            ' run.
            Assert.Empty(ans.Messages)
        End Using
    End Sub

End Class
