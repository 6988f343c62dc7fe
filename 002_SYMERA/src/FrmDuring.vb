Option Strict Off
Option Explicit On
''' <summary>
''' Progress window of an Excel-directed run. MeasMain shows it and writes LblRow and PBar1;
''' 中止/Stop sets StopMeasFlg, which ends the run at its next check.
''' </summary>
Friend Class FrmDuring
	Inherits System.Windows.Forms.Form

	Private Sub FrmDuring_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		If Langage = False Then
			Me.Text = "Excel-directed measurement"
			CmdStop.Text = "Stop"
		End If
		' MeasMain sets PBar1.Value to the instruction rows done, up to InstRowsCnt.
		PBar1.Minimum = 0
		PBar1.Maximum = InstRowsCnt
	End Sub

	Public Sub CmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStop.Click
		StopMeasFlg = True
	End Sub
End Class
