<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MixCalculator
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbCreatCore = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumSubMax = New System.Windows.Forms.NumericUpDown()
        Me.NumSubValue = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumMainMax = New System.Windows.Forms.NumericUpDown()
        Me.NumMainValue = New System.Windows.Forms.NumericUpDown()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBase = New System.Windows.Forms.TextBox()
        Me.txtLevel = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCreat = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.NumSubMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumSubValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.NumMainMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumMainValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 38)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "計算したいコアを選択してください" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ※ 文字入力可能"
        '
        'cbCreatCore
        '
        Me.cbCreatCore.FormattingEnabled = True
        Me.cbCreatCore.Location = New System.Drawing.Point(16, 64)
        Me.cbCreatCore.Name = "cbCreatCore"
        Me.cbCreatCore.Size = New System.Drawing.Size(193, 24)
        Me.cbCreatCore.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(16, 94)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 100)
        Me.Panel1.TabIndex = 6
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.NumSubMax)
        Me.Panel3.Controls.Add(Me.NumSubValue)
        Me.Panel3.Location = New System.Drawing.Point(193, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(100, 92)
        Me.Panel3.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "SUB"
        '
        'NumSubMax
        '
        Me.NumSubMax.Location = New System.Drawing.Point(3, 60)
        Me.NumSubMax.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.NumSubMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumSubMax.Name = "NumSubMax"
        Me.NumSubMax.Size = New System.Drawing.Size(90, 23)
        Me.NumSubMax.TabIndex = 8
        Me.NumSubMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumSubMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumSubValue
        '
        Me.NumSubValue.Location = New System.Drawing.Point(3, 31)
        Me.NumSubValue.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.NumSubValue.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumSubValue.Name = "NumSubValue"
        Me.NumSubValue.Size = New System.Drawing.Size(90, 23)
        Me.NumSubValue.TabIndex = 7
        Me.NumSubValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumSubValue.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "限界レベル"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "育成レベル"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.NumMainMax)
        Me.Panel2.Controls.Add(Me.NumMainValue)
        Me.Panel2.Location = New System.Drawing.Point(88, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(100, 92)
        Me.Panel2.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "MAIN"
        '
        'NumMainMax
        '
        Me.NumMainMax.Location = New System.Drawing.Point(3, 60)
        Me.NumMainMax.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.NumMainMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumMainMax.Name = "NumMainMax"
        Me.NumMainMax.Size = New System.Drawing.Size(90, 23)
        Me.NumMainMax.TabIndex = 8
        Me.NumMainMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumMainMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumMainValue
        '
        Me.NumMainValue.Location = New System.Drawing.Point(3, 31)
        Me.NumMainValue.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.NumMainValue.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumMainValue.Name = "NumMainValue"
        Me.NumMainValue.Size = New System.Drawing.Size(90, 23)
        Me.NumMainValue.TabIndex = 7
        Me.NumMainValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumMainValue.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.txtBase)
        Me.Panel4.Controls.Add(Me.txtLevel)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Location = New System.Drawing.Point(16, 196)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(300, 70)
        Me.Panel4.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 21)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "完成レベル："
        '
        'txtBase
        '
        Me.txtBase.BackColor = System.Drawing.Color.White
        Me.txtBase.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBase.Location = New System.Drawing.Point(155, 6)
        Me.txtBase.Name = "txtBase"
        Me.txtBase.ReadOnly = True
        Me.txtBase.Size = New System.Drawing.Size(122, 26)
        Me.txtBase.TabIndex = 13
        Me.txtBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLevel
        '
        Me.txtLevel.BackColor = System.Drawing.Color.White
        Me.txtLevel.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLevel.Location = New System.Drawing.Point(155, 37)
        Me.txtLevel.Name = "txtLevel"
        Me.txtLevel.ReadOnly = True
        Me.txtLevel.Size = New System.Drawing.Size(122, 26)
        Me.txtLevel.TabIndex = 12
        Me.txtLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 21)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "基本レベル："
        '
        'btnCreat
        '
        Me.btnCreat.Location = New System.Drawing.Point(215, 63)
        Me.btnCreat.Name = "btnCreat"
        Me.btnCreat.Size = New System.Drawing.Size(101, 24)
        Me.btnCreat.TabIndex = 8
        Me.btnCreat.Text = "取込"
        Me.btnCreat.UseVisualStyleBackColor = True
        '
        'MixCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 281)
        Me.Controls.Add(Me.btnCreat)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cbCreatCore)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MixCalculator"
        Me.Text = "MIX計算機"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NumSubMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumSubValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NumMainMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumMainValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents cbCreatCore As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents NumMainMax As NumericUpDown
    Friend WithEvents NumMainValue As NumericUpDown
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents NumSubMax As NumericUpDown
    Friend WithEvents NumSubValue As NumericUpDown
    Friend WithEvents Panel4 As Panel
    Friend WithEvents txtLevel As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents btnCreat As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents txtBase As TextBox
End Class
