' Saves the in-memory company table to the company database file as encrypted text, one header
' line and then one fixed-width line for each active record. db_Data_Companies walks
' GDM.Data_Companies using the shared cursor GDM.idxData_Companies. It pads each field to a set
' width through GDM.Inflate.Inflate and passes every line, the header included, through
' GDM.RFE.Encrypt with the same intData_Companies_Recursions count. The cursor is set to zero
' before and after the walk, so it reads zero once this returns normally.
Option Explicit On
Imports System.IO

Partial Public Module DBAdapter
#Region " Shared Variables "

#End Region
#Region " Database I/O "
   
    Partial Public Class Write_Database

#Region " Data_Companies Database "

        ''' <summary>
        ''' Takes no arguments and returns nothing; the field order and widths below fix the line
        ''' layout, so changing either changes what the file holds for any code that parses it.
        ''' </summary>
        Public Sub db_Data_Companies()
            ' The loop indexes through this shared field rather than a local, so it must start at
            ' 0 here or the walk would begin wherever other code left it.
            GDM.idxData_Companies = 0
            ' The path is plain concatenation with no separator added, so strDatabase_DIR has to
            ' end in one; this StreamWriter constructor replaces any existing file rather than
            ' appending.
            Dim objWriter As New StreamWriter(GDM.strDatabase_DIR & strData_Companies_FileName)
            ' The header is encrypted with the same recursion count as the data lines, so every
            ' line in the file goes through the same transformation.
            objWriter.WriteLine(GDM.RFE.Encrypt(DBAdapter.strData_Companies_Field_Headers, intData_Companies_Recursions))
            ' Do...Loop Until tests at the bottom, so the body runs once before any check and the
            ' array needs at least one element; an empty array makes index 0 out of range.
            Do
                ' Inactive records produce no line at all, not a blank one, so the file holds one
                ' line per active record plus the header.
                If GDM.Data_Companies(GDM.idxData_Companies).blnActive_Record Then
                    Dim strLine As String = ""
                    ' The boolean goes through cbln_to_int and CStr before padding to width 3. If
                    ' Inflate returns exactly the width it is given, each line is
                    ' 3+30+7×20+10+40×3 = 303 characters before encryption.
                    strLine &= GDM.Inflate.Inflate(CStr(DBAdapter.cbln_to_int(GDM.Data_Companies(GDM.idxData_Companies).blnGame_Company)), 3, False, " "c)
                    ' The name gets 30 positions, the widest field in the line.
                    strLine &= GDM.Inflate.Inflate(GDM.Data_Companies(GDM.idxData_Companies).strName, 30, False, " "c)
                    ' The sector, the three agents and the four servers that follow each get 20
                    ' positions.
                    strLine &= GDM.Inflate.Inflate(GDM.Data_Companies(GDM.idxData_Companies).strSector, 20, False, " "c)
                    strLine &= GDM.Inflate.Inflate(GDM.Data_Companies(GDM.idxData_Companies).strAgent1, 20, False, " "c)
                    strLine &= GDM.Inflate.Inflate(GDM.Data_Companies(GDM.idxData_Companies).strAgent2, 20, False, " "c)
                    strLine &= GDM.Inflate.Inflate(GDM.Data_Companies(GDM.idxData_Companies).strAgent3, 20, False, " "c)
                    strLine &= GDM.Inflate.Inflate(GDM.Data_Companies(GDM.idxData_Companies).strServer1, 20, False, " "c)
                    strLine &= GDM.Inflate.Inflate(GDM.Data_Companies(GDM.idxData_Companies).strServer2, 20, False, " "c)
                    strLine &= GDM.Inflate.Inflate(GDM.Data_Companies(GDM.idxData_Companies).strServer3, 20, False, " "c)
                    strLine &= GDM.Inflate.Inflate(GDM.Data_Companies(GDM.idxData_Companies).strServer4, 20, False, " "c)
                    ' Assets is the only field given 10 positions.
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).intAssets), 10, False, " "c)
                    ' Aff1 through Aff40 follow in numeric order, 3 positions each, so 120
                    ' positions close the line.
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff1), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff2), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff3), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff4), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff5), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff6), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff7), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff8), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff9), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff10), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff11), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff12), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff13), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff14), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff15), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff16), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff17), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff18), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff19), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff20), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff21), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff22), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff23), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff24), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff25), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff26), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff27), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff28), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff29), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff30), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff31), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff32), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff33), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff34), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff35), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff36), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff37), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff38), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff39), 3, False, " "c)
                    strLine &= GDM.Inflate.Inflate(CStr(GDM.Data_Companies(GDM.idxData_Companies).Aff40), 3, False, " "c)
                    ' The whole assembled line is encrypted as one unit, not field by field.
                    objWriter.WriteLine(GDM.RFE.Encrypt(strLine, intData_Companies_Recursions))
                End If
                ' The cursor advances for every record, active or skipped, so the loop ends after
                ' exactly GetLength(0) passes.
                GDM.idxData_Companies += 1
            Loop Until GDM.idxData_Companies = GDM.Data_Companies.GetLength(0)
            ' Resetting here leaves the shared cursor at 0 for whatever reads it next, matching
            ' the reset at the start.
            GDM.idxData_Companies = 0
            ' Closing flushes the buffered lines and releases the file, so the output is only
            ' complete on disk once this call has run.
            objWriter.Close()
        End Sub

#End Region '______End Data_Companies Database

    End Class

#End Region '____________________________________ End Writing to Database
End Module
