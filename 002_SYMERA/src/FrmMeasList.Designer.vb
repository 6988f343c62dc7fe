<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMeasList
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
	Public WithEvents ListMeas As System.Windows.Forms.ListBox
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.ListMeas = New System.Windows.Forms.ListBox
		Me.OKButton = New System.Windows.Forms.Button
		Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.ListMeas.IntegralHeight = False
		Me.ListMeas.Location = New System.Drawing.Point(12, 12)
		Me.ListMeas.Name = "ListMeas"
		Me.ListMeas.Size = New System.Drawing.Size(296, 150)
		Me.ListMeas.TabIndex = 0
		Me.OKButton.Location = New System.Drawing.Point(152, 172)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(75, 25)
		Me.OKButton.TabIndex = 1
		Me.OKButton.Text = "OK"
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(233, 172)
		Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
		Me.CancelButton_Renamed.Size = New System.Drawing.Size(75, 25)
		Me.CancelButton_Renamed.TabIndex = 2
		Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
		Me.AcceptButton = Me.OKButton
		Me.CancelButton = Me.CancelButton_Renamed
		Me.ClientSize = New System.Drawing.Size(320, 209)
		Me.Controls.Add(Me.ListMeas)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.CancelButton_Renamed)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmMeasList"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "計測器の選択"
		Me.ResumeLayout(False)
	End Sub
End Class
