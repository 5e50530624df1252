''' <summary>
''' Lets the user pick the continents kept in frmBrowser.RepFilter(0). The constructor ticks each
''' box whose code appears in that string. Save rebuilds the string from the boxes, stores it
''' through frmBrowser.WriteRepFilter and closes. Cancel closes without changing it.
''' </summary>
Public Class frmRepFilter

    Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InStr gives 0 when the code is absent, so any occurrence anywhere in the string ticks
        ' the box.
        If InStr(frmBrowser.RepFilter(0), "AF") > 0 Then chkAF.Checked = True

        If InStr(frmBrowser.RepFilter(0), "AS") > 0 Then chkAS.Checked = True

        If InStr(frmBrowser.RepFilter(0), "EU") > 0 Then chkEU.Checked = True

        If InStr(frmBrowser.RepFilter(0), "OC") > 0 Then chkOC.Checked = True

        If InStr(frmBrowser.RepFilter(0), "NA") > 0 Then chkNA.Checked = True

        If InStr(frmBrowser.RepFilter(0), "SA") > 0 Then chkSA.Checked = True

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub frmRepFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Stays empty if no box is ticked; each code gets a trailing space, so AF and EU give "AF
        ' EU ".
        Dim continents As String = ""
        If chkAF.Checked = True Then continents = continents + "AF "
        If chkAS.Checked = True Then continents = continents + "AS "
        If chkEU.Checked = True Then continents = continents + "EU "
        If chkOC.Checked = True Then continents = continents + "OC "
        If chkNA.Checked = True Then continents = continents + "NA "
        If chkSA.Checked = True Then continents = continents + "SA "
        frmBrowser.RepFilter(0) = continents
        frmBrowser.WriteRepFilter()
        Me.Close()
    End Sub

    Private Sub btnCtryLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCtryLst.Click
        ' Opens the country form while this form stays open.
        frmRepFilterCtry.Show()
    End Sub

End Class
