<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Button222 = New System.Windows.Forms.Button
        Me.Label100 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(20, 124)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(112, 23)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "美容・コスメ"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(20, 154)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(112, 23)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "健康・ダイエット"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.AllowDrop = True
        Me.Button8.Location = New System.Drawing.Point(20, 67)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(112, 23)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "出産・子育て"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(138, 67)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(112, 23)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "料理・食べ物"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(138, 95)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(112, 23)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "ドリンク・お酒"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(20, 183)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(112, 23)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "生活・インテリア"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(256, 154)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(112, 23)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = " 園芸"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(138, 124)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(112, 23)
        Me.Button13.TabIndex = 12
        Me.Button13.Text = " ペット"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(138, 154)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(112, 23)
        Me.Button14.TabIndex = 13
        Me.Button14.Text = "趣味・ゲーム"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(256, 125)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(112, 23)
        Me.Button15.TabIndex = 14
        Me.Button15.Text = "旅行・海外"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(256, 67)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(112, 23)
        Me.Button16.TabIndex = 15
        Me.Button16.Text = " 音楽"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(138, 183)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(112, 23)
        Me.Button17.TabIndex = 16
        Me.Button17.Text = "映画・ＴＶ"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(256, 95)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(112, 23)
        Me.Button18.TabIndex = 17
        Me.Button18.Text = "読書・コミック"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(374, 124)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(112, 23)
        Me.Button19.TabIndex = 18
        Me.Button19.Text = "パソコン・家電"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(374, 67)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(112, 23)
        Me.Button20.TabIndex = 19
        Me.Button20.Text = "アウトドア・釣り"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(374, 95)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(112, 23)
        Me.Button21.TabIndex = 20
        Me.Button21.Text = "車・バイク"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(256, 183)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(112, 23)
        Me.Button22.TabIndex = 21
        Me.Button22.Text = " スポーツ"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(374, 154)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(112, 23)
        Me.Button23.TabIndex = 22
        Me.Button23.Text = " その他"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(374, 183)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(112, 23)
        Me.Button24.TabIndex = 23
        Me.Button24.Text = " 全てのジャンル "
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(316, 36)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "楽天ブログＩＤのみを抽出致します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "お好みのジャンルのボタンを押すとＩＤ抽出が始まります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "なお、抽出件数の大小により時間がかかりますのでご了承ください。"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(20, 212)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(466, 21)
        Me.ProgressBar1.TabIndex = 26
        '
        'Button222
        '
        Me.Button222.Location = New System.Drawing.Point(138, 240)
        Me.Button222.Name = "Button222"
        Me.Button222.Size = New System.Drawing.Size(230, 31)
        Me.Button222.TabIndex = 28
        Me.Button222.Text = "停止"
        Me.Button222.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(298, 244)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(0, 12)
        Me.Label100.TabIndex = 29
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(20, 95)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(112, 23)
        Me.Button5.TabIndex = 31
        Me.Button5.Text = "ファッション"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(26, 47)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(279, 12)
        Me.LinkLabel1.TabIndex = 32
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "(ファイルの保存場所：マイドキュメント→rakutenIDフォルダ）"
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 281)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.Button222)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form6"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "楽天ブログＩＤ抽出（エクスポート機能）"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button222 As System.Windows.Forms.Button
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
