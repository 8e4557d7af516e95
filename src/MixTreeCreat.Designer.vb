<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MixTreeCreat
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbCreatCore = New System.Windows.Forms.ComboBox()
        Me.btnCreat = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 38)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "作成したいコアを選択してください" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ※ 文字入力可能"
        '
        'cbCreatCore
        '
        Me.cbCreatCore.FormattingEnabled = True
        Me.cbCreatCore.Location = New System.Drawing.Point(16, 64)
        Me.cbCreatCore.Name = "cbCreatCore"
        Me.cbCreatCore.Size = New System.Drawing.Size(193, 24)
        Me.cbCreatCore.TabIndex = 2
        '
        'btnCreat
        '
        Me.btnCreat.Location = New System.Drawing.Point(216, 64)
        Me.btnCreat.Name = "btnCreat"
        Me.btnCreat.Size = New System.Drawing.Size(75, 24)
        Me.btnCreat.TabIndex = 3
        Me.btnCreat.Text = "作成"
        Me.btnCreat.UseVisualStyleBackColor = True
        '
        'MixTreeCreat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(304, 101)
        Me.Controls.Add(Me.btnCreat)
        Me.Controls.Add(Me.cbCreatCore)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Name = "MixTreeCreat"
        Me.Text = "ミックスツリー作成"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents cbCreatCore As ComboBox
    Friend WithEvents btnCreat As Button
End Class
