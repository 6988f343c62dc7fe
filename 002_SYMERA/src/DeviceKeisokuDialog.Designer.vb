<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DeviceKeisokuDialog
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
	Public WithEvents FrameWrt As System.Windows.Forms.GroupBox
	Public WithEvents TextWrt As System.Windows.Forms.TextBox
	Public WithEvents FrameRead As System.Windows.Forms.GroupBox
	Public WithEvents TextRead As System.Windows.Forms.TextBox
	Public WithEvents LabelReadWait As System.Windows.Forms.Label
	Public WithEvents TextReadWait As System.Windows.Forms.TextBox
	Public WithEvents LabelDataDiv As System.Windows.Forms.Label
	Public WithEvents TextDataDiv As System.Windows.Forms.TextBox
	Public WithEvents LabelSep As System.Windows.Forms.Label
	Public WithEvents TextSep As System.Windows.Forms.TextBox
	Public WithEvents CheckEdit As System.Windows.Forms.CheckBox
	Public WithEvents LabelEditStart As System.Windows.Forms.Label
	Public WithEvents TextEditStart As System.Windows.Forms.TextBox
	Public WithEvents LabelEditLength As System.Windows.Forms.Label
	Public WithEvents TextEditLength As System.Windows.Forms.TextBox
	Public WithEvents LabelRetryNum As System.Windows.Forms.Label
	Public WithEvents TextRetryNum As System.Windows.Forms.TextBox
	Public WithEvents LabelRetryInterval As System.Windows.Forms.Label
	Public WithEvents TextRetryInterval As System.Windows.Forms.TextBox
	Public WithEvents LabelDummyNum As System.Windows.Forms.Label
	Public WithEvents TextDummyNum As System.Windows.Forms.TextBox
	Public WithEvents FrameInterval As System.Windows.Forms.GroupBox
	Public WithEvents TextInterval As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.FrameWrt = New System.Windows.Forms.GroupBox
		Me.TextWrt = New System.Windows.Forms.TextBox
		Me.FrameRead = New System.Windows.Forms.GroupBox
		Me.TextRead = New System.Windows.Forms.TextBox
		Me.LabelReadWait = New System.Windows.Forms.Label
		Me.TextReadWait = New System.Windows.Forms.TextBox
		Me.LabelDataDiv = New System.Windows.Forms.Label
		Me.TextDataDiv = New System.Windows.Forms.TextBox
		Me.LabelSep = New System.Windows.Forms.Label
		Me.TextSep = New System.Windows.Forms.TextBox
		Me.CheckEdit = New System.Windows.Forms.CheckBox
		Me.LabelEditStart = New System.Windows.Forms.Label
		Me.TextEditStart = New System.Windows.Forms.TextBox
		Me.LabelEditLength = New System.Windows.Forms.Label
		Me.TextEditLength = New System.Windows.Forms.TextBox
		Me.LabelRetryNum = New System.Windows.Forms.Label
		Me.TextRetryNum = New System.Windows.Forms.TextBox
		Me.LabelRetryInterval = New System.Windows.Forms.Label
		Me.TextRetryInterval = New System.Windows.Forms.TextBox
		Me.LabelDummyNum = New System.Windows.Forms.Label
		Me.TextDummyNum = New System.Windows.Forms.TextBox
		Me.FrameInterval = New System.Windows.Forms.GroupBox
		Me.TextInterval = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.FrameWrt.SuspendLayout()
		Me.FrameRead.SuspendLayout()
		Me.FrameInterval.SuspendLayout()
		Me.SuspendLayout()
		'
		'FrameWrt
		'
		Me.FrameWrt.Text = "計測命令"
		Me.FrameWrt.Location = New System.Drawing.Point(2, 2)
		Me.FrameWrt.Size = New System.Drawing.Size(296, 46)
		Me.FrameWrt.Name = "FrameWrt"
		Me.FrameWrt.Controls.Add(Me.TextWrt)
		Me.TextWrt.Location = New System.Drawing.Point(9, 18)
		Me.TextWrt.Size = New System.Drawing.Size(278, 19)
		Me.TextWrt.TabIndex = 0
		Me.TextWrt.Name = "TextWrt"
		'
		'FrameRead
		'
		Me.FrameRead.Text = "受信データ"
		Me.FrameRead.Location = New System.Drawing.Point(2, 52)
		Me.FrameRead.Size = New System.Drawing.Size(296, 46)
		Me.FrameRead.Name = "FrameRead"
		Me.FrameRead.Controls.Add(Me.TextRead)
		Me.TextRead.Location = New System.Drawing.Point(9, 18)
		Me.TextRead.Size = New System.Drawing.Size(278, 19)
		Me.TextRead.ReadOnly = True
		Me.TextRead.TabStop = False
		Me.TextRead.Name = "TextRead"
		'
		'Label / TextBox rows; each TextBox's Tag is its label, used in the range message.
		'
		Me.LabelReadWait.Text = "読込待ち時間(秒)"
		Me.LabelReadWait.Location = New System.Drawing.Point(8, 107)
		Me.LabelReadWait.Size = New System.Drawing.Size(150, 16)
		Me.TextReadWait.Location = New System.Drawing.Point(160, 104)
		Me.TextReadWait.Size = New System.Drawing.Size(60, 19)
		Me.TextReadWait.MaxLength = 4
		Me.TextReadWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TextReadWait.TabIndex = 1
		Me.TextReadWait.Tag = Me.LabelReadWait
		Me.LabelDataDiv.Text = "ﾃﾞｰﾀ分割数"
		Me.LabelDataDiv.Location = New System.Drawing.Point(8, 131)
		Me.LabelDataDiv.Size = New System.Drawing.Size(150, 16)
		Me.TextDataDiv.Location = New System.Drawing.Point(160, 128)
		Me.TextDataDiv.Size = New System.Drawing.Size(60, 19)
		Me.TextDataDiv.MaxLength = 4
		Me.TextDataDiv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TextDataDiv.TabIndex = 2
		Me.TextDataDiv.Tag = Me.LabelDataDiv
		Me.LabelSep.Text = "区切り文字"
		Me.LabelSep.Location = New System.Drawing.Point(8, 155)
		Me.LabelSep.Size = New System.Drawing.Size(150, 16)
		Me.TextSep.Location = New System.Drawing.Point(160, 152)
		Me.TextSep.Size = New System.Drawing.Size(60, 19)
		Me.TextSep.TabIndex = 3
		Me.CheckEdit.Text = "ﾃﾞｰﾀの編集"
		Me.CheckEdit.Location = New System.Drawing.Point(8, 176)
		Me.CheckEdit.Size = New System.Drawing.Size(200, 20)
		Me.CheckEdit.TabIndex = 4
		Me.LabelEditStart.Text = "開始位置"
		Me.LabelEditStart.Location = New System.Drawing.Point(24, 203)
		Me.LabelEditStart.Size = New System.Drawing.Size(134, 16)
		Me.TextEditStart.Location = New System.Drawing.Point(160, 200)
		Me.TextEditStart.Size = New System.Drawing.Size(60, 19)
		Me.TextEditStart.MaxLength = 4
		Me.TextEditStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TextEditStart.TabIndex = 5
		Me.TextEditStart.Tag = Me.LabelEditStart
		Me.LabelEditLength.Text = "長さ"
		Me.LabelEditLength.Location = New System.Drawing.Point(24, 227)
		Me.LabelEditLength.Size = New System.Drawing.Size(134, 16)
		Me.TextEditLength.Location = New System.Drawing.Point(160, 224)
		Me.TextEditLength.Size = New System.Drawing.Size(60, 19)
		Me.TextEditLength.MaxLength = 4
		Me.TextEditLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TextEditLength.TabIndex = 6
		Me.TextEditLength.Tag = Me.LabelEditLength
		Me.LabelRetryNum.Text = "ﾘﾄﾗｲ回数"
		Me.LabelRetryNum.Location = New System.Drawing.Point(8, 251)
		Me.LabelRetryNum.Size = New System.Drawing.Size(150, 16)
		Me.TextRetryNum.Location = New System.Drawing.Point(160, 248)
		Me.TextRetryNum.Size = New System.Drawing.Size(60, 19)
		Me.TextRetryNum.MaxLength = 4
		Me.TextRetryNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TextRetryNum.TabIndex = 7
		Me.TextRetryNum.Tag = Me.LabelRetryNum
		Me.LabelRetryInterval.Text = "ﾘﾄﾗｲ間隔(秒)"
		Me.LabelRetryInterval.Location = New System.Drawing.Point(8, 275)
		Me.LabelRetryInterval.Size = New System.Drawing.Size(150, 16)
		Me.TextRetryInterval.Location = New System.Drawing.Point(160, 272)
		Me.TextRetryInterval.Size = New System.Drawing.Size(60, 19)
		Me.TextRetryInterval.MaxLength = 4
		Me.TextRetryInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TextRetryInterval.TabIndex = 8
		Me.TextRetryInterval.Tag = Me.LabelRetryInterval
		Me.LabelDummyNum.Text = "ﾀﾞﾐｰ回数"
		Me.LabelDummyNum.Location = New System.Drawing.Point(8, 299)
		Me.LabelDummyNum.Size = New System.Drawing.Size(150, 16)
		Me.TextDummyNum.Location = New System.Drawing.Point(160, 296)
		Me.TextDummyNum.Size = New System.Drawing.Size(60, 19)
		Me.TextDummyNum.MaxLength = 4
		Me.TextDummyNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TextDummyNum.TabIndex = 9
		Me.TextDummyNum.Tag = Me.LabelDummyNum
		'
		'FrameInterval
		'
		Me.FrameInterval.Text = "ｲﾝﾀｰﾊﾞﾙ"
		Me.FrameInterval.ForeColor = System.Drawing.Color.FromArgb((192), (64), (0))
		Me.FrameInterval.Location = New System.Drawing.Point(2, 322)
		Me.FrameInterval.Size = New System.Drawing.Size(97, 40)
		Me.FrameInterval.Name = "FrameInterval"
		Me.FrameInterval.Controls.Add(Me.TextInterval)
		Me.FrameInterval.Controls.Add(Me.Label9)
		Me.TextInterval.Location = New System.Drawing.Point(6, 15)
		Me.TextInterval.Size = New System.Drawing.Size(37, 19)
		Me.TextInterval.MaxLength = 4
		Me.TextInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TextInterval.TabIndex = 10
		Me.Label9.Text = "* 100ms"
		Me.Label9.Location = New System.Drawing.Point(45, 18)
		Me.Label9.Size = New System.Drawing.Size(49, 13)
		'
		'OKButton / CancelButton_Renamed
		'
		Me.OKButton.Text = "設定"
		Me.OKButton.Location = New System.Drawing.Point(132, 326)
		Me.OKButton.Size = New System.Drawing.Size(81, 35)
		Me.OKButton.TabIndex = 11
		Me.OKButton.Name = "OKButton"
		Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(217, 326)
		Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 35)
		Me.CancelButton_Renamed.TabIndex = 12
		Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
		'
		'DeviceKeisokuDialog
		'
		Me.Text = "計測器の動作設定"
		Me.Name = "DeviceKeisokuDialog"
		Me.ClientSize = New System.Drawing.Size(300, 366)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.FrameWrt)
		Me.Controls.Add(Me.FrameRead)
		Me.Controls.Add(Me.LabelReadWait)
		Me.Controls.Add(Me.TextReadWait)
		Me.Controls.Add(Me.LabelDataDiv)
		Me.Controls.Add(Me.TextDataDiv)
		Me.Controls.Add(Me.LabelSep)
		Me.Controls.Add(Me.TextSep)
		Me.Controls.Add(Me.CheckEdit)
		Me.Controls.Add(Me.LabelEditStart)
		Me.Controls.Add(Me.TextEditStart)
		Me.Controls.Add(Me.LabelEditLength)
		Me.Controls.Add(Me.TextEditLength)
		Me.Controls.Add(Me.LabelRetryNum)
		Me.Controls.Add(Me.TextRetryNum)
		Me.Controls.Add(Me.LabelRetryInterval)
		Me.Controls.Add(Me.TextRetryInterval)
		Me.Controls.Add(Me.LabelDummyNum)
		Me.Controls.Add(Me.TextDummyNum)
		Me.Controls.Add(Me.FrameInterval)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.CancelButton_Renamed)
		Me.FrameWrt.ResumeLayout(False)
		Me.FrameRead.ResumeLayout(False)
		Me.FrameInterval.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
