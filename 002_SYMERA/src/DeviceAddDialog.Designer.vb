<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceAddDialog
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public WithEvents _DeviceOption_2 As System.Windows.Forms.RadioButton
	Public WithEvents _DeviceOption_1 As System.Windows.Forms.RadioButton
	Public WithEvents _DeviceOption_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.Panel
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents DeviceOption As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceAddDialog))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.Panel
		Me._DeviceOption_2 = New System.Windows.Forms.RadioButton
		Me._DeviceOption_1 = New System.Windows.Forms.RadioButton
		Me._DeviceOption_0 = New System.Windows.Forms.RadioButton
		Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.DeviceOption = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Frame1.SuspendLayout()
		CType(Me.DeviceOption, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Frame1.Controls.Add(Me._DeviceOption_2)
		Me.Frame1.Controls.Add(Me._DeviceOption_1)
		Me.Frame1.Controls.Add(Me._DeviceOption_0)
		Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(3, 3)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(187, 70)
		Me.Frame1.TabIndex = 2
		Me.Frame1.Text = "Frame1"
		Me._DeviceOption_2.Appearance = System.Windows.Forms.Appearance.Button
		Me._DeviceOption_2.BackColor = System.Drawing.Color.White
		Me._DeviceOption_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._DeviceOption_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._DeviceOption_2.Image = CType(resources.GetObject("_DeviceOption_2.Image"), System.Drawing.Image)
		Me.DeviceOption.SetIndex(Me._DeviceOption_2, CType(2, Short))
		Me._DeviceOption_2.Location = New System.Drawing.Point(125, 9)
		Me._DeviceOption_2.Name = "_DeviceOption_2"
		Me._DeviceOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DeviceOption_2.Size = New System.Drawing.Size(54, 54)
		Me._DeviceOption_2.TabIndex = 5
		Me._DeviceOption_2.TabStop = True
		Me._DeviceOption_2.Text = "制御器"
		Me._DeviceOption_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._DeviceOption_2.UseVisualStyleBackColor = False
		Me._DeviceOption_1.Appearance = System.Windows.Forms.Appearance.Button
		Me._DeviceOption_1.BackColor = System.Drawing.Color.White
		Me._DeviceOption_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._DeviceOption_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._DeviceOption_1.Image = CType(resources.GetObject("_DeviceOption_1.Image"), System.Drawing.Image)
		Me.DeviceOption.SetIndex(Me._DeviceOption_1, CType(1, Short))
		Me._DeviceOption_1.Location = New System.Drawing.Point(68, 9)
		Me._DeviceOption_1.Name = "_DeviceOption_1"
		Me._DeviceOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DeviceOption_1.Size = New System.Drawing.Size(54, 54)
		Me._DeviceOption_1.TabIndex = 4
		Me._DeviceOption_1.TabStop = True
		Me._DeviceOption_1.Text = "計測器"
		Me._DeviceOption_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._DeviceOption_1.UseVisualStyleBackColor = False
		Me._DeviceOption_0.Appearance = System.Windows.Forms.Appearance.Button
		Me._DeviceOption_0.BackColor = System.Drawing.Color.White
		Me._DeviceOption_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._DeviceOption_0.ForeColor = System.Drawing.Color.Black
		Me._DeviceOption_0.Image = CType(resources.GetObject("_DeviceOption_0.Image"), System.Drawing.Image)
		Me.DeviceOption.SetIndex(Me._DeviceOption_0, CType(0, Short))
		Me._DeviceOption_0.Location = New System.Drawing.Point(11, 9)
		Me._DeviceOption_0.Name = "_DeviceOption_0"
		Me._DeviceOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DeviceOption_0.Size = New System.Drawing.Size(54, 54)
		Me._DeviceOption_0.TabIndex = 3
		Me._DeviceOption_0.TabStop = True
		Me._DeviceOption_0.Text = "ｺﾝﾄﾛｰﾗ"
		Me._DeviceOption_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._DeviceOption_0.UseVisualStyleBackColor = False
		Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(102, 78)
		Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
		Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
		Me.CancelButton_Renamed.TabIndex = 0
		Me.CancelButton_Renamed.Text = "Cancel"
		Me.CancelButton_Renamed.UseVisualStyleBackColor = False
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(9, 78)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(81, 25)
		Me.OKButton.TabIndex = 1
		Me.OKButton.Text = "OK"
		Me.OKButton.UseVisualStyleBackColor = False
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(191, 107)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.CancelButton_Renamed)
		Me.Controls.Add(Me.OKButton)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(184, 250)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "DeviceAddDialog"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "機器の追加"
		Me.Frame1.ResumeLayout(False)
		CType(Me.DeviceOption, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
