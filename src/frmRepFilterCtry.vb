''' <summary>
''' Lets the user pick a continent, tick which of its countries belong in the report filter, and
''' append the newly ticked names to the filter file. The constructor builds 101 hidden checkboxes
''' in five columns. Choosing a continent runs RefreshList, which labels and shows one box per
''' matching country in frmBrowser.CTY and pre-ticks those already in frmBrowser.RepFilter. Saving
''' writes only ticked names not yet in RepFilter, then reloads RepFilter and its count through
''' ReadFilter.
''' </summary>
Public Class frmRepFilterCtry
    Private chkCtry() As CheckBox 'Country checkbox

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        cboContinent.Items.AddRange(frmBrowser.Continent)
        ' Add any initialization after the InitializeComponent() call.

        'Country checkbox array
        ReDim chkCtry(100)
        Me.SuspendLayout()
        For I As Integer = 0 To chkCtry.Length - 1
            chkCtry(I) = New CheckBox
            chkCtry(I).Name = "cty" & I.ToString
            chkCtry(I).Size = New Size(60, 25)
            chkCtry(I).Visible = False
            'Country Checkbox location setting
            If I < 20 Then
                ' Columns are 60 pixels apart with 20-pixel rows from y=40, e.g. box 45 lands at
                ' (138, 140); boxes 80 to 100 all fall in the last column, so it holds 21.
                chkCtry(I).Location = New Point(18, 40 + I * 20)
            ElseIf I < 40 Then
                chkCtry(I).Location = New Point(78, 40 + (I - 20) * 20)
            ElseIf I < 60 Then
                chkCtry(I).Location = New Point(138, 40 + (I - 40) * 20)
            ElseIf I < 80 Then
                chkCtry(I).Location = New Point(198, 40 + (I - 60) * 20)
            Else
                chkCtry(I).Location = New Point(258, 40 + (I - 80) * 20)
            End If
        Next
        Me.Controls.AddRange(chkCtry)
        Me.ResumeLayout(False)

    End Sub
    Private Sub RefreshList()
        Dim count As Integer = 0, Index As Integer

        ' This first pass only counts matches, so the tick loop below scans just the filled boxes;
        ' column 1 of CTY is compared with the continent and column 2 supplies the label.
        For I = 0 To 400
            If frmBrowser.CTY(I, 1) = cboContinent.SelectedItem Then
                count = count + 1
            End If
        Next
        ' Every box is reset so names and ticks from a previously chosen continent don't linger.
        For I = 0 To 100
            chkCtry(I).Visible = False
            chkCtry(I).Checked = False
        Next
        Index = 0
        For I = 0 To 400
            If frmBrowser.CTY(I, 1) = cboContinent.SelectedItem Then
                Me.chkCtry(Index).Text = frmBrowser.CTY(I, 2)
                Me.chkCtry(Index).Visible = True
                Index = Index + 1
            End If
        Next

        ' RepFilter is read from 0 to CntRepFilter inclusive, trimmed before comparing with box
        ' text.
        For I = 0 To frmBrowser.CntRepFilter
            For J = 0 To count - 1
                If chkCtry(J).Text = Trim(frmBrowser.RepFilter(I)) Then
                    chkCtry(J).Checked = True
                End If
            Next
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    Private Sub cboContinent_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContinent.SelectedIndexChanged
        Call RefreshList()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim fileWriter As System.IO.StreamWriter
        Dim TextWrite As String = ""
        Dim I As Integer, J As Integer
        Dim Exist As Boolean

        For I = 0 To 100
            ' Hidden boxes are skipped, so only the current continent's ticks count.
            If chkCtry(I).Checked = True And chkCtry(I).Visible = True Then
                J = 0
                Exist = False
                ' A name already in RepFilter is not written again.
                Do
                    If chkCtry(I).Text = frmBrowser.RepFilter(J) Then
                        Exist = True
                    End If
                    J = J + 1
                Loop Until Exist = True Or J = frmBrowser.CntRepFilter + 1
                If Exist = False Then
                    TextWrite = TextWrite & chkCtry(I).Text & vbNewLine
                End If
            End If
        Next

        ' The True argument appends, so existing lines stay and unticking a box removes nothing.
        fileWriter = My.Computer.FileSystem.OpenTextFileWriter(frmBrowser.RepFilterpath, True)
        fileWriter.Write(TextWrite)
        fileWriter.Close()
        ' Reloading keeps frmBrowser's RepFilter array and count in step with the file.
        frmBrowser.CntRepFilter = ReadFilter(frmBrowser.RepFilterpath, frmBrowser.RepFilter)
        Me.Close()
    End Sub
End Class
