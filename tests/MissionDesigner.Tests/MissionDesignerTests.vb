' The mission designer (jobs 24-27) and issue 7: the dialog generator and the three slips.
Imports System.Linq
Imports System.Reflection

''' <summary>
''' A small world for the designer, set up in memory: funder Acme Corp, target Zeta Labs with server
''' Zeta Main (10.0.0.5), target Omega Bank with server Omega Vault (10.0.0.9), and the file pools.
''' Zeta Labs' pool holds a Modify file whose data lines are its removal keys, a Steal file and a
''' Replacee/Replacer pair; Omega Bank's pool holds one Destroy file.
''' </summary>
Friend Module Mission_World

    ''' <summary>
    ''' Every test starts here, so missions, companies and dialog totals written by an earlier test
    ''' do not carry over into the next one.
    ''' </summary>
    Friend Sub Make_World()
        ' The dialogs reader adds to Dialog_Totals and Fresh_Data does not clear it: a total above
        ' the fragments held would make the generator draw fragments that are not there.
        Array.Clear(Dialog_Totals, 0, Dialog_Totals.Length)
        Fresh_Data()
        ' Acme Corp has no server, so it can only fund. Each target's strServer1 equals the WAN IP
        ' of one server record, and that match is how the designer lists Zeta Main under Zeta Labs
        ' and Omega Vault under Omega Bank.
        Company(0, "Acme Corp", "")
        Company(1, "Zeta Labs", "10.0.0.5")
        Company(2, "Omega Bank", "10.0.0.9")
        Server(0, "Zeta Main", "10.0.0.5")
        Server(1, "Omega Vault", "10.0.0.9")
        ' Each relation string is a type letter, a star and a shortened lower-case company name: m
        ' for Modify, s for Steal, e for Replacee, r for Replacer and d for Destroy. Each data
        ' string is "[TAG]", a five-digit tag, then the content. The "\n" is a literal backslash
        ' and n, not a newline. The designer splits the ledger's content on it, which gives the
        ' removal keys balance=100 and owner=zeta. The Replacee and Replacer share index.htm and
        ' differ only by tag, 33333 and 33334.
        MCFile(0, "ledger.txt", "m*zeta lab", "[TAG]11111balance=100\nowner=zeta")
        MCFile(1, "plans.doc", "s*zeta lab", "[TAG]22222plans")
        MCFile(2, "index.htm", "e*zeta lab", "[TAG]33333old page")
        MCFile(3, "index.htm", "r*zeta lab", "[TAG]33334new page")
        MCFile(4, "vault.db", "d*omega ba", "[TAG]44444cash")
    End Sub

    Private Sub Company(ByVal idx As Short, ByVal strName As String, ByVal strServer As String)
        ' Only the first server slot is set here. One test empties it and moves the IP to
        ' strServer2 to check that the second slot is also searched.
        Data_Companies(idx) = New sctData_Companies With {.blnActive_Record = True, .strName = strName, .strSector = "Research", .strServer1 = strServer}
    End Sub

    Private Sub Server(ByVal idx As Short, ByVal strName As String, ByVal strIP As String)
        ' VB declares an array by its upper bound, so this array has exactly as many entries as
        ' the first dimension of CFG.Preset_Programs. That lets the array be indexed by preset
        ' program number.
        Data_Servers(idx) = New sctData_Servers With {.blnActive_Record = True, .strName = strName, .strWANIP_Address = strIP,
                                                      .Installed_Programs = New Boolean(CFG.Preset_Programs.GetLength(0) - 1) {}}
    End Sub

    Private Sub MCFile(ByVal idx As Short, ByVal strName As String, ByVal strRelations As String, ByVal strData As String)
        ' Every file sits in c:\data\. Row_Of looks for directory and name together, so a change
        ' here must match that search.
        Data_MCFiles(idx) = New sctData_MCFiles With {.blnActive_Record = True, .strFile_Directory = "c:\data\", .strFile_Name = strName,
                                                      .strProgram_Relations = strRelations, .intFile_Size = 10, .strFile_Data = strData}
    End Sub

    ''' <summary>A stored mission of Acme Corp against Zeta Main, completed when the server is destroyed.</summary>
    Friend Sub Mission(ByVal idx As Short, ByVal strTitle As String, Optional ByVal strFunder As String = "Acme Corp")
        ' Defaults for a stored mission: completion on server destroyed, deadline 7 and payment
        ' 500. Tests change single fields afterwards through Data_Missions(idx).
        Data_Missions(idx) = New sctData_Missions With {.blnActive_Record = True, .strMission_Title = strTitle, .strFunded_By = strFunder,
                                                        .strTarget_Company = "Zeta Labs", .strTarget_Server_WANIP = "10.0.0.5",
                                                        .intFunder_Trust_Earned = 1, .intTarget_Trust_Lost = 1, .intMission_Deadline = 7,
                                                        .intMission_Payment = 500, .intMin_Funder_Trust = 50, .intTarget_Market_Loss = 5, .blnWhen_Server_Destroyed = True,
                                                        .strBriefing = "Old briefing"}
    End Sub

    ''' <summary>Opens the designer as the main window does: Load_Mission, then the form is shown.</summary>
    Friend Function Open_Designer(Optional ByVal strTitle As String = "") As mdesigner
        ' Load_Mission runs before Show, the same order the main window uses. An empty title
        ' leaves every field blank.
        Dim frm As New mdesigner
        frm.Load_Mission(strTitle)
        frm.Show()
        Return frm
    End Function

    ''' <summary>Fills what a user fills: funder, target, its server, title, completion and a briefing.</summary>
    Friend Sub Fill_Mission(ByVal frm As mdesigner, ByVal strTitle As String, ByVal intCompleted As Integer)
        ' The order matters. Choosing the funder fills the target list without the funder.
        ' Choosing the target fills the server list and the file pool, so index 0 of
        ' lstTarget_Server only exists after the line above it.
        frm.lstFunder.SelectedItem = "Acme Corp"
        frm.lstTarget_Company.SelectedItem = "Zeta Labs"
        frm.lstTarget_Server.SelectedIndex = 0
        frm.txtMission_Title.Text = strTitle
        frm.lstCompleted.SelectedIndex = intCompleted
        ' The briefing is typed into txtDialog while the briefing dialog is shown, and save stores
        ' it as strBriefing.
        frm.txtDialog.Text = "Hit Zeta Labs hard."
    End Sub

    Friend Sub Reload_Missions()
        ' The array is cleared before reading, so any record that comes back can only have come
        ' from the saved file. The assertion fails the test if the read reports failure.
        Array.Clear(Data_Missions, 0, Data_Missions.Length)
        Assert.True(Read_DB.db_Data_Missions())
    End Sub

    ''' <summary>
    ''' There are two overloads because ListBox and ComboBox keep their items in different
    ''' collection types. Each item is turned into a string with CStr.
    ''' </summary>
    Friend Function Items(ByVal lst As ListBox) As String()
        Return lst.Items.Cast(Of Object)().Select(Function(x) CStr(x)).ToArray()
    End Function

    Friend Function Items(ByVal lst As ComboBox) As String()
        Return lst.Items.Cast(Of Object)().Select(Function(x) CStr(x)).ToArray()
    End Function

End Module

Public Class MissionDesignerTests

    ''' <summary>The row of the list that shows the file, or -1.</summary>
    Private Shared Function Row_Of(ByVal lst As ListBox, ByVal strFile As String) As Integer
        ' Rows show the full path, so a file is matched by "c:\data\" plus its name. FindIndex
        ' gives -1 when the file is gone, which tests use to check that a file left the pool.
        Return Array.FindIndex(Items(lst), Function(s) s.Contains("c:\data\" & strFile))
    End Function

    ''' <summary>Opens the file panel and adds the Modify file with removal key balance=100 and insertion key balance=999.</summary>
    Private Shared Sub Add_Ledger(ByVal frm As mdesigner)
        ' The panel state is checked first, so a call made while the panel is already open does
        ' not click the panel button a second time.
        If Not frm.pnlMCFiles.Visible Then frm.btnEdit_MCFiles.PerformClick()
        frm.lstPool_Files.SelectedIndex = Row_Of(frm.lstPool_Files, "ledger.txt")
        ' The removal key must be one of the file's data lines. The insertion key is typed freely
        ' and must differ from the removal key, or the add is refused.
        frm.lstRemoval_Key.SelectedItem = "balance=100"
        frm.txtInsertion_Key.Text = "balance=999"
        frm.btnAdd_MCFile.PerformClick()
    End Sub

    ''' <summary>Selects the listed Modify file and changes both of its keys on screen only.</summary>
    Private Shared Sub Retype_Ledger_Keys(ByVal frm As mdesigner)
        ' Selecting the listed file brings its keys into the key controls. The new values are
        ' typed only, with no button pressed to apply them.
        frm.lstMCFiles.SelectedIndex = 0
        frm.lstRemoval_Key.SelectedItem = "owner=zeta"
        frm.txtInsertion_Key.Text = "balance=0"
    End Sub

    ' ---- Job 24: open a mission or a blank one ----

    <Fact>
    Public Sub Open_fills_the_form_from_the_mission_or_leaves_a_blank_one()
        Make_World()
        Mission(0, "Ledger tampering")
        With Data_Missions(0)
            .intMission_Deadline = 3
            .intMission_Payment = 900
            .blnWhen_Server_Destroyed = False
            .blnWhen_MCFiles_Dealt = True
            .strBriefing = "Line one\nLine two"
            .MCFiles.Tag1 = "11111"
        End With

        ' Answers records each message the designer shows in Messages. The two designers are open
        ' together: one loaded from the stored mission, one blank.
        Using ans As New Answers(), frm = Open_Designer("Ledger tampering"), blank = Open_Designer()
            ' The deadline is read from the text of btnDeadline, since that button carries the
            ' value.
            Assert.Equal({"Acme Corp", "Zeta Labs", "Zeta Main", "Ledger tampering", "3"},
                         {frm.lstFunder.Text, frm.lstTarget_Company.Text, frm.lstTarget_Server.Text, frm.txtMission_Title.Text, frm.btnDeadline.Text})
            Assert.Equal(900, frm.Payment.Value)
            Assert.Equal(2, frm.lstCompleted.SelectedIndex)
            ' The literal \n in the stored briefing comes back as a real line break in the text
            ' box.
            Assert.Equal("Line one" & vbCrLf & "Line two", frm.txtDialog.Text)
            Assert.Equal(1, frm.lstMCFiles.Items.Count)
            ' The mission's Tag1 "11111" matches the tag after [TAG] in ledger.txt's data. That is
            ' how the stored mission finds its file among the pool.
            Assert.Contains("c:\data\ledger.txt", CStr(frm.lstMCFiles.Items(0)))

            ' A blank designer lists every active company as a possible funder, with none chosen.
            Assert.Equal({"Acme Corp", "Zeta Labs", "Omega Bank"}, Items(blank.lstFunder))
            Assert.Equal(-1, blank.lstFunder.SelectedIndex)
            Assert.Equal("", blank.txtMission_Title.Text)
            Assert.Empty(ans.Messages)
        End Using

        ' An empty first server slot and first tag: the server and the file's keys still line up.
        Data_Companies(1).strServer1 = "" : Data_Companies(1).strServer2 = "10.0.0.5"
        With Data_Missions(0).MCFiles
            .Tag1 = "" : .Tag2 = "11111" : .Insertion2 = "balance=999" : .Removal2 = "balance=100"
        End With
        Using ans As New Answers(), frm = Open_Designer("Ledger tampering")
            Assert.Equal("Zeta Main", frm.lstTarget_Server.Text)
            frm.lstMCFiles.SelectedIndex = 0
            Assert.Equal({"balance=100", "balance=999"}, {frm.lstRemoval_Key.Text, frm.txtInsertion_Key.Text})
            Assert.Empty(ans.Messages)
        End Using
    End Sub

    ' ---- Job 25: edit funder, target, server and the mission's files ----

    <Fact>
    Public Sub Edit_funder_and_target_fill_their_lists_and_a_pool_file_can_be_added()
        Make_World()
        ' This stored mission is funded by Zeta Labs, the company about to be chosen as target.
        ' That is what puts it in the retaliation list.
        Mission(0, "Zeta strikes back", "Zeta Labs")

        Using ans As New Answers(), frm = Open_Designer()
            frm.lstFunder.SelectedItem = "Acme Corp"
            Assert.Equal({"Zeta Labs", "Omega Bank"}, Items(frm.lstTarget_Company))
            frm.lstTarget_Company.SelectedItem = "Zeta Labs"
            Assert.Equal({"Zeta Main"}, Items(frm.lstTarget_Server))
            ' The first entry is empty, which means no retaliation mission.
            Assert.Equal({"", "Zeta strikes back"}, Items(frm.lstRetaliation_Mission))
            ' Zeta Labs' four files, not Omega Bank's.
            Assert.Equal(4, frm.lstPool_Files.Items.Count)

            frm.btnEdit_MCFiles.PerformClick()
            frm.lstPool_Files.SelectedIndex = Row_Of(frm.lstPool_Files, "plans.doc")
            ' A Steal file needs no keys. Adding it moves it from the pool to the mission's list.
            frm.btnAdd_MCFile.PerformClick()
            Assert.Contains("c:\data\plans.doc", CStr(frm.lstMCFiles.Items(0)))
            Assert.Equal(-1, Row_Of(frm.lstPool_Files, "plans.doc"))
            Assert.Empty(ans.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Files_follow_their_type_rules_keys_must_differ_and_a_pair_comes_and_goes_together()
        Make_World()
        Using ans As New Answers(), frm = Open_Designer()
            Fill_Mission(frm, "File rules mission", 2)
            frm.btnEdit_MCFiles.PerformClick()

            ' A Modify file whose insertion key equals its removal key is refused.
            frm.lstPool_Files.SelectedIndex = Row_Of(frm.lstPool_Files, "ledger.txt")
            frm.lstRemoval_Key.SelectedItem = "owner=zeta"
            frm.btnAdd_MCFile.PerformClick()
            ' Single also proves that exactly one message was shown.
            Assert.Equal("The Removal Key you have selected is identical to the Insertion Key", ans.Messages.Single())
            Assert.Empty(frm.lstMCFiles.Items)

            ' Adding the Replacer brings its Replacee, first; removing the Replacer drops both.
            frm.lstPool_Files.SelectedIndex = Array.FindLastIndex(Items(frm.lstPool_Files), Function(s) s.Contains("Replacer"))
            frm.btnAdd_MCFile.PerformClick()
            Assert.Equal(2, frm.lstMCFiles.Items.Count)
            Assert.Contains("Replacee", CStr(frm.lstMCFiles.Items(0)))
            Assert.Contains("Replacer", CStr(frm.lstMCFiles.Items(1)))
            ' Both halves leave the pool together, so neither can be added alone.
            Assert.Equal(-1, Row_Of(frm.lstPool_Files, "index.htm"))

            frm.lstMCFiles.SelectedIndex = 1
            frm.btnRemove_MCFile.PerformClick()
            Assert.Empty(frm.lstMCFiles.Items)
            ' All four Zeta Labs files are back in the pool, including both halves of the pair.
            Assert.Equal(4, frm.lstPool_Files.Items.Count)
        End Using
    End Sub

    ' Issue 7, slip 1: a No puts the old target back without asking again; a Yes discards the files.
    <Fact>
    Public Sub Switching_target_with_files_asks_once_No_keeps_them_Yes_drops_them()
        Make_World()
        ' Every question is answered No until Answer is changed below.
        Using ans As New Answers With {.Answer = DialogResult.No}, frm = Open_Designer()
            Fill_Mission(frm, "Target switch mission", 2)
            frm.btnEdit_MCFiles.PerformClick()
            frm.lstPool_Files.SelectedIndex = Row_Of(frm.lstPool_Files, "plans.doc")
            frm.btnAdd_MCFile.PerformClick()

            frm.lstTarget_Company.SelectedItem = "Omega Bank"
            ' Putting the old target back fires the selection change again. Only one message means
            ' that second change did not ask the question a second time.
            Assert.Equal(1, ans.Messages.Count)
            Assert.Equal("Zeta Labs", frm.lstTarget_Company.Text)
            Assert.Equal(1, frm.lstMCFiles.Items.Count)

            ans.Answer = DialogResult.Yes
            frm.lstTarget_Company.SelectedItem = "Omega Bank"
            Assert.Equal(2, ans.Messages.Count)
            Assert.Empty(frm.lstMCFiles.Items)
            ' After a Yes, the server list and the pool are rebuilt for Omega Bank.
            Assert.Equal({"Omega Vault"}, Items(frm.lstTarget_Server))
            Assert.NotEqual(-1, Row_Of(frm.lstPool_Files, "vault.db"))
            ans.Answer = DialogResult.No
        End Using
    End Sub

    ' ---- Job 26: generate the dialogs through Mission_Dialogs ----

    <Fact>
    Public Sub Generate_writes_a_briefing_naming_funder_target_and_server_between_leadin_and_leadout()
        Make_World()
        Using ans As New Answers(), frm = Open_Designer()
            Fill_Mission(frm, "Server wipe at Zeta", 0)
            frm.btnGenerate_Dialog.PerformClick()
            ' The briefing is built as lead-in, then the completion fragment (here destroy, from
            ' index 0), then the lead-out, with two spaces at each join. The 7 is the deadline of
            ' a new mission, since Fill_Mission never changes it.
            Assert.Equal("Acme Corp has a job for you. The target is Zeta Labs.  Destroy Zeta Main at 10.0.0.5 for good.  " &
                         "You have 7 day(s). Nothing may lead back to Acme Corp.", frm.txtDialog.Text)
            Assert.Empty(ans.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Each_dialog_button_generates_its_own_text_and_keeps_it()
        Make_World()
        Using ans As New Answers(), frm = Open_Designer()
            Fill_Mission(frm, "Server offline at Zeta", 1)
            ' The first button picks the kind of dialog and the second picks its outcome.
            ' Completion index 1 selects the server-offline news.
            frm.btnNews_Broadcast.PerformClick()
            frm.btnNews_Successfull.PerformClick()
            frm.btnGenerate_Dialog.PerformClick()
            Dim strNews As String = "Zeta Labs says its server Zeta Main was knocked offline by an intruder.  Police have no suspects."
            Assert.Equal(strNews, frm.txtDialog.Text)

            frm.btnEmail_Dialog.PerformClick()
            frm.btnEMail_Failure.PerformClick()
            ' The failure email has not been generated yet, so the box shows empty text instead of
            ' the news text from before.
            Assert.Equal("", frm.txtDialog.Text)
            frm.btnGenerate_Dialog.PerformClick()
            Assert.Equal("You failed us on Zeta Labs. Do not expect more work." & vbCrLf & vbCrLf & "Acme Corp", frm.txtDialog.Text)

            frm.btnNews_Broadcast.PerformClick()
            frm.btnNews_Failure.PerformClick()
            frm.btnGenerate_Dialog.PerformClick()
            Assert.Equal("Zeta Labs says it stopped an intruder on its server Zeta Main at 10.0.0.5.", frm.txtDialog.Text)

            frm.btnMission_Briefing.PerformClick()
            ' Going back to the briefing shows the briefing typed earlier, so each kind of dialog
            ' keeps its own text.
            Assert.Equal("Hit Zeta Labs hard.", frm.txtDialog.Text)
            frm.btnNews_Broadcast.PerformClick()
            frm.btnNews_Successfull.PerformClick()
            ' The news generated first comes back unchanged, which shows switching kinds does not
            ' regenerate the text.
            Assert.Equal(strNews, frm.txtDialog.Text)
        End Using
    End Sub

    ' Issue 7, slip 2 (Generate): the keys typed for the selected Modify file reach the briefing.
    <Fact>
    Public Sub Generate_lists_a_Modify_file_with_the_keys_on_screen()
        Make_World()
        Using ans As New Answers(), frm = Open_Designer()
            Fill_Mission(frm, "Ledger tampering", 2)
            Add_Ledger(frm)
            Retype_Ledger_Keys(frm)
            frm.btnGenerate_Dialog.PerformClick()
            ' The quoted keys are the retyped ones, not balance=100 and balance=999 given when the
            ' file was added.
            Assert.Contains("Get into Zeta Main at 10.0.0.5 and change c:\data\ledger.txt (remove ""owner=zeta"") (insert ""balance=0"").", frm.txtDialog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Generate_says_what_is_missing_and_leaves_the_text_alone()
        Make_World()
        Using ans As New Answers(), frm = Open_Designer()
            frm.lstFunder.SelectedItem = "Acme Corp"
            frm.txtDialog.Text = "draft"
            ' This click has a funder but no target yet, so it produces the first message. The
            ' second click, with target, server and completion 2 set but no files, produces the
            ' second.
            frm.btnGenerate_Dialog.PerformClick()
            frm.lstTarget_Company.SelectedItem = "Zeta Labs"
            frm.lstTarget_Server.SelectedIndex = 0
            frm.lstCompleted.SelectedIndex = 2
            frm.btnGenerate_Dialog.PerformClick()
            Assert.Equal({"Generator Requires Target Company.", "Generator Requires MCFiles have been selected."}, ans.Messages)
            ' Both refused generations leave the typed text untouched.
            Assert.Equal("draft", frm.txtDialog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Shipped_dialogs_hold_a_fragment_for_every_type_the_generator_uses()
        Make_World()
        For Each t As Dialog_Types In {Dialog_Types.BRIEFING_DIALOGS_MISSION_LEADIN, Dialog_Types.BRIEFING_DIALOGS_MISSION_LEADOUT,
                                       Dialog_Types.BRIEFING_DIALOGS_DELETE_FILE, Dialog_Types.BRIEFING_DIALOGS_STEAL_FILE,
                                       Dialog_Types.BRIEFING_DIALOGS_REPLACE_FILE, Dialog_Types.BRIEFING_DIALOGS_MODIFY_FILE,
                                       Dialog_Types.BRIEFING_DIALOGS_DELETE_FILES, Dialog_Types.BRIEFING_DIALOGS_STEAL_FILES,
                                       Dialog_Types.BRIEFING_DIALOGS_REPLACE_FILES, Dialog_Types.BRIEFING_DIALOGS_MODIFY_FILES,
                                       Dialog_Types.BRIEFING_DIALOGS_TAKE_OFFLINE, Dialog_Types.BRIEFING_DIALOGS_DESTROY_SERVER,
                                       Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_STOLEN_FILES, Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_DESTROYED_FILES,
                                       Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_REPLACED_FILES, Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_MODIFIED_FILES,
                                       Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_SERVER_SHUTDOWN, Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_SERVER_DESTROYED,
                                       Dialog_Types.SUCCESSFULL_NEWS_DIALOGS_LEADOUT, Dialog_Types.UNSUCCESSFULL_NEWS_DIALOGS,
                                       Dialog_Types.SUCCESSFULL_MISSION_EMAILS, Dialog_Types.UNSUCCESSFULL_MISSION_EMAILS}
            ' Dialog_Totals is indexed by dialog type. A total of zero for any type the generator
            ' draws from would leave it nothing to draw. The type name is the failure message.
            Assert.True(Dialog_Totals(t) > 0, t.ToString())
        Next
    End Sub

    ' ---- Job 27: save, validation first, then Data_Missions.dat ----

    <Fact>
    Public Sub Save_checks_the_fields_then_writes_the_mission_to_its_file()
        Make_World()
        Using ans As New Answers(), frm = Open_Designer()
            frm.btnSave_Mission.PerformClick()
            ' An empty form gets one message that names every missing field, and Single checks it
            ' is only one.
            Assert.Contains("Please Select the Funder for this Mission", ans.Messages.Single())
            Assert.Contains("Enter a Mission Briefing", ans.Messages.Single())
            ' A refused save leaves the designer open.
            Assert.True(frm.Visible)

            Fill_Mission(frm, "Server wipe at Zeta", 0)
            frm.btnDeadline.PerformClick()
            ' The two clicks change the deadline, so the saved value of 2 differs from the default
            ' of 7.
            frm.btnDeadline.PerformClick()
            frm.btnSave_Mission.PerformClick()
            ' A successful save adds no message, so the count stays at the one from the refused
            ' save.
            Assert.Single(ans.Messages)
        End Using

        ' The mission is read back from the file, which proves save wrote it there. Search sets
        ' idxData_Missions to the record found.
        Reload_Missions()
        Assert.True(Search.db_Data_Missions("Server wipe at Zeta"))
        With Data_Missions(idxData_Missions)
            Assert.Equal({"Acme Corp", "Zeta Labs", "10.0.0.5", "Hit Zeta Labs hard."}, {.strFunded_By, .strTarget_Company, .strTarget_Server_WANIP, .strBriefing})
            Assert.Equal(2, .intMission_Deadline)
            Assert.True(.blnWhen_Server_Destroyed)
            ' The designer was not opened in game mode, so the mission is not marked as a game
            ' mission.
            Assert.False(.blnGame_Mission)
        End With
    End Sub

    ' Issue 7, slip 2 (Save): the keys on screen are stored with the mission and shown again.
    <Fact>
    Public Sub Modify_keys_still_on_screen_are_saved_and_come_back_on_reload()
        Make_World()
        Using ans As New Answers(), frm = Open_Designer()
            Fill_Mission(frm, "Ledger tampering", 2)
            Add_Ledger(frm)
            Retype_Ledger_Keys(frm)
            ' The panel button is pressed before saving while the retyped keys are still only on
            ' screen.
            frm.btnEdit_MCFiles.PerformClick()
            frm.btnSave_Mission.PerformClick()
            Assert.Empty(ans.Messages)
        End Using

        Reload_Missions()
        Using ans As New Answers(), frm = Open_Designer("Ledger tampering")
            frm.lstMCFiles.SelectedIndex = 0
            Assert.Equal("owner=zeta", frm.lstRemoval_Key.Text)
            Assert.Equal("balance=0", frm.txtInsertion_Key.Text)
        End Using
    End Sub

    ' Picking a pool file shows that file's keys; those must not overwrite the listed file's on save.
    <Fact>
    Public Sub Picking_a_pool_file_keeps_the_keys_typed_for_the_listed_file()
        Make_World()
        Using ans As New Answers(), frm = Open_Designer()
            Fill_Mission(frm, "Ledger tampering", 2)
            Add_Ledger(frm)
            Retype_Ledger_Keys(frm)
            ' Picking a pool file shows that file's keys in the same controls the listed file
            ' uses.
            frm.lstPool_Files.SelectedIndex = Row_Of(frm.lstPool_Files, "plans.doc")
            frm.btnEdit_MCFiles.PerformClick()
            frm.btnSave_Mission.PerformClick()
        End Using
        ' There is no reload here, so this checks the record that save left in memory.
        Assert.True(Search.db_Data_Missions("Ledger tampering"))
        ' Insertion1 and Removal1 are the first file slot, which belongs to ledger.txt as the only
        ' listed file.
        Assert.Equal({"balance=0", "owner=zeta"}, {Data_Missions(idxData_Missions).MCFiles.Insertion1, Data_Missions(idxData_Missions).MCFiles.Removal1})
    End Sub

    <Fact>
    Public Sub Save_refuses_a_taken_title_and_a_rename_is_carried_into_other_missions()
        Make_World()
        Mission(0, "Ledger tampering")
        Mission(1, "Follow-up on the ledger")
        ' This makes mission 1 continue mission 0, so a rename of mission 0 must be carried into
        ' this field.
        Data_Missions(1).strContinued_Mission = "Ledger tampering"

        Using ans As New Answers(), frm = Open_Designer()
            Fill_Mission(frm, "Ledger tampering", 0)
            frm.btnSave_Mission.PerformClick()
            Assert.Equal("This Mission Title Already Exists.", ans.Messages.Single())
            ' The refused save did not take a new record slot.
            Assert.False(Data_Missions(2).blnActive_Record)
        End Using

        Using ans As New Answers(), frm = Open_Designer("Ledger tampering")
            frm.txtMission_Title.Text = "Ledger tampering again"
            frm.btnSave_Mission.PerformClick()
            Assert.Empty(ans.Messages)
        End Using
        Assert.Equal("Ledger tampering again", Data_Missions(0).strMission_Title)
        Assert.Equal("Ledger tampering again", Data_Missions(1).strContinued_Mission)
        ' The rename updated record 0 in place instead of writing a new record.
        Assert.False(Data_Missions(2).blnActive_Record)
    End Sub

    ' Issue 7, slip 3: the main window's New button hands its game override to the designer.
    <Fact>
    Public Sub New_in_game_mode_opens_the_designer_in_game_mode()
        Make_World()
        Using ans As New Answers(), frm As New mdsplash()
            frm.Show()
            ' ProcessCmdKey is not public, so the test reaches it through reflection to send F1,
            ' F2 and F4 in turn. That is the key sequence this test uses to turn on the main
            ' window's game override.
            Dim ProcessCmdKey As MethodInfo = GetType(mdsplash).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance)
            For Each k As Keys In {Keys.F1, Keys.F2, Keys.F4}
                ProcessCmdKey.Invoke(frm, New Object() {New Message(), k})
            Next
            Dim strFunders() As String = Nothing
            ' This handler runs when the designer opens. It copies the funder list, then queues
            ' Close with BeginInvoke so the form closes after the handler returns.
            ans.On(Of mdesigner)(Sub(f)
                                     strFunders = Items(f.lstFunder)
                                     f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                                 End Sub)
            frm.btnEdit_Missions.PerformClick()
            frm.btnNew.PerformClick()
            ' In game mode the funder list starts with two bracketed entries ahead of the
            ' companies.
            Assert.Equal({"[SOURCE]", "[RIVAL]", "Acme Corp", "Zeta Labs", "Omega Bank"}, strFunders)
        End Using
    End Sub

End Class
