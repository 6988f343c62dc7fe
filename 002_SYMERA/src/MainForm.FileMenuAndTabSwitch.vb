' Handles the main form's file menu, its option buttons and the switch between tabs. The settings
' commands load and save .sgs files, and the device commands load and save .sgv files, all through
' the shared CDlOpen and CDlSave dialogs. Each dialog opens in the folder of the last path used,
' EMSCurPath or SGDCurPath, and only on OK is the file read or written and the chosen name stored
' back for next time. Loading a device file fills the slot returned by DeviceList.Get_DevList,
' builds its controller object and per-axis MarkCtl entries, then adds a ListView1 item. Option
' handlers record choices in Plan, OutputFormat and OutputFile, which the tab switch and
' reference-file button later read. Langage picks Japanese literal text or resource strings
' everywhere.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports LangInt
Imports NationalInstruments.NI4882
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

#Region "ｳｨﾝﾄﾞｳ ﾌｫｰﾑ ﾃﾞｨｻﾞｲﾅで生成されたｺｰﾄﾞ "
#End Region

    ' 選択項目(メイン画面)
    ' 選択項目(プログラム画面)

    '2020/08/27 追加---->
    '2020/08/27 追加<----

    '2021/10/20 追加--->
    '2021/10/20 追加<---

    '２０１０．２．２　改造開始　＞＞＞
    Public Sub Mnu_File_Load_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_File_Load.Click
        Dim Sgsps As Short
        Dim WkData As String

        ' InStrRev gives the 1-based position of the last backslash, or 0 if there is none, and
        ' Mid keeps everything up to and including it, so "C:\data\a.sgs" gives 8 and "C:\data\".
        ' With no backslash, Mid with length 0 returns an empty folder.
        Sgsps = InStrRev(EMSCurPath, "\")
        WkData = Mid(EMSCurPath, 1, Sgsps)

        ' The dialog is shared with the other open commands, so every property it depends on is
        ' set again here rather than left from an earlier use.
        With CDlOpen
            If Langage Then
                .Title = "設定ファイルの読込"
                .Filter = "設定ファイル(*.sgs) | *.sgs"
            Else
                .Title = My.Resources.str103
                .Filter = My.Resources.str572 + "(*.sgs) | *.sgs"
            End If
            .InitialDirectory = WkData
            .FileName = EMSFile
            .CheckFileExists = True
            .CheckPathExists = True
            ' Cancel returns before the cursor changes or any data is reset, so the current
            ' settings stay loaded.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                'キャンセル時は何もしない
                Exit Sub
            End If
        End With

        'フォームのCursorプロパティにWaitCursorを設定する
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'コントロールのCursorプロパティにWaitCursorを設定する
        SSTab1.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The first tab is selected before the reset. If the index actually changes,
        ' SSTab1_SelectedIndexChanged runs, enabling the device-file menu items and hiding the
        ' start and stop buttons.
        SSTab1.SelectedIndex = 0

        ' 全てのデータを初期化
        Call InitAllData()

        ' デバイスファイル読込
        Call ReadSetFile(CDlOpen.FileName)

        ' The data is wiped and the file read before this check, so a file that names an unusable
        ' device is already in memory. The else branch wipes it again. AutoTest and DispAllData
        ' run only when every controller check passes.
        If CheckControllerUsable() Then

            ' 測定環境を確立する(データ読込時)
            Call AutoTest()

            ' 表示データの設定
            Call DispAllData()
        Else
            '2022/04/15 追加--->
            '使用できない機器が存在する場合はデータを初期化
            Call InitAllData()
            ' Shown after the data has been cleared, so the form is left in its initial state
            ' rather than partly loaded.
            If Langage Then
                MsgBox("使用できない機器があるため読み込めません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1112, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            '2022/04/15 追加<----
        End If

        ' ファイルパスとファイル名の設定
        EMSFile = CDlOpen.FileName
        ' The path is stored even when the controller check failed, so the next load or save
        ' dialog opens in the same folder. Only the folder part of EMSCurPath is used later.
        EMSCurPath = CDlOpen.FileName


        'フォームのCursorプロパティにDefaaultを設定する
        Me.Cursor = System.Windows.Forms.Cursors.Default
        'コントロールのCursorプロパティにDefaultを設定する
        SSTab1.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Calls the TextCnt_Validating handler directly with an uncancelled argument, so a value still
    ''' being typed in TextCnt is committed before WriteSetFile runs. Without this, an edit whose
    ''' focus never left the box would be missing from the saved file.
    ''' </summary>
    Public Sub Mnu_File_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_File_Save.Click

        Dim Sgsps As Short
        Dim WkData As String

        ' テキスト項目を保存
        Call TextCnt_Validating(TextCnt, New System.ComponentModel.CancelEventArgs(False))


        ' Same folder derivation as the load command, so both dialogs start in the folder of the
        ' last settings file used.
        Sgsps = InStrRev(EMSCurPath, "\")
        WkData = Mid(EMSCurPath, 1, Sgsps)

        With CDlSave
            If Langage Then
                .Title = "設定ファイルの保存"
                .Filter = "設定ファイル(*.sgs) | *.sgs"
            Else
                .Title = My.Resources.str102
                .Filter = My.Resources.str572 + "(*.sgs) | *.sgs"
            End If
            .InitialDirectory = WkData
            .FileName = EMSFile
            ' OverwritePrompt asks before an existing file is replaced. The existence checks are
            ' off so that a new name or folder can be typed.
            .OverwritePrompt = True
            .CheckFileExists = False
            .CheckPathExists = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                'キャンセル時は何もしない
                Exit Sub
            End If
        End With


        '設定ファイル書込
        Call WriteSetFile(CDlSave.FileName)

        ' ファイルパスとファイル名の設定
        EMSFile = CDlSave.FileName
        ' Updated only after WriteSetFile, so a cancelled dialog leaves the previous name as the
        ' default.
        EMSCurPath = CDlSave.FileName

    End Sub

    ''' <summary>
    ''' Appends one device read from an .sgv file. The device gets a DeviceList slot, a controller
    ''' object for controllers, and a ListView1 entry, and then the status of every listed device is
    ''' refreshed.
    ''' </summary>
    Public Sub Mnu_DeviceFile_Load_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_DeviceFile_Load.Click


        Dim Sgsps As Short
        Dim WkData As String

        '2023/04/13 追加--->
        Dim DevListNo As Short
        Dim bef_Dev_State As Short
        '2023/04/13 追加<---

        'もうこれ以上機器を追加できない場合
        If ListView1.Items.Count >= 32 Then
            ' Reached when ListView1 already holds 32 or more devices. The load is refused before
            ' any dialog opens.
            If Langage Then
                MsgBox("これ以上機器を追加できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox("Can not add the Device more.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        ' The device dialog keeps its own folder in SGDCurPath, separate from the settings-file
        ' folder.
        Sgsps = InStrRev(SGDCurPath, "\")
        WkData = Mid(SGDCurPath, 1, Sgsps)

        With CDlOpen
            If Langage Then
                .Title = "装置ファイルの読込"
                .Filter = "装置ファイル(*.sgv) | *.sgv"
            Else
                .Title = "Load Device File"
                .Filter = "Device File(*.sgv) | *.sgv"
            End If
            .InitialDirectory = WkData
            .FileName = SGDFile
            .CheckFileExists = True
            .CheckPathExists = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                'キャンセル時は何もしない
                Exit Sub
            End If
        End With

        'ファイル名の補正
        If UCase(Strings.Right(CDlOpen.FileName, 4)) <> ".SGV" Then
            ' The filter does not stop a typed name with another extension. The last four
            ' characters are upper-cased before comparing, so "a.sgv" and "A.SGV" pass, while
            ' "a.sgvx" is rejected and SGDFile is left unchanged.
            If Langage Then
                MsgBox("装置ファイルの形式が正しくありません", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox("The form of a device file is not right.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        'ファイル名の保持
        SGDFile = CDlOpen.FileName
        ' The name is stored before the file is read, so the next device dialog offers this file
        ' even if reading it fails.
        SGDCurPath = CDlOpen.FileName

        ' デバイスリスト更新に使用するデバイスリストの位置
        DevListNo = DeviceList.Get_DevList()

        '2023/04/13 変更--->

        ' 保存処理後に、通信動作の状態に戻すフラグ
        bef_Dev_State = -1
        ' Records whether the communication object at Dev_No is currently open, for GP-IB, GP-LAN
        ' and USB devices. Any other interface leaves the value at -1.
        With DeviceList
            Select Case .Dev_IF(DevListNo)
                Case GP_IB
                    If GPobj(.Dev_No(DevListNo)).IO_Open_State Then
                        bef_Dev_State = C_COMM_OPEN_STATE
                    Else
                        bef_Dev_State = C_COMM_CLOSE_STATE
                    End If
                Case GP_LAN
                    If GPobj(.Dev_No(DevListNo)).IO_Open_State Then
                        bef_Dev_State = C_COMM_OPEN_STATE
                    Else
                        bef_Dev_State = C_COMM_CLOSE_STATE
                    End If
                Case USB
                    If USBobj(.Dev_No(DevListNo)).IO_Open_State Then
                        bef_Dev_State = C_COMM_OPEN_STATE
                    Else
                        bef_Dev_State = C_COMM_CLOSE_STATE
                    End If
            End Select
        End With

        ' デバイスファイル読込
        Call ReadDeviceFile(CDlOpen.FileName, DevListNo)

        ' 通信状態の反映
        Call Set_Comm_State(DeviceList.Dev_IF(DevListNo), DeviceList.Dev_No(DevListNo), DeviceList.Dev_State(DevListNo))


        ' For a controller, a new object is placed in SGobj at the device's Dev_Env index, with
        ' the class chosen by Dev_Mark. Several marks share one class: FA1 uses Mark202, and both
        ' FINE501 variants use FINE501.
        With DeviceList
            ' 測定環境の確立
            If .Dev_kind(DevListNo) = CONTROLLER Then

                Select Case .Dev_Mark(DevListNo)
                    '２００９．１２．１８　ロギング機能追加　＞＞＞
                    Case CSG500_R_P, CSG500_R
                        '２００９．１２．１８　ロギング機能追加　＜＜＜

                        SGobj(.Dev_Env(DevListNo)) = New CSG500R
                    Case CSG600_R
                        SGobj(.Dev_Env(DevListNo)) = New CSG600R
                    Case MINI_5D
                        SGobj(.Dev_Env(DevListNo)) = New MINI5D
                        '２０１０．０４．０６　Mark102追加　＞＞＞
                    Case M_102
                        SGobj(.Dev_Env(DevListNo)) = New Mark102
                        ' Mark102 has two measurement-count limits, chosen by the environment's
                        ' AnsMode.
                        If EnvController.AnsMode(.Dev_Env(DevListNo)) = False Then
                            '計測回数の最大数=50
                            SGobj(.Dev_Env(DevListNo)).MarkType = CK102_MAX_MES_NUM
                        Else
                            '計測回数の最大数=5
                            SGobj(.Dev_Env(DevListNo)).MarkType = CK100_MAX_MES_NUM
                        End If
                        '２０１０．０４．０６　Mark102追加　＜＜＜
                        '２０１０．０４．１４　Mark204追加　＞＞＞
                    Case M_202_BS100_GS, M_202_BSxx0_GS
                        SGobj(.Dev_Env(DevListNo)) = New Mark202
                        '２０１０．０４．１４　Mark204追加　＜＜＜
                        ' ２０１３．１２．１３　2010年以降のマーク測器追加　>>>
                    Case M_204_BS100_GPIB, M_204_BS100_USB, M_204_BS100_LAN, M_204_BSxx2_GS
                        SGobj(.Dev_Env(DevListNo)) = New Mark204
                        ' ２０１３．１２．１３　2010年以降のマーク測器追加　<<<
                        '２０１６．０２．０３　Mark503追加　>>>
                    Case M_503_BS130_GS
                        SGobj(.Dev_Env(DevListNo)) = New Mark503
                        '２０１６．０２．０３　Mark503追加　<<<
                        '２０１７．０５．１２　Mark501追加　>>>
                    Case M_501_BS100_GP20
                        SGobj(.Dev_Env(DevListNo)) = New Mark501
                        '２０１７．０５．１２　Mark501追加　<<<
                        '２０１９．１０．０８　Mark502追加　>>>
                    Case M_502_BS100_GS
                        SGobj(.Dev_Env(DevListNo)) = New Mark502
                        '２０１９．１０．０８　Mark502追加　<<<
                        '２０２１．０８．１８　PAT001追加　>>>
                    Case PF_PAT_001
                        SGobj(.Dev_Env(DevListNo)) = New PAT001
                        '２０２１．０８．１８　PAT001追加　<<<
                        '２０２２．１２．２３　OMEC非標準追加　>>>
                    Case OMEC_GP20, OMEC_GP20_NKOMA
                        SGobj(.Dev_Env(DevListNo)) = New OMEC2
                    Case OMEC_EX32, OMEC_EX32_NKOMA
                        SGobj(.Dev_Env(DevListNo)) = New OMEC4
                        '２０２２．１２．２３　OMEC非標準追加　<<<
                        '２０１９．１１．０５　FINE507,FINE510追加　>>>
                    Case M_FINE_501_BS100_GP20
                        SGobj(.Dev_Env(DevListNo)) = New FINE501
                    Case M_FINE_502_BS100_GS
                        SGobj(.Dev_Env(DevListNo)) = New FINE502
                    Case M_FINE_503_BS100_LAN
                        SGobj(.Dev_Env(DevListNo)) = New FINE503
                    Case M_FINE_501_BS100_LAN
                        SGobj(.Dev_Env(DevListNo)) = New FINE501
                        '２０１９．１１．０５　FINE507,FINE510追加　<<<
                        '２０１９．１１．０７　FINE507,FINE510追加　>>>
                    Case M_SHOT_302GS_BS100_GS
                        SGobj(.Dev_Env(DevListNo)) = New SHOT302GS
                    Case M_SHOT_304GS_BS100_GS
                        SGobj(.Dev_Env(DevListNo)) = New SHOT304GS
                        '２０１９．１１．０７　FINE507,FINE510追加　<<<
                        '２０２１．０３．１２　Beads追加　>>>
                    Case M_BS302GS, BS302, BS303, BS304
                        SGobj(.Dev_Env(DevListNo)) = New BS302GS
                    Case M_BS304GS, BS402, BS403, BS404
                        SGobj(.Dev_Env(DevListNo)) = New BS304GS
                    Case PK1
                        SGobj(.Dev_Env(DevListNo)) = New PKAID02
                    Case FA1
                        SGobj(.Dev_Env(DevListNo)) = New Mark202
                    Case FB1
                        SGobj(.Dev_Env(DevListNo)) = New GIP101
                        '２０２１．０３．１２　Beads追加　<<<
                End Select


                'Mark問い合わせ
                SGobj(.Dev_Env(DevListNo)).MarkType = .Dev_Mark(DevListNo)

                '２０１０．０８．２４　バグ修正　＞＞＞
                If .Dev_Mark(DevListNo) = M_Mark_102 Then
                    ' This must stay after the MarkType assignment from Dev_Mark above, which
                    ' replaces whatever the Select set. Placed here, the measurement limit for
                    ' this mark is the value that remains.
                    If EnvController.AnsMode(.Dev_Env(DevListNo)) = False Then
                        '計測回数の最大数=50
                        SGobj(.Dev_Env(DevListNo)).MarkType = CK102_MAX_MES_NUM
                    Else
                        '計測回数の最大数=5
                        SGobj(.Dev_Env(DevListNo)).MarkType = CK100_MAX_MES_NUM
                    End If
                End If
                '２０１０．０８．２４　バグ修正　＜＜＜

                For AxisNo As Short = GP20_AxisIch To GP20_AxisAzimuth

                    ' データ設定
                    MarkCtl(.Dev_Env(DevListNo), AxisNo) = New AxisCtlClass
                    ' Every axis from GP20_AxisIch to GP20_AxisAzimuth gets a fresh AxisCtlClass
                    ' numbered by the loop index plus one. The entry stores DevListNo so it can
                    ' find its device again. IOobj starts as Nothing and is filled per interface
                    ' below.
                    MarkCtl(.Dev_Env(DevListNo), AxisNo).AxisNo = AxisNo + 1
                    MarkCtl(.Dev_Env(DevListNo), AxisNo).IOobj = Nothing
                    MarkCtl(.Dev_Env(DevListNo), AxisNo).FormObj = Nothing
                    MarkCtl(.Dev_Env(DevListNo), AxisNo).DevListNo = DevListNo

                Next

            End If

            ' COM, GP-IB and USB controllers share their device's single communication object
            ' across all axes, indexed by Dev_No. GP_LAN and any other interface leave IOobj as
            ' Nothing.
            Select Case .Dev_kind(DevListNo)

                Case CONTROLLER
                    ' 機器判定
                    For AxisNo As Short = GP20_AxisIch To GP20_AxisAzimuth
                        Select Case .Dev_IF(DevListNo)
                            Case COM
                                MarkCtl(.Dev_Env(DevListNo), AxisNo).IOobj = RSobj(.Dev_No(DevListNo))
                            Case GP_IB
                                MarkCtl(.Dev_Env(DevListNo), AxisNo).IOobj = GPobj(.Dev_No(DevListNo))

                                '２０１３．１２．２４　通信形態をの追加　>>>
                            Case GP_LAN

                                '２０１３．１２．２４　通信形態をの追加　<<<
                            Case USB
                                MarkCtl(.Dev_Env(DevListNo), AxisNo).IOobj = USBobj(.Dev_No(DevListNo))
                                '２０１３．２．１８　逆方向に縮める場合の　ＥＸ３２に対応するため追加　>>>
                            Case Else
                                MarkCtl(.Dev_Env(DevListNo), AxisNo).IOobj = Nothing
                                '２０１３．２．１８　逆方向に縮める場合の　ＥＸ３２に対応するため追加　<<<
                        End Select

                    Next
            End Select
        End With

        With DeviceList
            ' The image index matches the device kind: 0 for a controller, 1 for a measuring
            ' instrument and 2 for a control device. A kind outside these three adds no list item.
            If .Dev_kind(DevListNo) = MEAS_INSTRUMENT Then
                If Langage Then
                    Call ListView1.Items.Add("計測器", 1)
                Else
                    Call ListView1.Items.Add("Measuring Instrument", 1)
                End If
            ElseIf .Dev_kind(DevListNo) = CONTROLLER Then
                If Langage Then
                    Call ListView1.Items.Add("ｺﾝﾄﾛｰﾗ", 0)
                Else
                    Call ListView1.Items.Add("Controller", 0)
                End If
                'Add 2005-11-23
            ElseIf .Dev_kind(DevListNo) = CONTROL_DEVICE Then
                If Langage Then
                    Call ListView1.Items.Add("制御器", 2)
                Else
                    Call ListView1.Items.Add("Control Device", 2)
                End If
            End If

        End With

        ' ステータス更新
        For i As Short = 1 To ListView1.Items.Count
            ' Set_MainStatus takes 1-based list positions, so the loop runs from 1 to the item
            ' count and redraws every device, not just the new one.
            Call Set_MainStatus(i)
        Next

    End Sub
    ''' <summary>
    ''' Saves only the device currently selected in the main list, identified by SelItem, through
    ''' WriteDeviceFile. As with the settings save, the text box is committed first.
    ''' </summary>
    Public Sub Mnu_DeviceFile_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_DeviceFile_Save.Click

        Dim Sgsps As Short
        Dim WkData As String

        ' テキスト項目を保存
        Call TextCnt_Validating(TextCnt, New System.ComponentModel.CancelEventArgs(False))
        '２０１０．０２．２　改造終了　＜＜＜

        ' 機器が選択されているか？
        If SelItem < 1 Then
            ' SelItem below 1 means no device is selected, so nothing is asked or written.
            If Langage Then
                MsgBox("保存する装置を選択してください。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox("Choose the device to save.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        Sgsps = InStrRev(SGDCurPath, "\")
        WkData = Mid(SGDCurPath, 1, Sgsps)

        With CDlSave
            If Langage Then
                .Title = "装置ファイルの保存"
                .Filter = "装置ファイル(*.sgv) | *.sgv"
            Else
                .Title = "Save Device File As..."
                .Filter = "Device File(*.sgv) | *.sgv"
            End If
            .InitialDirectory = WkData
            .FileName = SGDFile
            ' The save dialog starts from SGDFile, the name last loaded or saved, in that file's
            ' folder.
            .OverwritePrompt = True
            .CheckFileExists = False
            .CheckPathExists = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                'キャンセル時は何もしない
                Exit Sub
            End If
        End With


        ' デバイスファイル書込
        Call WriteDeviceFile(CDlSave.FileName, SelItem)

        'ファイル名の保持
        SGDFile = CDlSave.FileName
        ' Stored only after a successful OK and write, so the next load or save of a device file
        ' starts here.
        SGDCurPath = CDlSave.FileName



    End Sub
    ''' <summary>
    ''' The options form an indexed group, and CheckedChanged fires both for the button being
    ''' cleared and for the one being set. Only the newly checked button acts, with index 0 meaning
    ''' yes.
    ''' </summary>
    Private Sub OptClearStartPos_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptClearStartPos.CheckedChanged

        If eventSender.Checked Then
            Dim Index As Short = OptClearStartPos.GetIndex(eventSender)

            If Index = 0 Then
                ' はい
                Plan.ClearStartPosFlg = True
            Else
                ' いいえ
                Plan.ClearStartPosFlg = False
            End If

        End If
    End Sub


    ''' <summary>
    ''' Index 0 means no saving, 1 means text (CSV) saving and 2 means Excel saving. After any
    ''' choice, at most one of Plan.CsvFileName and Plan.ExcelFileName is non-empty, and TxtSaveFile
    ''' shows that one.
    ''' </summary>
    Private Sub OptSave_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSave.CheckedChanged

        '２０１３．０９．２２　ver 5.0.3.2 の追加　>>>
        If eventSender.Checked Then
            Dim Index As Short = OptSave.GetIndex(eventSender)

            If Index = 0 Then

                ' 参照ボタン反応せず
                CmdSaveFileRef.Enabled = False

                ' Clearing both names here means that picking a file type later always starts
                ' again from its default name.
                TxtSaveFile.Text = ""

                Plan.CsvFileName = ""

                '２０２１．１２．０７　Excel追加>>>
                Plan.ExcelFileName = ""
                '２０２１．１２．０７　Excel追加<<<


            ElseIf Index = 1 Then

                ' 参照ボタン反応
                CmdSaveFileRef.Enabled = True

                If Plan.CsvFileName = "" Then
                    ' Avoids a doubled separator. A directory path that already ends in "\", such
                    ' as "C:\", gets "SGdata.txt" appended directly, while "C:\App" becomes
                    ' "C:\App\SGdata.txt".
                    If Strings.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
                        Plan.CsvFileName = My.Application.Info.DirectoryPath & "SGdata.txt"
                    Else
                        Plan.CsvFileName = My.Application.Info.DirectoryPath & "\SGdata.txt"
                    End If
                End If

                TxtSaveFile.Text = Plan.CsvFileName

                '２０２１．１２．０７　Excel追加>>>
                Plan.ExcelFileName = ""
                '２０２１．１２．０７　Excel追加<<<

            ElseIf Index = 2 Then
                '２０２１．１２．０７　Excel追加>>>
                ' 参照ボタン反応
                CmdSaveFileRef.Enabled = True

                ' An empty Excel name is replaced with a placeholder book name in the current
                ' language. Switching to text or no saving clears it again.
                If Plan.ExcelFileName = "" Then
                    If Langage Then
                        Plan.ExcelFileName = "新規ﾌﾞｯｸ"
                    Else
                        Plan.ExcelFileName = "New book"
                    End If
                End If

                TxtSaveFile.Text = Plan.ExcelFileName

                Plan.CsvFileName = ""
                '２０２１．１２．０７　Excel追加<<<
            End If
        End If

    End Sub

    ''' <summary>
    ''' Tab 1 is the measurement tab. It hides the settings frame, stops Timer2 and shows the start
    ''' button. Other tabs restore the frame and timer only when DispFrameProgInfoFlg is set.
    ''' </summary>
    Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged

        ' 画面の遷移
        If SSTab1.SelectedIndex = 1 Then

            ' セット値フレームを隠す
            FrameProgInfo.Visible = False

            '２００９．１０．０１　ロギング機能追加　＞＞＞
            ' タイマー終了
            Timer2.Enabled = False
            '２００９．１０．０１　ロギング機能追加　＜＜＜

            ' 開始ボタンを表示する
            StartMes.Visible = True

            If SSTab1.SelectedIndex = 1 Then
                ' Only the program-driven measurement type, KeisokuType 0, offers a stop button.
                If KeisokuType = 0 Then
                    StopMes.Visible = True
                Else
                    StopMes.Visible = False
                End If

            End If
        Else

            'もし、ステージ操作用メニュー（装置メニュー＞コントロール）で、
            'ステージ操作画面を開いて閉じても、前回のステージ観察データを
            '表示する
            If DispFrameProgInfoFlg Then
                ' セット値フレームを表示する
                FrameProgInfo.Visible = True

                ' タイマー開始
                Timer2.Enabled = True
            End If
            ' 開始ボタンを隠す
            StartMes.Visible = False

            ' 停止ボタンを隠す
            StopMes.Visible = False

        End If

        ' Device files may be loaded or saved only on tab 0, because the measurement tab builds
        ' its lists from the devices as they are.
        Select Case SSTab1.SelectedIndex
            Case 0
                Mnu_DeviceFile_Load.Enabled = True
                Mnu_DeviceFile_Save.Enabled = True
            Case 1

                ' KeisokuType 0 is program-driven measurement. MsgProgramTabClick marks a pending
                ' warning about devices that are not connected, and it is cleared silently when
                ' Check_Exe_Comm reports that communication is fine.
                If KeisokuType = 0 Then

                    ' ファイルのロードとセーブは禁止
                    Mnu_DeviceFile_Load.Enabled = False
                    Mnu_DeviceFile_Save.Enabled = False

                    '２０１３．１２．１３　2010年以降のマーク測器追加　>>>
                    ' 表示データ(MsgProgramTabClick)の更新
                    If MsgProgramTabClick Then
                        If Check_Exe_Comm() Then
                            MsgProgramTabClick = False
                        End If
                    End If
                    '２０１３．１２．１３　2010年以降のマーク測器追加　<<<

                    ' 表示データ(MsgProgramTabClick)の更新
                    If MsgProgramTabClick Then

                        If Langage Then
                            ' Yes clears the usage list and resets the execution process and mark.
                            ' This is refused while Check_Form or Check_Term reports the stage
                            ' screen or terminal in use, and that refusal exits before the list is
                            ' rebuilt below.
                            If MsgBox("通信接続していない機器があります。" & vbCrLf & "ﾌﾟﾛｸﾞﾗﾑ指示計測の設定を初期化しますか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, My.Application.Info.Title) = vbYes Then
                                If Check_Form() Or Check_Term() Then
                                    MsgBox("ステージ操作画面またはターミナルが使用中のため初期化できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                    MsgProgramTabClick = False
                                    Exit Sub
                                Else
                                    ' 全てのデータを初期化
                                    For idx As Short = 1 To ListViewUse.Items.Count
                                        ' The item count is read once when the loop starts, so
                                        ' removing item 0 that many times empties the list.
                                        ' Removing by a rising index would skip items.
                                        ListViewUse.Items.RemoveAt(0)
                                    Next

                                    ' 情報の初期化
                                    Call Init_Info()

                                    FrameInfo.Item(3).Visible = True

                                    SelItem2 = 0

                                    ' 実行プロセス初期化
                                    Call Set_ExeProc(0, 0)

                                    ' 実行マーク初期化
                                    Call Set_ExeMark(0, False)
                                End If
                            End If
                            ' The flag is cleared after either answer, so the warning appears once
                            ' per pending state rather than on every tab switch.
                            MsgProgramTabClick = False
                        Else
                            If MsgBox(My.Resources.str1045 + vbCrLf + My.Resources.str1046, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, My.Application.Info.Title) = vbYes Then
                                If Check_Form() Or Check_Term() Then
                                    MsgBox(My.Resources.str1047, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                    MsgProgramTabClick = False
                                    Exit Sub
                                Else
                                    For idx As Short = 1 To ListViewUse.Items.Count
                                        ListViewUse.Items.RemoveAt(0)
                                    Next

                                    ' 情報の初期化
                                    Call Init_Info()

                                    FrameInfo.Item(3).Visible = True

                                    SelItem2 = 0

                                    ' 実行プロセス初期化
                                    Call Set_ExeProc(0, 0)

                                    ' 実行マーク初期化
                                    Call Set_ExeMark(0, False)
                                End If
                            End If
                            MsgProgramTabClick = False
                        End If

                    End If

                    ' The usage list is always rebuilt from Load_ProcData, whether or not the
                    ' reset above ran, and no item is left selected.
                    For idx As Short = 1 To ListViewUse.Items.Count
                        ListViewUse.Items.RemoveAt(0)
                    Next

                    Call Load_ProcData()

                    ' 情報の初期化
                    Call Init_Info()

                    FrameInfo.Item(3).Visible = True

                    SelItem2 = 0

                    '２０２２．１０．０４　プロトコル非表示追加　>>>
                    Exit Select
                    '２０２２．１０．０４　プロトコル非表示追加　<<<

                Else
                    ' Any other KeisokuType is treated as Excel-driven measurement, which uses
                    ' MsgExcelTabClick and CheckExcelComm in the same way and resets through
                    ' InitPlan.
                    Mnu_DeviceFile_Load.Enabled = False
                    Mnu_DeviceFile_Save.Enabled = False

                    '2021/10/20 追加-->
                    ' 表示データの更新(Excel)
                    If MsgExcelTabClick Then
                        If CheckExcelComm() Then
                            MsgExcelTabClick = False
                        End If
                    End If
                    '2021/10/20 追加<--

                    ' 表示データの更新(Excel)
                    If MsgExcelTabClick Then

                        If Langage Then
                            '2021/10/20 変更-->
                            If MsgBox("通信接続していない機器があります。" & vbCrLf & "Excel指示計測の設定を初期化しますか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, My.Application.Info.Title) = vbYes Then
                                '2021/10/20 変更<--
                                InitPlan()
                            End If
                            MsgExcelTabClick = False
                        Else
                            '2021/10/20 追加-->
                            If MsgBox(My.Resources.str1045 + vbCrLf + My.Resources.str1048, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, My.Application.Info.Title) = vbYes Then
                                InitPlan()
                            End If
                            '2021/10/20 追加<--
                            MsgExcelTabClick = False
                        End If

                    End If

                End If

        End Select

        ' 表示データの更新
        '２０１０．０８．１１ Execl追加　start>>>
        If SSTab1.SelectedIndex = 1 And KeisokuType = 1 Then
            ' The Excel measurement tab is prepared after the menu logic, only when tab 1 is shown
            ' in Excel mode.
            ReadyExcelMeasTab()
            Me.Show()
        End If
        '２０１０．０８．１１ Execl追加　end<<<

    End Sub

    Private Sub ListViewUse_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListViewUse.DoubleClick
        ' A double-click behaves exactly like pressing CommandEnv, and the selection has already
        ' been recorded by ItemSelectionChanged.
        Call CommandEnv_Click(CommandEnv, New System.EventArgs())
    End Sub

    Private Sub ListViewUse_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListViewUse.ItemSelectionChanged
        ' This event is also raised when an item is deselected. SelItem2 takes the item's 1-based
        ' number when it is selected, and 0 when the item it holds is deselected.
        If e.IsSelected Then
            SelItem2 = e.ItemIndex + 1
            ' Chg_ListViewUse runs only for a newly selected item, after SelItem2 has been
            ' updated.
            Call Chg_ListViewUse()
        ElseIf SelItem2 = e.ItemIndex + 1 Then
            SelItem2 = 0
        End If
    End Sub

    ''' <summary>
    ''' OutputFormat takes the option index: 0 means no output file, 1 text and 2 Excel. If Excel is
    ''' chosen but ExcelCheck fails, the Excel option is disabled and option 1 is checked. That
    ''' fires this handler again with index 1, which sets OutputFormat to 1 and enables the file
    ''' controls.
    ''' </summary>
    Private Sub OptionForm_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionForm.CheckedChanged

        If eventSender.Checked Then
            Dim Index As Short = OptionForm.GetIndex(eventSender)

            ' 処理形式
            '２０１３．４．１　出力フォーマットの追加　>>>

            OutputFormat = Index
            If Index = 2 Then
                Dim ExcelOk As Boolean
                ExcelOk = ExcelCheck()
                If ExcelOk = False Then
                    '２０２２．０１．１２　メッセージ非表示追加--->
                    If Langage Then
                        MsgBox("Excelがインストールされていないため、Excelは選択できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1049, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    End If
                    '２０２２．０１．１２　メッセージ非表示追加<---
                    OptionForm.Item(2).Enabled = False
                    OptionForm.Item(1).Checked = True
                    Exit Sub
                End If

                '２０２１．１２．０７　Excel追加>>>
            End If

            ' テキスト及びExcel
            If Index = 1 Or Index = 2 Then
                '２０２１．１２．０７　Excel追加<<<
                ' 参照ファイルボタンと参照ファイル選択領域を有効にする
                CommandRefFile.Enabled = True

                TextFile.Enabled = True

                'ファイル名の保持
                OutputFile = ""
                ' Any change of format clears the chosen output file, so a text name is never kept
                ' for Excel output or the reverse.
                TextFile.Text = OutputFile

            Else
                ' 参照ファイルボタンと参照ファイル選択領域を無効にする
                CommandRefFile.Enabled = False

                TextFile.Enabled = False

                'ファイル名の保持
                OutputFile = ""
                TextFile.Text = ""
            End If

            '２０１３．４．１　出力フォーマットの追加　<<<

        End If
    End Sub

    ''' <summary>
    ''' The filter follows OutputFormat. Because this dialog is shared, InitialDirectory and the
    ''' file-existence checks keep whatever an earlier use set, and for format 0 the filter also
    ''' stays as last set. The current TextFile text is offered as the starting name, and only OK
    ''' copies the choice into TextFile and OutputFile.
    ''' </summary>
    Private Sub CommandRefFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandRefFile.Click

        '２０１３．４．１　出力フォーマットの追加　改造　>>>
        If OutputFormat = 1 Then
            CDlOpen.Filter = "Text(*.txt) | *.txt"
            '２０２１．１２．０７　Excel追加>>>
        ElseIf OutputFormat = 2 Then
            CDlOpen.Filter = "Excel(*.xls;*.xlsx;*.xlsm;*.xlsb) | *.xls;*.xlsx;*.xlsm;*.xlsb"
            '２０２１．１２．０７　Excel追加<<<
        End If
        If Langage Then
            CDlOpen.Title = "開く"
        Else
            CDlOpen.Title = My.Resources.str575
        End If
        CDlOpen.FileName = TextFile.Text
        If CDlOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
        Else
            'キャンセル時は何もしない
            Exit Sub
        End If
        '２０１３．４．１　出力フォーマットの追加　改造　<<<

        TextFile.Text = CDlOpen.FileName

        'ファイル名の保持
        OutputFile = TextFile.Text

    End Sub
End Class
