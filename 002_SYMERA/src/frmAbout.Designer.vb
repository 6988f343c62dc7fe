<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
	Public WithEvents LabelTitle As System.Windows.Forms.Label
	Public WithEvents LabelVersion As System.Windows.Forms.Label
	Public WithEvents LabelCopyright As System.Windows.Forms.Label
	Public WithEvents OKButton As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.LabelTitle = New System.Windows.Forms.Label
		Me.LabelVersion = New System.Windows.Forms.Label
		Me.LabelCopyright = New System.Windows.Forms.Label
		Me.OKButton = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.LabelTitle.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
		Me.LabelTitle.Location = New System.Drawing.Point(12, 12)
		Me.LabelTitle.Name = "LabelTitle"
		Me.LabelTitle.Size = New System.Drawing.Size(296, 30)
		Me.LabelVersion.Location = New System.Drawing.Point(12, 50)
		Me.LabelVersion.Name = "LabelVersion"
		Me.LabelVersion.Size = New System.Drawing.Size(296, 20)
		Me.LabelCopyright.Location = New System.Drawing.Point(12, 75)
		Me.LabelCopyright.Name = "LabelCopyright"
		Me.LabelCopyright.Size = New System.Drawing.Size(296, 20)
		Me.OKButton.Location = New System.Drawing.Point(233, 108)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(75, 25)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Text = "OK"
		Me.AcceptButton = Me.OKButton
		Me.CancelButton = Me.OKButton
		Me.ClientSize = New System.Drawing.Size(320, 145)
		Me.Controls.Add(Me.LabelTitle)
		Me.Controls.Add(Me.LabelVersion)
		Me.Controls.Add(Me.LabelCopyright)
		Me.Controls.Add(Me.OKButton)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAbout"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ResumeLayout(False)
	End Sub
End Class
