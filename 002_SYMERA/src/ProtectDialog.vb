' Asks for a password through MainForm.PasswordProtect1 and reports the outcome in the shared
' ProtectDialogReturn flag. Load resets the flag and the attempt counter, shows the PC ID, and
' pre-marks the dialog as registered when QueryProtect returns 0 and QueryRemainDays returns -1.
' Each Check click submits the text, and on success clears MainForm's info display and stops
' Timer2 before closing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class ProtectDialog
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Counts Check clicks; it is reset on Load and incremented on each click.
	''' </summary>
	Dim Cnt As Short
	
	Private Sub Set_Fontvalue()
		
		Dim objectName As System.Windows.Forms.Control
		' A control whose font cannot be changed is skipped rather than ending the loop.
		On Error Resume Next
		Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)
		' Me.Controls holds only direct children, so controls nested in containers keep their
		' original charset.
		For	Each objectName In Me.Controls
			objectName.Font = VB6.FontChangeGdiCharSet(objectName.Font, 128)
		Next objectName
		
	End Sub
	
	Private Sub CheckCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckCommand.Click
		Dim Dtmp As Integer
		
		Cnt = Cnt + 1
		
		Dtmp = MainForm.PasswordProtect1.SetPassword(PasswordText.Text)
		' With Option Strict Off, False compares as 0, so any nonzero result counts as accepted.
		If Dtmp = False Then
			If Langage = True Then
				MsgBox("パスワードが違います。", MsgBoxStyle.Critical, "PassWord Check")
			Else
				MsgBox(My.Resources.str1111, MsgBoxStyle.Critical, "PassWord Check")
			End If
		Else
			MainForm.LabelInfo.Text = ""
			MainForm.LabelDay.Text = ""
			MainForm.FrameProgInfo.Visible = False
			PasswordText.Text = "PassWord登録済み"
			If Langage = False Then
				PasswordText.Text = My.Resources.str589
			End If
			PasswordText.Enabled = False
			CheckCommand.Enabled = False
			MainForm.Timer2.Enabled = False
			ProtectDialogReturn = True
			Me.Close()
		End If
		
		' The dialog closes with the flag still False on the third click without success; clicks 1
		' and 2 leave it open.
		If Cnt > 2 And ProtectDialogReturn = False Then
			ProtectDialogReturn = False
			Me.Close()
		End If
		
	End Sub
	
	Private Sub ProtectDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim ProtectCnt As Integer
		Dim ProtectType As Integer
		
		Cnt = 0
		ProtectDialogReturn = False
		
		
		Label3.Text = "使用期限が切れています。" & vbCrLf & "継続してご使用になる場合には、当社までIDを通知して" & vbCrLf & "パスワードを入手する必要があります。" & vbCrLf & "Web  http://www.vendor.example" & vbCrLf & "Mail  sales@vendor.example"
		If Langage = False Then
			
			Me.Text = My.Resources.str585
			Label1.Text = My.Resources.str584
			
			Label3.Text = My.Resources.str587 & vbCrLf & My.Resources.str588
			Label4.Text = My.Resources.str586
		End If
		
		LabelID.Text = "ID: " & MainForm.PasswordProtect1.QueryPcID()
		
		ProtectType = MainForm.PasswordProtect1.QueryProtect()
		If ProtectType = 0 Then
			ProtectCnt = MainForm.PasswordProtect1.QueryRemainDays()
			' Applies the same registered-state updates as a successful Check, but the form stays
			' open with input disabled and Label3 hidden.
			If ProtectCnt = -1 Then
				MainForm.LabelInfo.Text = ""
				MainForm.LabelDay.Text = ""
				MainForm.FrameProgInfo.Visible = False
				PasswordText.Text = "PassWord登録済み"
				If Langage = False Then
					PasswordText.Text = My.Resources.str589
				End If
				PasswordText.Enabled = False
				CheckCommand.Enabled = False
				Label3.Visible = False
				MainForm.Timer2.Enabled = False
				ProtectDialogReturn = True
				
			End If
		End If
		
		If Langage = True Then
			Set_Fontvalue()
		End If
		
	End Sub
	
	''' <summary>
	''' Closes without touching ProtectDialogReturn, so the caller sees whatever Load or Check last
	''' set.
	''' </summary>
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		
		Me.Close()
	End Sub
End Class
