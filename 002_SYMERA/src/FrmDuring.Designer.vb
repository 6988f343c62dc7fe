<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDuring
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents LblRow As System.Windows.Forms.Label
	Public WithEvents PBar1 As System.Windows.Forms.ProgressBar
	Public WithEvents CmdStop As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.LblRow = New System.Windows.Forms.Label
		Me.PBar1 = New System.Windows.Forms.ProgressBar
		Me.CmdStop = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.LblRow.Location = New System.Drawing.Point(12, 12)
		Me.LblRow.Name = "LblRow"
		Me.LblRow.Size = New System.Drawing.Size(296, 20)
		Me.PBar1.Location = New System.Drawing.Point(12, 38)
		Me.PBar1.Name = "PBar1"
		Me.PBar1.Size = New System.Drawing.Size(296, 20)
		Me.CmdStop.Location = New System.Drawing.Point(233, 68)
		Me.CmdStop.Name = "CmdStop"
		Me.CmdStop.Size = New System.Drawing.Size(75, 25)
		Me.CmdStop.TabIndex = 0
		Me.CmdStop.Text = "中止"
		Me.ClientSize = New System.Drawing.Size(320, 105)
		Me.Controls.Add(Me.LblRow)
		Me.Controls.Add(Me.PBar1)
		Me.Controls.Add(Me.CmdStop)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmDuring"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Excel指示計測中"
		Me.ResumeLayout(False)
	End Sub
End Class
