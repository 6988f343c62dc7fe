<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DeviceUseDialog
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form は com のクラス ファクトリ コードをクリーンアップするために dispose をオーバーライドします。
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
	Public WithEvents ImageList3 As System.Windows.Forms.ImageList
	Public WithEvents ComboExePos As System.Windows.Forms.ComboBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents TextInterval As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents ListViewDevice As System.Windows.Forms.ListView
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DeviceUseDialog))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ImageList3 = New System.Windows.Forms.ImageList()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.ComboExePos = New System.Windows.Forms.ComboBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.TextInterval = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.ListViewDevice = New System.Windows.Forms.ListView()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList3
        '
        Me.ImageList3.ImageSize = New System.Drawing.Size(36, 36)
        Me.ImageList3.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.Images.SetKeyName(0, "")
        Me.ImageList3.Images.SetKeyName(1, "")
        Me.ImageList3.Images.SetKeyName(2, "")
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.ComboExePos)
        Me.Frame2.Text = "実行場所"
        Me.Frame2.ForeColor = System.Drawing.Color.Blue
        Me.Frame2.Size = New System.Drawing.Size(97, 40)
        Me.Frame2.Location = New System.Drawing.Point(105, 258)
        Me.Frame2.TabIndex = 7
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Enabled = True
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Visible = True
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.Name = "Frame2"
        '
        'ComboExePos
        '
        Me.ComboExePos.Items.AddRange(New Object() {"開始時", "計測時", "終了時"})
        Me.ComboExePos.Size = New System.Drawing.Size(85, 20)
        Me.ComboExePos.Location = New System.Drawing.Point(6, 15)
        Me.ComboExePos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboExePos.TabIndex = 8
        Me.ComboExePos.BackColor = System.Drawing.SystemColors.Window
        Me.ComboExePos.CausesValidation = True
        Me.ComboExePos.Enabled = True
        Me.ComboExePos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboExePos.IntegralHeight = True
        Me.ComboExePos.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboExePos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboExePos.Sorted = False
        Me.ComboExePos.TabStop = True
        Me.ComboExePos.Visible = True
        Me.ComboExePos.Name = "ComboExePos"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.TextInterval)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Text = "ｲﾝﾀｰﾊﾞﾙ"
        Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame1.Size = New System.Drawing.Size(97, 40)
        Me.Frame1.Location = New System.Drawing.Point(3, 258)
        Me.Frame1.TabIndex = 4
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Enabled = True
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Visible = True
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Name = "Frame1"
        '
        'TextInterval
        '
        Me.TextInterval.AutoSize = False
        Me.TextInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextInterval.Size = New System.Drawing.Size(37, 18)
        Me.TextInterval.Location = New System.Drawing.Point(6, 15)
        Me.TextInterval.MaxLength = 4
        Me.TextInterval.TabIndex = 5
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
        '
        'Label1
        '
        Me.Label1.Text = "* 100ms"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.Location = New System.Drawing.Point(45, 18)
        Me.Label1.TabIndex = 6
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
        '
        'OKButton
        '
        Me.OKButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OKButton.Text = "OK"
        Me.OKButton.Size = New System.Drawing.Size(73, 28)
        Me.OKButton.Location = New System.Drawing.Point(207, 267)
        Me.OKButton.TabIndex = 3
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.CausesValidation = True
        Me.OKButton.Enabled = True
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.TabStop = True
        Me.OKButton.Name = "OKButton"
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(73, 28)
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(285, 267)
        Me.CancelButton_Renamed.TabIndex = 0
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.CausesValidation = True
        Me.CancelButton_Renamed.Enabled = True
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.TabStop = True
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.ListViewDevice)
        Me.Frame4.Text = "使用可能機器"
        Me.Frame4.Size = New System.Drawing.Size(355, 247)
        Me.Frame4.Location = New System.Drawing.Point(3, 3)
        Me.Frame4.TabIndex = 1
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Enabled = True
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Visible = True
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.Name = "Frame4"
        '
        'ListViewDevice
        '
        Me.ListViewDevice.Size = New System.Drawing.Size(337, 226)
        Me.ListViewDevice.Location = New System.Drawing.Point(9, 15)
        Me.ListViewDevice.TabIndex = 2
        Me.ListViewDevice.View = System.Windows.Forms.View.Details
        Me.ListViewDevice.LabelWrap = True
        Me.ListViewDevice.HideSelection = True
        Me.ListViewDevice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListViewDevice.BackColor = System.Drawing.SystemColors.Window
        Me.ListViewDevice.LabelEdit = True
        Me.ListViewDevice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ListViewDevice.Name = "ListViewDevice"
        '
        'DeviceUseDialog
        '
        Me.ToolTip1.Active = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "機器の追加"
        Me.ClientSize = New System.Drawing.Size(361, 303)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Icon = CType(resources.GetObject("DeviceUseDialog.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "DeviceUseDialog"
        Me.Controls.Add(Frame2)
        Me.Controls.Add(Frame1)
        Me.Controls.Add(OKButton)
        Me.Controls.Add(CancelButton_Renamed)
        Me.Controls.Add(Frame4)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
