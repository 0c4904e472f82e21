' Copies each of four affiliation scroll bars (37 to 40) into the matching field of the company
' record at idxData_Companies, then recolors that affiliation's label from the stored value. All
' four handlers share Data_Companies and idxData_Companies, so the index must point at a valid
' record before any scroll event fires.
Partial Public Class company
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblcomp40 As System.Windows.Forms.Label
    Friend WithEvents lblcomp39 As System.Windows.Forms.Label
    Friend WithEvents lblcomp38 As System.Windows.Forms.Label
    Friend WithEvents lblcomp37 As System.Windows.Forms.Label

    Private Sub aff37_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles aff37.Scroll
        ' CShort raises an OverflowException if the scroll value falls outside the Short range.
        Data_Companies(idxData_Companies).Aff37 = CShort(aff37.Value)
        ' The color is taken from the stored field, not from the scroll bar, so the label shows
        ' what was actually saved.
        lblcomp37.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff37)

    End Sub

    Private Sub aff38_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles aff38.Scroll
        Data_Companies(idxData_Companies).Aff38 = CShort(aff38.Value)
        lblcomp38.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff38)

    End Sub
    Private Sub aff39_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles aff39.Scroll
        Data_Companies(idxData_Companies).Aff39 = CShort(aff39.Value)
        lblcomp39.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff39)

    End Sub
    Private Sub aff40_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles aff40.Scroll
        Data_Companies(idxData_Companies).Aff40 = CShort(aff40.Value)
        lblcomp40.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff40)

    End Sub
End Class
