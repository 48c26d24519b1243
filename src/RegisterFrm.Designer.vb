<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegisterFrm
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
        Me.LblDesc = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnTry = New System.Windows.Forms.Button
        Me.BtnLic = New System.Windows.Forms.Button
        Me.TxtLic = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LblDesc
        '
        Me.LblDesc.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblDesc.Location = New System.Drawing.Point(19, 6)
        Me.LblDesc.Name = "LblDesc"
        Me.LblDesc.Size = New System.Drawing.Size(364, 57)
        Me.LblDesc.TabIndex = 0
        Me.LblDesc.Text = "このソフトウェアはシェアウェアです。30日間の試用期間、無料で全機能を使用することができますが、継続してご利用になる場合は、ライセンスを購入頂く必要があります。ライセンスを入力すると、次回起動時この画面が表示しなくなリます。"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(19, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(449, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ライセンスキー"
        '
        'BtnTry
        '
        Me.BtnTry.Location = New System.Drawing.Point(11, 63)
        Me.BtnTry.Name = "BtnTry"
        Me.BtnTry.Size = New System.Drawing.Size(122, 26)
        Me.BtnTry.TabIndex = 1
        Me.BtnTry.Text = "試用する(&T)"
        Me.BtnTry.UseVisualStyleBackColor = True
        '
        'BtnLic
        '
        Me.BtnLic.Location = New System.Drawing.Point(140, 63)
        Me.BtnLic.Name = "BtnLic"
        Me.BtnLic.Size = New System.Drawing.Size(137, 26)
        Me.BtnLic.TabIndex = 2
        Me.BtnLic.Text = "ライセンスを入力する(&L)"
        Me.BtnLic.UseVisualStyleBackColor = True
        '
        'TxtLic
        '
        Me.TxtLic.Location = New System.Drawing.Point(21, 127)
        Me.TxtLic.Name = "TxtLic"
        Me.TxtLic.Size = New System.Drawing.Size(358, 19)
        Me.TxtLic.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(1, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(404, 2)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(277, 152)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(102, 27)
        Me.BtnOK.TabIndex = 6
        Me.BtnOK.Text = "OK(&O)"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(283, 63)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(102, 26)
        Me.BtnClose.TabIndex = 3
        Me.BtnClose.Text = "閉じる(&C)"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'RegisterFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 97)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtLic)
        Me.Controls.Add(Me.BtnLic)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnTry)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblDesc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "RegisterFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "お知らせ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblDesc As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnTry As System.Windows.Forms.Button
    Friend WithEvents BtnLic As System.Windows.Forms.Button
    Friend WithEvents TxtLic As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
End Class
