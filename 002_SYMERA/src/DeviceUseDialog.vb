' Lets the user pick one registered device, a repeat interval and one of three execution
' positions, and hands them back through properties. A caller sets Interval and ExePosition before
' showing the form, and Load copies them into the text box and combo box. Load also lists every
' DeviceList slot whose Dev_State is 1 and records in DevListD which slot each row came from.
' Selecting a row stores that slot in SelDevNo. OK writes the slot, interval and position back and
' sets Answer, while Cancel leaves Answer false and SelDevListNo at -1.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class DeviceUseDialog
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Chosen device as slot number minus 1: -1 after Cancel or when no row was selected, and 0
	''' while Load runs.
	''' </summary>
	Private d_SelDevListNo As Short
	
	Private d_Interval As Short
	Private d_ExePosition As Short
	
	''' <summary>
	''' True only after OK; Load resets it, so a dialog closed any other way reports false.
	''' </summary>
	Private d_Answer As Boolean
	
	Private ClmxD As System.Windows.Forms.ColumnHeader
	
	Private ListD As System.Windows.Forms.ListViewItem
	
	Private ImgZ As System.Drawing.Image
	
	''' <summary>
	''' 1-based row of the last selection event; SelDevNo holds the DeviceList slot read from
	''' DevListD for that row.
	''' </summary>
	Private SelDevItem As Short
	
	Private SelDevNo As Short
	
	''' <summary>
	''' Maps a list row (index 1 to 32, index 0 unused) to the DeviceList slot shown on that row;
	''' cleared on every Load.
	''' </summary>
	Private DevListD(32) As Short
	
    ''' <summary>
    ''' Only controls directly in Me.Controls get GDI character set 128; controls nested inside
    ''' frames are not reached by this loop, and any error is skipped by On Error Resume Next.
    ''' </summary>
    Private Sub Set_Fontvalue()
        On Error Resume Next
        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)
        For Each ctrlx As Control In Me.Controls
            ctrlx.Font = VB6.FontChangeGdiCharSet(ctrlx.Font, 128)
        Next ctrlx
    End Sub
	
    Public ReadOnly Property Answer() As Boolean
        Get
            Answer = d_Answer
        End Get
    End Property
	
    Public Property SelDevListNo() As Short
        Get
            SelDevListNo = d_SelDevListNo
        End Get
        Set(ByVal Value As Short)
            d_SelDevListNo = Value
        End Set
    End Property
	
    Public Property Interval() As Short
        Get
            Interval = d_Interval
        End Get
        Set(ByVal Value As Short)
            ' Values outside 0 to 9999, the range TextInterval accepts, are ignored and the previous
            ' interval is kept. The unit is 100 ms, so 10 means one second.
            If Value >= 0 And Value <= 9999 Then
                d_Interval = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Position 1 to 3 matches ComboExePos index 0 to 2; other values keep the previous position.
    ''' </summary>
    Public Property ExePosition() As Short
        Get
            ExePosition = d_ExePosition
        End Get
        Set(ByVal Value As Short)
            If Value >= 1 And Value <= 3 Then
                d_ExePosition = Value
            End If
        End Set
    End Property
	
    Private Sub TextInterval_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextInterval.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' IsNumeric is tested first and OrElse stops there, so CDbl never sees non-numeric text.
        ' Fractional text such as 2.5 passes this check.
        If Not IsNumeric(TextInterval.Text) OrElse CDbl(TextInterval.Text) < 0 OrElse CDbl(TextInterval.Text) > 9999 Then
            If Langage Then
                MsgBox("ｲﾝﾀｰﾊﾞﾙ = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str271 & " = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' Setting Cancel keeps focus in the text box.
            Cancel = True
        Else
            Cancel = False
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        d_Answer = True
        ' SelDevListNo counts devices from 0, as AddCommand_Click adds 1; SelDevNo 0 (no pick) gives -1.
        Me.SelDevListNo = SelDevNo - 1
        ' With Option Strict Off the text converts to Short implicitly, and fractions are rounded
        ' to even, so "2.5" becomes 2; the Interval setter then range-checks the result.
        Me.Interval = TextInterval.Text
        ' SelectedIndex 0 to 2 becomes position 1 to 3; -1 (nothing selected) gives 0, which the
        ' setter ignores.
        Me.ExePosition = ComboExePos.SelectedIndex + 1
        Me.Close()
    End Sub

    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        d_Answer = False
        ' -1 tells the caller no device was chosen.
        Me.SelDevListNo = -1
        Me.Close()
    End Sub

    Private Sub DeviceUseDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Short
        d_Answer = False
        If Not Langage Then
            Me.Text = My.Resources.str182
            Frame4.Text = My.Resources.str270
            Frame1.Text = My.Resources.str271
            Frame2.Text = My.Resources.str135
            CancelButton_Renamed.Text = My.Resources.str144
            ComboExePos.Items.Clear()
            ComboExePos.Items.Add(My.Resources.str179)
            ComboExePos.Items.Add(My.Resources.str181)
            ComboExePos.Items.Add(My.Resources.str180)
        End If

        Me.SelDevListNo = 0
        For I = 1 To 32
            DevListD(I) = 0
        Next I

        ' Relies on ExePosition being set by the caller beforehand; positions 1 to 3 select combo
        ' items 0 to 2.
        ComboExePos.SelectedIndex = Me.ExePosition - 1
        TextInterval.Text = Me.Interval

        ' The form is shown again after each close, and Load runs each time.
        ListViewDevice.Columns.Clear()
        If Langage Then
            ' The width goes to twips and back, so each column gets a share in pixels: a 400-pixel
            ' list gives columns of 200, 100 and 100 pixels.
            ClmxD = ListViewDevice.Columns.Add("", "機器名称", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewDevice.Width) / 2)))
            ClmxD = ListViewDevice.Columns.Add("", "ｲﾝﾀｰﾌｪｲｽ", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewDevice.Width) / 4)))
            ClmxD = ListViewDevice.Columns.Add("", "接続先", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewDevice.Width) / 4)))
        Else
            ClmxD = ListViewDevice.Columns.Add("", My.Resources.str131, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewDevice.Width) / 2)))
            ClmxD = ListViewDevice.Columns.Add("", My.Resources.str132, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewDevice.Width) / 4)))
            ClmxD = ListViewDevice.Columns.Add("", My.Resources.str133, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewDevice.Width) / 4)))
        End If


        ListViewDevice.LargeImageList = ImageList3
        ListViewDevice.SmallImageList = ImageList3

        ListViewDevice.LabelEdit = False
        ' Count is read once when the loop starts, and removing index 0 that many times empties
        ' the list; without this, rows from an earlier Load would stay.
        For I = 1 To ListViewDevice.Items.Count
            Call ListViewDevice.Items.RemoveAt(0)
        Next I

        With DeviceList
            For I = 1 To 32
                If .Dev_State(I) = 1 Then

                    ' Kinds 1, 2 and 3 pick images 0, 1 and 2 of ImageList3.
                    If .Dev_kind(I) = 1 Then
                        ListD = ListViewDevice.Items.Add(.Dev_Name(I), 0)
                    ElseIf DeviceList.Dev_kind(I) = 2 Then
                        ListD = ListViewDevice.Items.Add(.Dev_Name(I), 1)
                    ElseIf DeviceList.Dev_kind(I) = 3 Then
                        ListD = ListViewDevice.Items.Add(.Dev_Name(I), 2)
                    End If

                    ' Each interface gets its own name and a prefix before Dev_No; for example
                    ' Dev_IF 2 with Dev_No 5 gives "GPIB" and "Address5".
                    If .Dev_IF(I) = 1 Then
                        ' A new item holds only its name as subitem 0, so Count is 1 and the
                        ' Insert branch runs; the Text branch covers an item that already has
                        ' these columns.
                        If ListD.SubItems.Count > 1 Then
                            ListD.SubItems(1).Text = "RS232C"
                        Else
                            ListD.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "RS232C"))
                        End If
                        If ListD.SubItems.Count > 2 Then
                            ListD.SubItems(2).Text = "COM" & DeviceList.Dev_No(I)
                        Else
                            ListD.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "COM" & DeviceList.Dev_No(I)))
                        End If
                    ElseIf (.Dev_IF(I) = 2) Then
                        If ListD.SubItems.Count > 1 Then
                            ListD.SubItems(1).Text = "GPIB"
                        Else
                            ListD.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "GPIB"))
                        End If
                        If ListD.SubItems.Count > 2 Then
                            ListD.SubItems(2).Text = "Address" & DeviceList.Dev_No(I)
                        Else
                            ListD.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Address" & DeviceList.Dev_No(I)))
                        End If

                    ElseIf .Dev_IF(I) = 3 Then
                        If ListD.SubItems.Count > 1 Then
                            ListD.SubItems(1).Text = "USB"
                        Else
                            ListD.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "USB"))
                        End If
                        If ListD.SubItems.Count > 2 Then
                            ListD.SubItems(2).Text = "ID" & DeviceList.Dev_No(I)
                        Else
                            ListD.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "ID" & DeviceList.Dev_No(I)))
                        End If

                    Else
                        ' An unrecognised interface fills only the interface column, and the
                        ' connection column stays empty.
                        If ListD.SubItems.Count > 1 Then
                            ListD.SubItems(1).Text = "Unknown"
                        Else
                            ListD.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
                        End If
                    End If
                    DevListD(Get_ListNo(DevListD)) = I
                End If
            Next I
        End With
        ' The font change runs last, after all columns and rows exist.
        If Langage Then Call Set_Fontvalue()
    End Sub

    ''' <summary>
    ''' Fires on deselection as well as selection, and each call overwrites SelDevNo with the slot
    ''' of that event's row.
    ''' </summary>
    Private Sub ListViewDevice_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListViewDevice.ItemSelectionChanged
        ' Rows count from 0 and DevListD from 1.
        SelDevItem = e.ItemIndex + 1
        SelDevNo = DevListD(SelDevItem)
    End Sub
End Class
