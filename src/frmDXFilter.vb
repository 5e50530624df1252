''' <summary>
''' Form frmDXFilter is derived from native windows form
'''     in addition to the native forms, the following code object properties 
'''     and methods are to be reviewed prior to form modification.
''' ************************************************************
''' public properties
'''     inherited from frmBrowser...
'''     frmBrowser.Continent(x) where x=0 - allDX..5 - SA
'''     frmBrowser.contCharCnt(x) where x=0 - allDX..a specific continent
'''     frmBrowser.DXfilter(index).
'''         index=0 - contains the currently "checked" options set in the form
'''         index=1 - editable notepad (txtDXFilter.text) of DXFilter
'''         index=2..13 - saved dxfilter(s)
'''     cntBand
'''     bandCnt(x) where x=0...1, "all trafic", cntBand
'''     Band (index, x) where index=0...1 and band counter
'''                          x= 0 - "all trafic", cntBand
''' methods
'''     WriteDXfilter(Optional pointer as integer = -1) writes notepad text with optional saved filter
''' ************************************************************
''' private forms and arrays...
'''     lblBand(index), where index = 0... cntBand
'''     chkAS(index), chkEU(index), etc where index = 0...cntBand
''' </summary>
''' <remarks></remarks>
Public Class frmDXFilter
    Inherits System.Windows.Forms.Form

    Dim lblBand() As Label          'desplays band
    Dim chkAF() As CheckBox         'check box for Africa
    Dim chkAS() As CheckBox         'check box for Asia
    Dim chkEU() As CheckBox         'check box for Europe
    Dim chkOC() As CheckBox         'check box for Oceania
    Dim chkNA() As CheckBox         'check box for North America
    Dim chkSA() As CheckBox         'check box for South America

    Private Sub frmDXFilter_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' programmatically adds continent check boxes per band cntBand times
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        ReDim lblBand(frmBrowser.cntBand + 1)
        ' The upper bound is cntBand + 1, so there are cntBand + 2 columns. Column 0 is "All" and
        ' column n is Band(0, n - 1).
        ReDim chkAF(frmBrowser.cntBand + 1)
        ReDim chkAS(frmBrowser.cntBand + 1)
        ReDim chkEU(frmBrowser.cntBand + 1)
        ReDim chkOC(frmBrowser.cntBand + 1)
        ReDim chkNA(frmBrowser.cntBand + 1)
        ReDim chkSA(frmBrowser.cntBand + 1)

        Dim index As Integer, iPtr As Integer, bands As String
        SuspendLayout()
        For index = 0 To chkAF.Length - 1

            lblBand(index) = New Label
            chkAF(index) = New CheckBox
            chkAS(index) = New CheckBox
            chkEU(index) = New CheckBox
            chkOC(index) = New CheckBox
            chkNA(index) = New CheckBox
            chkSA(index) = New CheckBox

            If index = 0 Then
                lblBand(index).Text = "All"
            Else
                lblBand(index).Text = frmBrowser.Band(0, index - 1)
            End If

            chkAF(index).Name = "AF" & index.ToString
            lblBand(index).Size = New Size(30, 30)
            chkAF(index).Size = New Size(30, 30)
            chkAS(index).Size = New Size(30, 30)
            chkEU(index).Size = New Size(30, 30)
            chkOC(index).Size = New Size(30, 30)
            chkNA(index).Size = New Size(30, 30)
            chkSA(index).Size = New Size(30, 30)

            ' Columns are 30 pixels apart. For example, index 2 is placed at x = 40 + 2 * 30 =
            ' 100. Row y values line up with the continent labels from the designer.
            lblBand(index).Location = New Point(35 + (index) * 30, 0)
            chkAF(index).Location = New Point(40 + (index) * 30, 18)
            chkAS(index).Location = New Point(40 + (index) * 30, 40)
            chkEU(index).Location = New Point(40 + (index) * 30, 62)
            chkOC(index).Location = New Point(40 + (index) * 30, 84)
            chkNA(index).Location = New Point(40 + (index) * 30, 106)
            chkSA(index).Location = New Point(40 + (index) * 30, 128)

        Next

        Controls.AddRange(chkAF)
        Controls.AddRange(chkAS)
        Controls.AddRange(chkEU)
        Controls.AddRange(chkOC)
        Controls.AddRange(chkNA)
        Controls.AddRange(chkSA)
        Controls.AddRange(lblBand)
        ResumeLayout(False)

        ' Continent(index) is read in the order AF, AS, EU, OC, NA, SA, so each index sets its own
        ' row of check boxes. Changing that order moves ticks to the wrong row.
        For index = 0 To 5
            If InStr(frmBrowser.DXfilter(0), frmBrowser.Continent(index)) > 0 Then
                bands = ""
                ' InStr is 1-based, so adding 2 skips the two-letter continent code and starts on
                ' the character after it.
                iPtr = InStr(frmBrowser.DXfilter(0), frmBrowser.Continent(index)) + 2
                Do
                    ' Band numbers and spaces sort up to "9", so they are collected. Letters of
                    ' the next continent code sort above "9" and end the scan.
                    If Mid(frmBrowser.DXfilter(0), iPtr, 1) <= "9" Then bands = bands & Mid(frmBrowser.DXfilter(0), iPtr, 1)
                    iPtr = iPtr + 1
                Loop Until iPtr > Len(frmBrowser.DXfilter(0)) Or Mid(frmBrowser.DXfilter(0), iPtr, 1) > "9"
                ' A continent code with no bands after it means every band, which is shown by
                ' ticking the "All" column.
                If Trim(bands) = "" Then 'all bands are selected
                    If index = 0 Then chkAF(0).Checked = True
                    If index = 1 Then chkAS(0).Checked = True
                    If index = 2 Then chkEU(0).Checked = True
                    If index = 3 Then chkOC(0).Checked = True
                    If index = 4 Then chkNA(0).Checked = True
                    If index = 5 Then chkSA(0).Checked = True
                Else
                    ' Padding both ends lets each band match as a whole token. For example, " 20 "
                    ' is not found inside " 120 ".
                    bands = " " & bands & " "
                    For iPtr = 0 To frmBrowser.cntBand
                        If InStr(bands, " " & Trim(Str(frmBrowser.Band(0, iPtr))) & " ") > 0 Then
                            ' Band(0, iPtr) is shown in column iPtr + 1, because column 0 is
                            ' "All".
                            If index = 0 Then chkAF(iPtr + 1).Checked = True
                            If index = 1 Then chkAS(iPtr + 1).Checked = True
                            If index = 2 Then chkEU(iPtr + 1).Checked = True
                            If index = 3 Then chkOC(iPtr + 1).Checked = True
                            If index = 4 Then chkNA(iPtr + 1).Checked = True
                            If index = 5 Then chkSA(iPtr + 1).Checked = True
                        End If
                    Next
                End If
            End If
        Next index

    End Sub


    ''' <summary>
    ''' Closes without writing, so DXfilter(0) keeps its value from before the form opened.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim index As Integer, filter As String = ""
        Dim entry As String = ""

        ' Each continent is written as its code followed by its ticked bands, each wrapped in
        ' spaces, for example " AF  14  21 ".
        For index = 1 To frmBrowser.cntBand + 1
            If chkAF(index).Checked = True Then entry = entry & " " & Str(frmBrowser.Band(0, index - 1)) & " "
        Next
        ' A continent with nothing ticked is left out of the filter entirely.
        If entry <> "" Then entry = " AF " & entry
        ' "All" is written as a bare code only when no single band is ticked. A ticked band
        ' overrides it.
        If chkAF(0).Checked = True And entry = "" Then entry = " AF "
        filter = filter & entry : entry = ""


        For index = 1 To frmBrowser.cntBand + 1
            If chkEU(index).Checked = True Then entry = entry & " " & Str(frmBrowser.Band(0, index - 1)) & " "
        Next
        If entry <> "" Then entry = " EU " & entry
        If chkEU(0).Checked = True And entry = "" Then entry = " EU "
        filter = filter & entry : entry = ""

        For index = 1 To frmBrowser.cntBand + 1
            If chkAS(index).Checked = True Then entry = entry & " " & Str(frmBrowser.Band(0, index - 1)) & " "
        Next
        If entry <> "" Then entry = " AS " & entry
        If chkAS(0).Checked = True And entry = "" Then entry = " AS "
        filter = filter & entry : entry = ""

        For index = 1 To frmBrowser.cntBand + 1
            If chkNA(index).Checked = True Then entry = entry & " " & Str(frmBrowser.Band(0, index - 1)) & " "
        Next
        If entry <> "" Then entry = " NA " & entry
        If chkNA(0).Checked = True And entry = "" Then entry = " NA "
        filter = filter & entry : entry = ""

        For index = 1 To frmBrowser.cntBand + 1
            If chkSA(index).Checked = True Then entry = entry & " " & Str(frmBrowser.Band(0, index - 1)) & " "
        Next
        If entry <> "" Then entry = " SA " & entry
        If chkSA(0).Checked = True And entry = "" Then entry = " SA "
        filter = filter & entry : entry = ""

        For index = 1 To frmBrowser.cntBand + 1
            If chkOC(index).Checked = True Then entry = entry & " " & Str(frmBrowser.Band(0, index - 1)) & " "
        Next
        If entry <> "" Then entry = " OC " & entry
        If chkOC(0).Checked = True And entry = "" Then entry = " OC "
        filter = filter & entry

        ' The whole of DXfilter(0) is replaced. WriteDXFilter is called without a pointer, so no
        ' saved filter is passed.
        frmBrowser.DXfilter(0) = filter
        frmBrowser.WriteDXFilter()
        Close()

    End Sub

    Private Sub btnCtryLst_Click(sender As System.Object, e As System.EventArgs) Handles btnCtryLst.Click
        ' Show opens the country list without blocking this form.
        frmDXFliterCtryLst.Show()


    End Sub
End Class
