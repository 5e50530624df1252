<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigGeneral
    Inherits System.Windows.Forms.Form

    'Form は破棄をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtCTYFilePath = New System.Windows.Forms.TextBox()
        Me.txtDXFilterPath = New System.Windows.Forms.TextBox()
        Me.txtRepFilterPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboDXcluster = New System.Windows.Forms.ComboBox()
        Me.btnAddCluster = New System.Windows.Forms.Button()
        Me.btnEditCluster = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSpeechConfig = New System.Windows.Forms.TextBox()
        Me.txtRefreshRate = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtScreenConfig = New System.Windows.Forms.TextBox()
        Me.txtMailConfig = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkSpeech = New System.Windows.Forms.CheckBox()
        Me.chkScreen = New System.Windows.Forms.CheckBox()
        Me.chkMail = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'txtCTYFilePath
        '
        Me.txtCTYFilePath.Location = New System.Drawing.Point(187, 6)
        Me.txtCTYFilePath.Name = "txtCTYFilePath"
        Me.txtCTYFilePath.Size = New System.Drawing.Size(224, 20)
        Me.txtCTYFilePath.TabIndex = 0
        '
        'txtDXFilterPath
        '
        Me.txtDXFilterPath.Location = New System.Drawing.Point(187, 32)
        Me.txtDXFilterPath.Name = "txtDXFilterPath"
        Me.txtDXFilterPath.Size = New System.Drawing.Size(224, 20)
        Me.txtDXFilterPath.TabIndex = 1
        '
        'txtRepFilterPath
        '
        Me.txtRepFilterPath.Location = New System.Drawing.Point(187, 58)
        Me.txtRepFilterPath.Name = "txtRepFilterPath"
        Me.txtRepFilterPath.Size = New System.Drawing.Size(224, 20)
        Me.txtRepFilterPath.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "CTY File Path and Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "DX Filter File Path and Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(169, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Reporter Filter File Path and Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Selected DX Cluster"
        '
        'cboDXcluster
        '
        Me.cboDXcluster.FormattingEnabled = True
        Me.cboDXcluster.Location = New System.Drawing.Point(187, 85)
        Me.cboDXcluster.Name = "cboDXcluster"
        Me.cboDXcluster.Size = New System.Drawing.Size(224, 21)
        Me.cboDXcluster.TabIndex = 7
        '
        'btnAddCluster
        '
        Me.btnAddCluster.Location = New System.Drawing.Point(187, 112)
        Me.btnAddCluster.Name = "btnAddCluster"
        Me.btnAddCluster.Size = New System.Drawing.Size(96, 23)
        Me.btnAddCluster.TabIndex = 8
        Me.btnAddCluster.Text = "Add New Cluster"
        Me.btnAddCluster.UseVisualStyleBackColor = True
        '
        'btnEditCluster
        '
        Me.btnEditCluster.Location = New System.Drawing.Point(289, 112)
        Me.btnEditCluster.Name = "btnEditCluster"
        Me.btnEditCluster.Size = New System.Drawing.Size(96, 23)
        Me.btnEditCluster.TabIndex = 9
        Me.btnEditCluster.Text = "Edit Setting"
        Me.btnEditCluster.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 210)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Speech Spot Format"
        '
        'txtSpeechConfig
        '
        Me.txtSpeechConfig.Location = New System.Drawing.Point(187, 207)
        Me.txtSpeechConfig.Name = "txtSpeechConfig"
        Me.txtSpeechConfig.Size = New System.Drawing.Size(224, 20)
        Me.txtSpeechConfig.TabIndex = 11
        '
        'txtRefreshRate
        '
        Me.txtRefreshRate.Location = New System.Drawing.Point(187, 143)
        Me.txtRefreshRate.Name = "txtRefreshRate"
        Me.txtRefreshRate.Size = New System.Drawing.Size(39, 20)
        Me.txtRefreshRate.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "DX Cluster Refresh Rate "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(232, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "sec"
        '
        'txtScreenConfig
        '
        Me.txtScreenConfig.Location = New System.Drawing.Point(187, 234)
        Me.txtScreenConfig.Name = "txtScreenConfig"
        Me.txtScreenConfig.Size = New System.Drawing.Size(224, 20)
        Me.txtScreenConfig.TabIndex = 18
        '
        'txtMailConfig
        '
        Me.txtMailConfig.Location = New System.Drawing.Point(187, 261)
        Me.txtMailConfig.Name = "txtMailConfig"
        Me.txtMailConfig.Size = New System.Drawing.Size(224, 20)
        Me.txtMailConfig.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 237)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Screen Spot Format"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 264)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "e-Mail Spot Format"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(255, 297)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 22
        Me.btnSave.Text = "OK"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(336, 297)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkSpeech
        '
        Me.chkSpeech.AutoSize = True
        Me.chkSpeech.Location = New System.Drawing.Point(12, 181)
        Me.chkSpeech.Name = "chkSpeech"
        Me.chkSpeech.Size = New System.Drawing.Size(109, 17)
        Me.chkSpeech.TabIndex = 24
        Me.chkSpeech.Text = "Inform by Speech"
        Me.chkSpeech.UseVisualStyleBackColor = True
        '
        'chkScreen
        '
        Me.chkScreen.AutoSize = True
        Me.chkScreen.Location = New System.Drawing.Point(127, 181)
        Me.chkScreen.Name = "chkScreen"
        Me.chkScreen.Size = New System.Drawing.Size(106, 17)
        Me.chkScreen.TabIndex = 25
        Me.chkScreen.Text = "Inform by Screen"
        Me.chkScreen.UseVisualStyleBackColor = True
        '
        'chkMail
        '
        Me.chkMail.AutoSize = True
        Me.chkMail.Enabled = False
        Me.chkMail.Location = New System.Drawing.Point(240, 181)
        Me.chkMail.Name = "chkMail"
        Me.chkMail.Size = New System.Drawing.Size(100, 17)
        Me.chkMail.TabIndex = 26
        Me.chkMail.Text = "Inform by e-Mail"
        Me.chkMail.UseVisualStyleBackColor = True
        '
        'frmConfigGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 330)
        Me.Controls.Add(Me.chkMail)
        Me.Controls.Add(Me.chkScreen)
        Me.Controls.Add(Me.chkSpeech)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtMailConfig)
        Me.Controls.Add(Me.txtScreenConfig)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtRefreshRate)
        Me.Controls.Add(Me.txtSpeechConfig)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnEditCluster)
        Me.Controls.Add(Me.btnAddCluster)
        Me.Controls.Add(Me.cboDXcluster)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtRepFilterPath)
        Me.Controls.Add(Me.txtDXFilterPath)
        Me.Controls.Add(Me.txtCTYFilePath)
        Me.Name = "frmConfigGeneral"
        Me.Text = "Configuration --General"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCTYFilePath As System.Windows.Forms.TextBox
    Friend WithEvents txtDXFilterPath As System.Windows.Forms.TextBox
    Friend WithEvents txtRepFilterPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboDXcluster As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddCluster As System.Windows.Forms.Button
    Friend WithEvents btnEditCluster As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSpeechConfig As System.Windows.Forms.TextBox
    Friend WithEvents txtRefreshRate As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtScreenConfig As System.Windows.Forms.TextBox
    Friend WithEvents txtMailConfig As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkSpeech As System.Windows.Forms.CheckBox
    Friend WithEvents chkScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chkMail As System.Windows.Forms.CheckBox
End Class
