' Handles eight numbered sets of entry controls on the form. Each set has an encrypt counter
' button, a compress counter button, an add-info button, name, type and directory text boxes, and
' a size box. Counter buttons keep their setting only as a number in their caption and cycle it
' through a fixed range. Add-info buttons store the set number in idxFile_Data and then open a
' shared panel showing strFile_Data for that set. Every text change is filtered through
' Illegal_Text_Scanner, name boxes move a trailing three-letter extension into the type box, and
' leaving a directory box can copy it to later sets. intSize_IN_Focused records which size box has
' focus.
Partial Public Class mcfiles
    Inherits System.Windows.Forms.Form

    'Encrypt File
    Private Sub btnEncrypted1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypted1.Click
        ' The caption is the counter. Adding 1 to the string converts it to a number, so "0"
        ' becomes 1 and is stored back as "1". A caption that is not a number makes this
        ' conversion throw.
        btnEncrypted1.Text += 1
        ' This wraps after 5, so clicks give 0, 1, 2, 3, 4, 5, 0. The comparison also converts the
        ' caption to a number, so "6" equals 6 and becomes "0" at once.
        If btnEncrypted1.Text = 6 Then btnEncrypted1.Text = 0
    End Sub

    Private Sub btnEncrypted2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypted2.Click
        ' The second encrypt button keeps its own 0 to 5 value, independent of the others. Code
        ' that needs the setting must parse this caption.
        btnEncrypted2.Text += 1
        If btnEncrypted2.Text = 6 Then btnEncrypted2.Text = 0
    End Sub

    Private Sub btnEncrypted3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypted3.Click
        btnEncrypted3.Text += 1
        If btnEncrypted3.Text = 6 Then btnEncrypted3.Text = 0
    End Sub

    Private Sub btnEncrypted4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypted4.Click
        ' There is no stored field behind this button. The caption text is the only record of the
        ' fourth encryption setting.
        btnEncrypted4.Text += 1
        If btnEncrypted4.Text = 6 Then btnEncrypted4.Text = 0
    End Sub

    Private Sub btnEncrypted5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypted5.Click
        btnEncrypted5.Text += 1
        If btnEncrypted5.Text = 6 Then btnEncrypted5.Text = 0
    End Sub

    Private Sub btnEncrypted6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypted6.Click
        ' Starting from "4", two clicks give "5" and then "0". A caption of "6" is never shown.
        btnEncrypted6.Text += 1
        If btnEncrypted6.Text = 6 Then btnEncrypted6.Text = 0
    End Sub

    Private Sub btnEncrypted7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypted7.Click
        btnEncrypted7.Text += 1
        If btnEncrypted7.Text = 6 Then btnEncrypted7.Text = 0
    End Sub

    Private Sub btnEncrypted8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypted8.Click
        ' The last encrypt button keeps the same six-value cycle as the other seven.
        btnEncrypted8.Text += 1
        If btnEncrypted8.Text = 6 Then btnEncrypted8.Text = 0
    End Sub

    'Compress File
    Private Sub btnCompressed1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompressed1.Click
        ' Compress counters use a shorter range than encrypt counters: 0 to 3.
        btnCompressed1.Text += 1
        ' From "3", one click gives 4, which is replaced by 0 before the caption is shown. The
        ' visible sequence is 0, 1, 2, 3, 0.
        If btnCompressed1.Text = 4 Then btnCompressed1.Text = 0
    End Sub

    Private Sub btnCompressed2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompressed2.Click
        btnCompressed2.Text += 1
        If btnCompressed2.Text = 4 Then btnCompressed2.Text = 0
    End Sub

    Private Sub btnCompressed3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompressed3.Click
        ' Same four-value cycle. A non-numeric caption throws here just as it does for the encrypt
        ' buttons.
        btnCompressed3.Text += 1
        If btnCompressed3.Text = 4 Then btnCompressed3.Text = 0
    End Sub

    Private Sub btnCompressed4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompressed4.Click
        btnCompressed4.Text += 1
        If btnCompressed4.Text = 4 Then btnCompressed4.Text = 0
    End Sub

    Private Sub btnCompressed5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompressed5.Click
        ' The fifth compression setting lives only in this caption.
        btnCompressed5.Text += 1
        If btnCompressed5.Text = 4 Then btnCompressed5.Text = 0
    End Sub

    Private Sub btnCompressed6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompressed6.Click
        btnCompressed6.Text += 1
        If btnCompressed6.Text = 4 Then btnCompressed6.Text = 0
    End Sub

    Private Sub btnCompressed7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompressed7.Click
        ' This seventh button reaches 0 again on its fourth click, like the others in the group.
        btnCompressed7.Text += 1
        If btnCompressed7.Text = 4 Then btnCompressed7.Text = 0
    End Sub

    Private Sub btnCompressed8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompressed8.Click
        btnCompressed8.Text += 1
        ' The compare converts the caption "4" to the number 4 before testing, so the reset
        ' happens on the same click.
        If btnCompressed8.Text = 4 Then btnCompressed8.Text = 0
    End Sub

    ''' <summary>
    ''' Switches the form into the file-data view for the set whose number is already in
    ''' idxFile_Data. Every add-info handler sets that index first, so this method reads it but
    ''' never changes it.
    ''' </summary>
    Private Sub Add_Info()
        ' A Size of 0 by 0 means "no maximum" for a Windows Forms form. This lets the form grow
        ' past any earlier limit while the panel is shown.
        MaximumSize = New Size(0, 0)
        ' Loads the stored text for the chosen set. Because the handlers pass 1 to 8, strFile_Data
        ' is read from index 1 upward.
        txtFile_Data.Text = strFile_Data(idxFile_Data)
        ' Fill docking sizes the panel to the client area that other docked controls leave free.
        File_Data_Panel.Dock = DockStyle.Fill
        ' The general options button is hidden while the file-data options and
        ' remaining-characters buttons are shown. Only one of the two button groups is visible at
        ' a time.
        btnOptions.Visible = False
        btnFile_Data_Options.Visible = True
        btnRemaining_Characters.Visible = True
        ' The panel is made visible last, after its text and layout are ready.
        File_Data_Panel.Visible = True
    End Sub

    Private Sub btnAddinfo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddinfo1.Click
        ' The index must be assigned before Add_Info, which uses it to pick the strFile_Data
        ' entry. The value stays in idxFile_Data after the panel opens.
        idxFile_Data = 1
        Add_Info()
    End Sub
    Private Sub btnAddinfo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddinfo2.Click
        idxFile_Data = 2
        Add_Info()
    End Sub
    Private Sub btnAddinfo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddinfo3.Click
        ' Set 3 maps to strFile_Data(3). The index numbers the sets directly, with no offset.
        idxFile_Data = 3
        Add_Info()
    End Sub
    Private Sub btnAddinfo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddinfo4.Click
        idxFile_Data = 4
        Add_Info()
    End Sub
    Private Sub btnAddinfo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddinfo5.Click
        ' Clicking a different add-info button later simply overwrites idxFile_Data with that
        ' set's number.
        idxFile_Data = 5
        Add_Info()
    End Sub
    Private Sub btnAddinfo6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddinfo6.Click
        idxFile_Data = 6
        Add_Info()
    End Sub
    Private Sub btnAddinfo7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddinfo7.Click
        idxFile_Data = 7
        Add_Info()
    End Sub
    Private Sub btnAddinfo8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddinfo8.Click
        ' Set 8 uses index 8, the highest index these handlers write.
        idxFile_Data = 8
        Add_Info()
    End Sub

    'File Name
    Private Sub txtFileName1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName1.TextChanged
        ' Compares the text with its filtered form, so nothing is reassigned when the scanner
        ' leaves the text unchanged.
        If Not txtFileName1.Text = Illegal_Text_Scanner(txtFileName1.Text, False, False, False) Then
            ' Assigning Text fires this handler again. If the scanner returns its own output
            ' unchanged, the nested call finds nothing to replace and stops.
            txtFileName1.Text = Illegal_Text_Scanner(txtFileName1.Text, False, False, False)
            ' Setting Text moves the caret to the start. A start of 100 puts it at the end of any
            ' text up to 100 characters, since a TextBox caps SelectionStart at the text length.
            txtFileName1.SelectionStart = 100
        End If
        ' Requires more than four characters, so at least one name character remains in front of a
        ' four-character ending such as ".txt".
        If Len(txtFileName1.Text) > 4 Then
            ' Position Len - 3 is the fourth character from the end. For "report.txt" (10
            ' characters) that is position 7, the dot. Endings such as ".html" or ".js" do not
            ' match and stay in the name.
            If Mid(txtFileName1.Text, Len(txtFileName1.Text) - 3, 1) = "." Then
                ' The type box receives the dot plus three characters, ".txt". That assignment
                ' fires txtType1_TextChanged, which filters it.
                txtType1.Text = Mid(txtFileName1.Text, Len(txtFileName1.Text) - 3, 4)
                ' The name keeps its first Len - 4 characters, "report". This assignment re-enters
                ' the handler, so "a.tar.zip" first gives type ".zip" and name "a.tar". The nested
                ' pass then gives type ".tar" and name "a".
                txtFileName1.Text = Mid(txtFileName1.Text, 1, Len(txtFileName1.Text) - 4)
            End If
        End If
    End Sub
    Private Sub txtFileName2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName2.TextChanged
        ' Same filtering as the first name box, but it feeds txtType2.
        If Not txtFileName2.Text = Illegal_Text_Scanner(txtFileName2.Text, False, False, False) Then
            txtFileName2.Text = Illegal_Text_Scanner(txtFileName2.Text, False, False, False)
            txtFileName2.SelectionStart = 100
        End If
        If Len(txtFileName2.Text) > 4 Then
            If Mid(txtFileName2.Text, Len(txtFileName2.Text) - 3, 1) = "." Then
                ' "notes.doc" has 9 characters. Position 6 is the dot, so ".doc" goes to txtType2.
                txtType2.Text = Mid(txtFileName2.Text, Len(txtFileName2.Text) - 3, 4)
                txtFileName2.Text = Mid(txtFileName2.Text, 1, Len(txtFileName2.Text) - 4)
            End If
        End If
    End Sub
    Private Sub txtFileName3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName3.TextChanged
        If Not txtFileName3.Text = Illegal_Text_Scanner(txtFileName3.Text, False, False, False) Then
            txtFileName3.Text = Illegal_Text_Scanner(txtFileName3.Text, False, False, False)
            txtFileName3.SelectionStart = 100
        End If
        If Len(txtFileName3.Text) > 4 Then
            If Mid(txtFileName3.Text, Len(txtFileName3.Text) - 3, 1) = "." Then
                txtType3.Text = Mid(txtFileName3.Text, Len(txtFileName3.Text) - 3, 4)
                ' Uses the same split rule as the first name box. Shortening the name re-runs this
                ' handler on "notes"-style text.
                txtFileName3.Text = Mid(txtFileName3.Text, 1, Len(txtFileName3.Text) - 4)
            End If
        End If
    End Sub
    Private Sub txtFileName4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName4.TextChanged
        If Not txtFileName4.Text = Illegal_Text_Scanner(txtFileName4.Text, False, False, False) Then
            txtFileName4.Text = Illegal_Text_Scanner(txtFileName4.Text, False, False, False)
            txtFileName4.SelectionStart = 100
        End If
        If Len(txtFileName4.Text) > 4 Then
            If Mid(txtFileName4.Text, Len(txtFileName4.Text) - 3, 1) = "." Then
                txtType4.Text = Mid(txtFileName4.Text, Len(txtFileName4.Text) - 3, 4)
                ' After the split, the fourth name box re-enters and splits again only if the
                ' shortened name also ends in a dot and three characters.
                txtFileName4.Text = Mid(txtFileName4.Text, 1, Len(txtFileName4.Text) - 4)
            End If
        End If
    End Sub
    Private Sub txtFileName5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName5.TextChanged
        If Not txtFileName5.Text = Illegal_Text_Scanner(txtFileName5.Text, False, False, False) Then
            txtFileName5.Text = Illegal_Text_Scanner(txtFileName5.Text, False, False, False)
            txtFileName5.SelectionStart = 100
        End If
        If Len(txtFileName5.Text) > 4 Then
            If Mid(txtFileName5.Text, Len(txtFileName5.Text) - 3, 1) = "." Then
                txtType5.Text = Mid(txtFileName5.Text, Len(txtFileName5.Text) - 3, 4)
                ' A name of exactly "a.txt" (5 characters) is split. A bare ".txt" (4 characters)
                ' fails the length test and stays in the name box.
                txtFileName5.Text = Mid(txtFileName5.Text, 1, Len(txtFileName5.Text) - 4)
            End If
        End If
    End Sub
    Private Sub txtFileName6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName6.TextChanged
        If Not txtFileName6.Text = Illegal_Text_Scanner(txtFileName6.Text, False, False, False) Then
            txtFileName6.Text = Illegal_Text_Scanner(txtFileName6.Text, False, False, False)
            txtFileName6.SelectionStart = 100
        End If
        If Len(txtFileName6.Text) > 4 Then
            If Mid(txtFileName6.Text, Len(txtFileName6.Text) - 3, 1) = "." Then
                txtType6.Text = Mid(txtFileName6.Text, Len(txtFileName6.Text) - 3, 4)
                ' Set 6 writes the split-off extension into txtType6.
                txtFileName6.Text = Mid(txtFileName6.Text, 1, Len(txtFileName6.Text) - 4)
            End If
        End If
    End Sub
    Private Sub txtFileName7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName7.TextChanged
        If Not txtFileName7.Text = Illegal_Text_Scanner(txtFileName7.Text, False, False, False) Then
            txtFileName7.Text = Illegal_Text_Scanner(txtFileName7.Text, False, False, False)
            txtFileName7.SelectionStart = 100
        End If
        If Len(txtFileName7.Text) > 4 Then
            If Mid(txtFileName7.Text, Len(txtFileName7.Text) - 3, 1) = "." Then
                txtType7.Text = Mid(txtFileName7.Text, Len(txtFileName7.Text) - 3, 4)
                ' Each name box writes only to the type box with the same number, never to another
                ' set's.
                txtFileName7.Text = Mid(txtFileName7.Text, 1, Len(txtFileName7.Text) - 4)
            End If
        End If
    End Sub
    Private Sub txtFileName8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName8.TextChanged
        If Not txtFileName8.Text = Illegal_Text_Scanner(txtFileName8.Text, False, False, False) Then
            txtFileName8.Text = Illegal_Text_Scanner(txtFileName8.Text, False, False, False)
            txtFileName8.SelectionStart = 100
        End If
        If Len(txtFileName8.Text) > 4 Then
            If Mid(txtFileName8.Text, Len(txtFileName8.Text) - 3, 1) = "." Then
                txtType8.Text = Mid(txtFileName8.Text, Len(txtFileName8.Text) - 3, 4)
                ' The eighth set splits its name the same way as sets 1 to 7.
                txtFileName8.Text = Mid(txtFileName8.Text, 1, Len(txtFileName8.Text) - 4)
            End If
        End If
    End Sub

    'Directory
    Private Sub txtDIR1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR1.TextChanged
        ' Directory boxes pass True as the first flag, where name and type boxes pass False. In
        ' every call in this class, the other two flags stay False.
        If Not txtDIR1.Text = Illegal_Text_Scanner(txtDIR1.Text, True, False, False) Then
            txtDIR1.Text = Illegal_Text_Scanner(txtDIR1.Text, True, False, False)
            ' The caret goes to the end after a filtered replacement, the same as in the name
            ' boxes.
            txtDIR1.SelectionStart = 100
        End If
    End Sub
    Private Sub txtDIR2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR2.TextChanged
        If Not txtDIR2.Text = Illegal_Text_Scanner(txtDIR2.Text, True, False, False) Then
            txtDIR2.Text = Illegal_Text_Scanner(txtDIR2.Text, True, False, False)
            txtDIR2.SelectionStart = 100
        End If
    End Sub
    Private Sub txtDIR3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR3.TextChanged
        If Not txtDIR3.Text = Illegal_Text_Scanner(txtDIR3.Text, True, False, False) Then
            txtDIR3.Text = Illegal_Text_Scanner(txtDIR3.Text, True, False, False)
            ' Filtering runs on every keystroke, and also when another box's Leave handler copies
            ' a path into this box.
            txtDIR3.SelectionStart = 100
        End If
    End Sub
    Private Sub txtDIR4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR4.TextChanged
        If Not txtDIR4.Text = Illegal_Text_Scanner(txtDIR4.Text, True, False, False) Then
            txtDIR4.Text = Illegal_Text_Scanner(txtDIR4.Text, True, False, False)
            txtDIR4.SelectionStart = 100
        End If
    End Sub
    Private Sub txtDIR5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR5.TextChanged
        If Not txtDIR5.Text = Illegal_Text_Scanner(txtDIR5.Text, True, False, False) Then
            txtDIR5.Text = Illegal_Text_Scanner(txtDIR5.Text, True, False, False)
            ' When a directory is copied into this box, the copy passes through this filter like
            ' typed text does.
            txtDIR5.SelectionStart = 100
        End If
    End Sub
    Private Sub txtDIR6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR6.TextChanged
        If Not txtDIR6.Text = Illegal_Text_Scanner(txtDIR6.Text, True, False, False) Then
            txtDIR6.Text = Illegal_Text_Scanner(txtDIR6.Text, True, False, False)
            txtDIR6.SelectionStart = 100
        End If
    End Sub
    Private Sub txtDIR7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR7.TextChanged
        If Not txtDIR7.Text = Illegal_Text_Scanner(txtDIR7.Text, True, False, False) Then
            txtDIR7.Text = Illegal_Text_Scanner(txtDIR7.Text, True, False, False)
            ' The replacement re-fires TextChanged once. The nested pass compares equal when the
            ' scanner returns its own output unchanged.
            txtDIR7.SelectionStart = 100
        End If
    End Sub
    Private Sub txtDIR8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR8.TextChanged
        If Not txtDIR8.Text = Illegal_Text_Scanner(txtDIR8.Text, True, False, False) Then
            txtDIR8.Text = Illegal_Text_Scanner(txtDIR8.Text, True, False, False)
            ' The last directory box is filtered the same way. It is also the final target of
            ' every copy from sets 1 to 7.
            txtDIR8.SelectionStart = 100
        End If
    End Sub

    'Type
    Private Sub txtType1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType1.TextChanged
        ' Type boxes use the same flags as name boxes. This handler also runs when a name box
        ' moves an extension in, so split-off extensions are filtered too.
        If Not txtType1.Text = Illegal_Text_Scanner(txtType1.Text, False, False, False) Then
            txtType1.Text = Illegal_Text_Scanner(txtType1.Text, False, False, False)
            txtType1.SelectionStart = 100
        End If
    End Sub
    Private Sub txtType2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType2.TextChanged
        If Not txtType2.Text = Illegal_Text_Scanner(txtType2.Text, False, False, False) Then
            txtType2.Text = Illegal_Text_Scanner(txtType2.Text, False, False, False)
            txtType2.SelectionStart = 100
        End If
    End Sub
    Private Sub txtType3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType3.TextChanged
        ' Text typed directly into the type box and text moved in from txtFileName3 both pass
        ' through this filter.
        If Not txtType3.Text = Illegal_Text_Scanner(txtType3.Text, False, False, False) Then
            txtType3.Text = Illegal_Text_Scanner(txtType3.Text, False, False, False)
            txtType3.SelectionStart = 100
        End If
    End Sub
    Private Sub txtType4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType4.TextChanged
        If Not txtType4.Text = Illegal_Text_Scanner(txtType4.Text, False, False, False) Then
            txtType4.Text = Illegal_Text_Scanner(txtType4.Text, False, False, False)
            txtType4.SelectionStart = 100
        End If
    End Sub
    Private Sub txtType5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType5.TextChanged
        ' The fifth type box repeats the check-then-replace pattern, so text that is already valid
        ' is never reassigned.
        If Not txtType5.Text = Illegal_Text_Scanner(txtType5.Text, False, False, False) Then
            txtType5.Text = Illegal_Text_Scanner(txtType5.Text, False, False, False)
            txtType5.SelectionStart = 100
        End If
    End Sub
    Private Sub txtType6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType6.TextChanged
        If Not txtType6.Text = Illegal_Text_Scanner(txtType6.Text, False, False, False) Then
            txtType6.Text = Illegal_Text_Scanner(txtType6.Text, False, False, False)
            txtType6.SelectionStart = 100
        End If
    End Sub
    Private Sub txtType7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType7.TextChanged
        ' The caret is moved only when a replacement happened. Valid typing keeps its caret
        ' position.
        If Not txtType7.Text = Illegal_Text_Scanner(txtType7.Text, False, False, False) Then
            txtType7.Text = Illegal_Text_Scanner(txtType7.Text, False, False, False)
            txtType7.SelectionStart = 100
        End If
    End Sub
    Private Sub txtType8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType8.TextChanged
        If Not txtType8.Text = Illegal_Text_Scanner(txtType8.Text, False, False, False) Then
            txtType8.Text = Illegal_Text_Scanner(txtType8.Text, False, False, False)
            ' The final type box follows the same rules. It receives extensions only from
            ' txtFileName8.
            txtType8.SelectionStart = 100
        End If
    End Sub

    'Auto Fill Directory
    Private Sub txtDIR1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR1.Leave
        ' Only paths longer than three characters get a trailing backslash. "C:\Data" becomes
        ' "C:\Data\", while "C:\" or anything shorter is left as typed.
        If Len(txtDIR1.Text) > 3 Then
            ' Appending the backslash fires txtDIR1_TextChanged, which filters the new text.
            If Mid(txtDIR1.Text, Len(txtDIR1.Text), 1) <> "\" Then txtDIR1.Text += "\"
        End If
        ' Outside edit mode, the first directory is copied to sets 2 to 8. In edit mode, each set
        ' keeps its own directory.
        If Not blnEdit_Mode Then
            ' Each copy fires that box's TextChanged filter but not its Leave handler. The copies
            ' therefore already carry the trailing backslash added above.
            txtDIR2.Text = txtDIR1.Text
            txtDIR3.Text = txtDIR1.Text
            txtDIR4.Text = txtDIR1.Text
            txtDIR5.Text = txtDIR1.Text
            txtDIR6.Text = txtDIR1.Text
            txtDIR7.Text = txtDIR1.Text
            txtDIR8.Text = txtDIR1.Text
        End If
    End Sub
    Private Sub txtDIR2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR2.Leave
        ' The backslash check runs before the copy, so later sets receive the completed path.
        If Len(txtDIR2.Text) > 3 Then
            If Mid(txtDIR2.Text, Len(txtDIR2.Text), 1) <> "\" Then txtDIR2.Text += "\"
        End If
        If Not blnEdit_Mode Then
            ' Each set copies only to the sets after it. Changing set 2 leaves set 1 untouched, so
            ' edits flow down and never up.
            txtDIR3.Text = txtDIR2.Text
            txtDIR4.Text = txtDIR2.Text
            txtDIR5.Text = txtDIR2.Text
            txtDIR6.Text = txtDIR2.Text
            txtDIR7.Text = txtDIR2.Text
            txtDIR8.Text = txtDIR2.Text
        End If
    End Sub
    Private Sub txtDIR3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR3.Leave
        If Len(txtDIR3.Text) > 3 Then
            If Mid(txtDIR3.Text, Len(txtDIR3.Text), 1) <> "\" Then txtDIR3.Text += "\"
        End If
        If Not blnEdit_Mode Then
            ' Set 3 overwrites sets 4 to 8, replacing whatever they held, including paths typed
            ' there earlier.
            txtDIR4.Text = txtDIR3.Text
            txtDIR5.Text = txtDIR3.Text
            txtDIR6.Text = txtDIR3.Text
            txtDIR7.Text = txtDIR3.Text
            txtDIR8.Text = txtDIR3.Text
        End If
    End Sub
    Private Sub txtDIR4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR4.Leave
        If Len(txtDIR4.Text) > 3 Then
            If Mid(txtDIR4.Text, Len(txtDIR4.Text), 1) <> "\" Then txtDIR4.Text += "\"
        End If
        If Not blnEdit_Mode Then
            ' Leaving set 4 outside edit mode gives sets 5 to 8 this directory.
            txtDIR5.Text = txtDIR4.Text
            txtDIR6.Text = txtDIR4.Text
            txtDIR7.Text = txtDIR4.Text
            txtDIR8.Text = txtDIR4.Text
        End If
    End Sub
    Private Sub txtDIR5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR5.Leave
        If Len(txtDIR5.Text) > 3 Then
            If Mid(txtDIR5.Text, Len(txtDIR5.Text), 1) <> "\" Then txtDIR5.Text += "\"
        End If
        If Not blnEdit_Mode Then
            ' Set 5 reaches three boxes; the fan-out shrinks by one for each later set.
            txtDIR6.Text = txtDIR5.Text
            txtDIR7.Text = txtDIR5.Text
            txtDIR8.Text = txtDIR5.Text
        End If
    End Sub
    Private Sub txtDIR6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR6.Leave
        If Len(txtDIR6.Text) > 3 Then
            If Mid(txtDIR6.Text, Len(txtDIR6.Text), 1) <> "\" Then txtDIR6.Text += "\"
        End If
        If Not blnEdit_Mode Then
            ' Only sets 7 and 8 follow set 6.
            txtDIR7.Text = txtDIR6.Text
            txtDIR8.Text = txtDIR6.Text
        End If
    End Sub
    Private Sub txtDIR7_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR7.Leave
        If Len(txtDIR7.Text) > 3 Then
            If Mid(txtDIR7.Text, Len(txtDIR7.Text), 1) <> "\" Then txtDIR7.Text += "\"
        End If
        If Not blnEdit_Mode Then
            ' Set 7 has a single follower, set 8.
            txtDIR8.Text = txtDIR7.Text
        End If
    End Sub
    Private Sub txtDIR8_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIR8.Leave
        ' The last set has no later sets. It only adds the trailing backslash and does not check
        ' blnEdit_Mode.
        If Len(txtDIR8.Text) > 3 Then
            If Mid(txtDIR8.Text, Len(txtDIR8.Text), 1) <> "\" Then txtDIR8.Text += "\"
        End If
    End Sub

    'Check file size
    Private Sub txtSize1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSize1.Enter
        ' Stores the number of the size box that gained focus, 1 to 8, in the shared
        ' intSize_IN_Focused.
        intSize_IN_Focused = 1
    End Sub
    Private Sub txtSize2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSize2.Enter
        intSize_IN_Focused = 2
    End Sub
    Private Sub txtSize3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSize3.Enter
        ' The third size box reports 3. The number matches the box's suffix.
        intSize_IN_Focused = 3
    End Sub
    Private Sub txtSize4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSize4.Enter
        intSize_IN_Focused = 4
    End Sub
    Private Sub txtSize5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSize5.Enter
        ' Tabbing into the fifth size box sets the value to 5, replacing any earlier number.
        intSize_IN_Focused = 5
    End Sub
    Private Sub txtSize6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSize6.Enter
        intSize_IN_Focused = 6
    End Sub
    Private Sub txtSize7_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSize7.Enter
        ' The seventh box reports 7 and keeps that value until a Leave resets it.
        intSize_IN_Focused = 7
    End Sub
    Private Sub txtSize8_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSize8.Enter
        intSize_IN_Focused = 8
    End Sub
    ''' <summary>
    ''' One handler covers all eight Leave events. It sets intSize_IN_Focused back to 0, the value
    ''' for "no size box has focus".
    ''' </summary>
    Private Sub txtSize_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSize1.Leave, txtSize2.Leave, txtSize3.Leave, txtSize4.Leave, txtSize5.Leave, txtSize6.Leave, txtSize7.Leave, txtSize8.Leave
        intSize_IN_Focused = 0
    End Sub

End Class
