' Lets the user pick one of three device options and reports the choice through Set_Device. Load
' starts the result at -1, checking an option stores its index plus one, Cancel puts -1 back
' before closing, and OK closes with the last checked value. When Langage is False, the title and
' captions come from resources.
Option Strict Off
Option Explicit On
Friend Class DeviceAddDialog
	Inherits System.Windows.Forms.Form
	
	Dim Add_Dev_Flg As Short
	
	
	Private Sub Set_Fontvalue()
		' Errors are skipped, so a control whose font cannot be changed does not stop the loop.
		On Error Resume Next
		Dim ctl As System.Windows.Forms.Control

        Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeGdiCharSet(Font, CByte(128))

        For Each ctl In Controls
            If ctl.Font.Equals(Font) = False Then
                ctl.Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeGdiCharSet(ctl.Font, CByte(128))
            End If
        Next
	End Sub
	
	ReadOnly Property Set_Device() As Short
		Get
			Set_Device = Add_Dev_Flg
		End Get
	End Property
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Add_Dev_Flg = -1 'キャンセルは未実行扱い
        Me.Close()
    End Sub
	
	Private Sub DeviceOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeviceOption.CheckedChanged
		'チェックされるボタンにより返り値を設定
		If eventSender.Checked Then
            Dim Index As Short = DeviceOption.GetIndex(eventSender)
            ' Indexes 0 to 2 become 1 to 3, for example the third option gives 3, leaving -1 for
            ' no choice.
            Add_Dev_Flg = Index + 1
        End If
	End Sub
	
    Private Sub DeviceAddDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim loopc As Short
        ' Closing without checking any option therefore reports -1.
        Add_Dev_Flg = -1 'デフォルト値
        '英語化対応
        If Langage = False Then
            Me.Text = My.Resources.str182
            For loopc = 0 To 2
                DeviceOption(loopc).Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeSize(DeviceOption(loopc).Font, 8) 'フォントサイズの変更
            Next
            DeviceOption(0).Text = My.Resources.str183
            DeviceOption(1).Text = My.Resources.str184
            DeviceOption(2).Text = My.Resources.str185
        End If
        If Langage = True Then
            Set_Fontvalue() '日本語OS用(英語化対応)
        End If
    End Sub

	''' <summary>
	''' OK keeps the stored value, so it also returns -1 when nothing was checked.
	''' </summary>
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Me.Close()
	End Sub
End Class
