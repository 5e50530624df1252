<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRepFilter
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCtryLst = New System.Windows.Forms.Button()
        Me.chkAF = New System.Windows.Forms.CheckBox()
        Me.chkAS = New System.Windows.Forms.CheckBox()
        Me.chkEU = New System.Windows.Forms.CheckBox()
        Me.chkOC = New System.Windows.Forms.CheckBox()
        Me.chkNA = New System.Windows.Forms.CheckBox()
        Me.chkSA = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(188, 44)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(107, 44)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 24
        Me.btnSave.Text = "OK"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCtryLst
        '
        Me.btnCtryLst.Location = New System.Drawing.Point(12, 44)
        Me.btnCtryLst.Name = "btnCtryLst"
        Me.btnCtryLst.Size = New System.Drawing.Size(75, 23)
        Me.btnCtryLst.TabIndex = 26
        Me.btnCtryLst.Text = "Country List"
        Me.btnCtryLst.UseVisualStyleBackColor = True
        '
        'chkAF
        '
        Me.chkAF.AutoSize = True
        Me.chkAF.Location = New System.Drawing.Point(2, 12)
        Me.chkAF.Name = "chkAF"
        Me.chkAF.Size = New System.Drawing.Size(39, 17)
        Me.chkAF.TabIndex = 27
        Me.chkAF.Text = "AF"
        Me.chkAF.UseVisualStyleBackColor = True
        '
        'chkAS
        '
        Me.chkAS.AutoSize = True
        Me.chkAS.Location = New System.Drawing.Point(47, 12)
        Me.chkAS.Name = "chkAS"
        Me.chkAS.Size = New System.Drawing.Size(40, 17)
        Me.chkAS.TabIndex = 28
        Me.chkAS.Text = "AS"
        Me.chkAS.UseVisualStyleBackColor = True
        '
        'chkEU
        '
        Me.chkEU.AutoSize = True
        Me.chkEU.Location = New System.Drawing.Point(92, 12)
        Me.chkEU.Name = "chkEU"
        Me.chkEU.Size = New System.Drawing.Size(41, 17)
        Me.chkEU.TabIndex = 29
        Me.chkEU.Text = "EU"
        Me.chkEU.UseVisualStyleBackColor = True
        '
        'chkOC
        '
        Me.chkOC.AutoSize = True
        Me.chkOC.Location = New System.Drawing.Point(139, 12)
        Me.chkOC.Name = "chkOC"
        Me.chkOC.Size = New System.Drawing.Size(41, 17)
        Me.chkOC.TabIndex = 30
        Me.chkOC.Text = "OC"
        Me.chkOC.UseVisualStyleBackColor = True
        '
        'chkNA
        '
        Me.chkNA.AutoSize = True
        Me.chkNA.Location = New System.Drawing.Point(186, 12)
        Me.chkNA.Name = "chkNA"
        Me.chkNA.Size = New System.Drawing.Size(41, 17)
        Me.chkNA.TabIndex = 31
        Me.chkNA.Text = "NA"
        Me.chkNA.UseVisualStyleBackColor = True
        '
        'chkSA
        '
        Me.chkSA.AutoSize = True
        Me.chkSA.Location = New System.Drawing.Point(233, 12)
        Me.chkSA.Name = "chkSA"
        Me.chkSA.Size = New System.Drawing.Size(40, 17)
        Me.chkSA.TabIndex = 32
        Me.chkSA.Text = "SA"
        Me.chkSA.UseVisualStyleBackColor = True
        '
        'frmRepFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 78)
        Me.Controls.Add(Me.chkSA)
        Me.Controls.Add(Me.chkNA)
        Me.Controls.Add(Me.chkOC)
        Me.Controls.Add(Me.chkEU)
        Me.Controls.Add(Me.chkAS)
        Me.Controls.Add(Me.chkAF)
        Me.Controls.Add(Me.btnCtryLst)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Name = "frmRepFilter"
        Me.Text = "Reporter Filter Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCtryLst As System.Windows.Forms.Button
    Friend WithEvents chkAF As System.Windows.Forms.CheckBox
    Friend WithEvents chkAS As System.Windows.Forms.CheckBox
    Friend WithEvents chkEU As System.Windows.Forms.CheckBox
    Friend WithEvents chkOC As System.Windows.Forms.CheckBox
    Friend WithEvents chkNA As System.Windows.Forms.CheckBox
    Friend WithEvents chkSA As System.Windows.Forms.CheckBox
End Class
