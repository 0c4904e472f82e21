' Loads, clears and deletes company and server records for this form, working on shared record
' arrays (Data_Companies, Data_Servers, Data_Missions) whose current positions are held in the idx
' fields and moved by the Search and Nav calls. Download_Company_Info finds a company, resets the
' forty affiliation slots, then fills the sector list, assets, agent buttons, server addresses and
' names, and one affiliation slot per existing company array position. Fill_Sectors walks every
' company, so it saves and restores idxData_Companies; this lets its caller keep reading the same
' record afterward. Delete_Data_Servers repoints missions that target a server's address, empties
' that server's slot, clears the current server index and lowers the server count.
Partial Public Class company
    Inherits System.Windows.Forms.Form

#Region "  Company Related Subroutines "

    ''' <summary>
    ''' Shows one company on the form. The sliders and labels are reset first because only the
    ''' affiliation slots that match an existing company array position get written below; every
    ''' other slot must fall back to the defaults rather than keep the previous company's values. If
    ''' the name is not found, the form is left in that reset state.
    ''' </summary>
    Private Sub Download_Company_Info(ByVal strCompany_Name As String)

        Loading_Company_Data = True
        Reset_Company_Sliders()
        Company_Sliders(False)

        ' Everything inside this block reads Data_Companies(idxData_Companies), so it depends on a
        ' successful search leaving that index on the matching company.
        If Search.db_Data_Companies(strCompany_Name, False, True) Then

            lblAffiliations_Caption.Text = "Company Affiliations For " & Data_Companies(idxData_Companies).strName

            ' Fill_Sectors walks all companies with Nav but restores idxData_Companies before
            ' returning, which is why the reads after this call still address the found company.
            Fill_Sectors(Data_Companies(idxData_Companies).strSector)

            Company_Assets.Value = Data_Companies(idxData_Companies).intAssets

            btnSelect_Agent1.Text = Data_Companies(idxData_Companies).strAgent1
            btnSelect_Agent2.Text = Data_Companies(idxData_Companies).strAgent2
            btnSelect_Agent3.Text = Data_Companies(idxData_Companies).strAgent3

            ' The stored addresses are shown exactly as kept in the record, even when empty; the
            ' name labels below come from a separate lookup of each address.
            lblServer_IP1.Text = Data_Companies(idxData_Companies).strServer1
            lblServer_IP2.Text = Data_Companies(idxData_Companies).strServer2
            lblServer_IP3.Text = Data_Companies(idxData_Companies).strServer3
            lblServer_IP4.Text = Data_Companies(idxData_Companies).strServer4

            ' Each stored address is looked up in the server records. The name label shows the
            ' matched server's name, or is blanked when the address has no match, for example an
            ' empty address or one whose server was deleted. These lookups move idxData_Servers
            ' but not idxData_Companies.
            If Search.db_Data_Servers(Data_Companies(idxData_Companies).strServer1, False, True) Then lblServer1.Text = Data_Servers(idxData_Servers).strName Else lblServer1.Text = ""
            If Search.db_Data_Servers(Data_Companies(idxData_Companies).strServer2, False, True) Then lblServer2.Text = Data_Servers(idxData_Servers).strName Else lblServer2.Text = ""
            If Search.db_Data_Servers(Data_Companies(idxData_Companies).strServer3, False, True) Then lblServer3.Text = Data_Servers(idxData_Servers).strName Else lblServer3.Text = ""
            If Search.db_Data_Servers(Data_Companies(idxData_Companies).strServer4, False, True) Then lblServer4.Text = Data_Servers(idxData_Servers).strName Else lblServer4.Text = ""

            ' Slot N is labelled with the company at array position N-1, and it is coloured and
            ' set from the loaded company's AffN value. The grid therefore pairs the loaded
            ' company with every company by array order, including itself. For example, with 3
            ' company records, slots 1 to 3 are filled and slots 4 to 40 keep the reset values of
            ' 50, empty text and grey. Positions beyond the fortieth have no slot.
            If 0 < intData_Companies_Records Then
                lblcomp1.Text = Data_Companies(0).strName
                lblcomp1.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff1)
                aff1.Value = Data_Companies(idxData_Companies).Aff1
            End If
            If 1 < intData_Companies_Records Then
                lblcomp2.Text = Data_Companies(1).strName
                lblcomp2.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff2)
                aff2.Value = Data_Companies(idxData_Companies).Aff2
            End If
            If 2 < intData_Companies_Records Then
                lblcomp3.Text = Data_Companies(2).strName
                lblcomp3.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff3)
                aff3.Value = Data_Companies(idxData_Companies).Aff3
            End If
            If 3 < intData_Companies_Records Then
                lblcomp4.Text = Data_Companies(3).strName
                lblcomp4.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff4)
                aff4.Value = Data_Companies(idxData_Companies).Aff4
            End If
            If 4 < intData_Companies_Records Then
                lblcomp5.Text = Data_Companies(4).strName
                lblcomp5.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff5)
                aff5.Value = Data_Companies(idxData_Companies).Aff5
            End If
            If 5 < intData_Companies_Records Then
                lblcomp6.Text = Data_Companies(5).strName
                lblcomp6.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff6)
                aff6.Value = Data_Companies(idxData_Companies).Aff6
            End If
            If 6 < intData_Companies_Records Then
                lblcomp7.Text = Data_Companies(6).strName
                lblcomp7.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff7)
                aff7.Value = Data_Companies(idxData_Companies).Aff7
            End If
            If 7 < intData_Companies_Records Then
                lblcomp8.Text = Data_Companies(7).strName
                lblcomp8.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff8)
                aff8.Value = Data_Companies(idxData_Companies).Aff8
            End If
            If 8 < intData_Companies_Records Then
                lblcomp9.Text = Data_Companies(8).strName
                lblcomp9.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff9)
                aff9.Value = Data_Companies(idxData_Companies).Aff9
            End If
            If 9 < intData_Companies_Records Then
                lblcomp10.Text = Data_Companies(9).strName
                lblcomp10.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff10)
                aff10.Value = Data_Companies(idxData_Companies).Aff10
            End If
            If 10 < intData_Companies_Records Then
                lblcomp11.Text = Data_Companies(10).strName
                lblcomp11.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff11)
                aff11.Value = Data_Companies(idxData_Companies).Aff11
            End If
            If 11 < intData_Companies_Records Then
                lblcomp12.Text = Data_Companies(11).strName
                lblcomp12.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff12)
                aff12.Value = Data_Companies(idxData_Companies).Aff12
            End If
            If 12 < intData_Companies_Records Then
                lblcomp13.Text = Data_Companies(12).strName
                lblcomp13.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff13)
                aff13.Value = Data_Companies(idxData_Companies).Aff13
            End If
            If 13 < intData_Companies_Records Then
                lblcomp14.Text = Data_Companies(13).strName
                lblcomp14.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff14)
                aff14.Value = Data_Companies(idxData_Companies).Aff14
            End If
            If 14 < intData_Companies_Records Then
                lblcomp15.Text = Data_Companies(14).strName
                lblcomp15.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff15)
                aff15.Value = Data_Companies(idxData_Companies).Aff15
            End If
            If 15 < intData_Companies_Records Then
                lblcomp16.Text = Data_Companies(15).strName
                lblcomp16.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff16)
                aff16.Value = Data_Companies(idxData_Companies).Aff16
            End If
            If 16 < intData_Companies_Records Then
                lblcomp17.Text = Data_Companies(16).strName
                lblcomp17.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff17)
                aff17.Value = Data_Companies(idxData_Companies).Aff17
            End If
            If 17 < intData_Companies_Records Then
                lblcomp18.Text = Data_Companies(17).strName
                lblcomp18.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff18)
                aff18.Value = Data_Companies(idxData_Companies).Aff18
            End If
            If 18 < intData_Companies_Records Then
                lblcomp19.Text = Data_Companies(18).strName
                lblcomp19.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff19)
                aff19.Value = Data_Companies(idxData_Companies).Aff19
            End If
            If 19 < intData_Companies_Records Then
                lblcomp20.Text = Data_Companies(19).strName
                lblcomp20.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff20)
                aff20.Value = Data_Companies(idxData_Companies).Aff20
            End If
            If 20 < intData_Companies_Records Then
                lblcomp21.Text = Data_Companies(20).strName
                lblcomp21.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff21)
                aff21.Value = Data_Companies(idxData_Companies).Aff21
            End If
            If 21 < intData_Companies_Records Then
                lblcomp22.Text = Data_Companies(21).strName
                lblcomp22.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff22)
                aff22.Value = Data_Companies(idxData_Companies).Aff22
            End If
            If 22 < intData_Companies_Records Then
                lblcomp23.Text = Data_Companies(22).strName
                lblcomp23.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff23)
                aff23.Value = Data_Companies(idxData_Companies).Aff23
            End If
            If 23 < intData_Companies_Records Then
                lblcomp24.Text = Data_Companies(23).strName
                lblcomp24.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff24)
                aff24.Value = Data_Companies(idxData_Companies).Aff24
            End If
            If 24 < intData_Companies_Records Then
                lblcomp25.Text = Data_Companies(24).strName
                lblcomp25.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff25)
                aff25.Value = Data_Companies(idxData_Companies).Aff25
            End If
            If 25 < intData_Companies_Records Then
                lblcomp26.Text = Data_Companies(25).strName
                lblcomp26.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff26)
                aff26.Value = Data_Companies(idxData_Companies).Aff26
            End If
            If 26 < intData_Companies_Records Then
                lblcomp27.Text = Data_Companies(26).strName
                lblcomp27.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff27)
                aff27.Value = Data_Companies(idxData_Companies).Aff27
            End If
            If 27 < intData_Companies_Records Then
                lblcomp28.Text = Data_Companies(27).strName
                lblcomp28.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff28)
                aff28.Value = Data_Companies(idxData_Companies).Aff28
            End If
            If 28 < intData_Companies_Records Then
                lblcomp29.Text = Data_Companies(28).strName
                lblcomp29.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff29)
                aff29.Value = Data_Companies(idxData_Companies).Aff29
            End If
            If 29 < intData_Companies_Records Then
                lblcomp30.Text = Data_Companies(29).strName
                lblcomp30.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff30)
                aff30.Value = Data_Companies(idxData_Companies).Aff30
            End If
            If 30 < intData_Companies_Records Then
                lblcomp31.Text = Data_Companies(30).strName
                lblcomp31.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff31)
                aff31.Value = Data_Companies(idxData_Companies).Aff31
            End If
            If 31 < intData_Companies_Records Then
                lblcomp32.Text = Data_Companies(31).strName
                lblcomp32.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff32)
                aff32.Value = Data_Companies(idxData_Companies).Aff32
            End If
            If 32 < intData_Companies_Records Then
                lblcomp33.Text = Data_Companies(32).strName
                lblcomp33.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff33)
                aff33.Value = Data_Companies(idxData_Companies).Aff33
            End If
            If 33 < intData_Companies_Records Then
                lblcomp34.Text = Data_Companies(33).strName
                lblcomp34.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff34)
                aff34.Value = Data_Companies(idxData_Companies).Aff34
            End If
            If 34 < intData_Companies_Records Then
                lblcomp35.Text = Data_Companies(34).strName
                lblcomp35.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff35)
                aff35.Value = Data_Companies(idxData_Companies).Aff35
            End If
            If 35 < intData_Companies_Records Then
                lblcomp36.Text = Data_Companies(35).strName
                lblcomp36.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff36)
                aff36.Value = Data_Companies(idxData_Companies).Aff36
            End If
            If 36 < intData_Companies_Records Then
                lblcomp37.Text = Data_Companies(36).strName
                lblcomp37.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff37)
                aff37.Value = Data_Companies(idxData_Companies).Aff37
            End If
            If 37 < intData_Companies_Records Then
                lblcomp38.Text = Data_Companies(37).strName
                lblcomp38.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff38)
                aff38.Value = Data_Companies(idxData_Companies).Aff38
            End If
            If 38 < intData_Companies_Records Then
                lblcomp39.Text = Data_Companies(38).strName
                lblcomp39.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff39)
                aff39.Value = Data_Companies(idxData_Companies).Aff39
            End If
            If 39 < intData_Companies_Records Then
                lblcomp40.Text = Data_Companies(39).strName
                lblcomp40.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff40)
                aff40.Value = Data_Companies(idxData_Companies).Aff40
            End If

        End If

        ' Cleared on both the found and the not-found paths, so the flag is True for exactly the
        ' span of this method's slider and label assignments.
        Loading_Company_Data = False

    End Sub

    ''' <summary>
    ''' Deletes the server with the given WAN address and points any mission targeting it at
    ''' strReplacement_WANIP.
    ''' </summary>
    Private Sub Delete_Data_Servers(ByVal strWANIP_Address As String, Optional ByVal strReplacement_WANIP As String = "", Optional ByVal blnDisplay_Replacements As Boolean = True)

        ' The header text doubles as a marker: the message box later is shown only if at least one
        ' mission title was appended after it.
        Dim strMissions_Affected As String = "Affected Missions"

        ' When no server matches the address, nothing is changed except the stats button state at
        ' the end.
        If Search.db_Data_Servers(strWANIP_Address, False, True) Then

            ' Walks every mission from the first record until Nav reports no next one. The
            ' comparison inside relies on idxData_Servers still pointing at the found server while
            ' idxData_Missions advances.
            If Nav.db_Data_Missions("first") Then

                Do

                    With Data_Missions(idxData_Missions)

                        ' Missions are matched against the stored address of the found record, not
                        ' the argument string. With the default empty replacement, matched
                        ' missions end up with an empty target address.
                        If .strTarget_Server_WANIP = Data_Servers(idxData_Servers).strWANIP_Address Then

                            .strTarget_Server_WANIP = strReplacement_WANIP

                            strMissions_Affected = strMissions_Affected & vbNewLine & Data_Missions(idxData_Missions).strMission_Title

                        End If

                    End With

                Loop Until Not Nav.db_Data_Missions("next")

            End If

            ' Both conditions are needed: the caller can suppress the list, and an unchanged
            ' header means no mission matched. The error icon is used even though the deletion
            ' still goes ahead.
            If blnDisplay_Replacements And strMissions_Affected <> "Affected Missions" Then MessageBox.Show(strMissions_Affected, "Missions Affected", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

            ' The slot stays in the array, emptied and flagged inactive rather than removed. Its
            ' login indexes are set to -1, and every installed-program flag is cleared.
            With Data_Servers(idxData_Servers)

                .blnActive_Record = False
                .strName = ""
                .strDescription = ""
                .blnStatic_IP = False
                .strWANIP_Address = ""
                .intSecurity_Level = 0
                .intBenchmark = 0
                .intBandwidth = 0
                .strAntivirus = ""
                .strOS_Preset = ""
                .idxLogin_Username = -1
                .idxLogin_Password = -1

                ' The loop bound comes from the preset program table, so Installed_Programs must
                ' have at least as many entries as that table has rows.
                For intSoftware As Int16 = 0 To CFG.Preset_Programs.GetLength(0) - 1

                    .Installed_Programs(intSoftware) = False

                Next

            End With

            ' After deletion there is no current server, so callers must search or navigate again
            ' before reading Data_Servers(idxData_Servers). The record count drops by one while
            ' the array length stays the same.
            idxData_Servers = -1
            intData_Servers_Records -= 1

        End If

        ' This runs whether or not the server was found. The button is enabled only when there
        ' are at least four companies.
        If intData_Companies_Records >= 4 Then btnStats.Enabled = True Else btnStats.Enabled = False

    End Sub

    ''' <summary>
    ''' Rebuilds the sector list box from the distinct, non-empty sectors of all companies, in lower
    ''' case, then selects strSelected_Sector if one is given.
    ''' </summary>
    Private Sub Fill_Sectors(Optional ByVal strSelected_Sector As String = "")

        ' Nav moves idxData_Companies while walking the records, so the current index is saved
        ' here and put back at the end; Download_Company_Info relies on this.
        Dim idxData_Companies_Backup As Int16 = idxData_Companies

        lstSectors.Items.Clear()

        ' The string starts as Nothing and collects every sector already added. Each entry is
        ' lower-cased and passed through Inflate with width 30 and a space fill, so
        ' HAS_Embedded_Value can check for duplicates. For example, companies with sectors
        ' "banking", "", "banking", "retail" add "banking" and "retail" once each and skip the
        ' empty one.
        Dim strSector_List As String

        If Nav.db_Data_Companies("first") Then

            Do

                If Data_Companies(idxData_Companies).strSector <> "" Then
                    If Not HAS_Embedded_Value(strSector_List, Data_Companies(idxData_Companies).strSector, False) Then

                        lstSectors.Items.Add(Data_Companies(idxData_Companies).strSector.ToLower)

                        strSector_List = strSector_List & Inflate(Data_Companies(idxData_Companies).strSector.ToLower, 30, False, " "c)

                    End If
                End If

            Loop Until Not Nav.db_Data_Companies("next")

        End If

        ' The selection text is lower-cased to match the lower-cased items. With an empty argument
        ' the selection is left unset.
        If strSelected_Sector <> "" Then lstSectors.Text = strSelected_Sector.ToLower

        idxData_Companies = idxData_Companies_Backup

    End Sub

    ''' <summary>
    ''' Puts all forty affiliation slots back to defaults: slider 50, empty company name and a light
    ''' grey background (224, 224, 224). Download_Company_Info calls this before filling, so any
    ''' slot it does not fill shows these values.
    ''' </summary>
    Private Sub Reset_Company_Sliders()

        aff1.Value = 50
        aff2.Value = 50
        aff3.Value = 50
        aff4.Value = 50
        aff5.Value = 50
        aff6.Value = 50
        aff7.Value = 50
        aff8.Value = 50
        aff9.Value = 50
        aff10.Value = 50
        aff11.Value = 50
        aff12.Value = 50
        aff13.Value = 50
        aff14.Value = 50
        aff15.Value = 50
        aff16.Value = 50
        aff17.Value = 50
        aff18.Value = 50
        aff19.Value = 50
        aff20.Value = 50
        aff21.Value = 50
        aff22.Value = 50
        aff23.Value = 50
        aff24.Value = 50
        aff25.Value = 50
        aff26.Value = 50
        aff27.Value = 50
        aff28.Value = 50
        aff29.Value = 50
        aff30.Value = 50
        aff31.Value = 50
        aff32.Value = 50
        aff33.Value = 50
        aff34.Value = 50
        aff35.Value = 50
        aff36.Value = 50
        aff37.Value = 50
        aff38.Value = 50
        aff39.Value = 50
        aff40.Value = 50

        lblcomp1.Text = ""
        lblcomp2.Text = ""
        lblcomp3.Text = ""
        lblcomp4.Text = ""
        lblcomp5.Text = ""
        lblcomp6.Text = ""
        lblcomp7.Text = ""
        lblcomp8.Text = ""
        lblcomp9.Text = ""
        lblcomp10.Text = ""
        lblcomp11.Text = ""
        lblcomp12.Text = ""
        lblcomp13.Text = ""
        lblcomp14.Text = ""
        lblcomp15.Text = ""
        lblcomp16.Text = ""
        lblcomp17.Text = ""
        lblcomp18.Text = ""
        lblcomp19.Text = ""
        lblcomp20.Text = ""
        lblcomp21.Text = ""
        lblcomp22.Text = ""
        lblcomp23.Text = ""
        lblcomp24.Text = ""
        lblcomp25.Text = ""
        lblcomp26.Text = ""
        lblcomp27.Text = ""
        lblcomp28.Text = ""
        lblcomp29.Text = ""
        lblcomp30.Text = ""
        lblcomp31.Text = ""
        lblcomp32.Text = ""
        lblcomp33.Text = ""
        lblcomp34.Text = ""
        lblcomp35.Text = ""
        lblcomp36.Text = ""
        lblcomp37.Text = ""
        lblcomp38.Text = ""
        lblcomp39.Text = ""
        lblcomp40.Text = ""

        lblcomp1.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp2.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp3.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp4.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp5.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp6.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp7.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp8.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp9.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp10.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp11.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp12.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp13.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp14.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp15.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp16.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp17.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp18.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp19.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp20.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp21.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp22.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp23.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp24.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp25.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp26.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp27.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp28.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp29.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp30.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp31.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp32.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp33.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp34.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp35.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp36.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp37.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp38.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp39.BackColor = Color.FromArgb(224, 224, 224)
        lblcomp40.BackColor = Color.FromArgb(224, 224, 224)

    End Sub

    ''' <summary>
    ''' Returns the company panel to an empty state: default affiliation slots, a cleared name box,
    ''' agent buttons showing "Select", and blank server names and addresses. The affiliations
    ''' caption, sector list and assets value are not changed here.
    ''' </summary>
    Private Sub Reset_Form_Data()

        Reset_Company_Sliders()

        Company_Sliders(False)

        txtCompanyName.Clear()

        btnSelect_Agent1.Text = "Select"
        btnSelect_Agent2.Text = "Select"
        btnSelect_Agent3.Text = "Select"

        lblServer1.Text = ""
        lblServer2.Text = ""
        lblServer3.Text = ""
        lblServer4.Text = ""

        lblServer_IP1.Text = ""
        lblServer_IP2.Text = ""
        lblServer_IP3.Text = ""
        lblServer_IP4.Text = ""

    End Sub

#End Region

End Class
