<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class CommTestDialog
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form1 は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents OffButton As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents TextRed As System.Windows.Forms.TextBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents _PictureState_0 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureState_1 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureState_2 As System.Windows.Forms.PictureBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents TextWrt As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents TextCheck As System.Windows.Forms.TextBox
	Public WithEvents OptionTest_0 As System.Windows.Forms.RadioButton
	Public WithEvents OptionTest_2 As System.Windows.Forms.RadioButton
	Public WithEvents OptionTest_1 As System.Windows.Forms.RadioButton
	Public WithEvents OptionTest_3 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents TestButton As System.Windows.Forms.Button
	Public WithEvents OptionTest As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents PictureState As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CommTestDialog))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OffButton = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.TextRed = New System.Windows.Forms.TextBox
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me._PictureState_0 = New System.Windows.Forms.PictureBox
        Me._PictureState_1 = New System.Windows.Forms.PictureBox
        Me._PictureState_2 = New System.Windows.Forms.PictureBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.TextWrt = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.TextCheck = New System.Windows.Forms.TextBox
        Me.OptionTest_0 = New System.Windows.Forms.RadioButton
        Me.OptionTest_2 = New System.Windows.Forms.RadioButton
        Me.OptionTest_1 = New System.Windows.Forms.RadioButton
        Me.OptionTest_3 = New System.Windows.Forms.RadioButton
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.TestButton = New System.Windows.Forms.Button
        Me.OptionTest = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.PictureState = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.Frame3.SuspendLayout()
        Me.Frame5.SuspendLayout()
        CType(Me._PictureState_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureState_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureState_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.OptionTest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureState, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OffButton
        '
        Me.OffButton.BackColor = System.Drawing.SystemColors.Control
        Me.OffButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OffButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OffButton.Location = New System.Drawing.Point(216, 165)
        Me.OffButton.Name = "OffButton"
        Me.OffButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OffButton.Size = New System.Drawing.Size(130, 25)
        Me.OffButton.TabIndex = 17
        Me.OffButton.Text = "切断"
        Me.OffButton.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(216, 195)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(62, 34)
        Me.OKButton.TabIndex = 16
        Me.OKButton.Text = "設定"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.TextRed)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(3, 183)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(205, 46)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "受信結果"
        '
        'TextRed
        '
        Me.TextRed.AcceptsReturn = True
        Me.TextRed.BackColor = System.Drawing.SystemColors.Window
        Me.TextRed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextRed.Enabled = False
        Me.TextRed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextRed.Location = New System.Drawing.Point(9, 18)
        Me.TextRed.MaxLength = 0
        Me.TextRed.Name = "TextRed"
        Me.TextRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextRed.Size = New System.Drawing.Size(187, 19)
        Me.TextRed.TabIndex = 15
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._PictureState_0)
        Me.Frame5.Controls.Add(Me._PictureState_1)
        Me.Frame5.Controls.Add(Me._PictureState_2)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(216, 6)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(130, 112)
        Me.Frame5.TabIndex = 10
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "テスト結果"
        '
        '_PictureState_0
        '
        Me._PictureState_0.BackColor = System.Drawing.SystemColors.Window
        Me._PictureState_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureState_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureState_0.Image = CType(resources.GetObject("_PictureState_0.Image"), System.Drawing.Image)
        Me.PictureState.SetIndex(Me._PictureState_0, CType(0, Short))
        Me._PictureState_0.Location = New System.Drawing.Point(18, 15)
        Me._PictureState_0.Name = "_PictureState_0"
        Me._PictureState_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureState_0.Size = New System.Drawing.Size(100, 82)
        Me._PictureState_0.TabIndex = 13
        Me._PictureState_0.TabStop = False
        Me._PictureState_0.Visible = False
        '
        '_PictureState_1
        '
        Me._PictureState_1.BackColor = System.Drawing.SystemColors.Window
        Me._PictureState_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureState_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureState_1.Image = CType(resources.GetObject("_PictureState_1.Image"), System.Drawing.Image)
        Me.PictureState.SetIndex(Me._PictureState_1, CType(1, Short))
        Me._PictureState_1.Location = New System.Drawing.Point(18, 15)
        Me._PictureState_1.Name = "_PictureState_1"
        Me._PictureState_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureState_1.Size = New System.Drawing.Size(100, 82)
        Me._PictureState_1.TabIndex = 12
        Me._PictureState_1.TabStop = False
        '
        '_PictureState_2
        '
        Me._PictureState_2.BackColor = System.Drawing.SystemColors.Window
        Me._PictureState_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureState_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureState_2.Image = CType(resources.GetObject("_PictureState_2.Image"), System.Drawing.Image)
        Me.PictureState.SetIndex(Me._PictureState_2, CType(2, Short))
        Me._PictureState_2.Location = New System.Drawing.Point(18, 18)
        Me._PictureState_2.Name = "_PictureState_2"
        Me._PictureState_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureState_2.Size = New System.Drawing.Size(100, 82)
        Me._PictureState_2.TabIndex = 11
        Me._PictureState_2.TabStop = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TextWrt)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(3, 6)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(205, 46)
        Me.Frame2.TabIndex = 9
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "送信文字列"
        '
        'TextWrt
        '
        Me.TextWrt.AcceptsReturn = True
        Me.TextWrt.BackColor = System.Drawing.SystemColors.Window
        Me.TextWrt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextWrt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextWrt.Location = New System.Drawing.Point(9, 18)
        Me.TextWrt.MaxLength = 0
        Me.TextWrt.Name = "TextWrt"
        Me.TextWrt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextWrt.Size = New System.Drawing.Size(187, 19)
        Me.TextWrt.TabIndex = 0
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TextCheck)
        Me.Frame1.Controls.Add(Me.OptionTest_0)
        Me.Frame1.Controls.Add(Me.OptionTest_2)
        Me.Frame1.Controls.Add(Me.OptionTest_1)
        Me.Frame1.Controls.Add(Me.OptionTest_3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 57)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(205, 124)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "確認内容"
        '
        'TextCheck
        '
        Me.TextCheck.AcceptsReturn = True
        Me.TextCheck.BackColor = System.Drawing.SystemColors.Window
        Me.TextCheck.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCheck.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCheck.Location = New System.Drawing.Point(6, 101)
        Me.TextCheck.MaxLength = 0
        Me.TextCheck.Name = "TextCheck"
        Me.TextCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCheck.Size = New System.Drawing.Size(187, 19)
        Me.TextCheck.TabIndex = 8
        '
        'OptionTest_0
        '
        Me.OptionTest_0.BackColor = System.Drawing.SystemColors.Control
        Me.OptionTest_0.Checked = True
        Me.OptionTest_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionTest_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionTest.SetIndex(Me.OptionTest_0, CType(0, Short))
        Me.OptionTest_0.Location = New System.Drawing.Point(6, 16)
        Me.OptionTest_0.Name = "OptionTest_0"
        Me.OptionTest_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionTest_0.Size = New System.Drawing.Size(190, 20)
        Me.OptionTest_0.TabIndex = 7
        Me.OptionTest_0.TabStop = True
        Me.OptionTest_0.Text = "送信のみ（受信を確認しない）"
        Me.OptionTest_0.UseVisualStyleBackColor = False
        '
        'OptionTest_2
        '
        Me.OptionTest_2.BackColor = System.Drawing.SystemColors.Control
        Me.OptionTest_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionTest_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionTest.SetIndex(Me.OptionTest_2, CType(2, Short))
        Me.OptionTest_2.Location = New System.Drawing.Point(6, 52)
        Me.OptionTest_2.Name = "OptionTest_2"
        Me.OptionTest_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionTest_2.Size = New System.Drawing.Size(192, 20)
        Me.OptionTest_2.TabIndex = 6
        Me.OptionTest_2.TabStop = True
        Me.OptionTest_2.Text = "受信結果を文字列として確認"
        Me.OptionTest_2.UseVisualStyleBackColor = False
        '
        'OptionTest_1
        '
        Me.OptionTest_1.BackColor = System.Drawing.SystemColors.Control
        Me.OptionTest_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionTest_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionTest.SetIndex(Me.OptionTest_1, CType(1, Short))
        Me.OptionTest_1.Location = New System.Drawing.Point(6, 34)
        Me.OptionTest_1.Name = "OptionTest_1"
        Me.OptionTest_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionTest_1.Size = New System.Drawing.Size(198, 20)
        Me.OptionTest_1.TabIndex = 5
        Me.OptionTest_1.TabStop = True
        Me.OptionTest_1.Text = "受信結果を数値として確認"
        Me.OptionTest_1.UseVisualStyleBackColor = False
        '
        'OptionTest_3
        '
        Me.OptionTest_3.BackColor = System.Drawing.SystemColors.Control
        Me.OptionTest_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionTest_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionTest.SetIndex(Me.OptionTest_3, CType(3, Short))
        Me.OptionTest_3.Location = New System.Drawing.Point(6, 70)
        Me.OptionTest_3.Name = "OptionTest_3"
        Me.OptionTest_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionTest_3.Size = New System.Drawing.Size(194, 28)
        Me.OptionTest_3.TabIndex = 4
        Me.OptionTest_3.TabStop = True
        Me.OptionTest_3.Text = "受信結果を指定文字列と比較"
        Me.OptionTest_3.UseVisualStyleBackColor = False
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(285, 195)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(62, 34)
        Me.CancelButton_Renamed.TabIndex = 2
        Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'TestButton
        '
        Me.TestButton.BackColor = System.Drawing.SystemColors.Control
        Me.TestButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.TestButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TestButton.Location = New System.Drawing.Point(216, 123)
        Me.TestButton.Name = "TestButton"
        Me.TestButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TestButton.Size = New System.Drawing.Size(131, 37)
        Me.TestButton.TabIndex = 1
        Me.TestButton.Text = "テスト(接続)"
        Me.TestButton.UseVisualStyleBackColor = False
        '
        'CommTestDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(353, 235)
        Me.Controls.Add(Me.OffButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.TestButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CommTestDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "通信ﾃｽﾄ"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        CType(Me._PictureState_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureState_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureState_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.OptionTest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureState, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
