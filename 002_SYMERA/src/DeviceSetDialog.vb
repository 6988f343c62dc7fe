' Modal dialog that edits one DeviceList entry, chosen by Dev_Num before the form is shown: its
' interface (RS232C, GPIB or USB), its port number, and for controller devices the model code and
' name. Load copies the entry into the form's state fields and controls, and the radio, port and
' model event handlers keep Comm_IF_Flg, Comm_Num_Flg and Cont_Flg in step with what is selected.
' The side buttons open sub-dialogs that change the shared port objects (RSobj, GPobj, USBobj) and
' the per-kind environment stores directly. OK writes the fields back into DeviceList, builds a
' new controller object and axis controllers for controller devices, attaches them to the chosen
' port and refreshes the connection state. The caller then reads Answer to learn whether OK was
' pressed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class DeviceSetDialog
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index into the DeviceList arrays for the entry being edited; the caller must set it through
    ''' Dev_Num before the form loads, because the Load handler reads every field through it.
    ''' </summary>
    Private d_Dev_Num As Short          'デバイスナンバー（デバイス＆機種）
    ''' <summary>
    ''' Interface code: 1 RS232C, 2 GPIB, 3 USB, which is the IFOption index plus one and the value
    ''' stored in DeviceList.Dev_IF.
    ''' </summary>
    Private Comm_IF_Flg As Short        '通信のインターフェース種類保存用
    ''' <summary>
    ''' Port number in the numbering of the current interface: a GPIB address 0 to 30 equals its
    ''' list position, while COM and USB ID numbers 1 to 8 are the list position plus one.
    ''' </summary>
    Private Comm_Num_Flg As Short       '通信の通信番号保存用
    ''' <summary>
    ''' Controller model code for the selected list entry; it is a stored code, not the list
    ''' position, e.g. list position 6 maps to code 24.
    ''' </summary>
    Private Cont_Flg As Short
    ''' <summary>
    ''' False until OK is pressed; Load and Cancel set it to False, and Answer exposes it.
    ''' </summary>
    Private Set_Dev_Flg As Boolean      'OKボタン等フォームの結果
    Private d_SetEnable As Boolean      '機種の変更の可不可 2004/09/09

    ''' <summary>
    ''' Model code last applied to the environment store; a model list change resets the environment
    ''' only when the new code differs from this value.
    ''' </summary>
    Private OldCont_Flg As Short        '2005/11/14 追加（コントローラーＩＤ）
	''' <summary>
	''' Switches the form and the controls in Me.Controls to GDI charset 128 (Shift-JIS); only the
	''' direct children listed in Me.Controls are visited.
	''' </summary>
	Private Sub Set_Fontvalue()
		Dim FontVal As System.Windows.Forms.Control

		
		' A control whose font cannot be changed is skipped instead of stopping the loop.
		On Error Resume Next 
        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)
		For	Each	FontVal In Me.Controls
			FontVal.Font = VB6.FontChangeGdiCharSet(FontVal.Font, 128)
		Next FontVal
	End Sub
	
	'フォームの結果を返し
	Public ReadOnly Property Answer() As Boolean
		Get
			' Read by the caller after ShowDialog returns; it is True only when OK closed the
			' dialog.
			Answer = Set_Dev_Flg
		End Get
	End Property
	
	Public Property Dev_Num() As Short
		Get
			Dev_Num = d_Dev_Num
		End Get
		Set(ByVal Value As Short)
			d_Dev_Num = Value
		End Set
	End Property

    ''' <summary>
    ''' True locks the device identity: Load disables the interface frame, the port list and the
    ''' model and name controls.
    ''' </summary>
    Public Property SetEnable() As Boolean
        Get
            SetEnable = d_SetEnable
        End Get
        Set(ByVal Value As Boolean)
            d_SetEnable = Value
        End Set
    End Property
	'********************
	' キャンセルボタン
	'********************
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		' Only the DeviceList entry is left untouched; port settings saved through the
		' communication dialog, strings saved through the test dialog and environment data reset
		' by a model change have already been written and stay in place.
		Set_Dev_Flg = False
		Me.Close()
	End Sub
	
	'********************
	' インタフェース選択
	'********************
    Private Sub IFOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IFOption.CheckedChanged
        ' CheckedChanged fires for the option being cleared as well as for the one being set, so
        ' only the newly checked option is handled.
        If eventSender.Checked Then
            Dim Index As Short = IFOption.GetIndex(eventSender)
            'クリックごとに使用データベースの切り替え(RS232Cか、GPIBか、USBか)
            Comm_IF_Flg = Index + 1
            ' Parentheses pass a computed value, so the ByRef parameter of Dsp_Comm cannot write
            ' anything back; the port list is cleared and refilled for the new interface.
            Dsp_Comm((Index + 1))
            ' Selecting entry 0 fires ComboComm_SelectedIndexChanged, which reads Comm_IF_Flg
            ' (already set above) to turn the position into a port number and refreshes the
            ' connection icons.
            ComboComm.SelectedIndex = 0
            ' Repeats the handler's result for entry 0: the first GPIB entry is address 0, and the
            ' first COM or USB entry is number 1.
            If Comm_IF_Flg = 2 Then
                '通信番号初期化(GPIBなら0)
                Comm_Num_Flg = 0
            Else
                '通信番号初期化(RS232C、USBなら1)
                Comm_Num_Flg = 1
            End If
        End If
	End Sub
	
	'***********************
	'通信先変更イベント
	'***********************
    Private Sub ComboComm_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboComm.SelectedIndexChanged
		Dim Old_Comm_Num_Flg As Short
		
		Old_Comm_Num_Flg = Comm_Num_Flg
		' Turns list position into port number: with GPIB position 5 is address 5; with RS232C or
		' USB position 2 is COM3 or ID3, giving 3.
		If Comm_IF_Flg = 2 Then
			Comm_Num_Flg = ComboComm.SelectedIndex
		Else
			Comm_Num_Flg = ComboComm.SelectedIndex + 1
		End If

        '2011.08.17 復帰改造------------------------------------------↓
		'通信状態の表示
		PictureState(0).Visible = False
		PictureState(1).Visible = False
		PictureState(2).Visible = False

		'通信状態取得
		If Check_Connect_State(Comm_IF_Flg, Comm_Num_Flg) = True Then
			' Icon 1 marks an open port and icon 0 a closed or missing one; this live check never
			' shows icon 2, which comes only from a stored state of 2 or from a test result.
			PictureState(1).Visible = True
		Else
			PictureState(0).Visible = True
		End If
        '2011.08.17 復帰改造------------------------------------------↑

    End Sub

    '***********************
    '機種選択イベント
    '***********************
    Private Sub ComboDev_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboDev.SelectedIndexChanged
        Dim Cont_Index As Short

        ' A SelectedIndex of -1 or any value past 34 matches no case and leaves Cont_Flg at its
        ' previous code.
        Cont_Index = ComboDev.SelectedIndex

        ' Maps list position to model code; the order is not sequential (positions 6 and 7 give 24
        ' and 9, positions 10 to 12 give 13, 14 and 12), so this table, the inverse table in Load
        ' and the item list filled in Load must change together.
        Select Case Cont_Index
            Case 0 '0
                Cont_Flg = 1
            Case 1 '1
                Cont_Flg = 2
            Case 2 '2
                Cont_Flg = 3
            Case 3 '3
                Cont_Flg = 5
            Case 4 '4
                Cont_Flg = 6
            Case 5 '5
                Cont_Flg = 7 '2004/02/06
            Case 6 '6
                Cont_Flg = 24 '2009/05/14
            Case 7 '7
                Cont_Flg = 9
            Case 8 '8
                Cont_Flg = 10 '2009/08/13
            Case 9 '9
                Cont_Flg = 11 '2010/02/03
            Case 10 '10
                Cont_Flg = 13 '2004/11/25
            Case 11 '11
                Cont_Flg = 14 '2004/11/25
            Case 12 '12
                Cont_Flg = 12
            Case 13 '13
                Cont_Flg = 15 '2005/05/08
            Case 14 '14
                Cont_Flg = 50 '2007/06/06
            Case 15 '15
                Cont_Flg = 51 '2007/06/06
            Case 16 '16
                Cont_Flg = 52 '2012/10/01
            Case 17 '17
                Cont_Flg = 53 '2012/10/01
            Case 18 '18
                Cont_Flg = 31 '2011/11/10
            Case 19 '19
                Cont_Flg = 32 '2011/11/10
            Case 20 '20
                Cont_Flg = 33 '2011/11/10
            Case 21 '21
                Cont_Flg = 34 '2011/11/10
            Case 22 '22
                Cont_Flg = 60 '2012/02/09
            Case 23 '23
                Cont_Flg = 61 '2012/02/09
            Case 24 '24
                Cont_Flg = 62 '2012/02/15
            Case 25 '25
                Cont_Flg = 63 '2012/02/15
            Case 26 '26
                Cont_Flg = 64 '2012/02/15
            Case 27 '27
                Cont_Flg = 65 '2012/02/15
            Case 28 '28
                Cont_Flg = 66 '2012/02/15
            Case 29 '29
                Cont_Flg = 67 '2012/02/15
            Case 30 '30
                Cont_Flg = 68 '2012/02/15
            Case 31 '31
                Cont_Flg = 69 '2012/02/15
            Case 32 '32
                Cont_Flg = 70 '2012/11/20
            Case 33 '33
                Cont_Flg = 71 '2012/12/26
            Case 34 '34
                Cont_Flg = 72 '2012/12/26
        End Select

        ' Enables only the interfaces the newly chosen model supports, using the device kind of
        ' the edited entry.
        Dsp_IF(DeviceList.Dev_kind(Dev_Num), Cont_Flg) '2004/02/06

        '2005/11/14 追加-----------------------------︻
        If Cont_Flg <> OldCont_Flg Then
            EnvController.Set_Data(DeviceList.Dev_Env(Dev_Num), Cont_Flg)
            '環境設定を変更フラグをＯＮ
            EnvController.ChngFlag(DeviceList.Dev_Env(Dev_Num)) = True
        End If
        ' Updated even when the code is unchanged, so the next change is compared against the
        ' latest applied code.
        OldCont_Flg = Cont_Flg
        '2005/11/14 追加-----------------------------︺
    End Sub

    '******************
    ' 通信の設定
    '******************
    Private Sub CommandComm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandComm.Click
        ' All three dialogs are created here and all three are disposed at the end, although only
        ' the one for the checked interface is shown.
        Dim RSdlg As New RS232C_Settings
        Dim GPdlg As New GPIB_Settings
        Dim USBdlg As New USB_Settings

        ' The branch follows the checked radio option, which IFOption_CheckedChanged keeps in step
        ' with Comm_IF_Flg and therefore with the Comm_Num_Flg index used below.
        If IFOption(0).Checked = True Then
            ' RSobj is indexed by COM number 1 to 8, as produced by the port list.
            RSdlg.CommPort = RSobj(Comm_Num_Flg).CommPort
            RSdlg.BaudRate = RSobj(Comm_Num_Flg).Baudrate
            RSdlg.DataBits = RSobj(Comm_Num_Flg).DataBit
            RSdlg.StopBits = RSobj(Comm_Num_Flg).StopBit
            RSdlg.Parity = RSobj(Comm_Num_Flg).Parity
            RSdlg.Handshaking = RSobj(Comm_Num_Flg).Handshaking
            RSdlg.Delimiter = RSobj(Comm_Num_Flg).Delimiter
            RSdlg.TimeOut = RSobj(Comm_Num_Flg).TimeOut
            RSdlg.BinDlm = RSobj(Comm_Num_Flg).BinDlm
            RSdlg.InputMode = RSobj(Comm_Num_Flg).IO_InputMode

            RSdlg.ShowDialog()
            ' Values are copied back only when the dialog reports State True; otherwise the port
            ' entry keeps its previous settings.
            If RSdlg.State = True Then
                RSobj(Comm_Num_Flg).CommPort = RSdlg.CommPort 'COM1 - 8
                RSobj(Comm_Num_Flg).Baudrate = RSdlg.BaudRate '9600 bps - 57600 bps
                RSobj(Comm_Num_Flg).DataBit = RSdlg.DataBits 'データビット　７、８
                RSobj(Comm_Num_Flg).StopBit = RSdlg.StopBits 'ストップビット　１、１．５、２
                RSobj(Comm_Num_Flg).Parity = RSdlg.Parity 'パリティチェック　なし、偶数、奇数
                RSobj(Comm_Num_Flg).Handshaking = RSdlg.Handshaking
                RSobj(Comm_Num_Flg).Delimiter = RSdlg.Delimiter
                RSobj(Comm_Num_Flg).TimeOut = RSdlg.TimeOut
                RSobj(Comm_Num_Flg).BinDlm = RSdlg.BinDlm
                ' BinDlm holds hex text: empty gives 0, otherwise it is read as hex, e.g. 1A gives
                ' 26.
                If RSobj(Comm_Num_Flg).BinDlm = "" Then
                    RSobj(Comm_Num_Flg).BinDlmVal = 0
                Else
                    RSobj(Comm_Num_Flg).BinDlmVal = Val("&H" + RSobj(Comm_Num_Flg).BinDlm)
                End If
                RSobj(Comm_Num_Flg).IO_InputMode = RSdlg.InputMode
            End If
        ElseIf IFOption(1).Checked = True Then
            ' GPobj is indexed by GPIB address 0 to 30; its settings record is given to the dialog
            ' and taken back only when State is True.
            GPdlg.GPIB_Data = GPobj(Comm_Num_Flg)
            GPdlg.ShowDialog()
            If GPdlg.State = True Then
                GPobj(Comm_Num_Flg) = GPdlg.GPIB_Data
            End If
            '2012/07/02 USB通信に対応----------------------------------------------------------------ここから
        ElseIf IFOption(2).Checked = True Then
            ' USBobj is indexed by USB ID 1 to 8.
            USBdlg.ID = USBobj(Comm_Num_Flg).ID
            USBdlg.TimeOut = USBobj(Comm_Num_Flg).TimeOut
            USBdlg.Delimiter = USBobj(Comm_Num_Flg).Delimiter
            USBdlg.ShowDialog()
            If USBdlg.State = True Then
                USBobj(Comm_Num_Flg).ID = USBdlg.ID
                USBobj(Comm_Num_Flg).TimeOut = USBdlg.TimeOut
                USBobj(Comm_Num_Flg).Delimiter = USBdlg.Delimiter
            End If
            '2012/07/02 USB通信に対応----------------------------------------------------------------ここまで
        End If
        RSdlg.Dispose()
        GPdlg.Dispose()
        USBdlg.Dispose()

    End Sub
	
	'***********************
	'動作設定
	'***********************
	Private Sub CommandSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSet.Click

        ' Parentheses around Dev_Num pass a copy, so the called routine cannot change which entry
        ' this dialog edits.
        Dsp_SetEnv((Dev_Num), False, 0, 0)

    End Sub
    '***********************
    '通信テスト
    '***********************
    Private Sub CommandTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandTest.Click
        Dim ConTestdlg As New CommTestDialog
        Dim Cont_Test_State As Short

        ' The test dialog gets the current interface and port choice, which is not yet saved, so a
        ' test can run before OK is pressed.
        ConTestdlg.Interface_Renamed = Comm_IF_Flg
        ConTestdlg.CommNo = Comm_Num_Flg
        ConTestdlg.Read_Wait = 0

        ' Test strings, check settings and interface flags come from the environment store that
        ' matches the device kind; any other kind leaves the sub without showing the dialog.
        If DeviceList.Dev_kind(Dev_Num) = 1 Then
            ConTestdlg.Wrt_Str = EnvController.Test_Str(DeviceList.Dev_Env(Dev_Num))
            ConTestdlg.Check_Mode = EnvController.Check_Mode(DeviceList.Dev_Env(Dev_Num))
            ConTestdlg.Check_Str = EnvController.Check_Str(DeviceList.Dev_Env(Dev_Num))
            ' The four IFstatus flags depend on the kind and, for controllers, on AnsMode; for
            ' controllers only the first flag changes with AnsMode.
            If EnvController.AnsMode(DeviceList.Dev_Env(Dev_Num)) = False Then
                ConTestdlg.IFstatus(0) = True
                ConTestdlg.IFstatus(1) = False
                ConTestdlg.IFstatus(2) = True
                ConTestdlg.IFstatus(3) = True
            Else
                ConTestdlg.IFstatus(0) = False
                ConTestdlg.IFstatus(1) = False
                ConTestdlg.IFstatus(2) = True
                ConTestdlg.IFstatus(3) = True
                ' A check mode of 0 is replaced by 2 for controllers in answer mode and for kind
                ' 2; kind 3 and controllers outside answer mode keep their stored mode.
                If ConTestdlg.Check_Mode = 0 Then
                    ConTestdlg.Check_Mode = 2
                End If
            End If
        ElseIf DeviceList.Dev_kind(Dev_Num) = 2 Then
            ConTestdlg.Wrt_Str = EnvKeisoku.Test_Str(DeviceList.Dev_Env(Dev_Num))
            ConTestdlg.Check_Mode = EnvKeisoku.Check_Mode(DeviceList.Dev_Env(Dev_Num))
            ConTestdlg.Check_Str = EnvKeisoku.Check_Str(DeviceList.Dev_Env(Dev_Num))
            ' Only kind 2 passes a read wait; the other kinds keep the 0 set above, and the wait
            ' is not written back after the test.
            ConTestdlg.Read_Wait = EnvKeisoku.Read_Wait(DeviceList.Dev_Env(Dev_Num))
            ConTestdlg.IFstatus(0) = False
            ConTestdlg.IFstatus(1) = True
            ConTestdlg.IFstatus(2) = True
            ConTestdlg.IFstatus(3) = True
            If ConTestdlg.Check_Mode = 0 Then
                ConTestdlg.Check_Mode = 2
            End If
        ElseIf DeviceList.Dev_kind(Dev_Num) = 3 Then
            ConTestdlg.Wrt_Str = EnvSeigyo.Test_Str(DeviceList.Dev_Env(Dev_Num))
            ConTestdlg.Check_Mode = EnvSeigyo.Check_Mode(DeviceList.Dev_Env(Dev_Num))
            ConTestdlg.Check_Str = EnvSeigyo.Check_Str(DeviceList.Dev_Env(Dev_Num))
            ConTestdlg.IFstatus(0) = True
            ConTestdlg.IFstatus(1) = True
            ConTestdlg.IFstatus(2) = True
            ConTestdlg.IFstatus(3) = True
        Else
            Exit Sub
        End If

        ConTestdlg.ShowDialog()

        ' Test and check strings are saved to the environment store only when the test dialog
        ' returns Answer True, and they are saved before its result is examined.
        If ConTestdlg.Answer = True Then
            If DeviceList.Dev_kind(Dev_Num) = 1 Then
                EnvController.Test_Str(DeviceList.Dev_Env(Dev_Num)) = ConTestdlg.Wrt_Str
                EnvController.Check_Mode(DeviceList.Dev_Env(Dev_Num)) = ConTestdlg.Check_Mode
                EnvController.Check_Str(DeviceList.Dev_Env(Dev_Num)) = ConTestdlg.Check_Str
            ElseIf DeviceList.Dev_kind(Dev_Num) = 2 Then
                EnvKeisoku.Test_Str(DeviceList.Dev_Env(Dev_Num)) = ConTestdlg.Wrt_Str
                EnvKeisoku.Check_Mode(DeviceList.Dev_Env(Dev_Num)) = ConTestdlg.Check_Mode
                EnvKeisoku.Check_Str(DeviceList.Dev_Env(Dev_Num)) = ConTestdlg.Check_Str
            ElseIf DeviceList.Dev_kind(Dev_Num) = 3 Then
                EnvSeigyo.Test_Str(DeviceList.Dev_Env(Dev_Num)) = ConTestdlg.Wrt_Str
                EnvSeigyo.Check_Mode(DeviceList.Dev_Env(Dev_Num)) = ConTestdlg.Check_Mode
                EnvSeigyo.Check_Str(DeviceList.Dev_Env(Dev_Num)) = ConTestdlg.Check_Str
            End If

            ' TestResult -1 keeps the current icons, 1 or 2 shows that icon alone, and 0 shows
            ' icon 0; the value is used directly as a PictureState index, so it must stay within 0
            ' to 2.
            Cont_Test_State = ConTestdlg.TestResult

            If Cont_Test_State = -1 Then '2011.08.16 追加
                Exit Sub
            ElseIf Cont_Test_State <> 0 Then
                PictureState(0).Visible = False
                PictureState(1).Visible = False
                PictureState(2).Visible = False
                PictureState(Cont_Test_State).Visible = True

                '2005/02/14 追加-----------------------------------------ここから
            Else
                PictureState(0).Visible = True
                PictureState(1).Visible = False
                PictureState(2).Visible = False
                '2005/02/14 追加-----------------------------------------ここまで
            End If
        End If

    End Sub
    '*******************************
    ' 通信状態の表示
    '*******************************
    Private Sub DeviceSetDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Reset so that closing the window by any route other than OK reports False through
        ' Answer.
        Set_Dev_Flg = False

        '表示言語による処理
        If Langage = False Then
            ' When Langage is False, captions are loaded from resources; when it is True, the
            ' designer captions are kept and Set_Fontvalue runs at the end of Load.
            Me.Text = My.Resources.str201
            ' Frame2 gets a different caption for controller devices than for the other kinds.
            If DeviceList.Dev_kind(Dev_Num) = 1 Then
                Me.Frame2.Text = My.Resources.str276
            Else
                Me.Frame2.Text = My.Resources.str202
            End If
            Me.Frame3.Text = My.Resources.str203
            Me.Frame4.Text = My.Resources.str204
            Me.Frame5.Text = My.Resources.str205
            Me.Frame6.Text = My.Resources.str202
            Me.CommandComm.Text = My.Resources.str206
            Me.CommandSet.Text = My.Resources.str207
            Me.CommandTest.Text = My.Resources.str208

            Me.CancelButton_Renamed.Text = My.Resources.str144

        End If

        '2011.08.31 リソース対応

        '通信の状態を表すピクチャーボックス非表示
        PictureState(0).Visible = False
        PictureState(1).Visible = False
        PictureState(2).Visible = False

        '通信状態の表示
        If DeviceList.Dev_State(Dev_Num) = 1 Then
            PictureState(1).Visible = True
        ElseIf DeviceList.Dev_State(Dev_Num) = 2 Then
            PictureState(2).Visible = True
        Else
            PictureState(0).Visible = True
        End If

        'インターフェースの表示
        If DeviceList.Dev_IF(Dev_Num) = 0 Then
            IFOption(0).Checked = True
            Comm_IF_Flg = 1
        Else
            IFOption(DeviceList.Dev_IF(Dev_Num) - 1).Checked = True
            Comm_IF_Flg = DeviceList.Dev_IF(Dev_Num)
        End If

        ' Restricts the interface options to those the stored model supports; selecting the model
        ' further down runs Dsp_IF again for the selected code.
        Dsp_IF(DeviceList.Dev_kind(Dev_Num), DeviceList.Dev_Mark(Dev_Num))

        '機器から、2004/09/09
        If SetEnable = True Then
            Frame3.Enabled = False
        Else
            Frame3.Enabled = True
        End If

        '通信先リストの
        Dsp_Comm(DeviceList.Dev_IF(Dev_Num))

        '通信ポート
        If DeviceList.Dev_No(Dev_Num) < 0 Then
            ComboComm.SelectedIndex = 0
            Comm_Num_Flg = 1
        Else
            If DeviceList.Dev_IF(Dev_Num) = 2 Then
                ComboComm.SelectedIndex = DeviceList.Dev_No(Dev_Num)
            Else
                ComboComm.SelectedIndex = DeviceList.Dev_No(Dev_Num) - 1
            End If
            Comm_Num_Flg = DeviceList.Dev_No(Dev_Num)
        End If

        '設定変更不可の場合にはグレーアウト 2004/09/09
        If SetEnable = True Then
            ComboComm.Enabled = False
        Else
            ComboComm.Enabled = True
        End If

        '機種名称をコントロールボックスの中に設定
        If DeviceList.Dev_kind(Dev_Num) = 1 Then
            ComboDev.Visible = True
            TextDev.Visible = False
            ' Sizes are given in twips and converted; at 96 DPI, 2000 twips is about 133 pixels.
            ' The list is narrowed and Frame6 is moved beside Frame2 to make room for the
            ' controller name box.
            ComboDev.Width = VB6.TwipsToPixelsX(2000)
            ComboDev.Left = VB6.TwipsToPixelsX(60)
            Frame2.Width = VB6.TwipsToPixelsX(2120)
            Frame6.Visible = True
            Frame6.Top = Frame2.Top
            Frame6.Left = VB6.TwipsToPixelsX(2210)
            TextController.Text = DeviceList.Dev_Name(Dev_Num)

            ' Positions here must match the position-to-code table in
            ' ComboDev_SelectedIndexChanged and the code-to-position table below.
            VB6.SetItemString(Me.ComboDev, 0, "CSG-522R")
            VB6.SetItemString(Me.ComboDev, 1, "CSG-532R")
            VB6.SetItemString(Me.ComboDev, 2, "SHOT-602/GSC-02/CSG-602R") '2007/02/20 2006/11/01 名称変更 GSC-60MS→GSC-02
            VB6.SetItemString(Me.ComboDev, 3, "SHOT/MARK-102")
            VB6.SetItemString(Me.ComboDev, 4, "SHOT/MARK-202")
            VB6.SetItemString(Me.ComboDev, 5, "SHOT/MARK-202AM") '2004/02/06
            VB6.SetItemString(Me.ComboDev, 6, "MARK-204") '2009/05/14
            VB6.SetItemString(Me.ComboDev, 7, "MARK-204AM") '2004/02/06
            VB6.SetItemString(Me.ComboDev, 8, "SHOT/MARK-204MS") '2009/08/13
            VB6.SetItemString(Me.ComboDev, 9, "MARK-204AMMS") '2010/02/03
            VB6.SetItemString(Me.ComboDev, 10, "MARK-501")
            VB6.SetItemString(Me.ComboDev, 11, "MARK-502")
            VB6.SetItemString(Me.ComboDev, 12, "MARK-503")
            VB6.SetItemString(Me.ComboDev, 13, "PAT-001/GSC-01") '2007/02/20 2005/05/08 名称変更 GSC-01→PAT-001
            VB6.SetItemString(Me.ComboDev, 14, "OMEC-2BF") '2007/02/20 2007/09/06 
            VB6.SetItemString(Me.ComboDev, 15, "OMEC-2BG") '2007/02/20 2007/09/06 
            VB6.SetItemString(Me.ComboDev, 16, "OMEC-4BF") '2007/02/20 2007/09/06 
            VB6.SetItemString(Me.ComboDev, 17, "OMEC-4BG") '2007/02/20 2007/09/06 
            VB6.SetItemString(Me.ComboDev, 18, "FINE-501") '2012/02/01 2011/11/10 追加
            VB6.SetItemString(Me.ComboDev, 19, "FINE-502") '2012/02/01 2011/11/10 追加
            VB6.SetItemString(Me.ComboDev, 20, "FINE-503") '2012/02/01 2011/11/10 追加
            VB6.SetItemString(Me.ComboDev, 21, "FINE-01/01Gamma") '2012/02/01 
            '2012/02/09 対応--------------：
            VB6.SetItemString(Me.ComboDev, 22, "SHOT-302GS")
            VB6.SetItemString(Me.ComboDev, 23, "SHOT-304GS")
            '2012/02/09 対応--------------：
            '2012/02/15 対応　ビームスプリッタータイプ
            VB6.SetItemString(Me.ComboDev, 24, "BS-302GS(0.01)")
            VB6.SetItemString(Me.ComboDev, 25, "BS-302GS(0.02)")
            VB6.SetItemString(Me.ComboDev, 26, "BS-302GS(0.05)")
            VB6.SetItemString(Me.ComboDev, 27, "BS-302GS(0.1)")
            VB6.SetItemString(Me.ComboDev, 28, "BS-304GS(0.01)")
            VB6.SetItemString(Me.ComboDev, 29, "BS-304GS(0.02)")
            VB6.SetItemString(Me.ComboDev, 30, "BS-304GS(0.05)")
            VB6.SetItemString(Me.ComboDev, 31, "BS-304GS(0.1)")
            '2012/02/15 対応　ビームスプリッタータイプ
            '2012/11/20 コントローラーＩＤ+1
            VB6.SetItemString(Me.ComboDev, 32, "FENDETRO-ID-02")
            '2012/11/20 コントローラーＩＤ+1
            '2012/12/26 SHOT-702
            VB6.SetItemString(Me.ComboDev, 33, "SHOT-702")
            VB6.SetItemString(Me.ComboDev, 34, "GIP-101") '2015.01.08追加
            '2012/12/26 SHOT-702

            Cont_Flg = DeviceList.Dev_Mark(Dev_Num)
            ' Set before any selection, so the SelectedIndexChanged fired by restoring the stored
            ' model sees no change and leaves the environment alone.
            OldCont_Flg = Cont_Flg

            ' A stored code of 0 selects position 4, which fires the model handler with code 6;
            ' because OldCont_Flg is still 0, the environment is reset for code 6 and OldCont_Flg
            ' becomes 6, and Cont_Flg is set to 6 again below.
            If DeviceList.Dev_Mark(Dev_Num) = 0 Then '2004/03/10
                ComboDev.SelectedIndex = 4
                '2004/02/06 追加
                IFOption(1).Enabled = True
                IFOption(2).Enabled = True
                Cont_Flg = 6
            Else

                ' Inverse of the position table in ComboDev_SelectedIndexChanged; a code with no
                ' case here, such as 4, leaves the selection unchanged and Cont_Flg at the stored
                ' code.
                Select Case DeviceList.Dev_Mark(Dev_Num)
                    Case 1
                        ComboDev.SelectedIndex = 0
                    Case 2
                        ComboDev.SelectedIndex = 1
                    Case 3
                        ComboDev.SelectedIndex = 2
                    Case 5
                        ComboDev.SelectedIndex = 3 '2004/11/30
                    Case 6
                        ComboDev.SelectedIndex = 4
                    Case 7
                        ComboDev.SelectedIndex = 5 '2004/02/06
                    Case 24
                        ComboDev.SelectedIndex = 6 '2009/05/14
                    Case 9
                        ComboDev.SelectedIndex = 7 '2004/02/06
                    Case 10
                        ComboDev.SelectedIndex = 8 '2004/02/06
                    Case 11
                        ComboDev.SelectedIndex = 9 '2004/02/06
                    Case 13
                        ComboDev.SelectedIndex = 10 '2004/11/25
                    Case 14
                        ComboDev.SelectedIndex = 11 '2004/11/25
                    Case 12
                        ComboDev.SelectedIndex = 12 '2004/11/24
                    Case 15
                        ComboDev.SelectedIndex = 13 '2005/05/10
                    Case 50
                        ComboDev.SelectedIndex = 14 '2007/06/06
                    Case 51
                        ComboDev.SelectedIndex = 15 '2007/06/06
                    Case 52
                        ComboDev.SelectedIndex = 16 '2012/10/01
                    Case 53
                        ComboDev.SelectedIndex = 17 '2012/10/01
                    Case 31
                        ComboDev.SelectedIndex = 18 '2011/11/10
                    Case 32
                        ComboDev.SelectedIndex = 19 '2011/11/10
                    Case 33
                        ComboDev.SelectedIndex = 20 '2011/11/10
                    Case 34
                        ComboDev.SelectedIndex = 21 '2011/11/10
                    Case 60
                        ComboDev.SelectedIndex = 22 '2012/02/09
                    Case 61
                        ComboDev.SelectedIndex = 23 '2012/02/09
                    Case 62
                        ComboDev.SelectedIndex = 24 '2012/02/15
                    Case 63
                        ComboDev.SelectedIndex = 25 '2012/02/15
                    Case 64
                        ComboDev.SelectedIndex = 26 '2012/02/15
                    Case 65
                        ComboDev.SelectedIndex = 27 '2012/02/15
                    Case 66
                        ComboDev.SelectedIndex = 28 '2012/02/15
                    Case 67
                        ComboDev.SelectedIndex = 29 '2012/02/15
                    Case 68
                        ComboDev.SelectedIndex = 30 '2012/02/15
                    Case 69
                        ComboDev.SelectedIndex = 31 '2012/02/15
                    Case 70
                        ComboDev.SelectedIndex = 32 '2012/11/20
                    Case 71
                        ComboDev.SelectedIndex = 33 '2012/12/26
                    Case 72
                        ComboDev.SelectedIndex = 34 '2015.01.08
                End Select
            End If
            '機種から
            If SetEnable = True Then
                ComboDev.Enabled = False
                TextController.Enabled = False
            Else
                ComboDev.Enabled = True
                TextController.Enabled = True
            End If

            '2004/02/22----------------------------------------------：
        ElseIf DeviceList.Dev_kind(Dev_Num) = 2 Or DeviceList.Dev_kind(Dev_Num) = 3 Then
            ComboDev.Visible = False
            ComboSeigyo.Visible = False
            TextDev.Visible = True
            TextDev.Text = DeviceList.Dev_Name(Dev_Num)

            '機種から
            If SetEnable = True Then
                TextDev.Enabled = False
            Else
                TextDev.Enabled = True
            End If

            '----------------------------------------------------：
        Else
            ' Any other kind cannot be edited here: an error message is shown and the form closes
            ' with Answer False.
            Set_Dev_Flg = False

            '表示言語による処理
            If Langage = True Then
                MsgBox("機器が不明です。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1025, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Me.Close()

        End If

        If Langage = True Then
            ' Runs last, so the controls whose captions and layout were set above also get the
            ' charset.
            Call Set_Fontvalue()
        End If
    End Sub


    '****************
    ' OK ボタン
    '****************
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Dim i As Short
        Dim Cont_State As Boolean

        With DeviceList
            ' Set first; nothing below returns early, so the timeout warning at the end does not
            ' prevent the commit.
            Set_Dev_Flg = True

            '通信の種類、インターフェース、通信先の設定
            .Dev_IF(Dev_Num) = Comm_IF_Flg
            .Dev_No(Dev_Num) = Comm_Num_Flg

            If .Dev_kind(Dev_Num) = 1 Then

                .Dev_Name(Dev_Num) = TextController.Text
                ' A new controller object replaces any previous one in this environment slot.
                ' Several codes share one class and are told apart by MarkType, e.g. codes 62 to
                ' 65 all build the same class with MarkType 62 to 65. A code with no branch keeps
                ' the existing object and only its MarkType changes.
                .Dev_Mark(Dev_Num) = Cont_Flg
                If Cont_Flg = 1 Or Cont_Flg = 2 Then
                    SGobj(.Dev_Env(Dev_Num)) = New CSG500R
                ElseIf Cont_Flg = 3 Then
                    SGobj(.Dev_Env(Dev_Num)) = New CSG600R
                ElseIf Cont_Flg = 4 Then
                    SGobj(.Dev_Env(Dev_Num)) = New MINI5D
                ElseIf Cont_Flg = 5 Then
                    SGobj(.Dev_Env(Dev_Num)) = New Mark102         'SHOT/MARK-102

                    '2004/02/06-------------------------------------:
                ElseIf Cont_Flg = 6 Or Cont_Flg = 7 Then
                    SGobj(.Dev_Env(Dev_Num)) = New Mark202         'SHOT/MARK-202
                    '2009/05/14-------------------------------------:
                    '2009/08/05-------------------------------------:
                    '2010/02/03-------------------------------------:
                ElseIf Cont_Flg = 24 Or Cont_Flg = 9 Or Cont_Flg = 10 Or Cont_Flg = 11 Then
                    SGobj(.Dev_Env(Dev_Num)) = New Mark204         'MARK-204(AM)(MS)(AM(MS))
                    '2004/02/06-------------------------------------:
                    '2009/08/05-------------------------------------:
                    '2010/02/03-------------------------------------:
                ElseIf Cont_Flg = 12 Then
                    SGobj(.Dev_Env(Dev_Num)) = New Mark503
                ElseIf Cont_Flg = 13 Then '2004/11/25
                    SGobj(.Dev_Env(Dev_Num)) = New Mark501
                ElseIf Cont_Flg = 14 Then '2004/11/25
                    SGobj(.Dev_Env(Dev_Num)) = New Mark502

                ElseIf Cont_Flg = 15 Then '2005/05/08
                    SGobj(.Dev_Env(Dev_Num)) = New PAT001

                ElseIf Cont_Flg = 50 Then '2007/06/06
                    SGobj(.Dev_Env(Dev_Num)) = New OMEC2
                ElseIf Cont_Flg = 51 Then '2007/06/06
                    SGobj(.Dev_Env(Dev_Num)) = New OMEC2
                    '2012/12/20 OMEC-4_4-----------------：
                ElseIf Cont_Flg = 52 Then '2007/06/06
                    SGobj(.Dev_Env(Dev_Num)) = New OMEC4
                ElseIf Cont_Flg = 53 Then '2007/06/06
                    SGobj(.Dev_Env(Dev_Num)) = New OMEC4
                    '2012/12/20 OMEC-4_4-----------------：

                    '2011/11/10 FINE-501追加-------------------------------------------------------------------------：
                ElseIf Cont_Flg = 31 Then '2011/11/10
                    SGobj(.Dev_Env(Dev_Num)) = New FINE501
                ElseIf Cont_Flg = 32 Then '2012/02/01
                    SGobj(.Dev_Env(Dev_Num)) = New FINE502
                ElseIf Cont_Flg = 33 Then '2011/11/10
                    SGobj(.Dev_Env(Dev_Num)) = New FINE503
                ElseIf Cont_Flg = 34 Then '2011/11/10
                    SGobj(.Dev_Env(Dev_Num)) = New FINE501
                    '2011/11/10 FINE-501追加-------------------------------------------------------------------------：
                    '2012/02/09 対応-------------------------------------------------------------------------：
                ElseIf Cont_Flg = 60 Then '2012/02/09
                    SGobj(.Dev_Env(Dev_Num)) = New SHOT302GS
                ElseIf Cont_Flg = 61 Then '2012/02/09
                    SGobj(.Dev_Env(Dev_Num)) = New SHOT304GS
                    '2012/02/09 対応-------------------------------------------------------------------------：
                    '2012/02/15 対応-------------------------------------------------------------------------：
                ElseIf Cont_Flg = 62 Or Cont_Flg = 63 Or Cont_Flg = 64 Or Cont_Flg = 65 Then '2012/02/15
                    SGobj(.Dev_Env(Dev_Num)) = New BS302GS
                ElseIf Cont_Flg = 66 Or Cont_Flg = 67 Or Cont_Flg = 68 Or Cont_Flg = 69 Then '2012/02/15
                    SGobj(.Dev_Env(Dev_Num)) = New BS304GS
                    '2012/02/15 対応-------------------------------------------------------------------------：
                    '2012/11/20-------------------------------------------：
                ElseIf Cont_Flg = 70 Then
                    SGobj(.Dev_Env(Dev_Num)) = New PKAID02
                    '2012/11/20-------------------------------------------：
                    '2012/12/28 SHOT-702-------------------------------------------：
                ElseIf Cont_Flg = 71 Then
                    SGobj(.Dev_Env(Dev_Num)) = New Mark202

                ElseIf Cont_Flg = 72 Then
                    SGobj(.Dev_Env(Dev_Num)) = New GIP101

                    '2012/12/28 SHOT-702-------------------------------------------：
                End If
                SGobj(.Dev_Env(Dev_Num)).MarkType = Cont_Flg
                '2004/04/22 デフォールト設定変更-------------------：
                If Cont_Flg = 5 Then
                    If EnvController.AnsMode(.Dev_Env(Dev_Num)) = False Then
                        SGobj(.Dev_Env(Dev_Num)).MarkType = 40
                    Else
                        SGobj(.Dev_Env(Dev_Num)).MarkType = 5
                    End If
                End If
                '2004/04/22 デフォールト設定変更-------------------：

                'ＭａｒｋCntl obj new
                For i = 0 To 3
                    ' Axis entries 0 to 3 are rebuilt from scratch each time OK is pressed, so
                    ' earlier axis settings in this slot are discarded.
                    MarkCtl(.Dev_Env(Dev_Num), i) = New AxisCtlClass
                    ' Codes 52 and 53 form two groups of two axes: entries 0 and 1 get axes 1 and
                    ' 2 in group 1, and entries 2 and 3 get axes 1 and 2 in group 2; other models
                    ' number the entries as axes 1 to 4 without setting a group.
                    If Cont_Flg = 52 Or Cont_Flg = 53 Then
                        If i < 2 Then
                            MarkCtl(.Dev_Env(Dev_Num), i).AxisNo = i + 1
                            MarkCtl(.Dev_Env(Dev_Num), i).GrpNo = 1
                        Else
                            MarkCtl(.Dev_Env(Dev_Num), i).AxisNo = i - 1
                            MarkCtl(.Dev_Env(Dev_Num), i).GrpNo = 2
                        End If
                    Else
                        MarkCtl(.Dev_Env(Dev_Num), i).AxisNo = i + 1
                    End If
                    ' DevListNo links each axis entry back to this DeviceList entry.
                    MarkCtl(.Dev_Env(Dev_Num), i).DevListNo = Dev_Num
                Next i

                For i = 4 To 5
                    ' Entries 4 and 5 are group entries with GrpNo 1 and 2.
                    MarkCtl(.Dev_Env(Dev_Num), i) = New AxisCtlClass
                    MarkCtl(.Dev_Env(Dev_Num), i).GrpNo = i - 3
                    If i = 4 Then
                        MarkCtl(.Dev_Env(Dev_Num), i).AxisNo = 1
                    Else
                        MarkCtl(.Dev_Env(Dev_Num), i).AxisNo = 3
                    End If
                    MarkCtl(.Dev_Env(Dev_Num), i).DevListNo = Dev_Num
                    MarkCtl(.Dev_Env(Dev_Num), i).AxisNo = 0
                Next

            Else
                '機器名称をコントロールから
                .Dev_Name(Dev_Num) = TextDev.Text
            End If

            If .Dev_kind(Dev_Num) = 1 Then
                ' All six axis entries of a controller get the port object selected by the stored
                ' interface and number, or Nothing when the interface is not 1, 2 or 3.
                For i = 0 To 5
                    '2005/04/14----------------------------------------------------：

                    If .Dev_IF(Dev_Num) = 1 Then '2005/04/14 IF=1ならばＳＧオブジェクトのIOオブジェクトを設定
                        ' Indexes match the port lists: RSobj and USBobj by number 1 to 8, GPobj
                        ' by address 0 to 30.
                        MarkCtl(.Dev_Env(Dev_Num), i).IOobj = RSobj(.Dev_No(Dev_Num))
                    ElseIf .Dev_IF(Dev_Num) = 2 Then '2005/04/14 IF=2ならばＳＧオブジェクトのIOオブジェクトを設定
                        MarkCtl(.Dev_Env(Dev_Num), i).IOobj = GPobj(.Dev_No(Dev_Num))
                        '2012/07/02 USB通信に対応----------------------------------------------------------------ここから
                    ElseIf .Dev_IF(Dev_Num) = 3 Then 'IF=3ならばＳＧオブジェクトのIOオブジェクトを設定
                        MarkCtl(.Dev_Env(Dev_Num), i).IOobj = USBobj(.Dev_No(Dev_Num))
                        '2012/07/02 USB通信に対応----------------------------------------------------------------ここまで
                    Else
                        'それ以外の場合は設定なし
                        MarkCtl(.Dev_Env(Dev_Num), i).IOobj = Nothing
                    End If
                    '2005/04/14----------------------------------------------------：

                Next i
            End If

            '通信状態の設定
            Cont_State = Check_Connect_State(Comm_IF_Flg, Comm_Num_Flg)
            ' The stored state is 1 when the chosen port reports open and 0 otherwise; this path
            ' never stores 2.
            If Cont_State = True Then
                .Dev_State(Dev_Num) = 1
            Else
                .Dev_State(Dev_Num) = 0 '2005/04/14 1⇒0訂正
            End If

            '2007/06/10-------------------------------------------------------------------ここから
            If .Dev_kind(Dev_Num) = 1 Then
                ' For codes 50 and 52 on GPIB, a port timeout above 0.03 only shows a warning,
                ' e.g. 0.05 warns while 0.03 does not; the settings are still saved and the form
                ' closes.
                If (.Dev_Mark(Dev_Num) = 50 Or .Dev_Mark(Dev_Num) = 52) Then
                    If .Dev_IF(Dev_Num) = 2 Then
                        If GPobj(DeviceList.Dev_No(Dev_Num)).TimeOut > 0.03 Then
                            If Langage = True Then
                                MsgBox("OMEC-2BF、OMEC-4BFをGPIBで使用する場合は、通信設定のTimeOutを0.03以下に設定してください。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1113, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                        End If
                    End If
                End If
            End If
        End With
        Me.Close()

    End Sub

    ''' <summary>
    ''' Clears and refills the port list for the given interface code. Clearing resets SelectedIndex
    ''' to -1, so the caller selects an entry afterwards, which fires
    ''' ComboComm_SelectedIndexChanged.
    ''' </summary>
    Private Sub Dsp_Comm(ByRef Dev_IF As Short)
        Dim i As Short

        ComboComm.Items.Clear()

        ' GPIB lists Address0 to Address30 at positions 0 to 30; USB lists ID1 to ID8, and every
        ' other code, including 0 and 1, lists COM1 to COM8 at positions 0 to 7.
        If Dev_IF = 2 Then
            'GPIB時は0〜30（アドレス）
            For i = 1 To 31
                VB6.SetItemString(Me.ComboComm, i - 1, "Address" & CStr(i - 1))
            Next
            '2012/07/02 USB通信に対応----------------------------------------------------------------ここから
        ElseIf Dev_IF = 3 Then
            'USB時は1〜8（ID）
            For i = 1 To 8
                VB6.SetItemString(Me.ComboComm, i - 1, "ID" & CStr(i))
            Next
            '2012/07/02 USB通信に対応----------------------------------------------------------------ここまで
        Else
            'RS232C時は1〜8（ＣＯＭ）
            For i = 1 To 8
                VB6.SetItemString(Me.ComboComm, i - 1, "COM" & CStr(i))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Enables the interface options a device supports; RS232C is enabled in every case. The
    ''' parameters are late-bound Objects, so the comparisons are resolved at run time under Option
    ''' Strict Off.
    ''' </summary>
    Private Sub Dsp_IF(ByRef Dev_kind As Object, ByRef Dev_Cont As Object)

        IFOption(0).Enabled = True '2004/07/14
        ' Controller codes fall into groups: RS232C only; RS232C plus GPIB; RS232C plus GPIB and
        ' USB; code 34 with USB but not GPIB; and any other code RS232C only. Non-controller kinds
        ' get GPIB but not USB.
        If Dev_kind = 1 Then
            If Dev_Cont = 3 Or Dev_Cont = 1 Or Dev_Cont = 2 Or Dev_Cont = 15 Or Dev_Cont = 70 Or Dev_Cont = 71 Or Dev_Cont = 72 Then

                IFOption(1).Enabled = False
                IFOption(2).Enabled = False

            ElseIf (Dev_Cont = 5 Or Dev_Cont = 4 Or Dev_Cont = 50 Or Dev_Cont = 52) Then
                'SHOT/MARK-102
                '2007/06/06 追加
                'OMEC-2BF
                'OMEC-4BF

                IFOption(1).Enabled = True
                IFOption(2).Enabled = False
            ElseIf (Dev_Cont = 6 Or _
                    Dev_Cont = 7 Or Dev_Cont = 24 Or _
                    Dev_Cont = 9 Or Dev_Cont = 10 Or Dev_Cont = 11 Or _
                    Dev_Cont = 12 Or Dev_Cont = 13 Or Dev_Cont = 14 Or _
                    Dev_Cont = 51 Or Dev_Cont = 53 Or _
                    Dev_Cont = 31 Or Dev_Cont = 32 Or Dev_Cont = 33 Or _
                    Dev_Cont = 60 Or Dev_Cont = 61 Or _
                    Dev_Cont = 62 Or Dev_Cont = 63 Or Dev_Cont = 64 Or Dev_Cont = 65 Or _
                    Dev_Cont = 66 Or Dev_Cont = 67 Or Dev_Cont = 68 Or Dev_Cont = 69) Then
                'SHOT/MARK-202
                'SHOT/MARK-202AM
                'MARK-204
                'MARK-204AM
                'MARK-204MS
                'MARK-204AMMS
                'MARK-503
                'MARK-501
                'MARK-502
                'OMEC-2BG
                'OMEC-4BG
                'SHOT-302GS
                'SHOT-304GS
                'FINE-501
                'FINE-503
                'FINE-502
                'BS-302GS(0.01)
                'BS-302GS(0.02)
                'BS-302GS(0.05)
                'BS-302GS(0.1)
                'BS-304GS(0.01)
                'BS-304GS(0.02)
                'BS-304GS(0.05)
                'BS-304GS(0.1)
                IFOption(1).Enabled = True
                IFOption(2).Enabled = True
            ElseIf Dev_Cont = 34 Then '2011/11/10
                'FINE-01
                IFOption(1).Enabled = False
                IFOption(2).Enabled = True
            Else
                'OMECーC
                IFOption(1).Enabled = False
                IFOption(2).Enabled = False
            End If
        Else
            IFOption(1).Enabled = True
            IFOption(2).Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Looks up the port object for the interface and number and reads its IO_Open_State
    ''' late-bound; an interface code outside 1 to 3 gives False without touching any port array.
    ''' </summary>
    Private Function Check_Connect_State(ByRef cIF As Short, ByRef CNo As Short) As Boolean
        Dim ObjState As Object = Nothing

        If cIF = 1 Then
            ObjState = RSobj(CNo)

        ElseIf cIF = 2 Then
            ObjState = GPobj(CNo)
            '2012/07/02 USB通信に対応----------------------------------------------------------------ここから
        ElseIf cIF = 3 Then
            ObjState = USBobj(CNo)
            '2012/07/02 USB通信に対応----------------------------------------------------------------ここまで
        End If

        ' An unfilled slot is Nothing and is reported as not connected.
        If ObjState IsNot Nothing Then
            Check_Connect_State = CBool(ObjState.IO_Open_State)
        Else
            Check_Connect_State = False

        End If

    End Function

    Private Sub TextDev_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDev.TextChanged
    End Sub
End Class
