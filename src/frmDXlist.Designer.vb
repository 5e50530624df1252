<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDXlist
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.DispText = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'DispText
        '
        Me.DispText.Location = New System.Drawing.Point(1, 4)
        Me.DispText.Multiline = True
        Me.DispText.Name = "DispText"
        Me.DispText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.DispText.Size = New System.Drawing.Size(322, 479)
        Me.DispText.TabIndex = 0
        '
        'frmDXlist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(327, 495)
        Me.Controls.Add(Me.DispText)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.Name = "frmDXlist"
        Me.Text = "DX wathing list"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents DispText As System.Windows.Forms.TextBox
End Class
