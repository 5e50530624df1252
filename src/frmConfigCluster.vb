''' <summary>
''' Edits one row of the shared frmBrowser.ClusterInfo table, chosen by
''' frmConfigGeneral.cboDXcluster's selected index. The constructor copies columns 1 to 5 of that
''' row into the text boxes, and Save writes them back, then rebuilds the combo box from column 1 of
''' the rows. That selected index must point to a valid row both when the form opens and when it
''' saves.
''' </summary>
Public Class frmConfigCluster

    Sub New()
        InitializeComponent()
        Me.txtClusterName.Text = frmBrowser.ClusterInfo(frmConfigGeneral.cboDXcluster.SelectedIndex, 1)
        Me.txtClusterURL.Text = frmBrowser.ClusterInfo(frmConfigGeneral.cboDXcluster.SelectedIndex, 2)
        Me.txtTagSpotStart.Text = frmBrowser.ClusterInfo(frmConfigGeneral.cboDXcluster.SelectedIndex, 3)
        Me.txtTagSpotEnd.Text = frmBrowser.ClusterInfo(frmConfigGeneral.cboDXcluster.SelectedIndex, 4)
        Me.txtSpotConfig.Text = frmBrowser.ClusterInfo(frmConfigGeneral.cboDXcluster.SelectedIndex, 5)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        frmBrowser.ClusterInfo(frmConfigGeneral.cboDXcluster.SelectedIndex, 1) = txtClusterName.Text
        frmBrowser.ClusterInfo(frmConfigGeneral.cboDXcluster.SelectedIndex, 2) = txtClusterURL.Text
        frmBrowser.ClusterInfo(frmConfigGeneral.cboDXcluster.SelectedIndex, 3) = txtTagSpotStart.Text
        frmBrowser.ClusterInfo(frmConfigGeneral.cboDXcluster.SelectedIndex, 4) = txtTagSpotEnd.Text
        frmBrowser.ClusterInfo(frmConfigGeneral.cboDXcluster.SelectedIndex, 5) = txtSpotConfig.Text
        ' Clearing the items drops the selection, so the loop selects again the row whose column 0
        ' is "A"; if several rows have "A", the last one wins.
        frmConfigGeneral.cboDXcluster.Items.Clear()
        Dim i As Integer
        Do
            frmConfigGeneral.cboDXcluster.Items.Add(frmBrowser.ClusterInfo(i, 1))
            If frmBrowser.ClusterInfo(i, 0) = "A" Then
                frmConfigGeneral.cboDXcluster.SelectedIndex = i
            End If
            i += 1
        Loop Until i > UBound(frmBrowser.ClusterInfo) OrElse frmBrowser.ClusterInfo(i, 1) = ""
        Me.Close()
    End Sub
End Class
