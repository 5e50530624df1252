''' <summary>
''' Edits the DX filter list held in frmBrowser.DXfilter, where each entry is a country name
''' optionally followed by band labels. The constructor builds one band checkbox per frmBrowser.Band
''' entry plus an "All" box, then loads the list from DXfilter. Search fills the candidate list from
''' frmBrowser.CTY, Select copies a candidate into CtryEdit, and Add appends CtryEdit plus the
''' checked bands as a new entry. Save writes the non-empty entries back into DXfilter, sets
''' CntDXfilter and calls WriteDXFilter; the field tmp is scratch text that every handler
''' overwrites.
''' </summary>
Public Class frmDXFliterCtryLst
    Public tmp As String

    ''' <summary>
    ''' Does the same matching as btnSearch_Click_1 but has no Handles clause of its own.
    ''' </summary>
    Public Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tmp = UCase(CtrySrch.Text)
        lstCandidates.Items.Clear()
        For i As Integer = 0 To 400
            Dim displayflag As Boolean = False
            If CtrySrch.Text <> "" Then
                If InStr(UCase(frmBrowser.CTY(i, 0)), tmp) Then displayflag = True
                If InStr(UCase(frmBrowser.CTY(i, 1)), tmp) Then displayflag = True
                If InStr(UCase(frmBrowser.CTY(i, 2)), tmp) Then displayflag = True
                If InStr(UCase(frmBrowser.CTY(i, 3)), tmp) Then displayflag = True
            End If
            If displayflag Then
                lstCandidates.Items.Add(frmBrowser.CTY(i, 2))
            End If
        Next

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CtryEdit.Text = lstCandidates.Items(lstCandidates.SelectedIndex)
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Index 0 is "All"; index i from 1 to cntBand+1 is labelled with Band(0, i-1).
    ''' </summary>
    Dim chkBand() As CheckBox  ' checkbox to hold band selection
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ReDim chkBand(frmBrowser.cntBand + 1)
        Me.SuspendLayout()
        For i As Integer = 0 To frmBrowser.cntBand + 1
            chkBand(i) = New CheckBox
            If i = 0 Then
                chkBand(i).Text = "All"
            Else
                chkBand(i).Text = frmBrowser.Band(0, i - 1)
            End If
            chkBand(i).Size = New System.Drawing.Size(50, 25)
            ' Rows of five 50-pixel boxes: for example, i=7 goes to x=10+2*50=110, y=275, and
            ' every index from 10 up stays on the y=300 row.
            If i < 5 Then
                chkBand(i).Location = New System.Drawing.Point(10 + i * 50, 250)
            ElseIf i < 10 Then
                chkBand(i).Location = New System.Drawing.Point(10 + (i - 5) * 50, 275)
            Else
                chkBand(i).Location = New System.Drawing.Point(10 + (i - 10) * 50, 300) : End If
        Next
        Me.Controls.AddRange(chkBand)
        Me.ResumeLayout(False)
        DXFilterRefresh()
    End Sub

    Private Sub DXFilterRefresh()
        ' Starts at entry 1 and tests only after adding, so entry 1 is always listed, even when
        ' empty, and the list stops at the next empty entry.
        Dim i As Integer = 1
        Do
            lstDXfilter.Items.Add(frmBrowser.DXfilter(i))
            i = i + 1
        Loop While frmBrowser.DXfilter(i) <> ""

    End Sub

    Private Sub btnAddFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFilter.Click

        If lstDXfilter.Items.Count > 0 Then
            ' Selecting item 0 makes the list's Text that item's text, so an empty first entry
            ' left by DXFilterRefresh is dropped here.
            lstDXfilter.SetSelected(0, True)

            If lstDXfilter.Text = "" Then lstDXfilter.Items.RemoveAt(0)
        End If

        ' With "All" checked the bands are ignored; otherwise "JA" with 20m and 40m checked gives
        ' "JA 20m 40m" once Trim removes the trailing space.
        If chkBand(0).Checked Then
            tmp = CtryEdit.Text ' no band selection
        Else
            tmp = CtryEdit.Text & " "
            For i As Integer = 1 To frmBrowser.cntBand + 1
                If chkBand(i).Checked Then tmp = tmp & chkBand(i).Text & " "
            Next
        End If
        tmp = Trim(tmp)
        lstDXfilter.Items.Add(tmp)


    End Sub

    Private Sub btnSearch_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        tmp = UCase(CtrySrch.Text)
        lstCandidates.Items.Clear()
        ' A row matches when the uppercased search text occurs in any of columns 0 to 3 of rows 0
        ' to 400; its column 2 is shown, and an empty search box shows nothing.
        For i As Integer = 0 To 400
            Dim displayflag As Boolean = False
            If CtrySrch.Text <> "" Then
                If InStr(UCase(frmBrowser.CTY(i, 0)), tmp) Then displayflag = True
                If InStr(UCase(frmBrowser.CTY(i, 1)), tmp) Then displayflag = True
                If InStr(UCase(frmBrowser.CTY(i, 2)), tmp) Then displayflag = True
                If InStr(UCase(frmBrowser.CTY(i, 3)), tmp) Then displayflag = True
            End If
            If displayflag Then
                lstCandidates.Items.Add(frmBrowser.CTY(i, 2))
            End If
        Next
    End Sub

    Private Sub btnSelect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' SelectedIndex is -1 when nothing is chosen, so CtryEdit is left unchanged then.
        If lstCandidates.SelectedIndex >= 0 Then CtryEdit.Text = lstCandidates.Items(lstCandidates.SelectedIndex)

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        lstDXfilter.Items.Remove(lstDXfilter.SelectedItem)
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' The list's Text is the selected entry's text.
        tmp = lstDXfilter.Text
        ' Keeps the text before the first space, so "JA 20m 40m" becomes "JA".
        If InStr(tmp, " ") > 0 Then
            CtryEdit.Text = Microsoft.VisualBasic.Left(tmp, InStr(tmp, " ") - 1)
        Else
            CtryEdit.Text = tmp
        End If
        ' The entry is taken out so that Add puts back the edited one; the bands are cleared, not
        ' restored from the entry.
        lstDXfilter.Items.Remove(lstDXfilter.SelectedItem)
        For i As Integer = 0 To frmBrowser.cntBand + 1
            chkBand(i).Checked = False
        Next

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim i As Integer = 0
        Dim j As Integer = 1
        ' Line 0 stays, and only the list's entries follow it, as ReadFilter would read them back.
        ReDim Preserve frmBrowser.DXfilter(0)
        ' Leaves slots 1 to Count for the entries plus room for the closing empty entry.
        ReDim Preserve frmBrowser.DXfilter(lstDXfilter.Items.Count + 2)
        Do Until lstDXfilter.Items.Count = i
            ' Empty entries are skipped, so j counts only the entries kept: with three items, one
            ' of them empty, j ends at 3.
            lstDXfilter.SetSelected(i, True)
            If lstDXfilter.Text <> "" Then
                frmBrowser.DXfilter(j) = lstDXfilter.Text
                j = j + 1
            End If
            i = i + 1
        Loop
        ' The file's last, empty line, as ReadFilter reads it back; DXFilterRefresh stops there.
        frmBrowser.DXfilter(j) = ""
        frmBrowser.CntDXfilter = j + 1
        frmBrowser.WriteDXFilter()
        Me.Close()
    End Sub
End Class
