<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.名前を付けて保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上書き保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ツリー作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MIX公式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MIX計算機ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.必要コア抽出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.装備素材コアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MIX計算機ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.マニュアルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョンToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnMonitor = New System.Windows.Forms.Button()
        Me.btnUnFin = New System.Windows.Forms.Button()
        Me.btnFin = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TreePanel = New System.Windows.Forms.Panel()
        Me.tvMix = New System.Windows.Forms.TreeView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pbCreat = New System.Windows.Forms.ProgressBar()
        Me.btnRefrash = New System.Windows.Forms.Button()
        Me.btnRecipe = New System.Windows.Forms.Button()
        Me.btnLevelCal = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.MIX計算機ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.開くToolStripMenuItem, Me.名前を付けて保存ToolStripMenuItem, Me.上書き保存ToolStripMenuItem, Me.ToolStripMenuItem3, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.開くToolStripMenuItem.Text = "開く"
        '
        '名前を付けて保存ToolStripMenuItem
        '
        Me.名前を付けて保存ToolStripMenuItem.Name = "名前を付けて保存ToolStripMenuItem"
        Me.名前を付けて保存ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.名前を付けて保存ToolStripMenuItem.Text = "名前を付けて保存"
        '
        '上書き保存ToolStripMenuItem
        '
        Me.上書き保存ToolStripMenuItem.Name = "上書き保存ToolStripMenuItem"
        Me.上書き保存ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.上書き保存ToolStripMenuItem.Text = "上書き保存"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem3.Text = "　"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ツリー作成ToolStripMenuItem, Me.ToolStripMenuItem4, Me.MIX公式ToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(43, 20)
        Me.ToolStripMenuItem1.Text = "作成"
        '
        'ツリー作成ToolStripMenuItem
        '
        Me.ツリー作成ToolStripMenuItem.Name = "ツリー作成ToolStripMenuItem"
        Me.ツリー作成ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ツリー作成ToolStripMenuItem.Text = "ツリー作成"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem4.Text = "　"
        '
        'MIX公式ToolStripMenuItem
        '
        Me.MIX公式ToolStripMenuItem.Name = "MIX公式ToolStripMenuItem"
        Me.MIX公式ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MIX公式ToolStripMenuItem.Text = "MIX公式"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MIX計算機ToolStripMenuItem1, Me.必要コア抽出ToolStripMenuItem, Me.装備素材コアToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(46, 20)
        Me.ToolStripMenuItem2.Text = "ツール"
        '
        'MIX計算機ToolStripMenuItem1
        '
        Me.MIX計算機ToolStripMenuItem1.Name = "MIX計算機ToolStripMenuItem1"
        Me.MIX計算機ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.MIX計算機ToolStripMenuItem1.Text = "MIX計算機"
        '
        '必要コア抽出ToolStripMenuItem
        '
        Me.必要コア抽出ToolStripMenuItem.Name = "必要コア抽出ToolStripMenuItem"
        Me.必要コア抽出ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.必要コア抽出ToolStripMenuItem.Text = "必要コア抽出"
        '
        '装備素材コアToolStripMenuItem
        '
        Me.装備素材コアToolStripMenuItem.Name = "装備素材コアToolStripMenuItem"
        Me.装備素材コアToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.装備素材コアToolStripMenuItem.Text = "装備素材コア一覧"
        '
        'MIX計算機ToolStripMenuItem
        '
        Me.MIX計算機ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.マニュアルToolStripMenuItem, Me.バージョンToolStripMenuItem, Me.ToolStripMenuItem5, Me.設定ToolStripMenuItem})
        Me.MIX計算機ToolStripMenuItem.Name = "MIX計算機ToolStripMenuItem"
        Me.MIX計算機ToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.MIX計算機ToolStripMenuItem.Text = "ヘルプ"
        '
        'マニュアルToolStripMenuItem
        '
        Me.マニュアルToolStripMenuItem.Name = "マニュアルToolStripMenuItem"
        Me.マニュアルToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.マニュアルToolStripMenuItem.Text = "マニュアル"
        '
        'バージョンToolStripMenuItem
        '
        Me.バージョンToolStripMenuItem.Name = "バージョンToolStripMenuItem"
        Me.バージョンToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.バージョンToolStripMenuItem.Text = "バージョン"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem5.Text = "　"
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.設定ToolStripMenuItem.Text = "設定"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(165, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "基本割れ"
        '
        'btnMonitor
        '
        Me.btnMonitor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMonitor.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnMonitor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonitor.Location = New System.Drawing.Point(202, 926)
        Me.btnMonitor.Name = "btnMonitor"
        Me.btnMonitor.Size = New System.Drawing.Size(90, 25)
        Me.btnMonitor.TabIndex = 29
        Me.btnMonitor.Text = "表示"
        Me.btnMonitor.UseVisualStyleBackColor = False
        '
        'btnUnFin
        '
        Me.btnUnFin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUnFin.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnUnFin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnFin.Location = New System.Drawing.Point(10, 926)
        Me.btnUnFin.Name = "btnUnFin"
        Me.btnUnFin.Size = New System.Drawing.Size(90, 25)
        Me.btnUnFin.TabIndex = 28
        Me.btnUnFin.Text = "コア未完成"
        Me.btnUnFin.UseVisualStyleBackColor = False
        '
        'btnFin
        '
        Me.btnFin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFin.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnFin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFin.Location = New System.Drawing.Point(10, 895)
        Me.btnFin.Name = "btnFin"
        Me.btnFin.Size = New System.Drawing.Size(90, 25)
        Me.btnFin.TabIndex = 27
        Me.btnFin.Text = "コア完成"
        Me.btnFin.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.GreenYellow
        Me.Label6.Location = New System.Drawing.Point(103, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "完成済"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Yellow
        Me.Label5.Location = New System.Drawing.Point(12, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 16)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "ドロップ限定"
        '
        'TreePanel
        '
        Me.TreePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreePanel.AutoScroll = True
        Me.TreePanel.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TreePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TreePanel.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreePanel.Location = New System.Drawing.Point(406, 24)
        Me.TreePanel.Name = "TreePanel"
        Me.TreePanel.Size = New System.Drawing.Size(578, 937)
        Me.TreePanel.TabIndex = 24
        '
        'tvMix
        '
        Me.tvMix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvMix.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tvMix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvMix.Location = New System.Drawing.Point(2, 56)
        Me.tvMix.Name = "tvMix"
        Me.tvMix.ShowNodeToolTips = True
        Me.tvMix.Size = New System.Drawing.Size(395, 833)
        Me.tvMix.TabIndex = 23
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter1.Location = New System.Drawing.Point(0, 24)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(400, 937)
        Me.Splitter1.TabIndex = 22
        Me.Splitter1.TabStop = False
        '
        'pbCreat
        '
        Me.pbCreat.Location = New System.Drawing.Point(241, 29)
        Me.pbCreat.Name = "pbCreat"
        Me.pbCreat.Size = New System.Drawing.Size(154, 23)
        Me.pbCreat.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbCreat.TabIndex = 31
        Me.pbCreat.Visible = False
        '
        'btnRefrash
        '
        Me.btnRefrash.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRefrash.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnRefrash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefrash.Location = New System.Drawing.Point(298, 926)
        Me.btnRefrash.Name = "btnRefrash"
        Me.btnRefrash.Size = New System.Drawing.Size(90, 25)
        Me.btnRefrash.TabIndex = 32
        Me.btnRefrash.Text = "再計算"
        Me.btnRefrash.UseVisualStyleBackColor = False
        '
        'btnRecipe
        '
        Me.btnRecipe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRecipe.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnRecipe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRecipe.Location = New System.Drawing.Point(106, 926)
        Me.btnRecipe.Name = "btnRecipe"
        Me.btnRecipe.Size = New System.Drawing.Size(90, 25)
        Me.btnRecipe.TabIndex = 33
        Me.btnRecipe.Text = "公式変更"
        Me.btnRecipe.UseVisualStyleBackColor = False
        '
        'btnLevelCal
        '
        Me.btnLevelCal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLevelCal.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnLevelCal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLevelCal.Location = New System.Drawing.Point(202, 895)
        Me.btnLevelCal.Name = "btnLevelCal"
        Me.btnLevelCal.Size = New System.Drawing.Size(186, 25)
        Me.btnLevelCal.TabIndex = 34
        Me.btnLevelCal.Text = "完成レベルから逆算"
        Me.btnLevelCal.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 961)
        Me.Controls.Add(Me.btnLevelCal)
        Me.Controls.Add(Me.btnRecipe)
        Me.Controls.Add(Me.btnRefrash)
        Me.Controls.Add(Me.pbCreat)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnMonitor)
        Me.Controls.Add(Me.btnUnFin)
        Me.Controls.Add(Me.btnFin)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TreePanel)
        Me.Controls.Add(Me.tvMix)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.Text = "SELVIVEX_Application"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 名前を付けて保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上書き保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ツリー作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MIX公式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MIX計算機ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents マニュアルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョンToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMonitor As System.Windows.Forms.Button
    Friend WithEvents btnUnFin As System.Windows.Forms.Button
    Friend WithEvents btnFin As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TreePanel As System.Windows.Forms.Panel
    Friend WithEvents tvMix As System.Windows.Forms.TreeView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MIX計算機ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbCreat As System.Windows.Forms.ProgressBar
    Friend WithEvents btnRefrash As System.Windows.Forms.Button
    Friend WithEvents 必要コア抽出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 装備素材コアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRecipe As System.Windows.Forms.Button
    Friend WithEvents btnLevelCal As System.Windows.Forms.Button

End Class
