Option Strict Off
Option Explicit On
''' <summary>
''' Start-up window shown modal at the end of MainForm_Load: title and version, closed after
''' two seconds or by a click.
''' </summary>
Friend Class frmSplash
	Inherits System.Windows.Forms.Form

	Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		LabelTitle.Text = My.Application.Info.Title
		With My.Application.Info.Version
			LabelVersion.Text = IIf(Langage, "バージョン ", "Version ") & .Major & "." & .Minor & "." & .Revision
		End With
		Timer1.Enabled = True
	End Sub

	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Timer1.Enabled = False
		Me.Close()
	End Sub

	Private Sub frmSplash_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Click, LabelTitle.Click, LabelVersion.Click
		Timer1.Enabled = False
		Me.Close()
	End Sub
End Class
