''' <summary>
''' Runs the start screen of the mission data editor. On load it reads two registry settings, loads
''' images and every data file through Read_DB, and ends the program if any read fails. Its buttons
''' open the company, server and mission editors, soft-delete missions, and toggle lists that
''' Download_Servers, Download_Missions and Download_Companies fill from the shared Data_ arrays;
''' game-owned records stay hidden unless the F1, F2, F4 override is active. Export writes the
''' selected companies and their agents, servers, MC files and missions to one text file, and every
''' line after the first goes through RFE.Encrypt. Import reads such a file section by section in
''' the same order, uses the Voided_ arrays so that later sections drop records tied to companies
''' that already exist, and writes the five databases back only when every section succeeds.
''' </summary>
Public Class mdsplash

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Designer constructor. InitializeComponent must run before anything else, because
    ''' mdsplash_Load and every click handler work on the controls it creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        'InitializeComponent() is located in mdsplash.Designer.vb

    End Sub

#End Region

    ''' <summary>
    ''' This is the second argument to every RFE.Encrypt and RFE.Decrypt call in this form, so the
    ''' writing and reading sides of the file format always use the same value.
    ''' </summary>
    Const External_Data_Recursions As String = "5"

    ''' <summary>
    ''' Import_Mission_Data compares the first line of a chosen file exactly against this text and
    ''' reads nothing more when they differ.
    ''' </summary>
    Const External_Data_Identifier = "[Street Hacker Mission Data]"


    ''' <summary>
    ''' Every section header starts with these three characters. Each section importer stops on the
    ''' first decrypted line with this prefix and leaves that line in Streamline for the caller. The
    ''' same prefix test keeps header lines from being parsed as records.
    ''' </summary>
    Const Header_Start As String = "//="

    ''' <summary>
    ''' A section's header is written once, and only when the section has at least one record.
    ''' Import_Mission_Data tests for them in the order companies, agents, servers, MC files,
    ''' missions, which is the order Export_Mission_Data writes them.
    ''' </summary>
    Const Company_Header As String = "//=COMPANIES"
    Const Server_Header As String = "//=SERVERS"
    Const Mission_Header As String = "//=MISSIONS"
    Const MCFILE_Header As String = "//=MCFILES"
    Const Agent_Header As String = "//=AGENTS"

    ''' <summary>
    ''' Runs parallel to lstServers.Items: Download_Servers stores each listed server's WAN IP at
    ''' the same index as its name, and lstServers_DoubleClick finds the server through that IP.
    ''' Indices 0 to 500 give room for 501 listed servers.
    ''' </summary>
    Dim Servers_Ip(500) As String

    ''' <summary>
    ''' Holds the server fields of imported companies that already exist in the database.
    ''' Import_Data_Servers compares them with each imported WAN IP and leaves matching servers
    ''' inactive. Import_Mission_Data ReDims every Voided_ array at the start of each import, so
    ''' nothing carries over from an earlier file.
    ''' </summary>
    Dim Voided_Servers(160) As String
    ''' <summary>
    ''' Holds three slots per rejected company, at idxVoided * 3, idxVoided * 3 + 1 and idxVoided *
    ''' 3 + 2. With idxVoided at most 40, the bound of Voided_Companies, the highest index used is
    ''' 122. Import_Data_People skips any agent whose name appears here.
    ''' </summary>
    Dim Voided_Agents(130) As String
    ''' <summary>
    ''' Holds Truncate.Truncate(name, 8).Trim for each rejected company. Import_Data_MCFiles
    ''' compares it with characters 3 to 10 of an imported file's strProgram_Relations.
    ''' </summary>
    Dim Voided_MCFile_Tags(40) As String
    ''' <summary>
    ''' Holds each rejected company's name. An imported mission whose strFunded_By appears here is
    ''' left inactive, and its "*" link lines are ignored.
    ''' </summary>
    Dim Voided_Missions(40) As String
    ''' <summary>
    ''' Holds one name per rejected company at index idxVoided. Indices 0 to 40 allow 41 rejected
    ''' companies per import; a 42nd raises an index error inside the Try of Import_Data_Companies,
    ''' and the import ends with that section's error message.
    ''' </summary>
    Dim Voided_Companies(40) As String

    ''' <summary>
    ''' Counts the rejected companies in the current import. It is also the next free slot in
    ''' Voided_Companies, Voided_MCFile_Tags and Voided_Missions, and the base for Voided_Agents.
    ''' </summary>
    Dim idxVoided As Short
    ''' <summary>
    ''' Next free slot in Voided_Servers. It advances once for each non-empty server field, so up to
    ''' four times per rejected company.
    ''' </summary>
    Dim idxVoided_Servers As Short

    ''' <summary>
    ''' ProcessCmdKey sets these flags on F1, F2 and F4, in that order. Nothing clears them, so once
    ''' set they stay set for the life of the form.
    ''' </summary>
    Dim blnOverride_1_Found As Boolean
    Dim blnOverride_2_Found As Boolean
    Dim blnOverride_3_Found As Boolean
    ''' <summary>
    ''' When True, the three lists also show records whose game flag is set, and the flag is passed
    ''' on to the company and mission editor forms.
    ''' </summary>
    Dim blnGame_Only_Override As Boolean

    ''' <summary>
    ''' Each Read_DB call returns False on failure, and Data_Database_Loading_Error then ends the
    ''' program at once. A failed file therefore stops every read after it, and the form never
    ''' appears with half-loaded data.
    ''' </summary>
    Private Sub mdsplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For the Encryption key: an empty value turns RFE on and stores "1", "0" turns it off,
        ' and any other value turns it on.
        Dim strEncryption As String = Tools.Tools.Return_Reg_Key("Encryption")
        If strEncryption = "" Then
            RFE.Enabled = True
            Tools.Tools.Create_Reg_Key("Encryption", "1")

        ElseIf strEncryption = "0" Then
            RFE.Enabled = False
        Else
            RFE.Enabled = True

        End If

        ' The first-use notice is shown when the key is empty or "0". The key is then stored as
        ' "1", so later starts skip the notice.
        Dim strMDFirst_Use As String = Tools.Tools.Return_Reg_Key("MDFirst_Use")
        If strMDFirst_Use = "" Then
            Message_Prompt("MD has detected this is the first time it has been run.  Please always remember to export your saved works before installing an update.  We would not want to accidentally override your data with revisions to the game databases.", False, 1, False, True)
            Tools.Tools.Create_Reg_Key("MDFirst_Use", "1")

        ElseIf strMDFirst_Use = "0" Then
            Message_Prompt("MD has detected this is the first time it has been run.  Please always remember to export your saved works before installing an update.  We would not want to accidentally override your data with revisions to the game databases.", False, 1, False, True)
            Tools.Tools.Create_Reg_Key("MDFirst_Use", "1")
        End If


        ' The three edit button faces and the four chart images are loaded from strMD_DIR by file
        ' name.
        btnEdit_Companies.BackgroundImage = Load_Image.Load(strMD_DIR & "md_edit_companies.jpg")
        btnEdit_Servers.BackgroundImage = Load_Image.Load(strMD_DIR & "md_edit_servers.jpg")
        btnEdit_Missions.BackgroundImage = Load_Image.Load(strMD_DIR & "md_edit_missions.jpg")
        plot = Load_Image.Load(strMD_DIR & "md_plot.jpg")
        graph = Load_Image.Load(strMD_DIR & "md_graph.jpg")
        pie_chart = Load_Image.Load(strMD_DIR & "md_pie.jpg")
        bankrupt = Load_Image.Load(strMD_DIR & "md_bankrupt.jpg")


        ' Portrait slots are filled from index 1, not 0, with files 01.jpg to 24.jpg, so slot n
        ' always pairs with file n.
        Photo_People(1) = Load_Image.Load(strPeople_DIR & "01.jpg")
        Photo_People(2) = Load_Image.Load(strPeople_DIR & "02.jpg")
        Photo_People(3) = Load_Image.Load(strPeople_DIR & "03.jpg")
        Photo_People(4) = Load_Image.Load(strPeople_DIR & "04.jpg")
        Photo_People(5) = Load_Image.Load(strPeople_DIR & "05.jpg")
        Photo_People(6) = Load_Image.Load(strPeople_DIR & "06.jpg")
        Photo_People(7) = Load_Image.Load(strPeople_DIR & "07.jpg")
        Photo_People(8) = Load_Image.Load(strPeople_DIR & "08.jpg")
        Photo_People(9) = Load_Image.Load(strPeople_DIR & "09.jpg")
        Photo_People(10) = Load_Image.Load(strPeople_DIR & "10.jpg")
        Photo_People(11) = Load_Image.Load(strPeople_DIR & "11.jpg")
        Photo_People(12) = Load_Image.Load(strPeople_DIR & "12.jpg")
        Photo_People(13) = Load_Image.Load(strPeople_DIR & "13.jpg")
        Photo_People(14) = Load_Image.Load(strPeople_DIR & "14.jpg")
        Photo_People(15) = Load_Image.Load(strPeople_DIR & "15.jpg")
        Photo_People(16) = Load_Image.Load(strPeople_DIR & "16.jpg")
        Photo_People(17) = Load_Image.Load(strPeople_DIR & "17.jpg")
        Photo_People(18) = Load_Image.Load(strPeople_DIR & "18.jpg")
        Photo_People(19) = Load_Image.Load(strPeople_DIR & "19.jpg")
        Photo_People(20) = Load_Image.Load(strPeople_DIR & "20.jpg")
        Photo_People(21) = Load_Image.Load(strPeople_DIR & "21.jpg")
        Photo_People(22) = Load_Image.Load(strPeople_DIR & "22.jpg")
        Photo_People(23) = Load_Image.Load(strPeople_DIR & "23.jpg")
        Photo_People(24) = Load_Image.Load(strPeople_DIR & "24.jpg")

        ' People records are sorted straight after they are read, and MC file records are sorted
        ' the same way after theirs. None of the other reads is followed by a sort.
        If Not Read_DB.db_Data_People() Then Data_Database_Loading_Error("Data_People.dat")
        Sort.db_Data_People()

        If Not Read_DB.db_Data_Servers() Then Data_Database_Loading_Error("Data_Servers.dat")

        If Not Read_DB.db_Data_MCFiles() Then Data_Database_Loading_Error("Data_MCFiles.dat")
        Sort.db_Data_MCFiles()

        If Not Read_DB.db_Data_File_Presets() Then Data_Database_Loading_Error("Data_File_Presets.dat")

        If Not Read_DB.db_Data_Companies() Then Data_Database_Loading_Error("Data_Companies.dat")

        If Not Read_DB.db_Data_Dialogs() Then Data_Database_Loading_Error("Data_Dialogs.dat")

        If Not Read_DB.db_Data_Missions() Then Data_Database_Loading_Error("Data_Missions.dat")

        If Not Read_DB.db_Data_Ports() Then Data_Database_Loading_Error("Data_Ports.dat")

        If Not Read_DB.db_Data_Passwords() Then Data_Database_Loading_Error("Data_Passwords.dat")

    End Sub

    ''' <summary>
    ''' Unlocks the game-only override when F1, F2 and F4 are pressed in that order. F2 counts only
    ''' after F1, and F4 only after both; other keys may come in between, because no flag is ever
    ''' reset. The function has no Return, so it returns False, and every key still goes on to
    ''' normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F1 Then
            blnOverride_1_Found = True

        End If
        If keyData = Keys.F2 AndAlso blnOverride_1_Found Then
            blnOverride_2_Found = True

        End If
        If keyData = Keys.F4 AndAlso blnOverride_1_Found And blnOverride_2_Found Then
            blnOverride_3_Found = True

        End If

        ' Once all three flags are set, this block runs on every later key press. Each key then
        ' reloads the company, mission and server lists, now including game records, and keeps the
        ' misc MC files button visible.
        If blnOverride_1_Found And blnOverride_2_Found And blnOverride_3_Found Then
            blnGame_Only_Override = True
            btnEdit_MISC_MCFiles.Visible = True

            Call Download_Companies()
            Call Download_Missions()
            Call Download_Servers()

        End If

    End Function

    ''' <summary>
    ''' Shows the prompt, then End stops the process immediately, so nothing after the call in the
    ''' caller runs. The message text differs from Data_Database_Loading_Error only by a period.
    ''' </summary>
    Private Sub User_Database_Loading_Error(ByVal strDatabase_Filename As String)
        Message_Prompt("There was an error reading " & strDatabase_Filename & " Program Terminating", False, 2, True, True)
        End

    End Sub

    ''' <summary>
    ''' mdsplash_Load calls this for each failed Read_DB call. The prompt names the failing file and
    ''' is shown before End stops the process.
    ''' </summary>
    Private Sub Data_Database_Loading_Error(ByVal strDatabase_Filename As String)
        Message_Prompt("There was an error reading " & strDatabase_Filename & ". Program Terminating", False, 2, True, True)
        End

    End Sub

    ''' <summary>
    ''' Puts the screen back in its idle state, with the three edit buttons enabled and every list
    ''' hidden, before asking for a file. Import_Mission_Data reads OpenFile.FileName, so it runs
    ''' only after the dialog closes with OK; cancelling imports nothing.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        btnExport.Enabled = True

        btnSave.Visible = False
        btnCancel.Visible = False

        btnEdit_Companies.Enabled = True
        btnEdit_Missions.Enabled = True
        btnEdit_Servers.Enabled = True

        lstCompanies.Visible = False
        lstMissions.Visible = False
        lstServers.Visible = False

        btnNew.Visible = False
        btnDelete.Visible = False

        If OpenFile.ShowDialog = DialogResult.OK Then
            Call Import_Mission_Data()
        End If
    End Sub

    ''' <summary>
    ''' Enters export selection mode. The edit buttons are disabled, only the company list is shown
    ''' for picking, and Save and Cancel stay in control until one of them restores the idle state.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        btnExport.Enabled = False

        btnSave.Visible = True
        btnCancel.Visible = True

        btnEdit_Companies.Enabled = False
        btnEdit_Missions.Enabled = False
        btnEdit_Servers.Enabled = False

        lstCompanies.Visible = True
        lstMissions.Visible = False
        lstServers.Visible = False

        btnNew.Visible = False
        btnDelete.Visible = False

        Call Download_Companies()
    End Sub

    ''' <summary>
    ''' Export needs at least one selected company. With none selected, only the error box appears
    ''' and the screen stays in selection mode. Otherwise the idle state is restored after
    ''' Export_Mission_Data returns, whether or not the user saved a file.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If lstCompanies.SelectedItems.Count > 0 Then
            Call Export_Mission_Data()

            lstCompanies.Visible = False

            btnEdit_Companies.Enabled = True
            btnEdit_Missions.Enabled = True
            btnEdit_Servers.Enabled = True

            btnExport.Enabled = True
            btnSave.Visible = False
            btnCancel.Visible = False

        Else
            MessageBox.Show("Please Selected at least one company to Export", "Select Outgoing Data", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End If
    End Sub

    ''' <summary>
    ''' Leaves selection mode without writing anything, and restores the same state that
    ''' btnSave_Click restores after an export.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        lstCompanies.Visible = False

        btnEdit_Companies.Enabled = True
        btnEdit_Missions.Enabled = True
        btnEdit_Servers.Enabled = True

        btnExport.Enabled = True
        btnSave.Visible = False
        btnCancel.Visible = False

    End Sub

    ''' <summary>
    ''' Hides this form while the company editor runs modally, and shows it again when ShowDialog
    ''' returns. The editor gets this form's company button image and the override flag, so it
    ''' applies the same game-record rule as these lists.
    ''' </summary>
    Private Sub btnEdit_Companies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_Companies.Click
        Dim frmEdit_Companies As New company

        Me.Hide()

        lstCompanies.Visible = False
        lstMissions.Visible = False
        lstServers.Visible = False

        btnNew.Visible = False
        btnDelete.Visible = False

        frmEdit_Companies.picAgent.BackgroundImage = btnEdit_Companies.BackgroundImage
        frmEdit_Companies.blnGame_Only_Override = blnGame_Only_Override

        frmEdit_Companies.ShowDialog()

        Me.Show()
    End Sub

    ''' <summary>
    ''' Toggles the mission list. New and Delete appear only with this list, because both act on
    ''' missions. The list is refilled each time it opens, so changes saved by the designer show up.
    ''' </summary>
    Private Sub btnEdit_Missions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_Missions.Click
        If lstMissions.Visible = True Then
            lstMissions.Visible = False
            lstCompanies.Visible = False

            btnNew.Visible = False
            btnDelete.Visible = False

        Else
            Call Download_Missions()
            lstMissions.Visible = True

            btnNew.Visible = True
            btnDelete.Visible = True

        End If
        lstServers.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles the server list. It always hides the mission list together with New and Delete,
    ''' because those two buttons act only on missions.
    ''' </summary>
    Private Sub btnEdit_Servers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_Servers.Click
        If lstServers.Visible = True Then
            lstServers.Visible = False
            lstCompanies.Visible = False

        Else
            Call Download_Servers()
            lstServers.Visible = True

        End If
        lstMissions.Visible = False

        btnNew.Visible = False
        btnDelete.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the mission designer with an empty title for a new mission. The list is refreshed
    ''' after the dialog closes, whatever result the dialog returns.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim frmmdesigner As New mdesigner

        frmmdesigner.blnGame_Only_Override = blnGame_Only_Override
        frmmdesigner.Load_Mission("")
        frmmdesigner.ShowDialog()

        Call Download_Missions()

    End Sub

    ''' <summary>
    ''' Soft-deletes the selected mission after a Yes answer; No is the default button. The record
    ''' stays in Data_Missions with blnActive_Record set to False, the whole missions database is
    ''' written back, and the list is refilled.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lstMissions.SelectedIndex >= 0 Then
            If MessageBox.Show("Are you sure you want to delete Static Mission " & lstMissions.Text, "Delete Static Mission?", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                ' The next line indexes Data_Missions by idxData_Missions, so the code relies on a
                ' successful Search leaving that index on the match. When no match is found,
                ' nothing is changed or written.
                If Search.db_Data_Missions(lstMissions.Text, False, True) Then
                    Data_Missions(idxData_Missions).blnActive_Record = False

                    Call Write_DB.db_Data_Missions()

                    Call Download_Missions()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This button becomes visible only through the override in ProcessCmdKey. The "misc" preset
    ''' tag is set before Download_File_Pool runs, so the pool is loaded for that tag before the
    ''' dialog opens.
    ''' </summary>
    Private Sub btnEdit_MISC_MCFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEdit_MISC_MCFiles.Click
        Dim frmMCFiles As New mcfiles

        frmMCFiles.strCompany_Preset_Tag = "misc"

        frmMCFiles.Download_File_Pool()

        frmMCFiles.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills lstServers and Servers_Ip in step, so list index i and Servers_Ip(i) always describe
    ''' the same server. Game servers are left out unless the override is on. When Nav finds no
    ''' first record, the list stays empty.
    ''' </summary>
    Private Sub Download_Servers()
        ' Starts at 0 on every call and counts only the listed servers, so it stays aligned with
        ' the list index rather than the record index.
        Dim idxResults As Short

        lstServers.Items.Clear()

        If Nav.db_Data_Servers("first") Then
            Do
                ' Not binds tighter than Or, so this reads as (not a game server) Or override.
                If Not Data_Servers(idxData_Servers).blnGame_Server Or blnGame_Only_Override Then
                    lstServers.Items.Add(Data_Servers(idxData_Servers).strName)
                    Servers_Ip(idxResults) = Data_Servers(idxData_Servers).strWANIP_Address
                    idxResults += 1
                End If

            Loop While Nav.db_Data_Servers("next")
        End If
    End Sub

    ''' <summary>
    ''' Walks the records like Download_Servers: Nav "first", then "next" until Nav returns False,
    ''' keeping non-game missions unless the override is on. Only titles are listed, so
    ''' lstMissions.Text is the key that btnDelete_Click and the designer receive.
    ''' </summary>
    Private Sub Download_Missions()
        lstMissions.Items.Clear()
        If Nav.db_Data_Missions("first") Then
            Do
                If Not Data_Missions(idxData_Missions).blnGame_Mission Or blnGame_Only_Override Then
                    lstMissions.Items.Add(Data_Missions(idxData_Missions).strMission_Title)
                End If

            Loop While Nav.db_Data_Missions("next")
        End If
    End Sub

    ''' <summary>
    ''' Walks every company record the same way. The names listed here are what each export routine
    ''' passes to Search.db_Data_Companies for each selected item.
    ''' </summary>
    Private Sub Download_Companies()
        lstCompanies.Items.Clear()
        If Nav.db_Data_Companies("first") Then
            Do
                If Not Data_Companies(idxData_Companies).blnGame_Company Or blnGame_Only_Override Then
                    lstCompanies.Items.Add(Data_Companies(idxData_Companies).strName)

                End If

            Loop While Nav.db_Data_Companies("next")
        End If


    End Sub

    ''' <summary>
    ''' Maps the clicked row to its WAN IP through Servers_Ip, looks the server up, and opens the
    ''' editor on that record by name. The list is refreshed only when the editor returns OK.
    ''' </summary>
    Private Sub lstServers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstServers.DoubleClick
        If lstServers.SelectedIndex >= 0 Then
            If Search.db_Data_Servers(Servers_Ip(lstServers.SelectedIndex), False, True) = True Then
                Dim frmServer As New server

                frmServer.Prepare_Existing_Server(Data_Servers(idxData_Servers).strName)

                If frmServer.ShowDialog() = DialogResult.OK Then
                    Call Download_Servers()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the designer on the selected title, and refills the list after the dialog closes in
    ''' every case, since the result of ShowDialog is not checked.
    ''' </summary>
    Private Sub lstMissions_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMissions.DoubleClick
        If lstMissions.SelectedIndex >= 0 Then
            Dim frmmdesigner As New mdesigner

            frmmdesigner.blnGame_Only_Override = blnGame_Only_Override
            frmmdesigner.Load_Mission(lstMissions.Text)

            frmmdesigner.ShowDialog()

            Call Download_Missions()

        End If
    End Sub

    ''' <summary>
    ''' Checks the plain identifier line, then decrypts the next line and hands it to each section
    ''' importer whose header it matches. Each importer takes Streamline ByRef and leaves in it the
    ''' header that ended its section, so the next If can test it. An absent section is skipped, but
    ''' each header is tested only once, so sections must come in the written order. An importer
    ''' returning False closes the reader and exits before the Write_DB calls.
    ''' </summary>
    Private Sub Import_Mission_Data()
        Dim dbImports As New System.IO.StreamReader(OpenFile.FileName)
        Dim Streamline As String = dbImports.ReadLine()
        ' The Voided_ arrays and both counters are fields, so they are reset here. Without this,
        ' names rejected in an earlier import would still filter this one.
        ReDim Voided_Servers(160), Voided_Agents(130), Voided_MCFile_Tags(40), Voided_Missions(40), Voided_Companies(40)
        idxVoided = 0 : idxVoided_Servers = 0

        ' The identifier line is written and read in plain text. Every later line goes through RFE
        ' with External_Data_Recursions.
        If Streamline = External_Data_Identifier Then
            ' This is the only line decrypted outside a section importer, and it must be a section
            ' header for any section to be read.
            Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)

            If Streamline = Company_Header Then
                If Not Import_Data_Companies(dbImports, Streamline) Then
                    dbImports.Close()
                    Exit Sub
                End If
            End If

            If Streamline = Agent_Header Then
                If Not Import_Data_People(dbImports, Streamline) Then
                    dbImports.Close()
                    Exit Sub
                End If
            End If

            If Streamline = Server_Header Then
                If Not Import_Data_Servers(dbImports, Streamline) Then
                    dbImports.Close()
                    Exit Sub
                End If
            End If

            If Streamline = MCFILE_Header Then
                If Not Import_Data_MCFiles(dbImports, Streamline) Then
                    dbImports.Close()
                    Exit Sub
                End If
            End If

            If Streamline = Mission_Header Then
                If Not Import_Data_Missions(dbImports, Streamline) Then
                    dbImports.Close()
                    Exit Sub
                End If
            End If

            ' The success box appears before the five databases are written. These writes are
            ' reached only when no section importer returned False.
            MessageBox.Show("Import Successfull")

            Write_DB.db_Data_Companies()
            Write_DB.db_Data_MCFiles()
            Write_DB.db_Data_Missions()
            Write_DB.db_Data_People()
            Write_DB.db_Data_Servers()

        Else
            MessageBox.Show("This is not a Street Hacker Mission Data File.")

        End If

        ' Reached after a completed import or a wrong identifier. The failure branches above close
        ' the reader themselves before exiting.
        dbImports.Close()

    End Sub

#Region " Import Mission Data "

    ''' <summary>
    ''' Reads fixed-width company lines until a header line or the end of the file. Each line fills
    ''' a free slot from Nav. A company whose name already exists is never activated; its name,
    ''' agents, MC file tag, mission key and servers go into the Voided_ arrays, so later sections
    ''' drop their records. Returns False when no slot is free or a field fails to convert.
    ''' </summary>
    Private Function Import_Data_Companies(ByRef dbImports As IO.StreamReader, ByRef Streamline As String) As Boolean
        Dim intBasecount As Integer

        Do
            ' Every line in this section, including the header that ends it, is decrypted here
            ' with the same recursion value the export used.
            Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)

            ' Columns are 1-based for Mid. Widths 3, 30, 20, three times 20, four times 20 and 10
            ' give a 203-character line: game flag 1-3, name 4-33, sector 34-53, agents 54-113,
            ' servers 114-193, assets 194-203, the same layout Export_Data_Companies writes.
            intBasecount = 1

            ' Blank lines are skipped and header lines are not parsed. The loop condition then
            ' sees the header and stops.
            If Streamline <> "" And Mid(Streamline, 1, Len(Header_Start)) <> Header_Start Then
                If Nav.db_Data_Companies("null") Then

                    Try
                        With Data_Companies(idxData_Companies)
                            ' cint_to_bln turns only 1 into True. A flag that is not a number
                            ' makes CShort throw, and the Catch below reports it.
                            .blnGame_Company = cint_to_bln(CShort(Mid(Streamline, intBasecount, 3).Trim()))
                            intBasecount += 3
                            .strName = Mid(Streamline, intBasecount, 30).Trim()
                            intBasecount += 30

                            .strSector = Mid(Streamline, intBasecount, 20).Trim()
                            intBasecount += 20

                            .strAgent1 = Mid(Streamline, intBasecount, 20).Trim()
                            intBasecount += 20
                            .strAgent2 = Mid(Streamline, intBasecount, 20).Trim()
                            intBasecount += 20
                            .strAgent3 = Mid(Streamline, intBasecount, 20).Trim()
                            intBasecount += 20

                            .strServer1 = Mid(Streamline, intBasecount, 20).Trim()
                            intBasecount += 20
                            .strServer2 = Mid(Streamline, intBasecount, 20).Trim()
                            intBasecount += 20
                            .strServer3 = Mid(Streamline, intBasecount, 20).Trim()
                            intBasecount += 20
                            .strServer4 = Mid(Streamline, intBasecount, 20).Trim()
                            intBasecount += 20

                            ' Assets are the last exported column. No affiliation columns are
                            ' exported, so Aff1 through Aff40, all forty, start at 50 on every
                            ' imported company.
                            .intAssets = Mid(Streamline, intBasecount, 10).Trim()
                            intBasecount += 10


                            'Load Default Affiliations
                            .Aff1 = 50
                            .Aff2 = 50
                            .Aff3 = 50
                            .Aff4 = 50
                            .Aff5 = 50
                            .Aff6 = 50
                            .Aff7 = 50
                            .Aff8 = 50
                            .Aff9 = 50
                            .Aff10 = 50
                            .Aff11 = 50
                            .Aff12 = 50
                            .Aff13 = 50
                            .Aff14 = 50
                            .Aff15 = 50
                            .Aff16 = 50
                            .Aff17 = 50
                            .Aff18 = 50
                            .Aff19 = 50
                            .Aff20 = 50
                            .Aff21 = 50
                            .Aff22 = 50
                            .Aff23 = 50
                            .Aff24 = 50
                            .Aff25 = 50
                            .Aff26 = 50
                            .Aff27 = 50
                            .Aff28 = 50
                            .Aff29 = 50
                            .Aff30 = 50
                            .Aff31 = 50
                            .Aff32 = 50
                            .Aff33 = 50
                            .Aff34 = 50
                            .Aff35 = 50
                            .Aff36 = 50
                            .Aff37 = 50
                            .Aff38 = 50
                            .Aff39 = 50
                            .Aff40 = 50
                        End With

                        ' An existing company with this name wins. The imported slot is never
                        ' marked active, and the company's keys go into the Voided_ arrays
                        ' instead.
                        If Search.db_Data_Companies(Data_Companies(idxData_Companies).strName, True, True) = True Then
                            MessageBox.Show("Company " & Data_Companies(idxData_Companies).strName & " Already Exists")

                            ' All three agents are stored, even empty names, at the three
                            ' Voided_Agents slots that belong to this idxVoided.
                            Voided_Companies(idxVoided) = Data_Companies(idxData_Companies).strName
                            Voided_Agents(idxVoided * 3) = Data_Companies(idxData_Companies).strAgent1
                            Voided_Agents(idxVoided * 3 + 1) = Data_Companies(idxData_Companies).strAgent2
                            Voided_Agents(idxVoided * 3 + 2) = Data_Companies(idxData_Companies).strAgent3

                            ' Uses the same Truncate call that Export_Data_MCFiles uses to pick a
                            ' company's files, so Import_Data_MCFiles can recognise and drop this
                            ' company's files.
                            Voided_MCFile_Tags(idxVoided) = Truncate.Truncate(Data_Companies(idxData_Companies).strName, 8).Trim
                            Voided_Missions(idxVoided) = Data_Companies(idxData_Companies).strName

                            ' Empty server fields are skipped, and each stored field advances
                            ' idxVoided_Servers.
                            If Data_Companies(idxData_Companies).strServer1 <> "" Then
                                Voided_Servers(idxVoided_Servers) = Data_Companies(idxData_Companies).strServer1
                                idxVoided_Servers += 1
                            End If
                            If Data_Companies(idxData_Companies).strServer2 <> "" Then
                                Voided_Servers(idxVoided_Servers) = Data_Companies(idxData_Companies).strServer2
                                idxVoided_Servers += 1
                            End If

                            If Data_Companies(idxData_Companies).strServer3 <> "" Then
                                Voided_Servers(idxVoided_Servers) = Data_Companies(idxData_Companies).strServer3
                                idxVoided_Servers += 1
                            End If

                            If Data_Companies(idxData_Companies).strServer4 <> "" Then
                                Voided_Servers(idxVoided_Servers) = Data_Companies(idxData_Companies).strServer4
                                idxVoided_Servers += 1
                            End If

                            idxVoided += 1

                            ' Continue Do jumps to the Loop While test and skips the activation
                            ' and record counts below.
                            Continue Do
                        End If

                        ' A new slot becomes a live record only here, and both counters rise by
                        ' one for each company actually added.
                        Data_Companies(idxData_Companies).blnActive_Record = True

                        intData_Companies_Records += 1
                        intData_Companies_Actual_Records += 1

                    Catch
                        ' Any conversion or index error on a company line ends the whole import,
                        ' and Import_Mission_Data then writes nothing to disk.
                        MessageBox.Show("There were Errors Loading the Companies Region")
                        Return False
                    End Try

                Else
                    ' Nav found no free slot, so the import stops here; no later section is read
                    ' and no database is written.
                    MessageBox.Show("There are no Records Slots available for another Company")
                    Return False
                End If
            End If
        Loop While dbImports.Peek <> -1 And Not Mid(Streamline, 1, Len(Header_Start)) = Header_Start

        Return True
    End Function

    ''' <summary>
    ''' Reads agent lines the same way. An agent is activated only when no person of that name
    ''' exists and the name is not in Voided_Agents; otherwise the slot stays inactive and no
    ''' message is shown. People are re-sorted after each added agent.
    ''' </summary>
    Private Function Import_Data_People(ByRef dbImports As IO.StreamReader, ByRef Streamline As String) As Boolean
        Dim intBasecount As Integer

        Do
            Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)

            ' Widths 20, 3, 15, 5, 14, 30 and 30 give name 1-20, picture 21-23, location 24-38,
            ' account 39-43, phone 44-57, street 58-87 and email from 88. The email is the last
            ' field, so Mid just returns fewer characters when the line ends early.
            intBasecount = 1

            If Streamline <> "" And Mid(Streamline, 1, Len(Header_Start)) <> Header_Start Then
                If Nav.db_Data_People("null") Then

                    Try
                        With Data_People(idxData_People)
                            .strName = Mid(Streamline, intBasecount, 20).Trim()
                            intBasecount += 20
                            .intPicture_File = CShort(Mid(Streamline, intBasecount, 3).Trim())
                            intBasecount += 3
                            .strLocation = Mid(Streamline, intBasecount, 15).Trim()
                            intBasecount += 15
                            .strAccount_Number = Mid(Streamline, intBasecount, 5).Trim()
                            intBasecount += 5
                            .strPhone_Number = Mid(Streamline, intBasecount, 14).Trim()
                            intBasecount += 14
                            .strStreet_Address = Mid(Streamline, intBasecount, 30).Trim()
                            intBasecount += 30
                            .strEMail_Address = Mid(Streamline, intBasecount, 30).Trim()
                            intBasecount += 30
                        End With

                        ' Both tests must pass: the name is not already in the database, and the
                        ' name does not belong to an agent of a rejected company.
                        If Search.db_Data_People(Data_People(idxData_People).strName, True) = False AndAlso Not Tools.Tools.Scan_For(Data_People(idxData_People).strName, Voided_Agents, False) Then
                            intData_People_Records += 1
                            intData_People_Actual_Records += 1

                            Data_People(idxData_People).blnActive_Record = True

                            Sort.db_Data_People()

                        End If

                    Catch
                        MessageBox.Show("There were Errors Loading the Company Agent Region")
                        Return False
                    End Try

                Else
                    MessageBox.Show("There are no Records Slots available for another Agent")
                    Return False
                End If
            End If
        Loop While dbImports.Peek <> -1 And Not Mid(Streamline, 1, Len(Header_Start)) = Header_Start

        Return True

    End Function

    ''' <summary>
    ''' Reads server lines. A server is activated only when its WAN IP is neither in the database
    ''' nor in Voided_Servers, and no message is shown when it is skipped. The number of program
    ''' flags read depends on CFG.Preset_Programs, so a file is read correctly only when that list
    ''' has the same length as when the file was written.
    ''' </summary>
    Private Function Import_Data_Servers(ByRef dbImports As IO.StreamReader, ByRef Streamline As String) As Boolean
        Dim intBasecount As Integer

        Do
            Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)

            ' Fixed part: flag 1-3, name 4-33, description 34-103, email 104-133, static IP
            ' 134-143, WAN IP 144-163, LAN flag 164-173, security, benchmark and bandwidth
            ' 174-203, antivirus 204-213, OS preset 214-223, login indices 224-231. Program flags
            ' start at 232, two columns each, so with 10 presets the ports text starts at column
            ' 252.
            intBasecount = 1

            If Streamline <> "" And Mid(Streamline, 1, Len(Header_Start)) <> Header_Start Then
                If Nav.db_Data_Servers("null") Then

                    Try
                        With Data_Servers(idxData_Servers)
                            .blnGame_Server = cint_to_bln(CShort(Mid(Streamline, intBasecount, 3).Trim()))
                            intBasecount += 3
                            .strName = Mid(Streamline, intBasecount, 30).Trim()
                            intBasecount += 30
                            .strDescription = Mid(Streamline, intBasecount, 70).Trim()
                            intBasecount += 70
                            .strServer_Email = Mid(Streamline, intBasecount, 30).Trim()
                            intBasecount += 30

                            ' CBool converts the trimmed 10-column text. Text it cannot convert
                            ' throws, and the Catch below ends the import.
                            .blnStatic_IP = CBool(Mid(Streamline, intBasecount, 10).Trim())
                            intBasecount += 10

                            .strWANIP_Address = Mid(Streamline, intBasecount, 20).Trim()
                            intBasecount += 20
                            .blnLANIP_Address = CBool(Mid(Streamline, intBasecount, 10).Trim())
                            intBasecount += 10

                            .intSecurity_Level = CShort(Mid(Streamline, intBasecount, 10).Trim())
                            intBasecount += 10
                            .intBenchmark = CShort(Mid(Streamline, intBasecount, 10).Trim())
                            intBasecount += 10
                            .intBandwidth = CShort(Mid(Streamline, intBasecount, 10).Trim())
                            intBasecount += 10
                            .strAntivirus = Mid(Streamline, intBasecount, 10).Trim()
                            intBasecount += 10
                            .strOS_Preset = Mid(Streamline, intBasecount, 10).Trim()
                            intBasecount += 10

                            .idxLogin_Username = CShort(Mid(Streamline, intBasecount, 4).Trim())
                            intBasecount += 4
                            .idxLogin_Password = CShort(Mid(Streamline, intBasecount, 4).Trim())
                            intBasecount += 4

                            ' The array is sized from CFG.Preset_Programs each time this line
                            ' runs, and each flag takes two columns, decoded by cint_to_bln.
                            Dim Installed_Programs(CFG.Preset_Programs.GetLength(0) - 1) As Boolean
                            Dim x As Short

                            For x = 0 To CFG.Preset_Programs.GetLength(0) - 1
                                Installed_Programs(x) = cint_to_bln(CShort(Mid(Streamline, intBasecount, 2).Trim()))
                                intBasecount += 2

                            Next x
                            .Installed_Programs = Installed_Programs

                            ' Ports are the last field, read as up to 500 of the remaining
                            ' characters.
                            .strRunning_Ports = Mid(Streamline, intBasecount, 500).Trim()
                        End With

                        ' The WAN IP is the duplicate key. Voided_Servers holds the server fields
                        ' of rejected companies, and they are compared here against that IP.
                        If Search.db_Data_Servers(Data_Servers(idxData_Servers).strWANIP_Address, True, True) = False AndAlso Not Tools.Tools.Scan_For(Data_Servers(idxData_Servers).strWANIP_Address, Voided_Servers, False) Then

                            Data_Servers(idxData_Servers).blnActive_Record = True

                            intData_Servers_Records += 1
                            intData_Servers_Actual_Records += 1

                        End If

                    Catch
                        MessageBox.Show("There were Errors Loading the Servers Region")
                        Return False
                    End Try

                Else
                    MessageBox.Show("There are no Records Slots available for another Server")
                    Return False
                End If
            End If
        Loop While dbImports.Peek <> -1 And Not Mid(Streamline, 1, Len(Header_Start)) = Header_Start


        Return True

    End Function

    ''' <summary>
    ''' Reads MC file lines and their "*" continuation lines. idxMCFile keeps the slot of the last
    ''' file line, because continuation lines carry no slot of their own. A file whose relation tag
    ''' belongs to a rejected company is dropped, a file whose data tag is already in use gets a new
    ''' one, and a file is activated only when no record with the same path and relations exists.
    ''' </summary>
    Private Function Import_Data_MCFiles(ByRef dbImports As IO.StreamReader, ByRef Streamline As String) As Boolean
        Dim intBasecount As Integer

        Dim idxMCFile As Short

        Do
            Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)

            ' Fixed part: name 1-30, directory 31-80, program relations 81-90, type 91-100, size
            ' 101-110, encrypted 111-112, compressed 113-114, system flag 115-116, then up to 840
            ' data characters from column 117.
            intBasecount = 1

            If Streamline <> "" And Mid(Streamline, 1, Len(Header_Start)) <> Header_Start Then
                ' A leading "*" marks more data for the previous file, not a new record, so it
                ' skips the slot request and falls to the Else branch.
                If Mid(Streamline, 1, 1) <> "*" Then
                    If Nav.db_Data_MCFiles("null") Then
                        ' The slot index is saved here because the Search calls below can move
                        ' idxData_MCFiles, while later continuation lines must still reach this
                        ' file.
                        idxMCFile = idxData_MCFiles

                        Try
                            With Data_MCFiles(idxData_MCFiles)


                                .strFile_Name = Mid(Streamline, intBasecount, 30).Trim()
                                intBasecount += 30
                                .strFile_Directory = Mid(Streamline, intBasecount, 50).Trim()
                                intBasecount += 50

                                .strProgram_Relations = Mid(Streamline, intBasecount, 10).Trim()
                                intBasecount += 10

                                .strFile_Type = Mid(Streamline, intBasecount, 10).Trim()
                                intBasecount += 10

                                .intFile_Size = CInt(Mid(Streamline, intBasecount, 10).Trim())
                                intBasecount += 10

                                .intEncrypted = CShort(Mid(Streamline, intBasecount, 2).Trim())
                                intBasecount += 2
                                .intCompressed = CShort(Mid(Streamline, intBasecount, 2).Trim())
                                intBasecount += 2

                                .blnFile_System = cint_to_bln(CShort(Mid(Streamline, intBasecount, 2).Trim()))
                                intBasecount += 2

                                .strFile_Data = Mid(Streamline, intBasecount, 840).Trim()
                                intBasecount += 840

                                ' The export writes this marker when the body is longer than 840
                                ' characters. The real body follows as "*" lines: the first is read
                                ' here, so the tag check below sees the file's tag, and the Else
                                ' branch below appends the rest. The marker must not stay in the data.
                                If .strFile_Data = "[Long File Data]" Then .strFile_Data = Mid(RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions), 2, 999)


                                ' Characters 3 to 10 of strProgram_Relations are the span that
                                ' Export_Data_MCFiles compares with a company tag. A file whose
                                ' span is in Voided_MCFile_Tags is left inactive.
                                If Not Tools.Tools.Scan_For(Mid(.strProgram_Relations, 3, 8), Voided_MCFile_Tags, False) Then
                                    ' When the tag inside the file data is already used in the
                                    ' database, Generate_MCFTag draws a replacement, drawing again
                                    ' while it equals the imported tag. Remove_MCFTAG strips the
                                    ' old tag, and the new one is put in front in its place.
                                    If Search.db_Data_MCFiles_Tags(Retrieve_MCFTag(.strFile_Data), True, True) Then
                                        Dim strNew_Tag As String = Generate_MCFTag()
                                        Do Until strNew_Tag <> Retrieve_MCFTag(Data_MCFiles(idxMCFile).strFile_Data)
                                            strNew_Tag = Generate_MCFTag()
                                        Loop
                                        Data_MCFiles(idxMCFile).strFile_Data = strNew_Tag & Remove_MCFTAG(Data_MCFiles(idxMCFile).strFile_Data)
                                    End If

                                    ' The duplicate key is directory plus file name together with
                                    ' the program relations. When a match is found, the slot stays
                                    ' inactive and no message is shown.
                                    If Search.db_Data_MCFiles(Data_MCFiles(idxMCFile).strFile_Directory & Data_MCFiles(idxMCFile).strFile_Name, Data_MCFiles(idxMCFile).strProgram_Relations, True, True) = False Then
                                        Data_MCFiles(idxMCFile).blnActive_Record = True

                                        intData_MCFiles_Records += 1
                                        intData_MCFiles_Actual_Records += 1

                                    End If
                                End If

                            End With


                        Catch
                            MessageBox.Show("There were Errors Loading the Mission Critical Files Region")
                            Return False
                        End Try

                    Else
                        MessageBox.Show("There are no Records Slots available for another Mission Critical File")
                        Return False
                    End If

                Else
                    With Data_MCFiles(idxMCFile)
                        ' Continuation text after the "*" is appended to the file at idxMCFile, up
                        ' to 999 characters per line, which matches the 999 characters the export
                        ' puts on each line.
                        .strFile_Data &= Mid(Streamline, 2, 999)
                    End With
                End If
            End If
        Loop While dbImports.Peek <> -1 And Not Mid(Streamline, 1, Len(Header_Start)) = Header_Start

        Return True

    End Function

    ''' <summary>
    ''' Reads each mission as one fixed-width line, five text lines, then any number of "*" lines
    ''' with MC file links. blnImport_Allowed records whether the latest mission was accepted, and
    ''' "*" lines attach to idxMission only while it is True. A mission funded by a rejected company
    ''' is dropped, and one whose title already exists replaces the old one only after a Yes.
    ''' </summary>
    Private Function Import_Data_Missions(ByRef dbImports As IO.StreamReader, ByRef Streamline As String) As Boolean
        Dim intBasecount As Integer

        Dim idxMission As Short

        ' Starts True, and every mission line sets it again, so it always describes only the most
        ' recent mission.
        Dim blnImport_Allowed As Boolean = True

        Do
            Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)

            ' Fixed part: game flag 1-2, funder 3-32, target company 33-62, target WAN IP 63-82,
            ' three trust and loss values 83-88, title 89-148, payment, deadline and minimum trust
            ' 149-163, three event flags 164-166, continued mission 167-226, retaliation mission
            ' 227-286.
            intBasecount = 1

            If Streamline <> "" And Mid(Streamline, 1, Len(Header_Start)) <> Header_Start Then
                If Mid(Streamline, 1, 1) <> "*" Then
                    If Nav.db_Data_Missions("null") Then
                        ' The override branch below uses idxData_Missions for the existing record
                        ' and this saved index for the new one, so the new slot is kept here
                        ' before the title search runs.
                        idxMission = idxData_Missions

                        Try
                            With Data_Missions(idxData_Missions)
                                .blnGame_Mission = cint_to_bln(CShort(Mid(Streamline, intBasecount, 2).Trim()))
                                intBasecount += 2

                                .strFunded_By = Mid(Streamline, intBasecount, 30).Trim()
                                intBasecount += 30
                                .strTarget_Company = Mid(Streamline, intBasecount, 30).Trim()
                                intBasecount += 30
                                ' Only the first 15 of the 20 columns the export gives the WAN IP
                                ' are read. The step of 20 keeps the next field at column 83.
                                .strTarget_Server_WANIP = Mid(Streamline, intBasecount, 15).Trim()
                                intBasecount += 20

                                .intFunder_Trust_Earned = CShort(Mid(Streamline, intBasecount, 2).Trim())
                                intBasecount += 2
                                .intTarget_Trust_Lost = CShort(Mid(Streamline, intBasecount, 2).Trim())
                                intBasecount += 2
                                .intTarget_Market_Loss = CShort(Mid(Streamline, intBasecount, 2).Trim())
                                intBasecount += 2

                                .strMission_Title = Mid(Streamline, intBasecount, 60).Trim()
                                intBasecount += 60
                                .intMission_Payment = CShort(Mid(Streamline, intBasecount, 5).Trim())
                                intBasecount += 5
                                .intMission_Deadline = CShort(Mid(Streamline, intBasecount, 5).Trim())
                                intBasecount += 5
                                .intMin_Funder_Trust = CShort(Mid(Streamline, intBasecount, 5).Trim())
                                intBasecount += 5

                                .blnWhen_Server_Destroyed = cint_to_bln(CShort(Mid(Streamline, intBasecount, 1).Trim()))
                                intBasecount += 1
                                .blnWhen_Server_Taken_Offline = cint_to_bln(CShort(Mid(Streamline, intBasecount, 1).Trim()))
                                intBasecount += 1
                                .blnWhen_MCFiles_Dealt = cint_to_bln(CShort(Mid(Streamline, intBasecount, 1).Trim()))
                                intBasecount += 1

                                .strContinued_Mission = Mid(Streamline, intBasecount, 60).Trim()
                                intBasecount += 60
                                .strRetaliation_Mission = Mid(Streamline, intBasecount, 60).Trim()
                                intBasecount += 60

                                ' The five message texts follow the fixed-width line, one per
                                ' line, in this order. They are read without checking for "*" or
                                ' section headers. Texts the export wrote as "[NULL]" become "",
                                ' as the database reader reads them.
                                Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)
                                .strBriefing = Replace(Streamline, "[NULL]", "")
                                Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)
                                .strBroadcast_Successfull = Replace(Streamline, "[NULL]", "")
                                Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)
                                .strBroadcast_Failure = Replace(Streamline, "[NULL]", "")
                                Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)
                                .strEMail_Successfull = Replace(Streamline, "[NULL]", "")
                                Streamline = RFE.Decrypt(dbImports.ReadLine(), External_Data_Recursions)
                                .strEMail_Failure = Replace(Streamline, "[NULL]", "")

                                ' Missions funded by a rejected company are dropped first, and the
                                ' title check below runs only for the rest.
                                If Not Tools.Tools.Scan_For(Data_Missions(idxData_Missions).strFunded_By, Voided_Missions, False) Then
                                    If Search.db_Data_Missions(Data_Missions(idxData_Missions).strMission_Title, False, True) Then
                                        ' Yes deactivates the existing mission and activates the
                                        ' new one, and the record counts stay unchanged because
                                        ' one record replaces the other. No leaves the new slot
                                        ' inactive, and its "*" lines are then ignored.
                                        If MessageBox.Show("Would you like to override Static Mission " & Data_Missions(idxData_Missions).strMission_Title, "Override Existing Static Mission", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                            Data_Missions(idxData_Missions).blnActive_Record = False

                                            Data_Missions(idxMission).blnActive_Record = True

                                            blnImport_Allowed = True

                                        Else
                                            Data_Missions(idxMission).blnActive_Record = False

                                            blnImport_Allowed = False
                                        End If
                                    Else

                                        ' The title is new, so the slot becomes live and both
                                        ' counters rise by one.
                                        .blnActive_Record = True

                                        intData_Missions_Records += 1
                                        intData_Missions_Actual_Records += 1

                                        blnImport_Allowed = True
                                    End If
                                Else
                                    Data_Missions(idxMission).blnActive_Record = False
                                    blnImport_Allowed = False
                                End If
                            End With

                        Catch
                            MessageBox.Show("There were Errors Loading the Static Missions Region")
                            Return False
                        End Try

                    Else
                        MessageBox.Show("There are no Records Slots available for another Static Mission")
                        Return False
                    End If
                Else
                    ' Holds three parts split on "):|:(": tag, insertion and removal, as
                    ' Export_Data_Missions writes them.
                    Dim strMCFiles(2) As String


                    ' Drops the leading "*" and keeps up to 1500 characters.
                    Streamline = Mid(Streamline, 2, 1500)

                    If blnImport_Allowed Then
                        With Data_Missions(idxMission)
                            ' The link goes into the first empty Tag slot of the twenty. When all
                            ' twenty are taken, or the line does not split, the link is dropped
                            ' without a message. Insertion and removal are trimmed, and the tag is
                            ' stored as parsed.
                            If Tools.Tools.Parse_to_Array(Streamline, strMCFiles, "):|:(") Then
                                If .MCFiles.Tag1 = "" Then
                                    .MCFiles.Tag1 = strMCFiles(0)
                                    .MCFiles.Insertion1 = strMCFiles(1).Trim()
                                    .MCFiles.Removal1 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag2 = "" Then
                                    .MCFiles.Tag2 = strMCFiles(0)
                                    .MCFiles.Insertion2 = strMCFiles(1).Trim()
                                    .MCFiles.Removal2 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag3 = "" Then
                                    .MCFiles.Tag3 = strMCFiles(0)
                                    .MCFiles.Insertion3 = strMCFiles(1).Trim()
                                    .MCFiles.Removal3 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag4 = "" Then
                                    .MCFiles.Tag4 = strMCFiles(0)
                                    .MCFiles.Insertion4 = strMCFiles(1).Trim()
                                    .MCFiles.Removal4 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag5 = "" Then
                                    .MCFiles.Tag5 = strMCFiles(0)
                                    .MCFiles.Insertion5 = strMCFiles(1).Trim()
                                    .MCFiles.Removal5 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag6 = "" Then
                                    .MCFiles.Tag6 = strMCFiles(0)
                                    .MCFiles.Insertion6 = strMCFiles(1).Trim()
                                    .MCFiles.Removal6 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag7 = "" Then
                                    .MCFiles.Tag7 = strMCFiles(0)
                                    .MCFiles.Insertion7 = strMCFiles(1).Trim()
                                    .MCFiles.Removal7 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag8 = "" Then
                                    .MCFiles.Tag8 = strMCFiles(0)
                                    .MCFiles.Insertion8 = strMCFiles(1).Trim()
                                    .MCFiles.Removal8 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag9 = "" Then
                                    .MCFiles.Tag9 = strMCFiles(0)
                                    .MCFiles.Insertion9 = strMCFiles(1).Trim()
                                    .MCFiles.Removal9 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag10 = "" Then
                                    .MCFiles.Tag10 = strMCFiles(0)
                                    .MCFiles.Insertion10 = strMCFiles(1).Trim()
                                    .MCFiles.Removal10 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag11 = "" Then
                                    .MCFiles.Tag11 = strMCFiles(0)
                                    .MCFiles.Insertion11 = strMCFiles(1).Trim()
                                    .MCFiles.Removal11 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag12 = "" Then
                                    .MCFiles.Tag12 = strMCFiles(0)
                                    .MCFiles.Insertion12 = strMCFiles(1).Trim()
                                    .MCFiles.Removal12 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag13 = "" Then
                                    .MCFiles.Tag13 = strMCFiles(0)
                                    .MCFiles.Insertion13 = strMCFiles(1).Trim()
                                    .MCFiles.Removal13 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag14 = "" Then
                                    .MCFiles.Tag14 = strMCFiles(0)
                                    .MCFiles.Insertion14 = strMCFiles(1).Trim()
                                    .MCFiles.Removal14 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag15 = "" Then
                                    .MCFiles.Tag15 = strMCFiles(0)
                                    .MCFiles.Insertion15 = strMCFiles(1).Trim()
                                    .MCFiles.Removal15 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag16 = "" Then
                                    .MCFiles.Tag16 = strMCFiles(0)
                                    .MCFiles.Insertion16 = strMCFiles(1).Trim()
                                    .MCFiles.Removal16 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag17 = "" Then
                                    .MCFiles.Tag17 = strMCFiles(0)
                                    .MCFiles.Insertion17 = strMCFiles(1).Trim()
                                    .MCFiles.Removal17 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag18 = "" Then
                                    .MCFiles.Tag18 = strMCFiles(0)
                                    .MCFiles.Insertion18 = strMCFiles(1).Trim()
                                    .MCFiles.Removal18 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag19 = "" Then
                                    .MCFiles.Tag19 = strMCFiles(0)
                                    .MCFiles.Insertion19 = strMCFiles(1).Trim()
                                    .MCFiles.Removal19 = strMCFiles(2).Trim()
                                ElseIf .MCFiles.Tag20 = "" Then
                                    .MCFiles.Tag20 = strMCFiles(0)
                                    .MCFiles.Insertion20 = strMCFiles(1).Trim()
                                    .MCFiles.Removal20 = strMCFiles(2).Trim()
                                End If
                            End If
                        End With
                    End If
                End If
            End If
        Loop While dbImports.Peek <> -1 And Not Mid(Streamline, 1, Len(Header_Start)) = Header_Start

        Return True

    End Function

#End Region

#Region " Export Mission Data "

    ''' <summary>
    ''' Writes the identifier, then the five sections in the order the import reads them; each
    ''' section covers every selected company. A Missions folder under strInstall_DIR is created and
    ''' offered as the start folder, and with exactly one company selected its name is offered as
    ''' the file name. Cancelling the save dialog writes nothing.
    ''' </summary>
    Private Sub Export_Mission_Data()
        Dim dbExternal As System.IO.StreamWriter

        ' This is the same check btnSave_Click makes. With no selection there is nothing to write,
        ' and no dialog opens.
        If lstCompanies.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        DBAdapter.CreateFolder(strInstall_DIR & "\Missions\")
        SaveFile.InitialDirectory = strInstall_DIR & "\Missions\"

        If lstCompanies.SelectedItems.Count = 1 Then
            SaveFile.FileName = lstCompanies.Text
        End If

        If SaveFile.ShowDialog = DialogResult.OK Then

            dbExternal = New System.IO.StreamWriter(SaveFile.FileName)
            ' Written without RFE, so the import can recognise the file before decrypting
            ' anything.
            dbExternal.WriteLine(External_Data_Identifier)

            Call Export_Data_Companies(dbExternal)

            Call Export_Data_People(dbExternal)

            Call Export_Data_Servers(dbExternal)

            Call Export_Data_MCFiles(dbExternal)

            Call Export_Data_Missions(dbExternal)

            dbExternal.Close()

            MessageBox.Show("Mission Data Saved To:" & vbCrLf & SaveFile.FileName, "Data Saved", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' Writes one 203-character line per selected company. The loop stops at the end of the
    ''' selection or at the first selected name Search cannot find, and OrElse keeps SelectedItems
    ''' from being indexed past its end. Each successful Search leaves idxData_Companies on that
    ''' company for the With block.
    ''' </summary>
    Private Sub Export_Data_Companies(ByRef dbExternal As IO.StreamWriter)
        Dim Streamline As String
        Dim hasWritten_Header As Boolean
        Dim idxSelected_Item As Short

        Do Until idxSelected_Item = lstCompanies.SelectedItems.Count OrElse Not Search.db_Data_Companies(CStr(lstCompanies.SelectedItems(idxSelected_Item)), False, True)

            ' The header is written once, and only before the first record. A section with no
            ' records therefore has no header, and the import skips it.
            If hasWritten_Header = False Then
                dbExternal.WriteLine(RFE.Encrypt(Company_Header, External_Data_Recursions))
                hasWritten_Header = True
            End If

            Streamline = ""

            With Data_Companies(idxData_Companies)
                ' Each Inflate call must produce exactly its width, because the import finds every
                ' field by column position, not by a separator.
                Streamline &= Inflate.Inflate(cbln_to_int(.blnGame_Company), 3, False, " "c)
                Streamline &= Inflate.Inflate(.strName, 30, False, " "c)

                Streamline &= Inflate.Inflate(.strSector, 20, False, " "c)

                Streamline &= Inflate.Inflate(.strAgent1, 20, False, " "c)
                Streamline &= Inflate.Inflate(.strAgent2, 20, False, " "c)
                Streamline &= Inflate.Inflate(.strAgent3, 20, False, " "c)

                Streamline &= Inflate.Inflate(.strServer1, 20, False, " "c)
                Streamline &= Inflate.Inflate(.strServer2, 20, False, " "c)
                Streamline &= Inflate.Inflate(.strServer3, 20, False, " "c)
                Streamline &= Inflate.Inflate(.strServer4, 20, False, " "c)

                Streamline &= Inflate.Inflate(.intAssets, 10, False, " "c)
            End With

            dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

            idxSelected_Item += 1
        Loop
    End Sub

    ''' <summary>
    ''' For each selected company, writes one agent line for each of its three agent fields that
    ''' Search.db_Data_People finds; missing agents are skipped. Each Search leaves idxData_People
    ''' on the match, and the With block reads it. The three blocks differ only in the agent field
    ''' they look up.
    ''' </summary>
    Private Sub Export_Data_People(ByRef dbExternal As IO.StreamWriter)
        Dim Streamline As String
        Dim hasWritten_Header As Boolean
        Dim idxSelected_Item As Short

        Do Until idxSelected_Item = lstCompanies.SelectedItems.Count OrElse Not Search.db_Data_Companies(CStr(lstCompanies.SelectedItems(idxSelected_Item)), False, True)
            If Search.db_Data_People(Data_Companies(idxData_Companies).strAgent1, False) Then
                If hasWritten_Header = False Then
                    dbExternal.WriteLine(RFE.Encrypt(Agent_Header, External_Data_Recursions))
                    hasWritten_Header = True
                End If

                Streamline = ""
                With Data_People(idxData_People)
                    Streamline &= Inflate.Inflate(.strName, 20, False, " "c)

                    Streamline &= Inflate.Inflate(.intPicture_File, 3, False, " "c)

                    Streamline &= Inflate.Inflate(.strLocation, 15, False, " "c)

                    Streamline &= Inflate.Inflate(.strAccount_Number, 5, False, " "c)
                    Streamline &= Inflate.Inflate(.strPhone_Number, 14, False, " "c)
                    Streamline &= Inflate.Inflate(.strStreet_Address, 30, False, " "c)

                    ' The email is the last field and is written unpadded; the import reads at
                    ' most 30 characters of it.
                    Streamline &= .strEMail_Address

                End With
                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

            End If

            If Search.db_Data_People(Data_Companies(idxData_Companies).strAgent2, False) Then
                If hasWritten_Header = False Then
                    dbExternal.WriteLine(RFE.Encrypt(Agent_Header, External_Data_Recursions))
                    hasWritten_Header = True
                End If

                Streamline = ""
                With Data_People(idxData_People)
                    Streamline &= Inflate.Inflate(.strName, 20, False, " "c)

                    Streamline &= Inflate.Inflate(.intPicture_File, 3, False, " "c)

                    Streamline &= Inflate.Inflate(.strLocation, 15, False, " "c)

                    Streamline &= Inflate.Inflate(.strAccount_Number, 5, False, " "c)
                    Streamline &= Inflate.Inflate(.strPhone_Number, 14, False, " "c)
                    Streamline &= Inflate.Inflate(.strStreet_Address, 30, False, " "c)

                    Streamline &= .strEMail_Address

                End With
                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))


            End If
            If Search.db_Data_People(Data_Companies(idxData_Companies).strAgent3, False) Then
                If hasWritten_Header = False Then
                    dbExternal.WriteLine(RFE.Encrypt(Agent_Header, External_Data_Recursions))
                    hasWritten_Header = True
                End If

                Streamline = ""
                With Data_People(idxData_People)
                    Streamline &= Inflate.Inflate(.strName, 20, False, " "c)

                    Streamline &= Inflate.Inflate(.intPicture_File, 3, False, " "c)

                    Streamline &= Inflate.Inflate(.strLocation, 15, False, " "c)

                    Streamline &= Inflate.Inflate(.strAccount_Number, 5, False, " "c)
                    Streamline &= Inflate.Inflate(.strPhone_Number, 14, False, " "c)
                    Streamline &= Inflate.Inflate(.strStreet_Address, 30, False, " "c)

                    Streamline &= .strEMail_Address

                End With
                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

            End If


            idxSelected_Item += 1
        Loop
    End Sub

    ''' <summary>
    ''' For each selected company, looks up its four server fields with Search.db_Data_Servers and
    ''' writes one line for each server found. strServers is indexed from 1 to 4 so that x matches
    ''' the field number, and element 0 is not used.
    ''' </summary>
    Private Sub Export_Data_Servers(ByRef dbExternal As IO.StreamWriter)
        Dim Streamline As String
        Dim hasWritten_Header As Boolean
        Dim idxSelected_Item As Short

        Do Until idxSelected_Item = lstCompanies.SelectedItems.Count OrElse Not Search.db_Data_Companies(CStr(lstCompanies.SelectedItems(idxSelected_Item)), False, True)

            Dim strServers(4) As String
            Dim x As Short

            strServers(1) = Data_Companies(idxData_Companies).strServer1
            strServers(2) = Data_Companies(idxData_Companies).strServer2
            strServers(3) = Data_Companies(idxData_Companies).strServer3
            strServers(4) = Data_Companies(idxData_Companies).strServer4


            For x = 1 To 4 Step 1
                If Search.db_Data_Servers(strServers(x), False, True) Then
                    If hasWritten_Header = False Then
                        dbExternal.WriteLine(RFE.Encrypt(Server_Header, External_Data_Recursions))
                        hasWritten_Header = True
                    End If

                    Streamline = ""
                    With Data_Servers(idxData_Servers)
                        Streamline &= Inflate.Inflate(cbln_to_int(.blnGame_Server), 3, False, " "c)
                        Streamline &= Inflate.Inflate(.strName, 30, False, " "c)

                        Streamline &= Inflate.Inflate(.strDescription, 70, False, " "c)
                        Streamline &= Inflate.Inflate(.strServer_Email, 30, False, " "c)

                        Streamline &= Inflate.Inflate(.blnStatic_IP, 10, False, " "c)


                        Streamline &= Inflate.Inflate(.strWANIP_Address, 20, False, " "c)
                        Streamline &= Inflate.Inflate(.blnLANIP_Address, 10, False, " "c)

                        Streamline &= Inflate.Inflate(.intSecurity_Level, 10, False, " "c)
                        Streamline &= Inflate.Inflate(.intBenchmark, 10, False, " "c)
                        Streamline &= Inflate.Inflate(.intBandwidth, 10, False, " "c)
                        Streamline &= Inflate.Inflate(.strAntivirus, 10, False, " "c)
                        Streamline &= Inflate.Inflate(.strOS_Preset, 10, False, " "c)

                        Streamline &= Inflate.Inflate(.idxLogin_Username, 4, False, " "c)
                        Streamline &= Inflate.Inflate(.idxLogin_Password, 4, False, " "c)

                        Dim idxInstalled_Programs As Short
                        ' Writes one two-column flag per preset program, in CFG.Preset_Programs
                        ' order. The import reads the same count, so both sides need the same
                        ' preset list.
                        For idxInstalled_Programs = 0 To CFG.Preset_Programs.GetLength(0) - 1
                            Streamline &= Inflate.Inflate(cbln_to_int(.Installed_Programs(idxInstalled_Programs)), 2, False, " "c)
                        Next idxInstalled_Programs

                        ' Ports go last, so their length does not have to be fixed.
                        Streamline &= PadRight.Pad(.strRunning_Ports, 1)

                    End With

                    dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                End If
            Next x

            idxSelected_Item += 1
        Loop
    End Sub

    ''' <summary>
    ''' For each selected company, walks all MC file records and writes those whose characters 3 to
    ''' 10 of strProgram_Relations, lowercased, equal the company's Truncate.Truncate(name, 8)
    ''' result, lowercased and trimmed.
    ''' </summary>
    Private Sub Export_Data_MCFiles(ByRef dbExternal As IO.StreamWriter)
        Dim Streamline As String
        Dim hasWritten_Header As Boolean
        Dim idxSelected_Item As Short

        Dim strCompany_Preset_Tag As String


        Do Until idxSelected_Item = lstCompanies.SelectedItems.Count OrElse Not Search.db_Data_Companies(CStr(lstCompanies.SelectedItems(idxSelected_Item)), False, True)

            strCompany_Preset_Tag = Truncate.Truncate(Data_Companies(idxData_Companies).strName, 8).ToLower.Trim


            If Nav.db_Data_MCFiles("first") Then
                Do
                    If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 3, 8).ToLower = strCompany_Preset_Tag Then
                        If hasWritten_Header = False Then
                            dbExternal.WriteLine(RFE.Encrypt(MCFILE_Header, External_Data_Recursions))
                            hasWritten_Header = True
                        End If

                        Streamline = ""
                        With Data_MCFiles(idxData_MCFiles)
                            Streamline &= Inflate.Inflate(.strFile_Name, 30, False, " "c)
                            Streamline &= Inflate.Inflate(.strFile_Directory, 50, False, " "c)
                            Streamline &= Inflate.Inflate(.strProgram_Relations, 10, False, " "c)
                            Streamline &= Inflate.Inflate(.strFile_Type, 10, False, " "c)
                            Streamline &= Inflate.Inflate(.intFile_Size, 10, False, " "c)

                            Streamline &= Inflate.Inflate(.intEncrypted, 2, False, " "c)
                            Streamline &= Inflate.Inflate(.intCompressed, 2, False, " "c)
                            Streamline &= Inflate.Inflate(cbln_to_int(.blnFile_System), 2, False, " "c)

                            ' Data of up to 840 characters goes on the same line from column 117.
                            ' Empty data is written as a single space, which the import trims back
                            ' to an empty string.
                            If .strFile_Data = "" Then
                                Streamline &= " "
                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            ElseIf Len(.strFile_Data) <= 840 Then

                                Streamline &= .strFile_Data
                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            Else
                                ' Longer data puts the marker on the record line and follows it
                                ' with the whole data in "*" lines of up to 999 characters. For
                                ' 2500 characters the lines carry characters 1-999, 1000-1998 and
                                ' 1999-2500; the last holds 502 characters, fewer than 1000, so
                                ' the loop exits.
                                Streamline &= "[Long File Data]"
                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                                Dim strRemaining_Data As String = .strFile_Data

                                Do
                                    Streamline = "*" & Mid(strRemaining_Data, 1, 999)
                                    dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                                    If Len(strRemaining_Data) < 1000 Then
                                        Exit Do
                                    End If

                                    ' Mid from position 1000 drops the 999 characters that were
                                    ' just written.
                                    strRemaining_Data = Mid(strRemaining_Data, 1000, Len(strRemaining_Data))

                                Loop While Len(Streamline) >= 1000
                            End If

                        End With
                    End If
                Loop While Nav.db_Data_MCFiles("next")
            End If

            idxSelected_Item += 1
        Loop
    End Sub

    ''' <summary>
    ''' For each selected company, walks all missions and writes those whose strFunded_By equals the
    ''' company name. Each mission gets the 286-character fixed line, then its five texts, then one
    ''' "*" line for each non-empty MC file tag slot.
    ''' </summary>
    Private Sub Export_Data_Missions(ByRef dbExternal As IO.StreamWriter)
        Dim Streamline As String
        Dim hasWritten_Header As Boolean
        Dim idxSelected_Item As Short

        Do Until idxSelected_Item = lstCompanies.SelectedItems.Count OrElse Not Search.db_Data_Companies(CStr(lstCompanies.SelectedItems(idxSelected_Item)), False, True)
            If Nav.db_Data_Missions("first") Then

                Do
                    ' The match is by exact name, the same key Import_Data_Missions checks against
                    ' Voided_Missions.
                    If Data_Missions(idxData_Missions).strFunded_By = Data_Companies(idxData_Companies).strName Then
                        If hasWritten_Header = False Then
                            dbExternal.WriteLine(RFE.Encrypt(Mission_Header, External_Data_Recursions))
                            hasWritten_Header = True
                        End If

                        Streamline = ""
                        With Data_Missions(idxData_Missions)
                            Streamline &= Inflate.Inflate(cbln_to_int(.blnGame_Mission), 2, False, " "c)

                            Streamline &= Inflate.Inflate(.strFunded_By, 30, False, " "c)
                            Streamline &= Inflate.Inflate(.strTarget_Company, 30, False, " "c)
                            Streamline &= Inflate.Inflate(.strTarget_Server_WANIP, 20, False, " "c)

                            Streamline &= Inflate.Inflate(.intFunder_Trust_Earned, 2, False, " "c)
                            Streamline &= Inflate.Inflate(.intTarget_Trust_Lost, 2, False, " "c)
                            Streamline &= Inflate.Inflate(.intTarget_Market_Loss, 2, False, " "c)

                            Streamline &= Inflate.Inflate(.strMission_Title, 60, False, " "c)
                            Streamline &= Inflate.Inflate(.intMission_Payment, 5, False, " "c)
                            Streamline &= Inflate.Inflate(.intMission_Deadline, 5, False, " "c)
                            Streamline &= Inflate.Inflate(.intMin_Funder_Trust, 5, False, " "c)

                            Streamline &= Inflate.Inflate(cbln_to_int(.blnWhen_Server_Destroyed), 1, False, " "c)
                            Streamline &= Inflate.Inflate(cbln_to_int(.blnWhen_Server_Taken_Offline), 1, False, " "c)
                            Streamline &= Inflate.Inflate(cbln_to_int(.blnWhen_MCFiles_Dealt), 1, False, " "c)

                            Streamline &= Inflate.Inflate(.strContinued_Mission, 60, False, " "c)
                            Streamline &= Inflate.Inflate(.strRetaliation_Mission, 60, False, " "c)

                            dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            ' Texts of two characters or fewer, empty ones included, are written
                            ' as "[NULL]". Such short texts therefore come back as empty strings
                            ' after an import.
                            If Len(.strBriefing) > 2 Then
                                dbExternal.WriteLine(RFE.Encrypt(.strBriefing, External_Data_Recursions))
                            Else
                                dbExternal.WriteLine(RFE.Encrypt("[NULL]", External_Data_Recursions))
                            End If

                            If Len(.strBroadcast_Successfull) > 2 Then
                                dbExternal.WriteLine(RFE.Encrypt(.strBroadcast_Successfull, External_Data_Recursions))
                            Else
                                dbExternal.WriteLine(RFE.Encrypt("[NULL]", External_Data_Recursions))
                            End If

                            If Len(.strBroadcast_Failure) > 2 Then
                                dbExternal.WriteLine(RFE.Encrypt(.strBroadcast_Failure, External_Data_Recursions))
                            Else
                                dbExternal.WriteLine(RFE.Encrypt("[NULL]", External_Data_Recursions))
                            End If

                            If Len(.strEMail_Successfull) > 2 Then
                                dbExternal.WriteLine(RFE.Encrypt(.strEMail_Successfull, External_Data_Recursions))
                            Else
                                dbExternal.WriteLine(RFE.Encrypt("[NULL]", External_Data_Recursions))
                            End If

                            If Len(.strEMail_Failure) > 2 Then
                                dbExternal.WriteLine(RFE.Encrypt(.strEMail_Failure, External_Data_Recursions))
                            Else
                                dbExternal.WriteLine(RFE.Encrypt("[NULL]", External_Data_Recursions))
                            End If

                            ' Each link line is "*", the tag padded to 5, then insertion and
                            ' removal, each preceded by "):|:(". Empty tag slots are skipped, so
                            ' the import fills its slots from 1 in the order the links were
                            ' written, even if the source record had gaps.
                            If .MCFiles.Tag1 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag1, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion1, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal1, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If
                            If .MCFiles.Tag2 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag2, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion2, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal2, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If
                            If .MCFiles.Tag3 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag3, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion3, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal3, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If
                            If .MCFiles.Tag4 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag4, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion4, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal4, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If
                            If .MCFiles.Tag5 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag5, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion5, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal5, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If

                            If .MCFiles.Tag6 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag6, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion6, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal6, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If
                            If .MCFiles.Tag7 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag7, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion7, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal7, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If
                            If .MCFiles.Tag8 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag8, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion8, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal8, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If
                            If .MCFiles.Tag9 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag9, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion9, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal9, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If
                            If .MCFiles.Tag10 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag10, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion10, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal10, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If

                            If .MCFiles.Tag11 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag11, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion11, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal11, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))
                            End If

                            If .MCFiles.Tag12 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag12, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion12, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal12, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            End If

                            If .MCFiles.Tag13 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag13, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion13, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal13, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            End If

                            If .MCFiles.Tag14 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag14, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion14, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal14, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            End If

                            If .MCFiles.Tag15 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag15, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion15, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal15, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            End If

                            If .MCFiles.Tag16 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag16, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion16, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal16, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            End If

                            If .MCFiles.Tag17 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag17, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion17, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal17, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            End If
                            If .MCFiles.Tag18 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag18, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion18, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal18, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            End If
                            If .MCFiles.Tag19 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag19, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion19, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal19, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            End If
                            If .MCFiles.Tag20 <> "" Then
                                Streamline = "*" & Inflate.Inflate(.MCFiles.Tag20, 5, False, " "c)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Insertion20, 1)
                                Streamline &= "):|:(" & PadRight.Pad(.MCFiles.Removal20, 1)

                                dbExternal.WriteLine(RFE.Encrypt(Streamline, External_Data_Recursions))

                            End If

                        End With

                    End If
                Loop While Nav.db_Data_Missions("next")
            End If

            idxSelected_Item += 1
        Loop
    End Sub

#End Region

    ''' <summary>
    ''' Encodes a flag as 1 or 0 for the fixed-width columns.
    ''' </summary>
    Private Function cbln_to_int(ByVal blnValue As Boolean) As Short
        If blnValue Then Return 1
        Return 0

    End Function

    ''' <summary>
    ''' Only 1 decodes as True; 0 and every other number decode as False.
    ''' </summary>
    Private Function cint_to_bln(ByVal intValue As Short) As Boolean
        If intValue = 1 Then Return True
        Return False

    End Function

End Class
