<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigCluster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtClusterName = New System.Windows.Forms.TextBox
        Me.txtClusterURL = New System.Windows.Forms.TextBox
        Me.txtTagSpotStart = New System.Windows.Forms.TextBox
        Me.txtTagSpotEnd = New System.Windows.Forms.TextBox
        Me.txtSpotConfig = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "DX Cluster Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "URL address"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sport between"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(224, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "tag and "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(382, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "tag"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Spot Format"
        '
        'txtClusterName
        '
        Me.txtClusterName.Location = New System.Drawing.Point(118, 10)
        Me.txtClusterName.Name = "txtClusterName"
        Me.txtClusterName.Size = New System.Drawing.Size(295, 20)
        Me.txtClusterName.TabIndex = 6
        '
        'txtClusterURL
        '
        Me.txtClusterURL.Location = New System.Drawing.Point(118, 34)
        Me.txtClusterURL.Name = "txtClusterURL"
        Me.txtClusterURL.Size = New System.Drawing.Size(295, 20)
        Me.txtClusterURL.TabIndex = 7
        '
        'txtTagSpotStart
        '
        Me.txtTagSpotStart.Location = New System.Drawing.Point(118, 57)
        Me.txtTagSpotStart.Name = "txtTagSpotStart"
        Me.txtTagSpotStart.Size = New System.Drawing.Size(100, 20)
        Me.txtTagSpotStart.TabIndex = 8
        '
        'txtTagSpotEnd
        '
        Me.txtTagSpotEnd.Location = New System.Drawing.Point(276, 57)
        Me.txtTagSpotEnd.Name = "txtTagSpotEnd"
        Me.txtTagSpotEnd.Size = New System.Drawing.Size(100, 20)
        Me.txtTagSpotEnd.TabIndex = 9
        '
        'txtSpotConfig
        '
        Me.txtSpotConfig.Location = New System.Drawing.Point(118, 83)
        Me.txtSpotConfig.Name = "txtSpotConfig"
        Me.txtSpotConfig.Size = New System.Drawing.Size(295, 20)
        Me.txtSpotConfig.TabIndex = 10
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(329, 109)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(248, 109)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "OK"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmConfigCluster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 142)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtSpotConfig)
        Me.Controls.Add(Me.txtTagSpotEnd)
        Me.Controls.Add(Me.txtTagSpotStart)
        Me.Controls.Add(Me.txtClusterURL)
        Me.Controls.Add(Me.txtClusterName)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmConfigCluster"
        Me.Text = "Configuration -- DX Cluster"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtClusterName As System.Windows.Forms.TextBox
    Friend WithEvents txtClusterURL As System.Windows.Forms.TextBox
    Friend WithEvents txtTagSpotStart As System.Windows.Forms.TextBox
    Friend WithEvents txtTagSpotEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtSpotConfig As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
