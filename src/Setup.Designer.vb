<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Setup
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.numFloor = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbFullScreen = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbWindowScreen = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.numWindowPosiX = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numWindowSizeX = New System.Windows.Forms.NumericUpDown()
        Me.numWindowSizeY = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.numWindowPosiY = New System.Windows.Forms.NumericUpDown()
        Me.btnUpdate = New System.Windows.Forms.Button()
        CType(Me.numFloor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.numWindowPosiX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWindowSizeX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWindowSizeY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWindowPosiY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'numFloor
        '
        Me.numFloor.Location = New System.Drawing.Point(161, 14)
        Me.numFloor.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.numFloor.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numFloor.Name = "numFloor"
        Me.numFloor.Size = New System.Drawing.Size(120, 23)
        Me.numFloor.TabIndex = 2
        Me.numFloor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numFloor.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "作成ツリー階層"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "起動表示設定"
        '
        'rbFullScreen
        '
        Me.rbFullScreen.AutoSize = True
        Me.rbFullScreen.Location = New System.Drawing.Point(3, 4)
        Me.rbFullScreen.Name = "rbFullScreen"
        Me.rbFullScreen.Size = New System.Drawing.Size(106, 20)
        Me.rbFullScreen.TabIndex = 5
        Me.rbFullScreen.Text = "全画面表示"
        Me.rbFullScreen.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rbWindowScreen)
        Me.Panel1.Controls.Add(Me.rbFullScreen)
        Me.Panel1.Location = New System.Drawing.Point(161, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(411, 30)
        Me.Panel1.TabIndex = 6
        '
        'rbWindowScreen
        '
        Me.rbWindowScreen.AutoSize = True
        Me.rbWindowScreen.Checked = True
        Me.rbWindowScreen.Location = New System.Drawing.Point(115, 4)
        Me.rbWindowScreen.Name = "rbWindowScreen"
        Me.rbWindowScreen.Size = New System.Drawing.Size(115, 20)
        Me.rbWindowScreen.TabIndex = 6
        Me.rbWindowScreen.TabStop = True
        Me.rbWindowScreen.Text = "ウィンドウ表示"
        Me.rbWindowScreen.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "ウィンドウ表示設定"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.numWindowSizeY)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.numWindowPosiY)
        Me.Panel2.Controls.Add(Me.numWindowSizeX)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.numWindowPosiX)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(161, 88)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(411, 94)
        Me.Panel2.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(165, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 16)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "X"
        '
        'numWindowPosiX
        '
        Me.numWindowPosiX.Location = New System.Drawing.Point(115, 28)
        Me.numWindowPosiX.Maximum = New Decimal(New Integer() {1600, 0, 0, 0})
        Me.numWindowPosiX.Name = "numWindowPosiX"
        Me.numWindowPosiX.Size = New System.Drawing.Size(120, 23)
        Me.numWindowPosiX.TabIndex = 10
        Me.numWindowPosiX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "表示サイズ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "表示位置"
        '
        'numWindowSizeX
        '
        Me.numWindowSizeX.Location = New System.Drawing.Point(115, 57)
        Me.numWindowSizeX.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.numWindowSizeX.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numWindowSizeX.Name = "numWindowSizeX"
        Me.numWindowSizeX.Size = New System.Drawing.Size(120, 23)
        Me.numWindowSizeX.TabIndex = 12
        Me.numWindowSizeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numWindowSizeX.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numWindowSizeY
        '
        Me.numWindowSizeY.Location = New System.Drawing.Point(253, 57)
        Me.numWindowSizeY.Maximum = New Decimal(New Integer() {1080, 0, 0, 0})
        Me.numWindowSizeY.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numWindowSizeY.Name = "numWindowSizeY"
        Me.numWindowSizeY.Size = New System.Drawing.Size(120, 23)
        Me.numWindowSizeY.TabIndex = 15
        Me.numWindowSizeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numWindowSizeY.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(303, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 16)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Y"
        '
        'numWindowPosiY
        '
        Me.numWindowPosiY.Location = New System.Drawing.Point(253, 28)
        Me.numWindowPosiY.Maximum = New Decimal(New Integer() {1600, 0, 0, 0})
        Me.numWindowPosiY.Name = "numWindowPosiY"
        Me.numWindowPosiY.Size = New System.Drawing.Size(120, 23)
        Me.numWindowPosiY.TabIndex = 13
        Me.numWindowPosiY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(245, 209)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(100, 40)
        Me.btnUpdate.TabIndex = 8
        Me.btnUpdate.Text = "更新"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Setup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 261)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.numFloor)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Setup"
        Me.Text = "設定"
        CType(Me.numFloor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.numWindowPosiX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWindowSizeX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWindowSizeY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWindowPosiY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents numFloor As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents rbFullScreen As RadioButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents rbWindowScreen As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents numWindowPosiX As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents numWindowSizeY As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents numWindowPosiY As NumericUpDown
    Friend WithEvents numWindowSizeX As NumericUpDown
    Friend WithEvents btnUpdate As Button
End Class
