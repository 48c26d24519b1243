<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOption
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
        Me.BtnContinue = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkThumbnail = New System.Windows.Forms.CheckBox()
        Me.ChkZip = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboMultiple = New System.Windows.Forms.ComboBox()
        Me.RadMultiple = New System.Windows.Forms.RadioButton()
        Me.RadSize = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblHeight = New System.Windows.Forms.TextBox()
        Me.LblWidth = New System.Windows.Forms.TextBox()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnContinue
        '
        Me.BtnContinue.AllowDrop = True
        Me.BtnContinue.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BtnContinue.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.BtnContinue.FlatAppearance.BorderSize = 0
        Me.BtnContinue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnContinue.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnContinue.Location = New System.Drawing.Point(223, 0)
        Me.BtnContinue.Name = "BtnContinue"
        Me.BtnContinue.Size = New System.Drawing.Size(63, 49)
        Me.BtnContinue.TabIndex = 2
        Me.BtnContinue.Text = "次へ(&N)"
        Me.BtnContinue.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(-1, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(372, 49)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "オプション設定"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkThumbnail)
        Me.GroupBox1.Controls.Add(Me.ChkZip)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 169)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(354, 86)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "その他"
        '
        'ChkThumbnail
        '
        Me.ChkThumbnail.AutoSize = True
        Me.ChkThumbnail.Checked = True
        Me.ChkThumbnail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkThumbnail.Location = New System.Drawing.Point(15, 25)
        Me.ChkThumbnail.Name = "ChkThumbnail"
        Me.ChkThumbnail.Size = New System.Drawing.Size(112, 16)
        Me.ChkThumbnail.TabIndex = 0
        Me.ChkThumbnail.Text = "サムネイル作成(&T)"
        Me.ChkThumbnail.UseVisualStyleBackColor = True
        '
        'ChkZip
        '
        Me.ChkZip.AutoSize = True
        Me.ChkZip.Location = New System.Drawing.Point(15, 52)
        Me.ChkZip.Name = "ChkZip"
        Me.ChkZip.Size = New System.Drawing.Size(188, 16)
        Me.ChkZip.TabIndex = 1
        Me.ChkZip.Text = "圧縮して、１つzipファイルを作成(&C)"
        Me.ChkZip.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboMultiple)
        Me.GroupBox2.Controls.Add(Me.RadMultiple)
        Me.GroupBox2.Controls.Add(Me.RadSize)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.LblHeight)
        Me.GroupBox2.Controls.Add(Me.LblWidth)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 71)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(354, 92)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "サイズ変更"
        '
        'ComboMultiple
        '
        Me.ComboMultiple.FormattingEnabled = True
        Me.ComboMultiple.Items.AddRange(New Object() {"3/4", "2/3", "1/2", "1/3", "1/4", "1/5", "1/6", "1/8", "1/9", "1/12", "1/16", "1/32"})
        Me.ComboMultiple.Location = New System.Drawing.Point(108, 23)
        Me.ComboMultiple.Name = "ComboMultiple"
        Me.ComboMultiple.Size = New System.Drawing.Size(192, 20)
        Me.ComboMultiple.TabIndex = 1
        '
        'RadMultiple
        '
        Me.RadMultiple.AutoSize = True
        Me.RadMultiple.Checked = True
        Me.RadMultiple.Location = New System.Drawing.Point(14, 23)
        Me.RadMultiple.Name = "RadMultiple"
        Me.RadMultiple.Size = New System.Drawing.Size(88, 16)
        Me.RadMultiple.TabIndex = 0
        Me.RadMultiple.TabStop = True
        Me.RadMultiple.Text = "倍数指定(&M)"
        Me.RadMultiple.UseVisualStyleBackColor = True
        '
        'RadSize
        '
        Me.RadSize.AutoSize = True
        Me.RadSize.Location = New System.Drawing.Point(15, 56)
        Me.RadSize.Name = "RadSize"
        Me.RadSize.Size = New System.Drawing.Size(91, 16)
        Me.RadSize.TabIndex = 2
        Me.RadSize.Text = "サイズ指定(&S)"
        Me.RadSize.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(189, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 19)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "×"
        '
        'LblHeight
        '
        Me.LblHeight.Location = New System.Drawing.Point(223, 55)
        Me.LblHeight.Name = "LblHeight"
        Me.LblHeight.Size = New System.Drawing.Size(77, 19)
        Me.LblHeight.TabIndex = 5
        '
        'LblWidth
        '
        Me.LblWidth.Location = New System.Drawing.Point(107, 56)
        Me.LblWidth.Name = "LblWidth"
        Me.LblWidth.Size = New System.Drawing.Size(77, 19)
        Me.LblWidth.TabIndex = 3
        '
        'BtnClose
        '
        Me.BtnClose.AllowDrop = True
        Me.BtnClose.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BtnClose.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.BtnClose.FlatAppearance.BorderSize = 0
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClose.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnClose.Location = New System.Drawing.Point(290, 0)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(81, 49)
        Me.BtnClose.TabIndex = 3
        Me.BtnClose.Text = "閉じる(&E)"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'FrmOption
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(368, 274)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnContinue)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Option"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnContinue As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkZip As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadMultiple As System.Windows.Forms.RadioButton
    Friend WithEvents RadSize As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblHeight As System.Windows.Forms.TextBox
    Friend WithEvents LblWidth As System.Windows.Forms.TextBox
    Friend WithEvents ChkThumbnail As System.Windows.Forms.CheckBox
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents ComboMultiple As System.Windows.Forms.ComboBox
End Class
