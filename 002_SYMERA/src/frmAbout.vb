Option Strict Off
Option Explicit On
''' <summary>
''' Version window of the Info menu: title, version and copyright, closed with OK.
''' </summary>
Friend Class frmAbout
	Inherits System.Windows.Forms.Form

	Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Langage True selects the Japanese caption; otherwise the English caption is built from
		' the assembly title, which also fills LabelTitle below.
		If Langage = True Then
			Me.Text = "バージョン情報"
		Else
			Me.Text = "About " & My.Application.Info.Title
		End If
		LabelTitle.Text = My.Application.Info.Title
		With My.Application.Info.Version
			LabelVersion.Text = IIf(Langage, "バージョン ", "Version ") & .Major & "." & .Minor & "." & .Revision
		End With
		LabelCopyright.Text = My.Application.Info.Copyright
	End Sub

	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Me.Close()
	End Sub
End Class
