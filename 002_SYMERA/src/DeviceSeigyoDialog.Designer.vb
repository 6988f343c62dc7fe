<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DeviceSeigyoDialog
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents TextInterval As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents FrameInterval As System.Windows.Forms.GroupBox
	Public WithEvents TextWaitTime As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents TextRead As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents TextSeigyo As System.Windows.Forms.TextBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DeviceSeigyoDialog))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.FrameInterval = New System.Windows.Forms.GroupBox
		Me.TextInterval = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.TextWaitTime = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.TextRead = New System.Windows.Forms.TextBox
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me.TextSeigyo = New System.Windows.Forms.TextBox
		Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.FrameInterval.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "制御器の動作設定"
		Me.ClientSize = New System.Drawing.Size(273, 194)
		Me.Location = New System.Drawing.Point(184, 250)
		Me.Icon = CType(resources.GetObject("DeviceSeigyoDialog.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "DeviceSeigyoDialog"
		Me.FrameInterval.Text = "ｲﾝﾀｰﾊﾞﾙ"
		Me.FrameInterval.ForeColor = System.Drawing.Color.FromArgb((192), (64), (0))
		Me.FrameInterval.Size = New System.Drawing.Size(97, 40)
		Me.FrameInterval.Location = New System.Drawing.Point(2, 150)
		Me.FrameInterval.TabIndex = 9
		Me.FrameInterval.BackColor = System.Drawing.SystemColors.Control
		Me.FrameInterval.Enabled = True
		Me.FrameInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameInterval.Visible = True
		Me.FrameInterval.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameInterval.Name = "FrameInterval"
		Me.TextInterval.AutoSize = False
		Me.TextInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TextInterval.Size = New System.Drawing.Size(37, 18)
		Me.TextInterval.Location = New System.Drawing.Point(6, 15)
		Me.TextInterval.MaxLength = 4
		Me.TextInterval.TabIndex = 10
		Me.TextInterval.Text = "9999"
		Me.TextInterval.AcceptsReturn = True
		Me.TextInterval.BackColor = System.Drawing.SystemColors.Window
		Me.TextInterval.CausesValidation = True
		Me.TextInterval.Enabled = True
		Me.TextInterval.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextInterval.HideSelection = True
		Me.TextInterval.ReadOnly = False
		Me.TextInterval.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextInterval.Multiline = False
		Me.TextInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextInterval.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.TextInterval.TabStop = True
		Me.TextInterval.Visible = True
		Me.TextInterval.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TextInterval.Name = "TextInterval"
		Me.Label9.Text = "* 100ms"
		Me.Label9.Size = New System.Drawing.Size(49, 13)
		Me.Label9.Location = New System.Drawing.Point(45, 18)
		Me.Label9.TabIndex = 11
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Enabled = True
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.UseMnemonic = True
		Me.Label9.Visible = True
		Me.Label9.AutoSize = False
		Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label9.Name = "Label9"
		Me.Frame2.Text = "待機時間(Excel指示計測で使用)"
		Me.Frame2.Size = New System.Drawing.Size(268, 46)
		Me.Frame2.Location = New System.Drawing.Point(4, 102)
		Me.Frame2.TabIndex = 6
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Enabled = True
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Visible = True
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.Name = "Frame2"
		Me.TextWaitTime.AutoSize = False
		Me.TextWaitTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TextWaitTime.Size = New System.Drawing.Size(46, 18)
		Me.TextWaitTime.Location = New System.Drawing.Point(63, 18)
		Me.TextWaitTime.MaxLength = 4
		Me.TextWaitTime.TabIndex = 7
		Me.TextWaitTime.Text = "9999"
		Me.TextWaitTime.AcceptsReturn = True
		Me.TextWaitTime.BackColor = System.Drawing.SystemColors.Window
		Me.TextWaitTime.CausesValidation = True
		Me.TextWaitTime.Enabled = True
		Me.TextWaitTime.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextWaitTime.HideSelection = True
		Me.TextWaitTime.ReadOnly = False
		Me.TextWaitTime.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextWaitTime.Multiline = False
		Me.TextWaitTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextWaitTime.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.TextWaitTime.TabStop = True
		Me.TextWaitTime.Visible = True
		Me.TextWaitTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TextWaitTime.Name = "TextWaitTime"
		Me.Label1.Text = "* 100ms"
		Me.Label1.Size = New System.Drawing.Size(67, 13)
		Me.Label1.Location = New System.Drawing.Point(114, 21)
		Me.Label1.TabIndex = 8
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Enabled = True
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.Frame1.Text = "確認文字列"
		Me.Frame1.Size = New System.Drawing.Size(268, 46)
		Me.Frame1.Location = New System.Drawing.Point(2, 52)
		Me.Frame1.TabIndex = 4
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Enabled = True
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Visible = True
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.Name = "Frame1"
		Me.TextRead.AutoSize = False
		Me.TextRead.Size = New System.Drawing.Size(254, 18)
		Me.TextRead.Location = New System.Drawing.Point(9, 18)
		Me.TextRead.TabIndex = 5
		Me.TextRead.AcceptsReturn = True
		Me.TextRead.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.TextRead.BackColor = System.Drawing.SystemColors.Window
		Me.TextRead.CausesValidation = True
		Me.TextRead.Enabled = True
		Me.TextRead.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextRead.HideSelection = True
		Me.TextRead.ReadOnly = False
		Me.TextRead.MaxLength = 0
		Me.TextRead.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextRead.Multiline = False
		Me.TextRead.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextRead.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.TextRead.TabStop = True
		Me.TextRead.Visible = True
		Me.TextRead.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TextRead.Name = "TextRead"
		Me.Frame5.Text = "制御命令"
		Me.Frame5.Size = New System.Drawing.Size(268, 46)
		Me.Frame5.Location = New System.Drawing.Point(2, 2)
		Me.Frame5.TabIndex = 3
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Enabled = True
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Visible = True
		Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame5.Name = "Frame5"
		Me.TextSeigyo.AutoSize = False
		Me.TextSeigyo.Size = New System.Drawing.Size(252, 18)
		Me.TextSeigyo.Location = New System.Drawing.Point(9, 18)
		Me.TextSeigyo.TabIndex = 0
		Me.TextSeigyo.AcceptsReturn = True
		Me.TextSeigyo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.TextSeigyo.BackColor = System.Drawing.SystemColors.Window
		Me.TextSeigyo.CausesValidation = True
		Me.TextSeigyo.Enabled = True
		Me.TextSeigyo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextSeigyo.HideSelection = True
		Me.TextSeigyo.ReadOnly = False
		Me.TextSeigyo.MaxLength = 0
		Me.TextSeigyo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextSeigyo.Multiline = False
		Me.TextSeigyo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextSeigyo.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.TextSeigyo.TabStop = True
		Me.TextSeigyo.Visible = True
		Me.TextSeigyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TextSeigyo.Name = "TextSeigyo"
		Me.CancelButton_Renamed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
		Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 35)
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(188, 156)
		Me.CancelButton_Renamed.TabIndex = 1
		Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton_Renamed.CausesValidation = True
		Me.CancelButton_Renamed.Enabled = True
		Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CancelButton_Renamed.TabStop = True
		Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
		Me.OKButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.OKButton.Text = "設定"
		Me.OKButton.Size = New System.Drawing.Size(81, 35)
		Me.OKButton.Location = New System.Drawing.Point(104, 156)
		Me.OKButton.TabIndex = 2
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.CausesValidation = True
		Me.OKButton.Enabled = True
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.TabStop = True
		Me.OKButton.Name = "OKButton"
		Me.Controls.Add(FrameInterval)
		Me.Controls.Add(Frame2)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(Frame5)
		Me.Controls.Add(CancelButton_Renamed)
		Me.Controls.Add(OKButton)
		Me.FrameInterval.Controls.Add(TextInterval)
		Me.FrameInterval.Controls.Add(Label9)
		Me.Frame2.Controls.Add(TextWaitTime)
		Me.Frame2.Controls.Add(Label1)
		Me.Frame1.Controls.Add(TextRead)
		Me.Frame5.Controls.Add(TextSeigyo)
		Me.FrameInterval.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame5.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
