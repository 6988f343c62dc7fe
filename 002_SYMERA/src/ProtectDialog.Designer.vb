<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProtectDialog
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public WithEvents CheckCommand As System.Windows.Forms.Button
	Public WithEvents PasswordText As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents LabelID As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ProtectDialog))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.CheckCommand = New System.Windows.Forms.Button
		Me.PasswordText = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.LabelID = New System.Windows.Forms.Label
		Me.OKButton = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "登録"
		Me.ClientSize = New System.Drawing.Size(336, 246)
		Me.Location = New System.Drawing.Point(184, 250)
		Me.Icon = CType(resources.GetObject("ProtectDialog.Icon"), System.Drawing.Icon)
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
		Me.Name = "ProtectDialog"
		Me.Frame1.Size = New System.Drawing.Size(329, 101)
		Me.Frame1.Location = New System.Drawing.Point(4, 108)
		Me.Frame1.TabIndex = 5
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Enabled = True
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Visible = True
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.Name = "Frame1"
		Me.CheckCommand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CheckCommand.Text = "CHECK"
		Me.CheckCommand.Size = New System.Drawing.Size(65, 25)
		Me.CheckCommand.Location = New System.Drawing.Point(252, 48)
		Me.CheckCommand.TabIndex = 2
		Me.CheckCommand.BackColor = System.Drawing.SystemColors.Control
		Me.CheckCommand.CausesValidation = True
		Me.CheckCommand.Enabled = True
		Me.CheckCommand.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckCommand.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckCommand.TabStop = True
		Me.CheckCommand.Name = "CheckCommand"
		Me.PasswordText.AutoSize = False
		Me.PasswordText.Size = New System.Drawing.Size(137, 21)
		Me.PasswordText.Location = New System.Drawing.Point(104, 48)
		Me.PasswordText.MaxLength = 50
		Me.PasswordText.TabIndex = 1
		Me.PasswordText.AcceptsReturn = True
		Me.PasswordText.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.PasswordText.BackColor = System.Drawing.SystemColors.Window
		Me.PasswordText.CausesValidation = True
		Me.PasswordText.Enabled = True
		Me.PasswordText.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PasswordText.HideSelection = True
		Me.PasswordText.ReadOnly = False
		Me.PasswordText.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PasswordText.MultiLine = False
		Me.PasswordText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PasswordText.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.PasswordText.TabStop = True
		Me.PasswordText.Visible = True
		Me.PasswordText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PasswordText.Name = "PasswordText"
		Me.Label4.Text = "パスワードを入力して「CHECK」ボタンをクリックしてください。"
		Me.Label4.Size = New System.Drawing.Size(309, 13)
		Me.Label4.Location = New System.Drawing.Point(8, 80)
		Me.Label4.TabIndex = 8
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Enabled = True
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.UseMnemonic = True
		Me.Label4.Visible = True
		Me.Label4.AutoSize = False
		Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label4.Name = "Label4"
		Me.Label2.Text = "PassWord:"
		Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Blue
		Me.Label2.Size = New System.Drawing.Size(93, 21)
		Me.Label2.Location = New System.Drawing.Point(12, 48)
		Me.Label2.TabIndex = 7
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Enabled = True
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.LabelID.Text = "ID:"
		Me.LabelID.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.LabelID.ForeColor = System.Drawing.Color.Blue
		Me.LabelID.Size = New System.Drawing.Size(313, 21)
		Me.LabelID.Location = New System.Drawing.Point(12, 20)
		Me.LabelID.TabIndex = 6
		Me.LabelID.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.LabelID.BackColor = System.Drawing.SystemColors.Control
		Me.LabelID.Enabled = True
		Me.LabelID.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelID.UseMnemonic = True
		Me.LabelID.Visible = True
		Me.LabelID.AutoSize = False
		Me.LabelID.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.LabelID.Name = "LabelID"
		Me.OKButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.OKButton.Text = "OK"
		Me.OKButton.Size = New System.Drawing.Size(65, 25)
		Me.OKButton.Location = New System.Drawing.Point(256, 216)
		Me.OKButton.TabIndex = 0
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.CausesValidation = True
		Me.OKButton.Enabled = True
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.TabStop = True
		Me.OKButton.Name = "OKButton"
		Me.Label3.Text = "Label3"
		Me.Label3.Size = New System.Drawing.Size(309, 61)
		Me.Label3.Location = New System.Drawing.Point(8, 44)
		Me.Label3.TabIndex = 4
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Enabled = True
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.UseMnemonic = True
		Me.Label3.Visible = True
		Me.Label3.AutoSize = False
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label3.Name = "Label3"
		Me.Label1.Text = "警告"
		Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Red
		Me.Label1.Size = New System.Drawing.Size(181, 29)
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.TabIndex = 3
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Enabled = True
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.Controls.Add(Frame1)
		Me.Controls.Add(OKButton)
		Me.Controls.Add(Label3)
		Me.Controls.Add(Label1)
		Me.Frame1.Controls.Add(CheckCommand)
		Me.Frame1.Controls.Add(PasswordText)
		Me.Frame1.Controls.Add(Label4)
		Me.Frame1.Controls.Add(Label2)
		Me.Frame1.Controls.Add(LabelID)
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
