<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProgress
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.Bkgrdwrk = New System.ComponentModel.BackgroundWorker()
        Me.MyProgress1 = New SameSizeTool.MyProgressCtrl()
        Me.SuspendLayout()
        '
        'lblResult
        '
        Me.lblResult.AutoSize = True
        Me.lblResult.Location = New System.Drawing.Point(14, 13)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(0, 12)
        Me.lblResult.TabIndex = 5
        '
        'Bkgrdwrk
        '
        '
        'MyProgress1
        '
        Me.MyProgress1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.MyProgress1.Indent = 6
        Me.MyProgress1.Location = New System.Drawing.Point(0, 0)
        Me.MyProgress1.Maximum = 100
        Me.MyProgress1.Minimum = 0
        Me.MyProgress1.Name = "MyProgress1"
        Me.MyProgress1.ProgressBarColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MyProgress1.Size = New System.Drawing.Size(489, 49)
        Me.MyProgress1.TabIndex = 6
        Me.MyProgress1.TabStop = False
        Me.MyProgress1.Value = 0
        '
        'FrmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(489, 49)
        Me.Controls.Add(Me.MyProgress1)
        Me.Controls.Add(Me.lblResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "結果"
        Me.TransparencyKey = System.Drawing.Color.White
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents Bkgrdwrk As System.ComponentModel.BackgroundWorker
    Friend WithEvents MyProgress1 As SameSizeTool.MyProgressCtrl
End Class
