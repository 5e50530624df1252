' Builds a filter grid in which each country of a chosen continent gets a row of check boxes: one
' "All" column plus one column per band. The constructor creates every label and check box up
' front from frmBrowser's band table, places them at fixed pixel offsets and hides the boxes.
' Picking a continent in cboContinent runs RefreshList. RefreshList hides the whole grid, then
' shows one row per matching entry of frmBrowser.CTY, in table order, with only the band columns
' whose Band value is not zero. No control is created or removed after construction; later code
' changes only visibility and text.
Imports System
Public Class FrmDXFilterCtry

    ''' <summary>
    ''' Column headers: index 0 is "All", and index n (1 to 20) titles band n-1 of
    ''' frmBrowser.Band(0, ...).
    ''' </summary>
    Private lblBand() As Label
    ''' <summary>
    ''' Country names shown at the left of each row, one per grid row.
    ''' </summary>
    Private chkCtryName() As Label
    ''' <summary>
    ''' chkCtry is the "All" column and chkCtryK is the column for band K-1. Each array is indexed
    ''' by row, so the same index across the 21 arrays forms one country row.
    ''' </summary>
    Private chkCtry() As CheckBox
    Private chkCtry1() As CheckBox
    Private chkCtry2() As CheckBox
    Private chkCtry3() As CheckBox
    Private chkCtry4() As CheckBox
    Private chkCtry5() As CheckBox
    Private chkCtry6() As CheckBox
    Private chkCtry7() As CheckBox
    Private chkCtry8() As CheckBox
    Private chkCtry9() As CheckBox
    Private chkCtry10() As CheckBox
    Private chkCtry11() As CheckBox
    Private chkCtry12() As CheckBox
    Private chkCtry13() As CheckBox
    Private chkCtry14() As CheckBox
    Private chkCtry15() As CheckBox
    Private chkCtry16() As CheckBox
    Private chkCtry17() As CheckBox
    Private chkCtry18() As CheckBox
    Private chkCtry19() As CheckBox
    Private chkCtry20() As CheckBox

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cboContinent.Items.AddRange(frmBrowser.Continent)

        ' ReDim gives the upper bound, so lblBand has 21 entries (0 to 20) and every row array has
        ' 101 (0 to 100). This caps the grid at 101 countries.
        ReDim lblBand(20)
        ReDim chkCtryName(100)

        ReDim chkCtry(100)
        ReDim chkCtry1(100)
        ReDim chkCtry2(100)
        ReDim chkCtry3(100)
        ReDim chkCtry4(100)
        ReDim chkCtry5(100)
        ReDim chkCtry6(100)
        ReDim chkCtry7(100)
        ReDim chkCtry8(100)
        ReDim chkCtry9(100)
        ReDim chkCtry10(100)
        ReDim chkCtry11(100)
        ReDim chkCtry12(100)
        ReDim chkCtry13(100)
        ReDim chkCtry14(100)
        ReDim chkCtry15(100)
        ReDim chkCtry16(100)
        ReDim chkCtry17(100)
        ReDim chkCtry18(100)
        ReDim chkCtry19(100)
        ReDim chkCtry20(100)

        ' Layout is suspended while over 2,200 controls are created and added (21 headers, 101
        ' names and 21 × 101 boxes). ResumeLayout(False) then lifts the suspension without forcing
        ' an immediate layout pass.
        Me.SuspendLayout()

        For n As Integer = 0 To 20
            lblBand(n) = New Label
            ' Headers are 30 px wide starting at x = 80, so header n sits at 80 + 30n. For
            ' example, n = 0 lands at 80 above chkCtry, and n = 3 at 170 above chkCtry3.
            lblBand(n).Location = New Point(80 + n * 30, 40)
            lblBand(n).Size = New Size(30, 20)
            If n = 0 Then
                lblBand(n).Text = "All"
                lblBand(n).Visible = True
            Else
                ' The text is the string form of the numeric band value. A zero value marks a band
                ' whose header is hidden, which is the same test RefreshList applies to the
                ' matching check box column.
                lblBand(n).Text = frmBrowser.Band(0, n - 1)
                If frmBrowser.Band(0, n - 1) <> 0 Then
                    lblBand(n).Visible = True
                Else
                    lblBand(n).Visible = False
                End If
            End If
        Next

        ' Each pass sets up row n's name label and all 21 check boxes. Rows are 20 px apart
        ' starting at y = 60, so row 2 lies at y = 100.
        For n As Integer = 0 To chkCtry.Length - 1
            chkCtryName(n) = New Label
            chkCtry(n) = New CheckBox
            ' The name label sits 3 px lower than its row's boxes (row 2 at y = 103) and ends at x
            ' = 53, before the first box column at x = 80.
            chkCtryName(n).Location = New Point(3, 63 + n * 20)
            chkCtryName(n).Size = New Size(50, 13)
            ' Only the boxes in the "All" column get a name: cty followed by the row index.
            chkCtry(n).Name = "cty" & n.ToString
            chkCtry(n).Size = New Size(25, 25)
            ' Every box starts hidden, and RefreshList decides which ones appear.
            chkCtry(n).Visible = False
            chkCtry(n).Location = New Point(80, 60 + n * 20)
            chkCtry1(n) = New CheckBox
            chkCtry1(n).Size = New Size(25, 25)
            chkCtry1(n).Visible = False
            chkCtry1(n).Location = New Point(110, 60 + n * 20)
            chkCtry2(n) = New CheckBox
            chkCtry2(n).Size = New Size(25, 25)
            chkCtry2(n).Visible = False
            chkCtry2(n).Location = New Point(140, 60 + n * 20)
            chkCtry3(n) = New CheckBox
            chkCtry3(n).Size = New Size(25, 25)
            chkCtry3(n).Visible = False
            chkCtry3(n).Location = New Point(170, 60 + n * 20)
            chkCtry4(n) = New CheckBox
            chkCtry4(n).Size = New Size(25, 25)
            chkCtry4(n).Visible = False
            chkCtry4(n).Location = New Point(200, 60 + n * 20)
            chkCtry5(n) = New CheckBox
            chkCtry5(n).Size = New Size(25, 25)
            chkCtry5(n).Visible = False
            chkCtry5(n).Location = New Point(230, 60 + n * 20)
            ' Columns 6 to 20 keep the 30 px step, so chkCtryK sits at x = 80 + 30K, directly
            ' under header K.
            chkCtry6(n) = New CheckBox
            chkCtry7(n) = New CheckBox
            chkCtry8(n) = New CheckBox
            chkCtry9(n) = New CheckBox
            chkCtry10(n) = New CheckBox
            chkCtry6(n).Size = New Size(25, 25)
            chkCtry7(n).Size = New Size(25, 25)
            chkCtry8(n).Size = New Size(25, 25)
            chkCtry9(n).Size = New Size(25, 25)
            chkCtry10(n).Size = New Size(25, 25)
            chkCtry6(n).Visible = False
            chkCtry7(n).Visible = False
            chkCtry8(n).Visible = False
            chkCtry9(n).Visible = False
            chkCtry10(n).Visible = False
            chkCtry6(n).Location = New Point(260, 60 + n * 20)
            chkCtry7(n).Location = New Point(290, 60 + n * 20)
            chkCtry8(n).Location = New Point(320, 60 + n * 20)
            chkCtry9(n).Location = New Point(350, 60 + n * 20)
            chkCtry10(n).Location = New Point(380, 60 + n * 20)
            chkCtry11(n) = New CheckBox
            chkCtry12(n) = New CheckBox
            chkCtry13(n) = New CheckBox
            chkCtry14(n) = New CheckBox
            chkCtry15(n) = New CheckBox
            chkCtry11(n).Size = New Size(25, 25)
            chkCtry12(n).Size = New Size(25, 25)
            chkCtry13(n).Size = New Size(25, 25)
            chkCtry14(n).Size = New Size(25, 25)
            chkCtry15(n).Size = New Size(25, 25)
            chkCtry11(n).Visible = False
            chkCtry12(n).Visible = False
            chkCtry13(n).Visible = False
            chkCtry14(n).Visible = False
            chkCtry15(n).Visible = False
            chkCtry11(n).Location = New Point(410, 60 + n * 20)
            chkCtry12(n).Location = New Point(440, 60 + n * 20)
            chkCtry13(n).Location = New Point(470, 60 + n * 20)
            chkCtry14(n).Location = New Point(500, 60 + n * 20)
            chkCtry15(n).Location = New Point(530, 60 + n * 20)
            chkCtry16(n) = New CheckBox
            chkCtry17(n) = New CheckBox
            chkCtry18(n) = New CheckBox
            chkCtry19(n) = New CheckBox
            chkCtry20(n) = New CheckBox
            chkCtry16(n).Size = New Size(25, 25)
            chkCtry17(n).Size = New Size(25, 25)
            chkCtry18(n).Size = New Size(25, 25)
            chkCtry19(n).Size = New Size(25, 25)
            chkCtry20(n).Size = New Size(25, 25)
            chkCtry16(n).Visible = False
            chkCtry17(n).Visible = False
            chkCtry18(n).Visible = False
            chkCtry19(n).Visible = False
            chkCtry20(n).Visible = False
            chkCtry16(n).Location = New Point(560, 60 + n * 20)
            chkCtry17(n).Location = New Point(590, 60 + n * 20)
            chkCtry18(n).Location = New Point(620, 60 + n * 20)
            chkCtry19(n).Location = New Point(650, 60 + n * 20)
            chkCtry20(n).Location = New Point(680, 60 + n * 20)
        Next

        ' Every control is added to the form now, hidden or not, so later code only toggles
        ' Visible and Text.
        Me.Controls.AddRange(lblBand)
        Me.Controls.AddRange(chkCtryName)
        Me.Controls.AddRange(chkCtry)
        Me.Controls.AddRange(chkCtry1)
        Me.Controls.AddRange(chkCtry2)
        Me.Controls.AddRange(chkCtry3)
        Me.Controls.AddRange(chkCtry4)
        Me.Controls.AddRange(chkCtry5)
        Me.Controls.AddRange(chkCtry6)
        Me.Controls.AddRange(chkCtry7)
        Me.Controls.AddRange(chkCtry8)
        Me.Controls.AddRange(chkCtry9)
        Me.Controls.AddRange(chkCtry10)
        Me.Controls.AddRange(chkCtry11)
        Me.Controls.AddRange(chkCtry12)
        Me.Controls.AddRange(chkCtry13)
        Me.Controls.AddRange(chkCtry14)
        Me.Controls.AddRange(chkCtry15)
        Me.Controls.AddRange(chkCtry16)
        Me.Controls.AddRange(chkCtry17)
        Me.Controls.AddRange(chkCtry18)
        Me.Controls.AddRange(chkCtry19)
        Me.Controls.AddRange(chkCtry20)

        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Rebuilds the visible grid for the continent currently selected in cboContinent; it is called
    ''' from that combo's SelectedIndexChanged handler.
    ''' </summary>
    Private Sub RefreshList()

        Dim NbCty As Integer = 0

        ' Détermine le nbre de pays par rapport au continent sélectionné
        For n As Integer = 0 To 400
            ' Scans the first 401 rows of CTY, where column 1 holds the continent and column 2 the
            ' text shown in the name label.
            If frmBrowser.CTY(n, 1) = cboContinent.SelectedItem Then
                NbCty += 1
            End If
        Next
        ' Efface tous les labels
        For n As Integer = 0 To 100
            ' Every row is hidden first, so rows left over from a continent with more countries
            ' disappear. Checked states are left as they are, so a row keeps its boxes' states
            ' when a different country lands in it.
            chkCtryName(n).Visible = False
            chkCtry(n).Visible = False
            chkCtry1(n).Visible = False
            chkCtry2(n).Visible = False
            chkCtry3(n).Visible = False
            chkCtry4(n).Visible = False
            chkCtry5(n).Visible = False
            chkCtry6(n).Visible = False
            chkCtry7(n).Visible = False
            chkCtry8(n).Visible = False
            chkCtry9(n).Visible = False
            chkCtry10(n).Visible = False
            chkCtry11(n).Visible = False
            chkCtry12(n).Visible = False
            chkCtry13(n).Visible = False
            chkCtry14(n).Visible = False
            chkCtry15(n).Visible = False
            chkCtry16(n).Visible = False
            chkCtry17(n).Visible = False
            chkCtry18(n).Visible = False
            chkCtry19(n).Visible = False
            chkCtry20(n).Visible = False
        Next

        ' z is the next free grid row. Matching countries fill rows 0, 1, 2 and so on, in the
        ' order they appear in CTY, with no gaps for non-matching entries. The row arrays assume
        ' no continent has more than 101 matches.
        Dim z As Integer = 0
        For n As Integer = 0 To 400
            If frmBrowser.CTY(n, 1) = cboContinent.SelectedItem Then
                chkCtryName(z).Text = frmBrowser.CTY(n, 2)
                chkCtryName(z).Visible = True
                ' The All box is always shown for a matching country. Each band box uses the same
                ' nonzero test as the headers, so Band(0, k) governs chkCtry(k+1); for example,
                ' Band(0, 0) gates chkCtry1 under header 1.
                chkCtry(z).Visible = True
                If frmBrowser.Band(0, 0) <> 0 Then
                    chkCtry1(z).Visible = True
                End If
                If frmBrowser.Band(0, 1) <> 0 Then
                    chkCtry2(z).Visible = True
                End If
                If frmBrowser.Band(0, 2) <> 0 Then
                    chkCtry3(z).Visible = True
                End If
                If frmBrowser.Band(0, 3) <> 0 Then
                    chkCtry4(z).Visible = True
                End If
                If frmBrowser.Band(0, 4) <> 0 Then
                    chkCtry5(z).Visible = True
                End If
                If frmBrowser.Band(0, 5) <> 0 Then
                    chkCtry6(z).Visible = True
                End If
                If frmBrowser.Band(0, 6) <> 0 Then
                    chkCtry7(z).Visible = True
                End If
                If frmBrowser.Band(0, 7) <> 0 Then
                    chkCtry8(z).Visible = True
                End If
                If frmBrowser.Band(0, 8) <> 0 Then
                    chkCtry9(z).Visible = True
                End If
                If frmBrowser.Band(0, 9) <> 0 Then
                    chkCtry10(z).Visible = True
                End If
                If frmBrowser.Band(0, 10) <> 0 Then
                    chkCtry11(z).Visible = True
                End If
                If frmBrowser.Band(0, 11) <> 0 Then
                    chkCtry12(z).Visible = True
                End If
                If frmBrowser.Band(0, 12) <> 0 Then
                    chkCtry13(z).Visible = True
                End If
                If frmBrowser.Band(0, 13) <> 0 Then
                    chkCtry14(z).Visible = True
                End If
                If frmBrowser.Band(0, 14) <> 0 Then
                    chkCtry15(z).Visible = True
                End If
                If frmBrowser.Band(0, 15) <> 0 Then
                    chkCtry16(z).Visible = True
                End If
                If frmBrowser.Band(0, 16) <> 0 Then
                    chkCtry17(z).Visible = True
                End If
                If frmBrowser.Band(0, 17) <> 0 Then
                    chkCtry18(z).Visible = True
                End If
                If frmBrowser.Band(0, 18) <> 0 Then
                    chkCtry19(z).Visible = True
                End If
                If frmBrowser.Band(0, 19) <> 0 Then
                    chkCtry20(z).Visible = True
                End If
                z += 1
            End If
        Next


        For n As Integer = 0 To frmBrowser.CntDXfilter
            For i As Integer = 0 To NbCty
            Next
        Next

    End Sub


    ''' <summary>
    ''' Cancel Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes the form; nothing in this class copies the check box states anywhere before
        ' closing.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sélectionne un continent
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboContinent_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboContinent.SelectedIndexChanged
        ' Rafraichit la fenêtre
        RefreshList()
    End Sub

End Class
