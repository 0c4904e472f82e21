' Runs a simulation of companies funding missions against one another and draws the results on
' four switchable picture boxes. Company rows and a 41-by-41 matrix of how each company views each
' other are copied into form fields. btnProccess_Click then calls Generate_Dynamic_Missions again
' and again. Each call picks a funder weighted by assets and a target, moves assets, shifts views,
' and may start a retaliation by calling itself. The shared index i serves as the cursor for
' Nav_Companies, Search_Companies and most helpers, so loops over i depend on helpers that save
' and restore it. The paint handlers read the same fields to draw listings, the view matrix,
' groups, market shares and scores.
Imports Tools.Tools

Public Class statistics
    ''' <summary>
    ''' Working copy of one company. Slots fill from index 0 in load order, so the first slot with
    ''' blnActive_Record False marks the end of the list for every paint loop. intAssets is capped
    ''' at 999 when a peer gains and set to 0 when a mission bankrupts the company. blnIS_Bankrupt
    ''' is set False only by a reload.
    ''' </summary>
    Public Structure sctCompanies
        Public blnActive_Record As Boolean
        Public blnIS_Bankrupt As Boolean
        Public blnGame_Company As Boolean
        Public strName As String
        Public strSector As String
        Public intAssets As Short
    End Structure

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' 41 slots, but the scans stop at index 39 (GetLength(0) - 2), so slot 40 is never listed or
    ''' scored.
    ''' </summary>
    Dim Companies(40) As sctCompanies
    ''' <summary>
    ''' View matrix. AFF(v + 1, t + 1) is how the company in slot v sees the one in slot t. Row and
    ''' column 0 keep the neutral 50 set on load. Mission code clamps changed values to 1..99, and
    ''' the counting functions read 60, 70 and 80 and above as bands of liking, and 40, 30 and 20
    ''' and below as bands of dislike.
    ''' </summary>
    Dim AFF(40, 40) As Short
    ''' <summary>
    ''' Percent of assets a target loses, indexed by mission level 1 to 19 and rising from 3 to 25.
    ''' Example: level 12 gives 12, so a target holding 200 loses 24.
    ''' </summary>
    Dim intMarket_Loss(100) As Short
    ''' <summary>
    ''' Shared record cursor. Nav_Companies and Search_Companies move it, and the paint loops use it
    ''' as their loop variable. Leaders_Sector, Score_Affiliation, Total_Friends, Total_Enemies,
    ''' Total_Allies and Total_Rivals read it as the company under test. The helpers that loop over
    ''' it themselves save and restore it.
    ''' </summary>
    Dim i As Short
    ''' <summary>
    ''' Selected matrix cell: intCursor_Y is the selected row slot and intCursor_X the 1-based
    ''' column number. picAffiliations_Click sets both to -1 while a run is going, so no highlight
    ''' matches.
    ''' </summary>
    Dim intCursor_X As Short
    Dim intCursor_Y As Short
    ''' <summary>
    ''' Layout values set in statistics_Load from the heading rectangles; each row of every view
    ''' sits at (Row_Height + 1) * slot + Y_Start.
    ''' </summary>
    Dim Y_Start As Short
    Dim X_Start As Short
    Dim Row_Height As Short
    Dim Comp_Names As New Rectangle
    Dim Assets As New Rectangle
    ''' <summary>
    ''' Run totals drawn under the listing. btnProccess_Click zeroes them once per click, so they
    ''' add up over all batches of that click.
    ''' </summary>
    Dim Internal_Sector_Missions As Integer
    Dim Total_Retaliations As Integer
    Dim Level1_Associations As Integer
    Dim Level2_Associations As Integer
    Dim Level3_Associations As Integer

    Private Sub statistics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        intMarket_Loss(1) = 3
        intMarket_Loss(2) = 4
        intMarket_Loss(3) = 4
        intMarket_Loss(4) = 5
        intMarket_Loss(5) = 6
        intMarket_Loss(6) = 7
        intMarket_Loss(7) = 8
        intMarket_Loss(8) = 8
        intMarket_Loss(9) = 9
        intMarket_Loss(10) = 10
        intMarket_Loss(11) = 11
        intMarket_Loss(12) = 12
        intMarket_Loss(13) = 13
        intMarket_Loss(14) = 14
        intMarket_Loss(15) = 16
        intMarket_Loss(16) = 18
        intMarket_Loss(17) = 20
        intMarket_Loss(18) = 22
        intMarket_Loss(19) = 25
        intMarket_Loss(50) = 6

        ' With these values the Assets column starts at X 260, the first data row at Y 26, and the
        ' matrix or extra columns at X 305. Slot 3, for example, is drawn at Y 17 * 3 + 26 = 77.
        Comp_Names.X = 5
        Comp_Names.Width = 255
        Comp_Names.Height = 16
        Comp_Names.Y = 10
        Assets.X = Comp_Names.X + Comp_Names.Width
        Assets.Width = 30
        Assets.Height = Comp_Names.Height
        Assets.Y = Comp_Names.Y

        Y_Start = Comp_Names.Y + Comp_Names.Height
        X_Start = Comp_Names.X + Comp_Names.Width + Assets.Width + 15
        Row_Height = Comp_Names.Height

        btnAffiliation_Groups.Image = pie_chart
        btnAffiliations.Image = plot
        btnMarket_Capital.Image = bankrupt
        btnDomination.Image = graph

        ' Fills Companies and AFF before the first paint. cmbMissions.Text is later read through
        ' CInt as the mission count per batch, so the selected item must be a whole number.
        Download_Data_Companies()
        cmbMissions.SelectedIndex = 0
    End Sub

    Private Sub statistics_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Stacks all four picture boxes in the same place below Proccessing_Times at full form
        ' width; the view buttons keep only one of them visible.
        picMarket_Value.Left = 0
        picAffiliations.Left = 0
        picAffiliation_Groups.Left = 0
        picDomination.Left = 0
        picMarket_Value.Top = Proccessing_Times.Top + Proccessing_Times.Height
        picAffiliations.Top = Proccessing_Times.Top + Proccessing_Times.Height
        picAffiliation_Groups.Top = Proccessing_Times.Top + Proccessing_Times.Height
        picDomination.Top = Proccessing_Times.Top + Proccessing_Times.Height
        picMarket_Value.Width = Me.Width
        picAffiliations.Width = Me.Width
        picAffiliation_Groups.Width = Me.Width
        picDomination.Width = Me.Width
        picMarket_Value.Height = Me.Height - picMarket_Value.Top
        picAffiliations.Height = Me.Height - picAffiliations.Top
        picAffiliation_Groups.Height = Me.Height - picAffiliation_Groups.Top
        picDomination.Height = Me.Height - picAffiliation_Groups.Top
    End Sub

    ''' <summary>
    ''' Draws the listing shared by all four views: headings, then one bar per active slot with the
    ''' 1-based number, the name cut to 26 characters and the assets. The bar is dark red for a
    ''' bankrupt company and grey otherwise. Each box also has its own paint handler that draws to
    ''' the right of this listing on the same surface.
    ''' </summary>
    Private Sub Paint_Company_Listings(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picAffiliations.Paint, picDomination.Paint, picAffiliation_Groups.Paint, picMarket_Value.Paint
        Dim fnt As Font
        Dim fb As SolidBrush
        Dim fg As SolidBrush
        Dim Y As Short

        fnt = New Font("Courier New", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        fg = New SolidBrush(Color.FromArgb(64, 0, 0))
        fb = New SolidBrush(Color.FromArgb(64, 64, 64))

        'Draw Column Headings
        e.Graphics.DrawString("Company Names", fnt, Brushes.Navy, Comp_Names.X, Comp_Names.Y)
        e.Graphics.DrawString("Assets", fnt, Brushes.Navy, Assets.X - 12, Assets.Y)

        'List Values
        For i = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                ' Example: slot 2 draws at Y 17 * 2 + 26 = 60.
                Y = ((Row_Height + 1) * i) + Y_Start
                If Companies(i).blnIS_Bankrupt Then
                    e.Graphics.FillRectangle(fg, Comp_Names.X, Y, Assets.X + Assets.Width, Comp_Names.Height)
                Else
                    e.Graphics.FillRectangle(fb, Comp_Names.X, Y, Assets.X + Assets.Width, Comp_Names.Height)
                End If

                e.Graphics.DrawString(PadLeft.Pad(CStr(i + 1), 2) & ") " & Truncate.Truncate(Companies(i).strName, 26), fnt, Brushes.WhiteSmoke, Comp_Names.X, Y)
                e.Graphics.DrawString("$" & CStr(Companies(i).intAssets), fnt, Brushes.WhiteSmoke, Assets.X, Y)
            Else
                ' The run totals start on the row the first inactive slot would have used.
                Y = ((Row_Height + 1) * i) + Y_Start
                ' total_generate_missions counts every mission run since the click, across batches
                ' and including retaliation missions, since Generate_Dynamic_Missions adds one for
                ' each mission it completes.
                e.Graphics.DrawString("Batch " & total_generate_missions, fnt, Brushes.Navy, Comp_Names.X, Y)
                Y = ((Row_Height + 1) * (i + 1)) + Y_Start
                e.Graphics.DrawString(Inflate.Inflate(CStr(Internal_Sector_Missions), 8, False, " "c), fnt, Brushes.Navy, Comp_Names.X, Y)
                e.Graphics.DrawString("Total Internal Sector Missions", verdana, Brushes.Navy, Comp_Names.X + 60, Y)
                Y = ((Row_Height + 1) * (i + 2)) + Y_Start
                e.Graphics.DrawString(Inflate.Inflate(CStr(Total_Retaliations), 8, False, " "c), fnt, Brushes.Navy, Comp_Names.X, Y)
                e.Graphics.DrawString("Total Affiliate Retaliations", verdana, Brushes.Navy, Comp_Names.X + 60, Y)
                Y = ((Row_Height + 1) * (i + 3)) + Y_Start
                e.Graphics.DrawString(Inflate.Inflate(CStr(Level1_Associations), 8, False, " "c), fnt, Brushes.Navy, Comp_Names.X, Y)
                e.Graphics.DrawString("Total Level 1 Cross Associations ", verdana, Brushes.Navy, Comp_Names.X + 60, Y)
                Y = ((Row_Height + 1) * (i + 4)) + Y_Start
                e.Graphics.DrawString(Inflate.Inflate(CStr(Level2_Associations), 8, False, " "c), fnt, Brushes.Navy, Comp_Names.X, Y)
                e.Graphics.DrawString("Total Level 2 Cross Associations ", verdana, Brushes.Navy, Comp_Names.X + 60, Y)
                Y = ((Row_Height + 1) * (i + 5)) + Y_Start
                e.Graphics.DrawString(Inflate.Inflate(CStr(Level3_Associations), 8, False, " "c), fnt, Brushes.Navy, Comp_Names.X, Y)
                e.Graphics.DrawString("Total Level 3 Cross Associations ", verdana, Brushes.Navy, Comp_Names.X + 60, Y)
                ' Exit For ends the loop after the totals, so when all 40 scanned slots are active
                ' no totals are drawn.
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Draws the view matrix: column numbers across the top, then for each active row slot one
    ''' 16-pixel square per company. Each square is colored by Affiliation_Color of that row's view,
    ''' or black for a bankrupt row. Selection highlights are laid over it, a legend goes under the
    ''' last row, and with groups on, members' shared cells are recolored.
    ''' </summary>
    Private Sub picAffiliations_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picAffiliations.Paint
        Dim fnt As Font
        Dim fb As SolidBrush
        Dim rect As Rectangle
        Dim Groups(120) As String
        Dim c As Short
        Dim Y_Adj As Short
        Dim grp As Short
        Dim x As Short
        Dim z As Short

        fnt = New Font("Courier New", 7.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' fb is a strong translucent white for the selected cell and its mirror; back, made per
        ' cell, is a fainter white for the rest of the selected row and column.
        fb = New SolidBrush(Color.FromArgb(200, 255, 255, 255))
        rect = New Rectangle
        Y_Adj = Y_Start
        rect.Width = 16
        rect.Height = Comp_Names.Height

        For c = 1 To intData_Companies_Records
            ' Column c starts at X 17 * (c - 1) + X_Start, so column 3 starts at 339.
            rect.X = ((rect.Width + 1) * (c - 1)) + X_Start
            e.Graphics.DrawString(CStr(c), fnt, Brushes.Navy, rect.X, Comp_Names.Y)
        Next c
        For i = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                Y_Adj = ((Row_Height + 1) * i) + Y_Start
                For c = 1 To intData_Companies_Records
                    Dim back As SolidBrush
                    Dim fore As SolidBrush
                    back = New SolidBrush(Color.FromArgb(100, 255, 255, 255))
                    rect.X = ((rect.Width + 1) * (c - 1)) + X_Start
                    rect.Y = ((Row_Height + 1) * i) + Y_Start
                    If Companies(i).blnIS_Bankrupt Then
                        fore = New SolidBrush(Color.Black)
                        e.Graphics.FillRectangle(fore, rect)
                    Else
                        ' Row slot i reads AFF row i + 1 and column c, so each square is company
                        ' i's view of the company in slot c - 1.
                        fore = New SolidBrush(Affiliation_Color(AFF(i + 1, c)))
                        e.Graphics.FillRectangle(fore, rect)
                    End If
                    ' Highlights the clicked square and its mirror across the diagonal (row
                    ' intCursor_X - 1, column intCursor_Y + 1). The rest of the selected row and
                    ' the column for the same company are faded. Example: selecting row 2, column
                    ' 5 also marks row 4, column 3, and fades row 2 and column 3.
                    If intCursor_Y = i And intCursor_X = c Then
                        e.Graphics.FillRectangle(fb, rect)
                    ElseIf intCursor_X - 1 = i And intCursor_Y + 1 = c Then
                        e.Graphics.FillRectangle(fb, rect)
                    ElseIf intCursor_Y = i Then
                        e.Graphics.FillRectangle(back, rect)
                    ElseIf intCursor_Y + 1 = c Then
                        e.Graphics.FillRectangle(back, rect)
                    End If
                    back.Dispose()
                    fore.Dispose()
                Next c
            Else
                Dim fnt1 As Font
                Dim fb1 As SolidBrush
                fnt1 = New Font("Courier New", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                fb1 = New SolidBrush(Color.FromArgb(50, 50, 50))
                ' The legend starts one row below the first inactive slot at X 355, beside the
                ' totals that Paint_Company_Listings draws in the same rows.
                Y_Adj = ((Row_Height + 1) * (i + 1)) + Y_Start
                e.Graphics.DrawString("Red = Hostile", fnt1, Brushes.Red, Comp_Names.X + 350, Y_Adj)
                Y_Adj = ((Row_Height + 1) * (i + 2)) + Y_Start
                e.Graphics.DrawString("Grey = Neutral", fnt1, fb1, Comp_Names.X + 350, Y_Adj)
                Y_Adj = ((Row_Height + 1) * (i + 3)) + Y_Start
                e.Graphics.DrawString("Blue = Friendly", verdana, Brushes.Blue, Comp_Names.X + 350, Y_Adj)
                Exit For
            End If
        Next i
        ' Group overlay. Each group from Identify_Groups is a colon-separated list of 0-based
        ' slots. For every pair of members, both cells of the pair, each one's view of the other,
        ' are painted in the group's color. The first 11 groups get their own colors and later
        ' ones WhiteSmoke.
        If blnShow_Groups Then
            Identify_Groups(Groups)
            For grp = 0 To Groups.GetLength(0) - 2
                Dim ParseList(10) As String
                Dim brush1 As Brush
                If grp = 0 Then
                    brush1 = Brushes.Yellow
                ElseIf grp = 1 Then
                    brush1 = Brushes.Lime
                ElseIf grp = 2 Then
                    brush1 = Brushes.Orange
                ElseIf grp = 3 Then
                    brush1 = Brushes.Cyan
                ElseIf grp = 4 Then
                    brush1 = Brushes.Violet
                ElseIf grp = 5 Then
                    brush1 = Brushes.DarkOrange
                ElseIf grp = 6 Then
                    brush1 = Brushes.SlateGray
                ElseIf grp = 7 Then
                    brush1 = Brushes.PeachPuff
                ElseIf grp = 8 Then
                    brush1 = Brushes.Purple
                ElseIf grp = 9 Then
                    brush1 = Brushes.SteelBlue
                ElseIf grp = 10 Then
                    brush1 = Brushes.Khaki
                Else
                    brush1 = Brushes.WhiteSmoke
                End If
                If Groups(grp) <> "" Then
                    ' Parse_to_Array splits the group into ParseList. Blank entries are skipped,
                    ' and the string fields take part in the position arithmetic through implicit
                    ' conversion to numbers.
                    If Parse_to_Array(Groups(grp), ParseList, ":") Then
                        For x = 0 To ParseList.GetLength(0) - 1
                            If ParseList(x) <> "" Then
                                For z = (x + 1) To ParseList.GetLength(0) - 1
                                    If ParseList(z) <> "" Then
                                        ' Member slot m maps to column m + 1 at X 17 * m + X_Start
                                        ' and to row slot m at Y 17 * m + 26, the same Y as the
                                        ' listing rows. Example: members 0 and 2 paint row 2,
                                        ' column 1, and row 0, column 3.
                                        rect.X = ((rect.Width + 1) * (ParseList(x))) + X_Start
                                        rect.Y = ((Row_Height + 1) * (ParseList(z))) + 10 + Row_Height
                                        e.Graphics.FillRectangle(brush1, rect)
                                        rect.X = ((rect.Width + 1) * (ParseList(z))) + X_Start
                                        rect.Y = ((Row_Height + 1) * (ParseList(x))) + 10 + Row_Height
                                        e.Graphics.FillRectangle(brush1, rect)
                                    End If
                                Next z
                            End If
                        Next x
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Shows each group as a strip of 11 squares, one per ParseList entry. A member's square shows
    ''' its 1-based number on a color from Membership_Affiliation_Color, and unused entries are
    ''' dark. Strips run down in up to three blocks, each idxData_Companies rows tall, with the
    ''' second block 170 and the third 330 pixels right of the first. Blanked groups leave empty
    ''' rows.
    ''' </summary>
    Private Sub picAffiliation_Groups_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picAffiliation_Groups.Paint
        Dim fnt As Font
        Dim fb As SolidBrush
        Dim fg As SolidBrush
        Dim rect As Rectangle
        Dim Groups(120) As String
        Dim c As Short
        Dim SD As Short
        Dim x As Short

        fnt = New Font("Courier New", 7.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        fg = New SolidBrush(Color.FromArgb(64, 0, 0))
        fb = New SolidBrush(Color.FromArgb(64, 64, 64))
        rect = New Rectangle
        SD = All_Sectors_Total()
        rect.X = X_Start
        rect.Y = Y_Start
        rect.Width = 16
        rect.Height = 16

        Identify_Groups(Groups)
        For c = 0 To Groups.GetLength(0) - 2
            If Groups(c) <> "" Then
                Dim ParseList(10) As String
                If Parse_to_Array(Groups(c), ParseList, ":") Then
                    For x = 0 To ParseList.GetLength(0) - 1
                        ' c picks the block and the row inside it. Example: with idxData_Companies
                        ' at 20, group 23 goes to row 3 of the second block.
                        If c < idxData_Companies Then
                            rect.X = ((rect.Width + 1) * (x)) + X_Start
                            rect.Y = ((Row_Height + 1) * (c)) + Y_Start
                        ElseIf c < (idxData_Companies * 2) Then
                            rect.X = ((rect.Width + 1) * (x)) + X_Start + ((ParseList.GetLength(0) - 1) * rect.Width) + 10
                            rect.Y = ((Row_Height + 1) * (c - idxData_Companies)) + Y_Start
                        ElseIf c < (idxData_Companies * 3) Then
                            rect.X = ((rect.Width + 1) * (x)) + X_Start + ((ParseList.GetLength(0) - 1) * rect.Width * 2) + 10
                            rect.Y = ((Row_Height + 1) * (c - (idxData_Companies * 2))) + Y_Start
                        End If
                        If ParseList(x) <> "" Then
                            Dim Fill As SolidBrush
                            Fill = New SolidBrush(Membership_Affiliation_Color(ParseList, x))
                            e.Graphics.FillRectangle(Fill, rect)
                            ' ParseList(x) is a string, so + 1 converts it to a number and adds,
                            ' giving the 1-based company number.
                            e.Graphics.DrawString(ParseList(x) + 1, fnt, Brushes.WhiteSmoke, rect.X, rect.Y)
                        Else
                            Dim Empty_Fill As SolidBrush
                            Empty_Fill = New SolidBrush(Color.FromArgb(30, 30, 30))
                            e.Graphics.FillRectangle(Empty_Fill, rect)
                        End If
                    Next x
                End If
            End If
        Next c
    End Sub

    ''' <summary>
    ''' Shows each active company's share of its sector's assets and of all active assets, to one
    ''' decimal place. Example: 120 of a sector's 400 shows 30.0%, and of a 1,000 market 12.0%. A
    ''' row is red when the company is bankrupt or holds the top assets of its sector; all companies
    ''' tied for the top are red.
    ''' </summary>
    Private Sub picMarket_Value_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picMarket_Value.Paint
        Dim fnt As Font
        Dim fb As SolidBrush
        Dim fg As SolidBrush
        Dim rect As Rectangle
        Dim rect1 As Rectangle
        Dim Market_Total As Short
        Dim Y As Short

        fnt = New Font("Courier New", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        fg = New SolidBrush(Color.FromArgb(64, 0, 0))
        fb = New SolidBrush(Color.FromArgb(64, 64, 64))
        rect = New Rectangle
        rect1 = New Rectangle
        ' Market_Total is computed once per paint. Comps_Sector_Total runs per row and restores i,
        ' so the loop keeps its place.
        Market_Total = All_Sectors_Total()
        rect.X = X_Start + 20
        rect.Width = 120
        rect1.X = rect.X + rect.Width
        rect1.Width = 120

        e.Graphics.DrawString("% of Sector", fnt, Brushes.Navy, rect.X, Comp_Names.Y)
        e.Graphics.DrawString("% of Market", fnt, Brushes.Navy, rect1.X, Comp_Names.Y)
        For i = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                Y = ((Row_Height + 1) * i) + Y_Start
                rect.Y = ((Row_Height + 1) * i) + Y_Start
                rect1.Y = ((Row_Height + 1) * i) + Y_Start
                If Companies(i).blnIS_Bankrupt Then
                    e.Graphics.DrawString(FormatPercent((Companies(i).intAssets / Comps_Sector_Total(Companies(i).strSector)), 1), fnt, Brushes.Red, rect.X, Y)
                    e.Graphics.DrawString(FormatPercent((Companies(i).intAssets / Market_Total), 1), fnt, Brushes.Red, rect1.X, Y)
                ElseIf Leaders_Sector() Then
                    e.Graphics.DrawString(FormatPercent((Companies(i).intAssets / Comps_Sector_Total(Companies(i).strSector)), 1), fnt, Brushes.Red, rect.X, Y)
                    e.Graphics.DrawString(FormatPercent((Companies(i).intAssets / Market_Total), 1), fnt, Brushes.Red, rect1.X, Y)
                Else
                    e.Graphics.DrawString(FormatPercent((Companies(i).intAssets / Comps_Sector_Total(Companies(i).strSector)), 1), fnt, Brushes.Navy, rect.X, Y)
                    e.Graphics.DrawString(FormatPercent((Companies(i).intAssets / Market_Total), 1), fnt, Brushes.Navy, rect1.X, Y)
                End If
            Else
                Y = ((Row_Height + 1) * (i + 1)) + Y_Start
                e.Graphics.DrawString("Red = Company With the most capital in their sector.", verdana, Brushes.Black, Comp_Names.X + 350, Y)
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Label font shared by several paint handlers, created once with the form.
    ''' </summary>
    Dim verdana As New Font("Verdana", 8.5!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' Draws a score table. Each active company gets its Friends, Allies, Enemies and Rivals counts
    ''' and the number of groups that include it. It also gets its affiliation score (its summed
    ''' views of active, non-bankrupt companies) and its total score (that sum plus assets). Text
    ''' color ranks the total against the best total of any slot.
    ''' </summary>
    Private Sub picDomination_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picDomination.Paint
        Dim fnt As Font
        Dim fb As SolidBrush
        Dim brush1 As SolidBrush
        Dim Groups(120) As String
        Dim rect As Rectangle
        Dim rect1 As Rectangle
        Dim rect2 As Rectangle
        Dim rect3 As Rectangle
        Dim rect4 As Rectangle
        Dim rect5 As Rectangle
        Dim Best_Score As Short
        Dim Alternate_Row As Boolean
        Dim Runner_Up_Ratio As Double
        Dim Rect_Score As Rectangle
        Dim Y As Short

        fnt = New Font("Courier New", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        brush1 = New SolidBrush(Color.FromArgb(80, 80, 80))
        fb = New SolidBrush(Color.FromArgb(64, 64, 64))
        Rect_Score = New Rectangle
        ' Best_Score is the best total, and anything at or above 95% of it counts as a runner-up. A best
        ' of 2000 turns every total of 1900 or more yellow.
        Best_Score = Total_Highest_Score()
        Runner_Up_Ratio = 0.95
        rect = New Rectangle
        rect1 = New Rectangle
        rect2 = New Rectangle
        rect3 = New Rectangle
        rect4 = New Rectangle
        rect5 = New Rectangle
        rect.X = X_Start + 20
        rect.Width = 80
        rect1.X = rect.X + rect.Width
        rect1.Width = 80
        rect2.X = rect1.X + rect1.Width
        rect2.Width = 80
        rect3.X = rect2.X + rect2.Width
        rect3.Width = 80
        rect4.X = rect3.X + rect3.Width
        rect4.Width = 80
        rect5.X = rect4.X + rect4.Width
        rect5.Width = 100
        Rect_Score.X = rect5.X + rect5.Width
        Rect_Score.Width = 100

        e.Graphics.DrawString("Friends", fnt, Brushes.Navy, rect.X, Comp_Names.Y)
        e.Graphics.DrawString("Allies", fnt, Brushes.Navy, rect1.X, Comp_Names.Y)
        e.Graphics.DrawString("Enemies", fnt, Brushes.Navy, rect2.X, Comp_Names.Y)
        e.Graphics.DrawString("Rivals", fnt, Brushes.Navy, rect3.X, Comp_Names.Y)
        e.Graphics.DrawString("Groups", fnt, Brushes.Navy, rect4.X, Comp_Names.Y)
        e.Graphics.DrawString("Aff Score", fnt, Brushes.Navy, rect5.X, Comp_Names.Y)
        e.Graphics.DrawString("Total Score", fnt, Brushes.Navy, Rect_Score.X, Comp_Names.Y)
        ' Groups are found once per paint and passed to Total_Groups for every row.
        Identify_Groups(Groups)
        For i = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                Dim Aff_Score As Short
                Dim Total_Score As Short
                Dim Color_Score As Brush
                ' Score_Affiliation and the Total_ counters take the company from the shared i,
                ' which is this loop's variable.
                Aff_Score = Score_Affiliation()
                Total_Score = Aff_Score + Companies(i).intAssets
                Y = ((Row_Height + 1) * i) + Y_Start
                ' Alternate_Row alternates the row background between two greys.
                If Alternate_Row Then
                    e.Graphics.FillRectangle(brush1, X_Start, Y, Rect_Score.Left + Rect_Score.Width - X_Start, Row_Height)
                    Alternate_Row = False
                Else
                    e.Graphics.FillRectangle(fb, X_Start, Y, Rect_Score.Left + Rect_Score.Width - X_Start, Row_Height)
                    Alternate_Row = True
                End If
                ' Total_Highest_Score is recomputed per row; it saves and restores i, so this loop
                ' stays on its row. A total equal to it is blue, and that test comes before the
                ' yellow one.
                If Total_Score = Total_Highest_Score() Then
                    Color_Score = Brushes.DodgerBlue
                ElseIf Total_Score >= Best_Score * Runner_Up_Ratio Then
                    Color_Score = Brushes.Yellow
                Else
                    Color_Score = Brushes.White
                End If
                ' Friends and Enemies are weighted sums divided by 3; Allies and Rivals count
                ' mutual pairs.
                e.Graphics.DrawString(CStr(Total_Friends()), fnt, Color_Score, rect.X, Y)
                e.Graphics.DrawString(CStr(Total_Allies()), fnt, Color_Score, rect1.X, Y)
                e.Graphics.DrawString(CStr(Total_Enemies()), fnt, Color_Score, rect2.X, Y)
                e.Graphics.DrawString(CStr(Total_Rivals()), fnt, Color_Score, rect3.X, Y)
                e.Graphics.DrawString(CStr(Total_Groups(Groups, CStr(i))), fnt, Color_Score, rect4.X, Y)
                e.Graphics.DrawString(CStr(Aff_Score), fnt, Color_Score, rect5.X, Y)
                e.Graphics.DrawString(CStr(Total_Score), fnt, Color_Score, Rect_Score.X, Y)
            Else
                Y = ((Row_Height + 1) * (i + 1)) + Y_Start
                e.Graphics.DrawString("Blue = Best all around company based on affiliations total and market capital.", fnt, Brushes.Black, Comp_Names.X + 350, Y)
                Y = ((Row_Height + 1) * (i + 2)) + Y_Start
                e.Graphics.DrawString("Yellow = Runner up companies that were within 5% of the best companies score.", verdana, Brushes.Black, Comp_Names.X + 350, Y)
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Each view button repaints its box, then shows it and hides the other three.
    ''' </summary>
    Private Sub btnAffiliations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAffiliations.Click
        picAffiliations.Refresh()
        picAffiliations.Visible = True
        picAffiliation_Groups.Visible = False
        picMarket_Value.Visible = False
        picDomination.Visible = False
    End Sub

    Private Sub btnAffiliation_Groups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAffiliation_Groups.Click
        picAffiliation_Groups.Refresh()
        picAffiliation_Groups.Visible = True
        picAffiliations.Visible = False
        picMarket_Value.Visible = False
        picDomination.Visible = False
    End Sub

    Private Sub btnMarket_Capital_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarket_Capital.Click
        picMarket_Value.Refresh()
        picMarket_Value.Visible = True
        picAffiliations.Visible = False
        picAffiliation_Groups.Visible = False
        picDomination.Visible = False
    End Sub

    Private Sub btnDomination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDomination.Click
        picDomination.Refresh()
        picDomination.Visible = True
        picMarket_Value.Visible = False
        picAffiliations.Visible = False
        picAffiliation_Groups.Visible = False
    End Sub

    Dim blnShow_Groups As Boolean
    ''' <summary>
    ''' Toggles the group overlay drawn in picAffiliations_Paint. The caption shows the new state,
    ''' and only a visible affiliations box is repainted.
    ''' </summary>
    Private Sub btnDisplay_Groups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplay_Groups.Click
        If blnShow_Groups Then
            blnShow_Groups = False
            btnDisplay_Groups.Text = "Groups Off"
        Else
            blnShow_Groups = True
            btnDisplay_Groups.Text = "Groups On"
        End If
        If picAffiliations.Visible Then
            picAffiliations.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' generate_missions counts missions in the current batch and ends the batch loop;
    ''' total_generate_missions counts them for the whole click.
    ''' </summary>
    Dim generate_missions As Short
    Dim total_generate_missions As Short
    ''' <summary>
    ''' Runs Proccessing_Times.Value batches. Each batch can reload the data when chkReset is
    ''' checked, then calls Generate_Dynamic_Missions until generate_missions reaches the number in
    ''' cmbMissions. With more than one batch, the view matrix and assets are summed after each
    ''' batch and replaced by their per-batch averages at the end, so what is drawn is the mean
    ''' outcome.
    ''' </summary>
    Private Sub btnProccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProccess.Click
        Dim c As Short
        Dim d As Short
        Dim f As Short
        Dim r As Short
        Dim AFF_Temp(40, 40) As Short
        Dim Assets_Total(40) As Short
        ' Swapping the buttons and calling DoEvents lets btnStop show before the long loop starts.
        btnProccess.Visible = False
        btnStop.Visible = True
        Application.DoEvents()
        blnForced_Stop = False
        intControl_Break = 0
        total_generate_missions = 0
        Internal_Sector_Missions = 0
        Total_Retaliations = 0
        Level3_Associations = 0
        Level2_Associations = 0
        Level1_Associations = 0
        ' Counters are zeroed before this loop, so the totals sum over every batch of this click.
        For c = 0 To Proccessing_Times.Value - 1
            generate_missions = 0
            If chkReset.Checked Then
                Download_Data_Companies()
            End If
            If chkAnimate.Checked Then
                picAffiliations.Visible = True
            End If
            ' The loop ends only through generate_missions. Calls that exit early, or that use up
            ' the inner-call flag, return without counting, and the next pass tries again.
            Do While generate_missions < CInt(cmbMissions.Text)
                Generate_Dynamic_Missions(, , , c)
                ' After every 36 counted missions, intControl_Break triggers DoEvents, which is
                ' when a Stop click can set blnForced_Stop. A stop repaints all boxes and returns
                ' before any averaging, so the matrix keeps the interrupted batch's state.
                If intControl_Break > 35 Then
                    intControl_Break = 0
                    Application.DoEvents()
                    If blnForced_Stop Then
                        blnForced_Stop = False
                        Me.picAffiliations.Refresh()
                        Me.picAffiliation_Groups.Refresh()
                        Me.picMarket_Value.Refresh()
                        Me.picDomination.Refresh()
                        btnProccess.Visible = True
                        btnStop.Visible = False
                        Exit Sub
                    End If
                End If
            Loop
            If chkAnimate.Checked Then
                picAffiliations.Refresh()
                picAffiliations.Visible = True
                picAffiliation_Groups.Visible = False
                picMarket_Value.Visible = False
                picDomination.Visible = False
            End If
            ' Sums take the state at the end of each batch. Without chkReset, each batch continues
            ' from the state the previous one left.
            If Proccessing_Times.Value > 1 Then
                For d = 1 To 40
                    For f = 1 To 40
                        AFF_Temp(d, f) += AFF(d, f)
                    Next
                Next
                For r = 0 To 39
                    Assets_Total(r) += Companies(r).intAssets
                Next
            End If
            picAffiliations.Refresh()
        Next
        If Proccessing_Times.Value > 1 Then
            For d = 1 To 40
                For f = 1 To 40
                    ' Division gives a Double that rounds back to Short. Example: views of 60, 75
                    ' and 90 over three batches average 75; assets of 55 and 60 over two batches
                    ' give 57.5, stored as 58.
                    AFF(d, f) = AFF_Temp(d, f) / Proccessing_Times.Value
                Next
            Next
            For r = 0 To 39
                Companies(r).intAssets = Assets_Total(r) / Proccessing_Times.Value
            Next
        End If
        picAffiliations.Refresh()
        picAffiliation_Groups.Refresh()
        picMarket_Value.Refresh()
        picDomination.Refresh()
        btnProccess.Visible = True
        btnStop.Visible = False
    End Sub

    ''' <summary>
    ''' Only sets the flag; btnProccess_Click reads it at its next DoEvents point.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        blnForced_Stop = True
    End Sub

    ''' <summary>
    ''' Maps a click to a matrix cell. The screen position from Cursor.Position is shifted by the
    ''' form's position and the box's top offset, minus 16. The code finds the first row whose top
    ''' lies below the mouse and the first column whose left edge lies right of it, then selects the
    ''' cell just before each. A click past the last row or column leaves the selection as it was.
    ''' </summary>
    Private Sub picAffiliations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAffiliations.Click
        Dim Y_Test As Short
        ' While a run is going, the selection is cleared so no highlight matches during animation.
        If btnStop.Visible Then
            intCursor_X = -1
            intCursor_Y = -1
            picAffiliations.Refresh()
            Exit Sub
        End If
        For i = 0 To Companies.GetLength(0) - 2
            Y_Test = ((Row_Height + 1) * i) + Y_Start
            If Y_Test > Cursor.Position.Y - Me.Top - (Proccessing_Times.Top + Proccessing_Times.Height) - 16 Then
                Dim x As Short
                For x = 1 To intData_Companies_Records
                    ' 17 is the square width of 16 plus the 1-pixel gap, matching the column
                    ' layout in picAffiliations_Paint.
                    If (((17) * (x - 1)) + X_Start) > Cursor.Position.X - Me.Left Then
                        intCursor_Y = i - 1
                        intCursor_X = x - 1
                        picAffiliations.Refresh()
                        Exit Sub
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' blnLast_Was_Inner_Call limits retaliation depth, intControl_Break counts missions between
    ''' DoEvents calls, and blnForced_Stop is set by btnStop.
    ''' </summary>
    Dim blnLast_Was_Inner_Call As Boolean
    Dim intControl_Break As Short
    Dim blnForced_Stop As Boolean
    ''' <summary>
    ''' Runs one mission. The return is True only from the inner-call flag branch; every other path
    ''' leaves False. The funder is given by name or drawn with odds in proportion to assets. The
    ''' target is given by name, or drawn first from the funder's sector and then from anyone. The
    ''' target loses a percent of assets set by the mission level, sector peers split the loss, and
    ''' views shift across the matrix. With some chance an ally of the target funds a
    ''' counter-mission through a recursive call.
    ''' </summary>
    Function Generate_Dynamic_Missions(Optional ByVal strFunding_Company As String = "", Optional ByVal strTarget_Company As String = "", Optional ByVal blnInner_Call As Boolean = False, Optional ByVal idxBatch As Short = 0) As Boolean
        Dim blnFunded_Company_Found As Boolean
        Dim blnTarget_Company_Found As Boolean
        Dim Dice As Double
        Dim Neutral_Distance As Double
        Dim LC1 As Short
        Dim dblRunning_Share As Double
        Dim cnt_Active_Companies As Short
        Dim idxFunded_By As Short
        Dim idxTarget_Company As Short
        Dim idxCandidate As Short
        Dim Affiliation_Step As Short
        Dim AFF_Value As Double
        Dim Company_Loss As Short
        Dim blnRetaliation_Happened As Boolean
        Dim cnt_Retaliation_Passes As Short
        Dim Total_Assets As Short
        Dim idxOrdered As Short
        Dim sctUser_Missions_As_GSM As sctUser_Missions
        Dim cnt_Sector_Peers As Short
        Dim Sector_Target_Tries As Short
        ' Dice is drawn once per call and compared with the running asset share below to pick the
        ' funder.
        Dice = RandomNumber.Generate(0, 99.97D, 4)
        Generate_Dynamic_Missions = False
        ' Division by / gives a Double that rounds into Short: 22 companies give 4.4, so 4
        ' same-sector draws.
        Sector_Target_Tries = intData_Companies_Records / 5
        If generate_missions < CInt(cmbMissions.Text) Then
            ' A call with blnInner_Call True sets the flag and runs its mission, and any call that
            ' finds the flag already set clears it and returns True without a mission. So a
            ' retaliation's own retaliation attempt returns True at once. When a retaliation
            ' leaves the flag set, the next call from the batch loop is spent clearing it.
            If Not blnLast_Was_Inner_Call Then
                blnLast_Was_Inner_Call = blnInner_Call
            Else
                blnLast_Was_Inner_Call = False
                Generate_Dynamic_Missions = True
                Exit Function
            End If
            ' Counts companies holding at least 10 assets and marks the rest bankrupt, so a
            ' low-asset company can be marked here without having been a target.
            If Nav_Companies("first") Then
                Do
                    If Companies(i).intAssets >= 10 Then
                        cnt_Active_Companies += 1
                    Else
                        Companies(i).blnIS_Bankrupt = True
                    End If
                Loop While Nav_Companies("next")
            End If
            ' With fewer than two companies at 10 assets or more, no mission runs. Bankrupt
            ' companies never recover, so the batch ends here.
            If cnt_Active_Companies >= 2 Then
                ' A named funder found by Search_Companies leaves i on its slot. An empty name
                ' fails the search, and the funder is drawn instead.
                If Search_Companies(strFunding_Company, False, True) Then
                    If Not Companies(i).blnIS_Bankrupt Then
                        blnFunded_Company_Found = True
                        idxFunded_By = i
                        sctUser_Missions_As_GSM.strFunded_By = strFunding_Company
                    Else
                        ' A named funder that is bankrupt ends the call without a mission.
                        Exit Function
                    End If
                Else
                    If Nav_Companies("first") Then
                        Do
                            ' Bankrupt companies still count toward Total_Assets; those bankrupted
                            ' by a mission hold 0.
                            Total_Assets += Companies(i).intAssets
                        Loop While Nav_Companies("next")
                        ' The outer Do repeats the scan while the slot in idxFunded_By is
                        ' bankrupt. dblRunning_Share is not reset between passes, so a repeat pass
                        ' reaches Dice from its first company.
                        Do
                            If Nav_Companies("first") Then
                                Do
                                    ' Each company adds its percentage of total assets, and the
                                    ' first one whose running sum reaches Dice is chosen if not
                                    ' bankrupt. Example: assets of 100, 300 and 600 give sums of
                                    ' 10, 40 and 100, so a Dice of 25 picks the second. When the
                                    ' company reached is bankrupt, the scan takes the next
                                    ' non-bankrupt one, since the sum stays at or above Dice.
                                    dblRunning_Share += (Companies(i).intAssets / Total_Assets) * 100
                                    If dblRunning_Share >= Dice Then
                                        If Not Companies(i).blnIS_Bankrupt Then
                                            blnFunded_Company_Found = True
                                            idxFunded_By = i
                                            strFunding_Company = Companies(idxFunded_By).strName
                                            sctUser_Missions_As_GSM.strFunded_By = strFunding_Company
                                        End If
                                    End If
                                Loop While Not blnFunded_Company_Found AndAlso Nav_Companies("next")
                            Else
                                Exit Function
                            End If
                        Loop While Companies(idxFunded_By).blnIS_Bankrupt
                    Else
                        Exit Function
                    End If
                End If
                If blnFunded_Company_Found Then
                    ' A named, non-bankrupt target jumps straight to label 500 and skips both
                    ' random draws; a bankrupt named target ends the call.
                    If Search_Companies(strTarget_Company, False, True) Then
                        If Not Companies(i).blnIS_Bankrupt Then
                            blnTarget_Company_Found = True
                            idxTarget_Company = i
                            sctUser_Missions_As_GSM.strTarget_Company = strTarget_Company
                            GoTo 500
                        Else
                            Exit Function
                        End If
                    End If
                    ' And binds tighter than Or, so the loop stops when the tries run out or a
                    ' target was found. Only candidates in the funder's sector that are neither
                    ' bankrupt nor the funder qualify.
                    Do Until Sector_Target_Tries <= 0 Or blnTarget_Company_Found And Not idxCandidate = idxFunded_By
                        idxCandidate = RandomNumber.Generate(0, intData_Companies_Actual_Records - 1, 0)
                        If idxCandidate <> idxFunded_By Then
                            If Companies(idxCandidate).strSector <> "" Then
                                If Companies(idxCandidate).strSector = Companies(idxFunded_By).strSector Then
                                    If Not Companies(idxCandidate).blnIS_Bankrupt Then
                                        blnTarget_Company_Found = True
                                        idxTarget_Company = idxCandidate
                                        strTarget_Company = Companies(idxTarget_Company).strName
                                        sctUser_Missions_As_GSM.strTarget_Company = strTarget_Company
                                    End If
                                End If
                            End If
                        End If
                        Sector_Target_Tries -= 1
                    Loop
                    ' Fallback when no same-sector target came up: draws any named, non-bankrupt
                    ' slot whose name differs from the funder's, repeating until one is found.
                    If Not blnTarget_Company_Found Then
                        Do Until blnTarget_Company_Found
                            idxCandidate = RandomNumber.Generate(0, intData_Companies_Actual_Records - 1, 0)
                            If Companies(idxCandidate).strName <> "" Then
                                If Companies(idxCandidate).strName <> strFunding_Company Then
                                    If Not Companies(idxCandidate).blnIS_Bankrupt Then
                                        blnTarget_Company_Found = True
                                    End If
                                End If
                            End If
                        Loop
                        idxTarget_Company = idxCandidate
                        strTarget_Company = Companies(idxTarget_Company).strName
                        sctUser_Missions_As_GSM.strTarget_Company = strTarget_Company
                    End If
500:                If Companies(idxFunded_By).strSector = Companies(idxTarget_Company).strSector Then
                        ' Counted for named and drawn targets alike.
                        Internal_Sector_Missions += 1
                    End If
                    ' The funder's view is read before anything changes. Neutral_Distance measures how
                    ' far the funder's view of the target is from neutral 50, scaled to about
                    ' 0..1, so strong feeling either way gives a high mission level. A view of 20
                    ' gives (30 + 1) / 50 = 0.62 and a level of 0.62 * 18 + 1, about 12. A view of
                    ' 99 or of 1 gives level 19, and exactly 50 gives level 1.
                    AFF_Value = AFF(idxFunded_By + 1, idxTarget_Company + 1)
                    If AFF_Value = 50 Then
                        Neutral_Distance = 0
                    ElseIf AFF_Value < 50 Then
                        Neutral_Distance = (-1 * (AFF_Value - 50) + 1) / 50
                    Else
                        Neutral_Distance = ((AFF_Value - 50) + 1) / 50
                    End If
                    ' When a draw from 0 to 100 comes up 10 or less, the level is random from 1 to
                    ' 19 instead of following the view.
                    If RandomNumber.Generate(0, 100, 0) <= 10 Then
                        sctUser_Missions_As_GSM.intMission_Level = RandomNumber.Generate(1, 19, 0)
                    Else
                        sctUser_Missions_As_GSM.intMission_Level = (Neutral_Distance * 18) + 1
                    End If
                    ' The level indexes intMarket_Loss for the percent the target loses.
                    sctUser_Missions_As_GSM.intTarget_Market_Loss = intMarket_Loss(sctUser_Missions_As_GSM.intMission_Level)
                    Dim Ordered_Taker_Aff_Value(40) As Short
                    Dim Ordered_Taker_Aff_idx(40) As Short
                    ' Example: a target holding 200 at level 12 loses 12%, so 24, and keeps 176. A
                    ' target holding 10 at level 19 loses 25%, or 2.5, which CShort rounds to 2.
                    ' The 8 left is under 10, so the target is marked bankrupt, its last 8 join a
                    ' loss of 10, and its assets drop to 0.
                    Company_Loss = CShort((sctUser_Missions_As_GSM.intTarget_Market_Loss / 100) * Companies(idxTarget_Company).intAssets)
                    Companies(idxTarget_Company).intAssets -= Company_Loss
                    If Companies(idxTarget_Company).intAssets < 10 Then
                        Companies(idxTarget_Company).blnIS_Bankrupt = True
                        If Companies(idxTarget_Company).intAssets > 0 Then
                            Company_Loss += Companies(idxTarget_Company).intAssets
                        End If
                        Companies(idxTarget_Company).intAssets = 0
                    End If
                    ' Counts non-bankrupt companies in the target's sector other than the target,
                    ' matched by name; the funder counts too when it shares the sector.
                    If Nav_Companies("first") Then
                        Do
                            If Not Companies(i).blnIS_Bankrupt Then
                                If Companies(i).strName <> Companies(idxTarget_Company).strName Then
                                    If Companies(i).strSector = Companies(idxTarget_Company).strSector Then
                                        cnt_Sector_Peers += 1
                                    End If
                                End If
                            End If
                        Loop While Nav_Companies("next")
                    End If
                    If cnt_Sector_Peers > 0 Then
                        Dim Peer_Share As Short
                        ' The loss is split evenly and rounded: 24 among 3 peers gives 8 each.
                        ' Rounding and the cap of 999 mean the peers' gains can differ from the
                        ' loss.
                        Peer_Share = Company_Loss / cnt_Sector_Peers
                        If Nav_Companies("first") Then
                            Do
                                If Not Companies(i).blnIS_Bankrupt Then
                                    If Companies(i).strName <> Companies(idxTarget_Company).strName Then
                                        If Companies(i).strSector = Companies(idxTarget_Company).strSector Then
                                            Companies(i).intAssets += Peer_Share
                                            If Companies(i).intAssets > 999 Then
                                                Companies(i).intAssets = 999
                                            End If
                                        End If
                                    End If
                                End If
                            Loop While Nav_Companies("next")
                        End If
                    End If
                    ' The step grows with mission level and company count and is capped at 20.
                    ' Example: level 3 with 5 companies gives 3 / 19 * 15 + 1, about 3.4, stored
                    ' as 3; level 12 with 20 companies passes 20 and is capped.
                    Affiliation_Step = sctUser_Missions_As_GSM.intMission_Level / 19 * (intData_Companies_Records * 3) + 1
                    If Affiliation_Step > 20 Then
                        Affiliation_Step = 20
                    End If
                    ' Cross associations: each matrix row LC1 is a company whose view of the
                    ' target shifts its view of the funder. Liking the target at 80 to 89 costs
                    ' the funder 3, at 70 to 79 or 90 and above 2, and at 60 to 69 1, floored at
                    ' 1. A band acts only when its checkbox is on, and a band with its box off
                    ' does not fall through to a lower one. Rows of empty slots hold 50 from the
                    ' load and fall in no band.
                    For LC1 = 1 To 40
                        If AFF(LC1, idxTarget_Company + 1) >= 80 And AFF(LC1, idxTarget_Company + 1) < 90 Then
                            If chkLevel3.Checked Then
                                AFF(LC1, idxFunded_By + 1) -= 3
                                Level3_Associations += 1
                                If AFF(LC1, idxFunded_By + 1) < 1 Then
                                    AFF(LC1, idxFunded_By + 1) = 1
                                End If
                            End If
                        ElseIf AFF(LC1, idxTarget_Company + 1) >= 70 Then
                            If chkLevel2.Checked Then
                                AFF(LC1, idxFunded_By + 1) -= 2
                                Level2_Associations += 1
                                If AFF(LC1, idxFunded_By + 1) < 1 Then
                                    AFF(LC1, idxFunded_By + 1) = 1
                                End If
                            End If
                        ElseIf AFF(LC1, idxTarget_Company + 1) >= 60 AndAlso chkLevel1.Checked Then
                            Level1_Associations += 1
                            AFF(LC1, idxFunded_By + 1) -= 1
                            If AFF(LC1, idxFunded_By + 1) < 1 Then
                                AFF(LC1, idxFunded_By + 1) = 1
                            End If
                        End If
                        ' The mirror rule for companies hostile to the target: a view of 11 to 20
                        ' raises their view of the funder by 3, 21 to 30 or 10 and below by 2, and
                        ' 31 to 40 by 1, capped at 99. These count toward the same level totals.
                        If AFF(LC1, idxTarget_Company + 1) <= 20 And AFF(LC1, idxTarget_Company + 1) > 10 Then
                            If chkLevel3.Checked Then
                                AFF(LC1, idxFunded_By + 1) += 3
                                Level3_Associations += 1
                                If AFF(LC1, idxFunded_By + 1) > 99 Then
                                    AFF(LC1, idxFunded_By + 1) = 99
                                End If
                            End If
                        ElseIf AFF(LC1, idxTarget_Company + 1) <= 30 Then
                            If chkLevel2.Checked Then
                                AFF(LC1, idxFunded_By + 1) += 2
                                Level2_Associations += 1
                                If AFF(LC1, idxFunded_By + 1) > 99 Then
                                    AFF(LC1, idxFunded_By + 1) = 99
                                End If
                            End If
                        ElseIf AFF(LC1, idxTarget_Company + 1) <= 40 AndAlso chkLevel1.Checked Then
                            AFF(LC1, idxFunded_By + 1) += 1
                            Level1_Associations += 1
                            If AFF(LC1, idxFunded_By + 1) > 99 Then
                                AFF(LC1, idxFunded_By + 1) = 99
                            End If
                        End If
                    Next
                    ' Copies the target's views of the first 40 slots, taken before its view of
                    ' the funder drops, with slot numbers alongside so the pairs stay matched when
                    ' sorted.
                    For LC1 = 0 To 39
                        Ordered_Taker_Aff_Value(LC1) = AFF(idxTarget_Company + 1, LC1 + 1)
                        Ordered_Taker_Aff_idx(LC1) = LC1
                    Next
                    ' The target's view of the funder falls by the step, floored at 1.
                    AFF(idxTarget_Company + 1, idxFunded_By + 1) -= Affiliation_Step
                    If AFF(idxTarget_Company + 1, idxFunded_By + 1) < 1 Then
                        AFF(idxTarget_Company + 1, idxFunded_By + 1) = 1
                    End If
                    ' Retaliation runs when enabled and a draw from 0 to 100 comes up 67 or less.
                    ' After Sort_Numbers reorders the copy, up to 10 passes each start at a random
                    ' position from 2 to 31 and walk to position 40. Each looks for a company that
                    ' the target viewed at 50 or more, that lies within the loaded count, that is
                    ' neither funder nor target, and that sits outside the target's sector.
                    If RandomNumber.Generate(0, 100, 0) <= 67 AndAlso chkRetaliations.Checked Then
                        Sort_Numbers(Ordered_Taker_Aff_Value, Ordered_Taker_Aff_idx, False)
                        Do
                            cnt_Retaliation_Passes += 1
                            idxOrdered = RandomNumber.Generate(1, 30, 0)
                            Do
                                idxOrdered += 1
                                If Ordered_Taker_Aff_Value(idxOrdered) >= 50 Then
                                    If Ordered_Taker_Aff_idx(idxOrdered) < intData_Companies_Records Then
                                        If Companies(Ordered_Taker_Aff_idx(idxOrdered)).strName <> sctUser_Missions_As_GSM.strFunded_By And Companies(Ordered_Taker_Aff_idx(idxOrdered)).strName <> sctUser_Missions_As_GSM.strTarget_Company Then
                                            If Companies(Ordered_Taker_Aff_idx(idxOrdered)).strSector <> Companies(idxTarget_Company).strSector Then
                                                ' The ally funds a mission against the funder,
                                                ' flagged as an inner call. When the call returns
                                                ' True, the target's view of the ally rises by the
                                                ' affiliation step, or by 3 for level 0 or 50, up to
                                                ' 99.
                                                If Generate_Dynamic_Missions(Companies(Ordered_Taker_Aff_idx(idxOrdered)).strName, sctUser_Missions_As_GSM.strFunded_By, True, 0) Then
                                                    If sctUser_Missions_As_GSM.intMission_Level <> 50 And sctUser_Missions_As_GSM.intMission_Level <> 0 Then
                                                        AFF(idxTarget_Company + 1, Ordered_Taker_Aff_idx(idxOrdered) + 1) += Affiliation_Step
                                                    Else
                                                        AFF(idxTarget_Company + 1, Ordered_Taker_Aff_idx(idxOrdered) + 1) += 3
                                                    End If
                                                    If AFF(idxTarget_Company + 1, Ordered_Taker_Aff_idx(idxOrdered) + 1) >= 99 Then
                                                        AFF(idxTarget_Company + 1, Ordered_Taker_Aff_idx(idxOrdered) + 1) = 99
                                                    End If
                                                    Total_Retaliations += 1
                                                    blnRetaliation_Happened = True
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Loop While idxOrdered <> 40 And Not blnRetaliation_Happened
                        Loop While Not blnRetaliation_Happened And cnt_Retaliation_Passes <> 10
                    End If
                    ' A retaliation mission inside this call counts before this one, so a batch
                    ' can end one above the cmbMissions value.
                    generate_missions += 1
                    total_generate_missions += 1
                    intControl_Break += 1
                    If chkAnimate.Checked Then
                        picAffiliations.Refresh()
                    End If
                End If
            Else
                generate_missions = CInt(cmbMissions.Text)
            End If
        End If
    End Function

    ''' <summary>
    ''' Moves the shared i between active slots and returns True when it lands on one. "first" finds
    ''' the lowest active slot, "next" the following active one up to
    ''' intData_Companies_Actual_Records - 1, "back" the previous one, and "last" the highest,
    ''' counting down from intData_Companies_Actual_Records. On failure i returns to where it was
    ''' and the result is False. With i past the actual count or no records, i resets to 0 and the
    ''' result is False. An unlisted mode returns True without moving i.
    ''' </summary>
    Private Function Nav_Companies(ByVal Mode As String) As Boolean
        Dim blnStart_Found As Boolean
        Dim blnNext_Found As Boolean
        Dim blnback_found As Boolean
        Dim blnEnd_Found As Boolean
        If intData_Companies_Actual_Records <> 0 Then
            If i > intData_Companies_Actual_Records Or intData_Companies_Records = 0 Then
                i = 0
            Else
                Mode = Mode.ToLower
                Dim Index_Freeze As Short
                Index_Freeze = i
                Select Case Mode
                    Case "first"
                        i = 0
                        Do Until blnStart_Found Or i = intData_Companies_Actual_Records
                            If Companies(i).blnActive_Record Then
                                blnStart_Found = True
                            Else
                                i += 1
                            End If
                        Loop
                        If Not blnStart_Found Then
                            i = Index_Freeze
                            Exit Function
                        End If
                    Case "next"
                        ' Starts past the current slot, so the pattern of "first" followed by Loop
                        ' While "next" visits each active slot once.
                        Do Until blnNext_Found Or i = intData_Companies_Actual_Records - 1
                            i += 1
                            If Companies(i).blnActive_Record Then
                                blnNext_Found = True
                            End If
                        Loop
                        If Not blnNext_Found Then
                            i = Index_Freeze
                            Exit Function
                        End If
                    Case "back"
                        If i = 0 Then
                            Exit Function
                        Else
                            i -= 1
                        End If
                        Do Until blnback_found Or i = -1
                            If Companies(i).blnActive_Record Then
                                blnback_found = True
                            Else
                                i -= 1
                            End If
                        Loop
                        If Not blnback_found Then
                            i = Index_Freeze
                            Exit Function
                        End If
                    Case "last"
                        i = intData_Companies_Actual_Records
                        Do Until blnEnd_Found Or i = -1
                            If Companies(i).blnActive_Record Then
                                blnEnd_Found = True
                            Else
                                i -= 1
                            End If
                        Loop
                        If Not blnEnd_Found Then
                            i = Index_Freeze
                            Exit Function
                        End If
                End Select
                Nav_Companies = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Finds a company by case-insensitive name. With blnReset_Index the scan starts at the first
    ''' active slot, otherwise at the current i. A match leaves i on it unless blnBackup_Index
    ''' restores the old value. An empty key returns False without scanning, after any reset has
    ''' already moved i. A failed scan leaves i on the last active slot.
    ''' </summary>
    Private Function Search_Companies(ByVal strSearch_Key As String, Optional ByVal blnBackup_Index As Boolean = False, Optional ByVal blnReset_Index As Boolean = True) As Boolean
        Dim Backup_Index As Short
        Backup_Index = i
        If blnReset_Index Then
            If Not Nav_Companies("first") Then
                Exit Function
            End If
        End If
        If strSearch_Key <> "" Then
            strSearch_Key = strSearch_Key.ToLower
            Do
                If Companies(i).strName.ToLower = strSearch_Key Then
                    Search_Companies = True
                End If
            Loop While Not Search_Companies AndAlso Nav_Companies("next")
            If blnBackup_Index Then
                i = Backup_Index
            End If
        End If
    End Function

    ''' <summary>
    ''' Reloads the working copy. Every slot is marked inactive and every AFF cell set to neutral
    ''' 50. Each active source record is then copied into the next slot from 0, and its Aff1 to
    ''' Aff40 fields become AFF row slot + 1. Names and other fields of slots left inactive keep
    ''' their old values, and bankrupt flags are reset only on loaded slots.
    ''' </summary>
    Private Sub Download_Data_Companies()
        Dim s As Short
        For i = 0 To Companies.GetLength(0) - 1
            Companies(i).blnActive_Record = False
        Next
        For i = 0 To 40
            For s = 0 To 40
                AFF(i, s) = 50
            Next
        Next
        i = 0
        If Nav.db_Data_Companies("first") Then
            Do
                If Data_Companies(idxData_Companies).blnActive_Record Then
                    Companies(i).strName = Data_Companies(idxData_Companies).strName
                    Companies(i).intAssets = Data_Companies(idxData_Companies).intAssets
                    Companies(i).strSector = Data_Companies(idxData_Companies).strSector
                    Companies(i).blnGame_Company = Data_Companies(idxData_Companies).blnGame_Company
                    Companies(i).blnIS_Bankrupt = False
                    Companies(i).blnActive_Record = True
                    AFF(i + 1, 1) = Data_Companies(idxData_Companies).Aff1
                    AFF(i + 1, 2) = Data_Companies(idxData_Companies).Aff2
                    AFF(i + 1, 3) = Data_Companies(idxData_Companies).Aff3
                    AFF(i + 1, 4) = Data_Companies(idxData_Companies).Aff4
                    AFF(i + 1, 5) = Data_Companies(idxData_Companies).Aff5
                    AFF(i + 1, 6) = Data_Companies(idxData_Companies).Aff6
                    AFF(i + 1, 7) = Data_Companies(idxData_Companies).Aff7
                    AFF(i + 1, 8) = Data_Companies(idxData_Companies).Aff8
                    AFF(i + 1, 9) = Data_Companies(idxData_Companies).Aff9
                    AFF(i + 1, 10) = Data_Companies(idxData_Companies).Aff10
                    AFF(i + 1, 11) = Data_Companies(idxData_Companies).Aff11
                    AFF(i + 1, 12) = Data_Companies(idxData_Companies).Aff12
                    AFF(i + 1, 13) = Data_Companies(idxData_Companies).Aff13
                    AFF(i + 1, 14) = Data_Companies(idxData_Companies).Aff14
                    AFF(i + 1, 15) = Data_Companies(idxData_Companies).Aff15
                    AFF(i + 1, 16) = Data_Companies(idxData_Companies).Aff16
                    AFF(i + 1, 17) = Data_Companies(idxData_Companies).Aff17
                    AFF(i + 1, 18) = Data_Companies(idxData_Companies).Aff18
                    AFF(i + 1, 19) = Data_Companies(idxData_Companies).Aff19
                    AFF(i + 1, 20) = Data_Companies(idxData_Companies).Aff20
                    AFF(i + 1, 21) = Data_Companies(idxData_Companies).Aff21
                    AFF(i + 1, 22) = Data_Companies(idxData_Companies).Aff22
                    AFF(i + 1, 23) = Data_Companies(idxData_Companies).Aff23
                    AFF(i + 1, 24) = Data_Companies(idxData_Companies).Aff24
                    AFF(i + 1, 25) = Data_Companies(idxData_Companies).Aff25
                    AFF(i + 1, 26) = Data_Companies(idxData_Companies).Aff26
                    AFF(i + 1, 27) = Data_Companies(idxData_Companies).Aff27
                    AFF(i + 1, 28) = Data_Companies(idxData_Companies).Aff28
                    AFF(i + 1, 29) = Data_Companies(idxData_Companies).Aff29
                    AFF(i + 1, 30) = Data_Companies(idxData_Companies).Aff30
                    AFF(i + 1, 31) = Data_Companies(idxData_Companies).Aff31
                    AFF(i + 1, 32) = Data_Companies(idxData_Companies).Aff32
                    AFF(i + 1, 33) = Data_Companies(idxData_Companies).Aff33
                    AFF(i + 1, 34) = Data_Companies(idxData_Companies).Aff34
                    AFF(i + 1, 35) = Data_Companies(idxData_Companies).Aff35
                    AFF(i + 1, 36) = Data_Companies(idxData_Companies).Aff36
                    AFF(i + 1, 37) = Data_Companies(idxData_Companies).Aff37
                    AFF(i + 1, 38) = Data_Companies(idxData_Companies).Aff38
                    AFF(i + 1, 39) = Data_Companies(idxData_Companies).Aff39
                    AFF(i + 1, 40) = Data_Companies(idxData_Companies).Aff40
                    i += 1
                End If
            Loop While Nav.db_Data_Companies("next")
        End If
    End Sub

    ''' <summary>
    ''' Finds groups of at least three companies. Two slots are connected when each views the other
    ''' at 70 or more. For each connected pair (c1, c2), up to six later slots connected to both are
    ''' added, and a pair with none forms no group. Each group is written to the next of up to 120
    ''' entries as colon-separated slot numbers. Any later entry that HAS_Embedded_Value matches
    ''' against an earlier one is then blanked.
    ''' </summary>
    Private Sub Identify_Groups(ByRef Groups As System.Array)
        Dim Connection(40, 40) As Boolean
        Dim Affiliations_Index_1 As Short
        Dim Affiliations_Index_2 As Short
        Dim Affiliations_Index_3 As Short
        Dim Affiliations_Index_4 As Short
        Dim Affiliations_Index_5 As Short
        Dim Affiliations_Index_6 As Short
        Dim Extra_Member_Count As Short
        Dim Group As Short
        Dim c1 As Short
        Dim c2 As Short
        Dim c3 As Short
        Dim GR1 As Short
        Dim GR2 As Short
        For c1 = 0 To 39
            For c2 = (c1 + 1) To 39
                ' Slots with equal names are never connected.
                If Companies(c1).strName <> Companies(c2).strName Then
                    If AFF(c1 + 1, c2 + 1) >= 70 AndAlso AFF(c2 + 1, c1 + 1) >= 70 Then
                        Connection(c1, c2) = True
                    End If
                End If
            Next
        Next
        For c1 = 0 To 39
            For c2 = (c1 + 1) To 39
                If Connection(c1, c2) Then
                    Extra_Member_Count = 0
                    ' Extra members need links only to c1 and c2, not to each other. Example: if
                    ' slots 0, 2 and 5 are all mutually at 70 or more, the pair (0, 2) gains the
                    ' extra 5 and writes 0:2:5:, while the pairs (0, 5) and (2, 5) find no later
                    ' extra and add nothing.
                    For c3 = c2 + 1 To 39
                        If Companies(c1).strName <> Companies(c3).strName Then
                            If Companies(c2).strName <> Companies(c3).strName Then
                                If Connection(c1, c3) And Connection(c2, c3) Then
                                    If Extra_Member_Count = 0 Then
                                        Affiliations_Index_1 = c3
                                        Extra_Member_Count += 1
                                    ElseIf Extra_Member_Count = 1 Then
                                        Affiliations_Index_2 = c3
                                        Extra_Member_Count += 1
                                    ElseIf Extra_Member_Count = 2 Then
                                        Affiliations_Index_3 = c3
                                        Extra_Member_Count += 1
                                    ElseIf Extra_Member_Count = 3 Then
                                        Affiliations_Index_4 = c3
                                        Extra_Member_Count += 1
                                    ElseIf Extra_Member_Count = 4 Then
                                        Affiliations_Index_5 = c3
                                        Extra_Member_Count += 1
                                    ElseIf Extra_Member_Count = 5 Then
                                        Affiliations_Index_6 = c3
                                        Extra_Member_Count += 1
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' Entries are written only while Group is under 120, and a seventh or later
                    ' extra member is dropped. Up to three extras end with a colon; four or more
                    ' put a double colon after the third extra and have no trailing colon.
                    If Group < 120 Then
                        If Extra_Member_Count = 1 Then
                            Groups(Group) = c1 & ":" & c2 & ":" & Affiliations_Index_1 & ":"
                            Group += 1
                        ElseIf Extra_Member_Count = 2 Then
                            Groups(Group) = c1 & ":" & c2 & ":" & Affiliations_Index_1 & ":" & Affiliations_Index_2 & ":"
                            Group += 1
                        ElseIf Extra_Member_Count = 3 Then
                            Groups(Group) = c1 & ":" & c2 & ":" & Affiliations_Index_1 & ":" & Affiliations_Index_2 & ":" & Affiliations_Index_3 & ":"
                            Group += 1
                        ElseIf Extra_Member_Count = 4 Then
                            Groups(Group) = c1 & ":" & c2 & ":" & Affiliations_Index_1 & ":" & Affiliations_Index_2 & ":" & Affiliations_Index_3 & "::" & Affiliations_Index_4
                            Group += 1
                        ElseIf Extra_Member_Count = 5 Then
                            Groups(Group) = c1 & ":" & c2 & ":" & Affiliations_Index_1 & ":" & Affiliations_Index_2 & ":" & Affiliations_Index_3 & "::" & Affiliations_Index_4 & ":" & Affiliations_Index_5
                            Group += 1
                        ElseIf Extra_Member_Count = 6 Then
                            Groups(Group) = c1 & ":" & c2 & ":" & Affiliations_Index_1 & ":" & Affiliations_Index_2 & ":" & Affiliations_Index_3 & "::" & Affiliations_Index_4 & ":" & Affiliations_Index_5 & ":" & Affiliations_Index_6
                            Group += 1
                        End If
                    End If
                End If
            Next
        Next
        ' An earlier non-blank entry blanks a later one when HAS_Embedded_Value reports a match;
        ' every reader skips blank entries.
        For GR1 = 0 To Groups.GetLength(0) - 2
            For GR2 = (GR1 + 1) To Groups.GetLength(0) - 3
                If Groups(GR1) <> "" Then
                    If Groups(GR2) <> "" Then
                        If HAS_Embedded_Value.HAS_Embedded_Value(Groups(GR1), Groups(GR2), False) Then
                            Groups(GR2) = ""
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Color for one member's square in the groups view: the average of that member's views of
    ''' every other non-empty entry in the list, passed to Affiliation_Color. Example: views of 80
    ''' and 60 average 70. If the average can't be formed, as when no other member is listed, the
    ''' Catch falls back to neutral 50.
    ''' </summary>
    Private Function Membership_Affiliation_Color(ByRef Members As System.Array, ByVal idxMembers As Short) As Color
        Dim Average_View As Short
        Dim View_Total As Short
        Dim View_Count As Short
        Dim Member_A As Short
        Member_A = idxMembers
        For idxMembers = 0 To Members.GetLength(0) - 1
            If idxMembers <> Member_A Then
                If Members(idxMembers) <> "" Then
                    View_Count += 1
                    View_Total += AFF(Members(Member_A) + 1, Members(idxMembers) + 1)
                End If
            End If
        Next
        Try
            Average_View = View_Total / View_Count
            Membership_Affiliation_Color = Affiliation_Color(Average_View)
        Catch
            Membership_Affiliation_Color = Affiliation_Color(CShort(50))
        End Try
        idxMembers = Member_A
    End Function

    ''' <summary>
    ''' Sums assets of active companies in one sector, bankrupt ones included. i is saved and
    ''' restored because picMarket_Value_Paint calls this from its loop over i.
    ''' </summary>
    Private Function Comps_Sector_Total(ByVal strSector As String) As Short
        Dim Sector_Total As Short
        Dim Saved_i As Short
        Saved_i = i
        For i = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                If Companies(i).strSector = strSector Then
                    Sector_Total += Companies(i).intAssets
                End If
            End If
        Next
        i = Saved_i
        Return Sector_Total
    End Function

    ''' <summary>
    ''' Sums assets over active slots 0 to 39, with i saved and restored.
    ''' </summary>
    Private Function All_Sectors_Total() As Short
        Dim Market_Total As Short
        Dim Saved_i As Short
        Saved_i = i
        For i = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                Market_Total += Companies(i).intAssets
            End If
        Next
        i = Saved_i
        Return Market_Total
    End Function

    ''' <summary>
    ''' True when the company at the current i has the highest assets among active slots of its
    ''' sector, so every company tied for the top returns True. Highest_Assets starts at 0, so a
    ''' company in a sector where every company holds 0 also returns True.
    ''' </summary>
    Private Function Leaders_Sector() As Boolean
        Dim Highest_Assets As Short
        Dim Leader As Boolean
        Dim Saved_i As Short
        Saved_i = i
        For i = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                If Companies(Saved_i).strSector = Companies(i).strSector Then
                    If Companies(i).intAssets > Highest_Assets Then
                        Highest_Assets = Companies(i).intAssets
                    End If
                End If
            End If
        Next
        If Companies(Saved_i).intAssets = Highest_Assets Then
            Leader = True
        End If
        i = Saved_i
        Return Leader
    End Function

    ''' <summary>
    ''' Weighted count of how much the company at i likes the others: 3 for each view of 80 or more,
    ''' 2 for 70 to 79, 1 for 60 to 69. Only active, non-bankrupt companies count, itself included.
    ''' The sum is then divided by 3 and rounded: views of 85 and 65 give 4, shown as 1. A bankrupt
    ''' or inactive i gives 0.
    ''' </summary>
    Private Function Total_Friends() As Short
        Dim Friends As Short
        Dim CC As Short
        For CC = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                If Companies(CC).blnActive_Record Then
                    If Not Companies(i).blnIS_Bankrupt Then
                        If Not Companies(CC).blnIS_Bankrupt Then
                            If AFF(i + 1, CC + 1) >= 80 Then
                                Friends += 3
                            ElseIf AFF(i + 1, CC + 1) >= 70 Then
                                Friends += 2
                            ElseIf AFF(i + 1, CC + 1) >= 60 Then
                                Friends += 1
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Friends /= 3
        Return Friends
    End Function

    ''' <summary>
    ''' Same scheme for dislike: 3 for each view of 20 or less, 2 for 21 to 30, 1 for 31 to 40, then
    ''' divided by 3 and rounded.
    ''' </summary>
    Private Function Total_Enemies() As Short
        Dim Enemies As Short
        Dim CC As Short
        For CC = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                If Companies(CC).blnActive_Record Then
                    If Not Companies(i).blnIS_Bankrupt Then
                        If Not Companies(CC).blnIS_Bankrupt Then
                            If AFF(i + 1, CC + 1) <= 20 Then
                                Enemies += 3
                            ElseIf AFF(i + 1, CC + 1) <= 30 Then
                                Enemies += 2
                            ElseIf AFF(i + 1, CC + 1) <= 40 Then
                                Enemies += 1
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Enemies /= 3
        Return Enemies
    End Function

    ''' <summary>
    ''' Counts active, non-bankrupt companies where both views, each of the other, are 70 or more.
    ''' The company itself counts when its self-view is 70 or more.
    ''' </summary>
    Private Function Total_Allies() As Short
        Dim Allies As Short
        Dim CC As Short
        For CC = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                If Companies(CC).blnActive_Record Then
                    If Not Companies(i).blnIS_Bankrupt Then
                        If Not Companies(CC).blnIS_Bankrupt Then
                            If AFF(i + 1, CC + 1) >= 70 AndAlso AFF(CC + 1, i + 1) >= 70 Then
                                Allies += 1
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Return Allies
    End Function

    ''' <summary>
    ''' Counts mutual views of 30 or less, scanned the same way as Total_Allies.
    ''' </summary>
    Private Function Total_Rivals() As Short
        Dim Rivals As Short
        Dim CC As Short
        For CC = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                If Companies(CC).blnActive_Record Then
                    If Not Companies(i).blnIS_Bankrupt Then
                        If Not Companies(CC).blnIS_Bankrupt Then
                            If AFF(i + 1, CC + 1) <= 30 AndAlso AFF(CC + 1, i + 1) <= 30 Then
                                Rivals += 1
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Return Rivals
    End Function

    ''' <summary>
    ''' Sums the views held by the company at i of every active, non-bankrupt company, itself
    ''' included; the result is 0 when i is bankrupt or inactive. Example: with three such companies
    ''' and views of 50, 80 and 20, the score is 150.
    ''' </summary>
    Private Function Score_Affiliation() As Short
        Dim Score As Short
        Dim CC As Short
        For CC = 0 To Companies.GetLength(0) - 2
            If Companies(i).blnActive_Record Then
                If Companies(CC).blnActive_Record Then
                    If Not Companies(i).blnIS_Bankrupt Then
                        If Not Companies(CC).blnIS_Bankrupt Then
                            Score += AFF(i + 1, CC + 1)
                        End If
                    End If
                End If
            End If
        Next
        Return Score
    End Function

    ''' <summary>
    ''' Finds the best Score_Affiliation plus assets over slots 0 to 39. The loop moves i to feed
    ''' Score_Affiliation, so i is saved and restored for picDomination_Paint, which calls this from
    ''' inside its own loop over i. Inactive slots add their stored assets to a score of 0.
    ''' </summary>
    Private Function Total_Highest_Score() As Short
        Dim Highest_Score As Short
        Dim aff_score As Short
        Dim Saved_i As Short
        Saved_i = i
        For i = 0 To Companies.GetLength(0) - 2
            aff_score = Score_Affiliation()
            If aff_score + Companies(i).intAssets > Highest_Score Then
                Highest_Score = aff_score + Companies(i).intAssets
            End If
        Next
        i = Saved_i
        Return Highest_Score
    End Function

    ''' <summary>
    ''' Counts the groups whose string holds idx as one of its colon-separated fields, as judged
    ''' by HAS_Embedded_Value.
    ''' </summary>
    Private Function Total_Groups(ByVal Groups As System.Array, ByVal idx As String) As Short
        Dim Total_Participants As Short
        Dim x As Short
        For x = 0 To Groups.GetLength(0) - 1
            If Groups(x) <> "" Then
                ' Colons around both strings mark whole fields, so the key ":1:" lines up with
                ' field 1 and not with the text inside ":12:".
                If HAS_Embedded_Value.HAS_Embedded_Value(":" & Groups(x) & ":", ":" & idx & ":", False) Then
                    Total_Participants += 1
                End If
            End If
        Next
        Return Total_Participants
    End Function

End Class
