Public Class frmConfigGeneral


    Public Sub New()

        ' Designerコードをコールします。
        InitializeComponent()

        ' Initialize の後で初期化コードを追加します。
        txtCTYFilePath.Text = frmBrowser.CTYpath            'CTY file path and name 
        txtDXFilterPath.Text = frmBrowser.DXfilterPath      'DX filter file path and name
        txtRepFilterPath.Text = frmBrowser.RepFilterpath    'Reporter filter file path and name
        txtMailConfig.Text = frmBrowser.MailConfig
        txtScreenConfig.Text = frmBrowser.ScreenConfig
        txtSpeechConfig.Text = frmBrowser.SpeechConfig
        ' RefreshRate is held in milliseconds and shown in seconds, so 30000 appears as " 30" (Str
        ' puts a space before a positive number).
        txtRefreshRate.Text = Str(frmBrowser.RefreshRate / 1000)
        If frmBrowser.flgSpeech = True Then
            chkSpeech.Checked = True
        End If
        If frmBrowser.flgScreen = True Then
            chkScreen.Checked = True
        End If
        If frmBrowser.flgMail = True Then
            chkMail.Checked = True
        End If

        Dim cnt As Integer

        cnt = 0
        ' Each ClusterInfo row maps to the combo item at the same index; column 1 is the name and
        ' "A" in column 0 marks the active row. The body runs before the test, so row 0 is always
        ' added.
        Do
            cboDXcluster.Items.Add(frmBrowser.ClusterInfo(cnt, 1))
            If frmBrowser.ClusterInfo(cnt, 0) = "A" Then
                cboDXcluster.SelectedIndex = cnt
            End If
            cnt = cnt + 1

        Loop Until cnt > UBound(frmBrowser.ClusterInfo) OrElse frmBrowser.ClusterInfo(cnt, 1) = ""

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Ignore all changes and close general configulation window
        ' A row that Add New Cluster took but that was never named is given back.
        For cnt As Integer = 0 To UBound(frmBrowser.ClusterInfo)
            If frmBrowser.ClusterInfo(cnt, 1) = "" Then frmBrowser.ClusterInfo(cnt, 0) = ""
        Next
        Me.Close()
    End Sub

    Private Sub btnEditCluster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCluster.Click
        'Edit selected cluster configulation
        frmConfigCluster.Show()
    End Sub

    Private Sub btnAddCluster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCluster.Click
        'Add new cluster
        Dim cnt As Integer

        cnt = 0
        ' Finds the first row with an empty status, starting from row 1.
        Do
            cnt = cnt + 1
        Loop Until frmBrowser.ClusterInfo(cnt, 0) = ""

        cboDXcluster.Items.Add("")
        cboDXcluster.SelectedIndex = cnt
        frmBrowser.ClusterInfo(cnt, 0) = "A"

        frmConfigCluster.Show()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cnt As Integer

        frmBrowser.CTYpath = txtCTYFilePath.Text                        'CTY file path and name 
        frmBrowser.DXfilterPath = txtDXFilterPath.Text                  'DX filter file path and name
        frmBrowser.RepFilterpath = txtRepFilterPath.Text                'Reporter filter file path and name
        frmBrowser.MailConfig = txtMailConfig.Text
        frmBrowser.ScreenConfig = txtScreenConfig.Text
        frmBrowser.SpeechConfig = txtSpeechConfig.Text
        ' Val reads only the leading number, so "15" becomes 15000 ms and text with no number
        ' gives 0.
        frmBrowser.RefreshRate = Val(txtRefreshRate.Text) * 1000        'Refresh rate (sec)
        frmBrowser.flgSpeech = chkSpeech.Checked
        frmBrowser.flgScreen = chkScreen.Checked
        frmBrowser.flgMail = chkMail.Checked

        ' Set every status to "I" so only the selected row ends up as "A".
        cnt = 0
        Do
            frmBrowser.ClusterInfo(cnt, 0) = "I"
            cnt = cnt + 1
        Loop Until cnt > UBound(frmBrowser.ClusterInfo) OrElse frmBrowser.ClusterInfo(cnt, 0) = ""

        ' With no cluster selected, every one stays inactive.
        If cboDXcluster.SelectedIndex >= 0 Then frmBrowser.ClusterInfo(cboDXcluster.SelectedIndex, 0) = "A"

        frmBrowser.WriteIni(frmBrowser.inipath)

        Me.Close()

    End Sub
End Class
