<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents LabelTitle As System.Windows.Forms.Label
	Public WithEvents LabelVersion As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.LabelTitle = New System.Windows.Forms.Label
		Me.LabelVersion = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.Timer1.Interval = 2000
		Me.LabelTitle.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
		Me.LabelTitle.Location = New System.Drawing.Point(12, 30)
		Me.LabelTitle.Name = "LabelTitle"
		Me.LabelTitle.Size = New System.Drawing.Size(336, 50)
		Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.LabelVersion.Location = New System.Drawing.Point(12, 95)
		Me.LabelVersion.Name = "LabelVersion"
		Me.LabelVersion.Size = New System.Drawing.Size(336, 20)
		Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(360, 150)
		Me.Controls.Add(Me.LabelTitle)
		Me.Controls.Add(Me.LabelVersion)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ControlBox = False
		Me.Name = "frmSplash"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ResumeLayout(False)
	End Sub
End Class
