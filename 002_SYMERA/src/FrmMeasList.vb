Option Strict Off
Option Explicit On
''' <summary>
''' Picks one usable meter for MainForm's list of meters to read (追加 on the Excel tab). It lists
''' the meters of UsableMeasT not yet in the list; OK appends the chosen one to ListMeasDev and
''' ListMeasDevT and marks it used. MainForm numbers the entries and rebuilds Plan.MT afterwards.
''' </summary>
Friend Class FrmMeasList
	Inherits System.Windows.Forms.Form

	' UsableMeasT index of each row of ListMeas.
	Private ListMeasT(31) As Short

	Private Sub FrmMeasList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		Dim DevNo As Short
		Dim Item As String
		If Langage = False Then
			Me.Text = "Select a meter"
			CancelButton_Renamed.Text = My.Resources.str144
		End If
		ListMeas.Items.Clear()
		For i = 0 To UMTcnt - 1
			If UsableMeasT(i).UsedFlg = False Then
				DevNo = UsableMeasT(i).Idx
				' Same text as MainForm's list, without the " #n" that MainForm adds.
				Item = DeviceList.Dev_Name(DevNo) & " - "
				Select Case DeviceList.Dev_IF(DevNo)
					Case COM
						Item = Item & "COM" & CStr(DeviceList.Dev_No(DevNo))
					Case GPIB
						Item = Item & "GPIB@" & CStr(DeviceList.Dev_No(DevNo))
					Case USB
						Item = Item & "USB@" & CStr(DeviceList.Dev_No(DevNo))
				End Select
				ListMeasT(ListMeas.Items.Count) = i
				ListMeas.Items.Add(Item)
			End If
		Next i
		If ListMeas.Items.Count > 0 Then ListMeas.SelectedIndex = 0
	End Sub

	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Dim i As Short
		If ListMeas.SelectedIndex >= 0 Then
			i = ListMeasT(ListMeas.SelectedIndex)
			MainForm.ListMeasDev.Items.Add(ListMeas.Text)
			ListMeasDevT(LMDTix) = UsableMeasT(i).Idx
			LMDTix = LMDTix + 1
			UsableMeasT(i).UsedFlg = True
		End If
		Me.Close()
	End Sub

	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub
End Class
