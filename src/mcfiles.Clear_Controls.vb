' Puts the form back into a blank state for eight identical rows of file controls, numbered 1 to
' 8, and empties the nine-slot strMCFTag and strFile_Data arrays. Each row resets the same way:
' the directory becomes c:\, the file name is emptied, the size shows "0", and the encrypted and
' compressed button captions show 0. The pool selection is also dropped, and the type combo is
' refilled with the same ten extensions and left unselected. Nothing is read or returned; the
' method only writes to fields and controls.
Partial Public Class mcfiles
    Inherits System.Windows.Forms.Form

    Private Sub Clear_Controls()
        ' Indices 0 through 8 are written, so strMCFTag must already hold at least nine elements,
        ' or the first out-of-range write throws IndexOutOfRangeException.
        strMCFTag(0) = ""
        strMCFTag(1) = ""
        strMCFTag(2) = ""
        strMCFTag(3) = ""
        strMCFTag(4) = ""
        strMCFTag(5) = ""
        strMCFTag(6) = ""
        strMCFTag(7) = ""
        strMCFTag(8) = ""

        ' strFile_Data has the same nine-element precondition as strMCFTag.
        strFile_Data(0) = ""
        strFile_Data(1) = ""
        strFile_Data(2) = ""
        strFile_Data(3) = ""
        strFile_Data(4) = ""
        strFile_Data(5) = ""
        strFile_Data(6) = ""
        strFile_Data(7) = ""
        strFile_Data(8) = ""

        ' Row 1 starts at the drive root rather than an empty path. Every later row uses this same
        ' default.
        txtDIR1.Text = "c:\"
        txtFileName1.Clear()
        txtSize1.Text = "0"
        ' The integer 0 is converted to the caption "0" by Visual Basic's implicit conversion, so
        ' the button shows the same text as the size box.
        btnEncrypted1.Text = 0
        btnCompressed1.Text = 0
        ' SelectedIndex -1 drops any chosen pool entry. Setting Text to empty afterwards also
        ' blanks text that an editable control would otherwise keep.
        lstPool1.SelectedIndex = -1
        lstPool1.Text = ""


        ' Clearing the list first stops repeated calls from piling up duplicates; without it, each
        ' reset would add another ten entries.
        txtType1.Items.Clear()
        txtType1.Items.Add(".bin")
        txtType1.Items.Add(".dat")
        txtType1.Items.Add(".dll")
        txtType1.Items.Add(".exe")
        txtType1.Items.Add(".hlp")
        txtType1.Items.Add(".ocx")
        txtType1.Items.Add(".sys")
        txtType1.Items.Add(".txt")
        txtType1.Items.Add(".pdf")
        txtType1.Items.Add(".eml")
        ' Deselecting after the refill leaves no extension chosen. The empty Text then clears the
        ' edit box, so the row shows no type until the user picks one.
        txtType1.SelectedIndex = -1
        txtType1.Text = ""

        ' Row 2 repeats row 1's reset, so any change to the defaults must be made in all eight
        ' blocks to keep the rows consistent.
        txtDIR2.Text = "c:\"
        txtFileName2.Clear()
        txtSize2.Text = "0"
        btnEncrypted2.Text = 0
        btnCompressed2.Text = 0
        lstPool2.SelectedIndex = -1
        lstPool2.Text = ""

        ' The extension list is rebuilt per row from the same ten literals, in the same order, so
        ' index positions match across all eight type combos.
        txtType2.Items.Clear()
        txtType2.Items.Add(".bin")
        txtType2.Items.Add(".dat")
        txtType2.Items.Add(".dll")
        txtType2.Items.Add(".exe")
        txtType2.Items.Add(".hlp")
        txtType2.Items.Add(".ocx")
        txtType2.Items.Add(".sys")
        txtType2.Items.Add(".txt")
        txtType2.Items.Add(".pdf")
        txtType2.Items.Add(".eml")
        txtType2.SelectedIndex = -1
        txtType2.Text = ""

        txtDIR3.Text = "c:\"
        txtFileName3.Clear()
        txtSize3.Text = "0"
        btnEncrypted3.Text = 0
        btnCompressed3.Text = 0
        lstPool3.SelectedIndex = -1
        lstPool3.Text = ""

        txtType3.Items.Clear()
        txtType3.Items.Add(".bin")
        txtType3.Items.Add(".dat")
        txtType3.Items.Add(".dll")
        txtType3.Items.Add(".exe")
        txtType3.Items.Add(".hlp")
        txtType3.Items.Add(".ocx")
        txtType3.Items.Add(".sys")
        txtType3.Items.Add(".txt")
        txtType3.Items.Add(".pdf")
        txtType3.Items.Add(".eml")
        txtType3.SelectedIndex = -1
        txtType3.Text = ""

        ' Row 4 follows the same reset sequence as the rows before it.
        txtDIR4.Text = "c:\"
        txtFileName4.Clear()
        txtSize4.Text = "0"
        btnEncrypted4.Text = 0
        btnCompressed4.Text = 0
        lstPool4.SelectedIndex = -1
        lstPool4.Text = ""

        txtType4.Items.Clear()
        txtType4.Items.Add(".bin")
        txtType4.Items.Add(".dat")
        txtType4.Items.Add(".dll")
        txtType4.Items.Add(".exe")
        txtType4.Items.Add(".hlp")
        txtType4.Items.Add(".ocx")
        txtType4.Items.Add(".sys")
        txtType4.Items.Add(".txt")
        txtType4.Items.Add(".pdf")
        txtType4.Items.Add(".eml")
        txtType4.SelectedIndex = -1
        txtType4.Text = ""

        txtDIR5.Text = "c:\"
        txtFileName5.Clear()
        txtSize5.Text = "0"
        btnEncrypted5.Text = 0
        btnCompressed5.Text = 0
        lstPool5.SelectedIndex = -1
        lstPool5.Text = ""

        txtType5.Items.Clear()
        txtType5.Items.Add(".bin")
        txtType5.Items.Add(".dat")
        txtType5.Items.Add(".dll")
        txtType5.Items.Add(".exe")
        txtType5.Items.Add(".hlp")
        txtType5.Items.Add(".ocx")
        txtType5.Items.Add(".sys")
        txtType5.Items.Add(".txt")
        txtType5.Items.Add(".pdf")
        txtType5.Items.Add(".eml")
        txtType5.SelectedIndex = -1
        txtType5.Text = ""

        ' Row 6 follows the same order: path, name, size, flags, pool, then type list.
        txtDIR6.Text = "c:\"
        txtFileName6.Clear()
        txtSize6.Text = "0"
        btnEncrypted6.Text = 0
        btnCompressed6.Text = 0
        lstPool6.SelectedIndex = -1
        lstPool6.Text = ""

        txtType6.Items.Clear()
        txtType6.Items.Add(".bin")
        txtType6.Items.Add(".dat")
        txtType6.Items.Add(".dll")
        txtType6.Items.Add(".exe")
        txtType6.Items.Add(".hlp")
        txtType6.Items.Add(".ocx")
        txtType6.Items.Add(".sys")
        txtType6.Items.Add(".txt")
        txtType6.Items.Add(".pdf")
        txtType6.Items.Add(".eml")
        txtType6.SelectedIndex = -1
        txtType6.Text = ""

        txtDIR7.Text = "c:\"
        txtFileName7.Clear()
        txtSize7.Text = "0"
        btnEncrypted7.Text = 0
        btnCompressed7.Text = 0
        lstPool7.SelectedIndex = -1
        lstPool7.Text = ""

        txtType7.Items.Clear()
        txtType7.Items.Add(".bin")
        txtType7.Items.Add(".dat")
        txtType7.Items.Add(".dll")
        txtType7.Items.Add(".exe")
        txtType7.Items.Add(".hlp")
        txtType7.Items.Add(".ocx")
        txtType7.Items.Add(".sys")
        txtType7.Items.Add(".txt")
        txtType7.Items.Add(".pdf")
        txtType7.Items.Add(".eml")
        txtType7.SelectedIndex = -1
        txtType7.Text = ""

        ' Row 8 is the last row reset; no control beyond the eighth set is touched.
        txtDIR8.Text = "c:\"
        txtFileName8.Clear()
        txtSize8.Text = "0"
        btnEncrypted8.Text = 0
        btnCompressed8.Text = 0
        lstPool8.SelectedIndex = -1
        lstPool8.Text = ""

        txtType8.Items.Clear()
        txtType8.Items.Add(".bin")
        txtType8.Items.Add(".dat")
        txtType8.Items.Add(".dll")
        txtType8.Items.Add(".exe")
        txtType8.Items.Add(".hlp")
        txtType8.Items.Add(".ocx")
        txtType8.Items.Add(".sys")
        txtType8.Items.Add(".txt")
        txtType8.Items.Add(".pdf")
        txtType8.Items.Add(".eml")
        txtType8.SelectedIndex = -1
        ' After this line every type combo holds exactly ten items with none selected and no text.
        txtType8.Text = ""

    End Sub

End Class
