' Handles the main form's device-registration tab and its menus: adding devices through a dialog,
' editing, deleting, clearing all, opening control and terminal windows, environment settings,
' help, registration, version and exit. Each ListView1 row is paired with a DeviceList entry
' through the shared 1-based row number SelItem, which the selection handler keeps current and
' which Add, Delete and Clear must keep in step with the list. Before a device is freed, the
' handlers check the ExeProc tables, the Plan measurement, axis and mark assignments, and any open
' stage or terminal windows, so a device still in use is not removed. Removing a connected device
' closes its RSobj, GPobj or USBobj port and records the new state through Set_Comm_State.
Option Strict Off
Option Explicit On

Imports Newtone.ProtectKit.Win.Password

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form
    '========================================================================================
    '   Class     : MainForm (Form1)
    '   Content   : Main Form
    '----------------------------------------------------------------------------------------



    '----------------------------------------------------------------------------------------
    'Clear Command Click
    '----------------------------------------------------------------------------------------
    Private Sub CommandClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandClear.Click


        '全て削除して良いかの確認
        If ListView1.Items.Count = 0 Then Exit Sub

        ' Langage True selects the hard-coded Japanese text; otherwise the resource string is
        ' shown. Every message in this file follows this pattern, and Cancel on the confirmation
        ' leaves all registrations untouched.
        If Langage Then
            If MsgBox("初期化しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        Else
            If MsgBox(My.Resources.str1002, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        End If

        '全体の制御シーケンスが動作中かのチェック
        If Plan.MTsCount <> 0 Or Plan.MarkDevice <> -1 Then
            ' A nonzero MTsCount or a MarkDevice other than -1 means the current plan still refers
            ' to a device, so clearing is refused.
            If Langage Then
                MsgBox("機器が使用中のため初期化できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1037, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        Dim i As Short
        ' An axis whose DevIx is not -1 is still assigned to a device, and one such axis is enough
        ' to block the clear.
        For i = 0 To Plan.AxesCount - 1
            If Plan.Axis(i).DevIx <> -1 Then
                If Langage Then
                    MsgBox("機器が使用中のため初期化できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1037, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Sub
            End If
        Next

        ' ExeProc slots 1 to 3 are the control sequences; any slot with a nonzero Exe_Cnt is
        ' running and blocks the clear.
        For i = 1 To 3
            If ExeProc(i).Exe_Cnt <> 0 Then
                If Langage Then
                    MsgBox("機器が使用中のため初期化できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1037, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Sub
            End If
        Next

        '計測器のOUTSTATを全てＯＦＦにする
        ClearCommand_Click(ClearCommand, New System.EventArgs())

        ' All eight RS-232C objects are closed without checking, while GPIB objects 0 to 30 are
        ' closed only when IO_Open_State says they are open.
        For i = 1 To 8
            RSobj(i).SGIOClose()
        Next

        For i = 0 To 30
            If GPobj(i).IO_Open_State = True Then
                GPobj(i).SGIOClose()
            End If
        Next

        ' USB ports are closed per registered device, only where the device reached SET_OK over
        ' the USB interface. This loop reads DeviceList by row number, so it must run before the
        ' rows are removed below.
        For i = 1 To ListView1.Items.Count
            If DeviceList.Dev_State(i) = DCOM.SET_OK And DeviceList.Dev_IF(i) = DIF.USB Then
                USBobj(DeviceList.Dev_No(i)).SGIOClose()
                Set_Comm_State(DeviceList.Dev_IF(i), DeviceList.Dev_No(i), C_COMM_CLOSE_STATE)
            End If
        Next

        '登録機器を表示しているListViewを全てクリア
        For i = 1 To ListView1.Items.Count
            ' Items.Count is read once when the loop starts, so a list of 3 rows runs three passes
            ' and each pass removes the current first row, which empties the list.
            ListView1.Items.RemoveAt(0)
        Next

        ' With no rows left, SelItem returns to 0, the value the other handlers treat as nothing
        ' selected, and the device table and all environment tables are reset to match.
        SelItem = 0
        DeviceList.Class_Initialize_Renamed()
        EnvController.Class_Initialize_Renamed()
        EnvSeigyo.Class_Initialize_Renamed()
        EnvKeisoku.Class_Initialize_Renamed()
        GraphicAxisCtl.Class_Initialize_Renamed()

        ' Init_Data and DspDevCnt then rebuild the default data and refresh the registered-device
        ' count display.
        Init_Data()
        DspDevCnt()

    End Sub

    '----------------------------------------------------------------------------------------
    'Add Command Click
    '----------------------------------------------------------------------------------------
    Private Sub CommandAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandAdd.Click


        Dim i As Short
        ' The dialog reports its choice in Set_Device: 1 for a controller, 2 for a measuring
        ' instrument, 3 for a control device, and 0 when nothing is to be registered.
        Dim DeviceAddForm As New DeviceAddDialog


        'Listboxの一覧が登録できる最大値を越えてるか？
        If ListView1.Items.Count >= 32 Then                         '登録できる機器は片軸１と計測器30までの合計32機器まで
            If Langage Then
                MsgBox("これ以上機器を追加できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1038, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        DeviceAddForm.ShowDialog()

        '制御器・計測器または制御軸Ｘがリストボックスに登録されているかをチェック表示
        If Langage = True Then
            ' The second argument of Items.Add is the icon index: controller 0, instrument 1,
            ' control device 2.
            If DeviceAddForm.Set_Device = 2 Then                    '計測器？
                ListX = ListView1.Items.Add("計測器", 1)
            ElseIf DeviceAddForm.Set_Device = 1 Then                'コントローラ？
                ListX = ListView1.Items.Add("ｺﾝﾄﾛｰﾗ", 0)
            ElseIf DeviceAddForm.Set_Device = 3 Then
                ListX = ListView1.Items.Add("制御器", 2)
            End If
        Else
            If DeviceAddForm.Set_Device = 2 Then                    '計測器？
                ListX = ListView1.Items.Add(My.Resources.str124, 1)
            ElseIf DeviceAddForm.Set_Device = 1 Then                'コントローラ？
                ListX = ListView1.Items.Add(My.Resources.str123, 0)
            ElseIf DeviceAddForm.Set_Device = 3 Then
                ListX = ListView1.Items.Add(My.Resources.str125, 2)
            End If
        End If


        'ListBox にSubItem登録
        If DeviceAddForm.Set_Device > 0 Then         'Device_Flg

            ' A fresh item carries only its label, so the Insert branches normally run. Columns 1
            ' and 2 start as "Unknown" and column 3 as "Disable", matching the initial state 0 set
            ' below.
            If ListX.SubItems.Count > 1 Then
                ListX.SubItems(1).Text = "Unknown"
            Else
                ListX.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
            End If

            If ListX.SubItems.Count > 2 Then
                ListX.SubItems(2).Text = "Unknown"
            Else
                ListX.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
            End If

            If ListX.SubItems.Count > 3 Then
                ListX.SubItems(3).Text = "Disable"
            Else
                ListX.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Disable"))
            End If

            ' Handlers in this file read DeviceList with the 1-based row number SelItem, so this
            ' slot is relied on to correspond to the row just added.
            i = DeviceList.Get_DevList                                  '空第一機器番号使用を再確保

            DeviceList.Dev_Mark(i) = True                               '該当機器の状態をインプットマーク
            DeviceList.Dev_Name(i) = ListX.Text                         '該当機器の機器名称を登録
            DeviceList.Dev_kind(i) = DeviceAddForm.Set_Device           'デバイスの種類を登録
            ' State 0 is the unconnected state that CommandCtl rejects until the device is
            ' configured and connected.
            DeviceList.Dev_State(i) = 0                                 '初期デバイス状態を登録

            ' Dev_Env links the entry to a new area in the environment table of its kind, and
            ' every later lookup of this device's settings goes through that number.
            If DeviceAddForm.Set_Device = 1 Then                        '制御器登録
                DeviceList.Dev_Env(i) = EnvController.Get_Num           '新規データー領域をデバイスリストに登録
            ElseIf DeviceAddForm.Set_Device = 2 Then
                DeviceList.Dev_Env(i) = EnvKeisoku.Get_Num              '新規データー領域をデバイスリストに登録
            ElseIf DeviceAddForm.Set_Device = 3 Then
                DeviceList.Dev_Env(i) = EnvSeigyo.Get_Num               '新規データー領域をデバイスリストに登録
            End If

            '-------------------------------------------------------
        End If

        ' The dialog's result has been copied into ListView1 and DeviceList, so the local
        ' reference is dropped.
        DeviceAddForm = Nothing

        '装置設定状態の表示

        DspDevCnt()

    End Sub

    '----------------------------------------------------------------------------------------
    'Control Command Click
    '----------------------------------------------------------------------------------------
    Private Sub CommandCtl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandCtl.Click

        ' The text control form is opened modeless and the graphic form modal; which one is used
        ' depends on the controller's AxisCtlType.
        Dim AxisGCtlForm As New AxisCtlForm         'テキストコントロール
        Dim GAxisCtlForm As New GraphicAxisCtlForm  'グラフィックコントロール

        '該当する機器が選択されているか？ 
        '登録機器が１つもないときＳｅｌｅｃｔＩｔｅｍ = 0 
        If SelItem = 0 Or ListView1.Items.Count = 0 Then
            Exit Sub
        End If

        '選択機器の状態・種類チェック
        If (DeviceList.Dev_State(SelItem) = 0 Or DeviceList.Dev_State(SelItem) = 2) Then 'Disable状態？(Un Connect)
            ' States 0 (just added, shown as Disable) and 2 count as not connected; any other
            ' state goes on to the kind check.
            If Langage Then
                MsgBox("通信が接続状態ではありません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1039, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        Else
            ' Only controllers (kind 1) get a control window. SGForm(SelItem) stops a second
            ' window opening for the same row, and it is set before the form is shown.
            If DeviceList.Dev_kind(SelItem) = 1 Then
                If SGForm(SelItem) = False And DeviceList.Dev_Mark(SelItem) <> False Then
                    '計測器削除中は貰うとエラーになるから条件が必要
                    SGForm(SelItem) = True
                    ' AxisCtlType is read from the controller's own environment slot (Dev_Env),
                    ' and ListNum tells the opened form which row it controls.
                    If Not GraphicAxisCtl.AxisCtlType(DeviceList.Dev_Env(SelItem)) Then
                        'SpreadCtl Form
                        AxisGCtlForm.ListNum = SelItem
                        AxisGCtlForm.Show()

                    Else '****** LMC10 *********************
                        GAxisCtlForm.ListNum = SelItem
                        GAxisCtlForm.ShowDialog()
                    End If
                End If
            End If
        End If


    End Sub

    '----------------------------------------------------------------------------------------
    'Del Command Click
    '----------------------------------------------------------------------------------------
    Private Sub CommandDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandDel.Click

        Dim i, j As Short

        '該当する機器が選択されているか？ (この場合登録機器が１つもないときＳｅｌｅｃｔＩｔｅｍ = 0 )
        If SelItem = 0 Or ListView1.Items.Count = 0 Then
            Exit Sub
        End If

        '全て削除して良いかの確認
        '-----------------------------------------------------
        If Langage Then
            If MsgBox("削除しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        Else
            If MsgBox(My.Resources.str1001, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        End If

        ' A delete is refused while a stage operation form or a terminal window is open.
        If Check_Form() Or Check_Term() Then                            'ステージ操作画面起動中 または ターミナルとのチェック
            If Langage Then
                MsgBox("ステージ操作画面またはターミナルが使用中のため削除できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1040, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        '制御シーケンスが動作中かのチェック コントローラーのみチェック
        For i = 1 To 3
            ' Each running sequence lists the devices it uses in Exe_Tbl(1 To Exe_Cnt); finding
            ' the selected row there means the device is in use.
            If ExeProc(i).Exe_Cnt <> 0 Then
                For j = 1 To ExeProc(i).Exe_Cnt
                    If SelItem = ExeProc(i).Exe_Tbl(j) Then
                        If Langage Then
                            MsgBox("機器が使用中のため削除できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1041, MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                        Exit Sub
                    End If
                Next
            End If
        Next i
        '全体のシーケンスが動作中かのチェック
        For i = 0 To Plan.MTsCount - 1
            ' Plan.MT and Plan.Axis are 0-based arrays whose DevIx holds a 1-based row number, so
            ' they compare directly with SelItem.
            If SelItem = Plan.MT(i).DevIx Then
                If Langage Then
                    MsgBox("機器が使用中のため削除できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1041, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Sub
            End If
        Next
        For i = 0 To Plan.AxesCount - 1
            If SelItem = Plan.Axis(i).DevIx Then
                If Langage Then
                    MsgBox("機器が使用中のため削除できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1041, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Sub
            End If
        Next
        If SelItem = Plan.MarkDevice Then
            If Langage Then
                MsgBox("機器が使用中のため削除できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1041, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If


        ' State 1 is the connected state. Dev_IF selects the port family (1 RS-232C, 2 GPIB, 3
        ' USB, the same mapping CommandTerm uses), and Dev_No indexes that family's object array.
        If DeviceList.Dev_State(SelItem) = 1 Then                   '削除機器が通信確立状態なら通信をＣｌｏｓｅする
            If DeviceList.Dev_IF(SelItem) = 1 Then
                RSobj(DeviceList.Dev_No(SelItem)).SGIOClose()
            ElseIf DeviceList.Dev_IF(SelItem) = 2 Then
                GPobj(DeviceList.Dev_No(SelItem)).SGIOClose()
            ElseIf DeviceList.Dev_IF(SelItem) = 3 Then
                USBobj(DeviceList.Dev_No(SelItem)).SGIOClose()
            End If
            ' State 0 is then recorded for that interface and port number.
            Set_Comm_State(DeviceList.Dev_IF(SelItem), DeviceList.Dev_No(SelItem), 0)
        End If

        ' A controller also owns an SGobj entry and six MarkCtl slots (0 to 5) under its Dev_Env
        ' number, and these are released here.
        If DeviceList.Dev_kind(SelItem) = 1 Then                    '機器の種類を判定
            '----------------------------------------------------------------------------
            'コントローラーのデバイス削除処理
            '----------------------------------------------------------------------------

            SGobj(DeviceList.Dev_Env(SelItem)) = Nothing      'コントロール領域を解放

            For i = 0 To 5                                                                          '接続領域のマークも削除
                MarkCtl(DeviceList.Dev_Env(SelItem), i) = Nothing
            Next

        End If

        ' These three updates run while SelItem still holds the deleted row's number and
        ' Items.Count still includes it, so they see the list as it was before the removal.
        Update_ExeTbl(SelItem)                                      '制御表のテーブルをアップデート
        DeviceList.Del_DevList(SelItem, ListView1.Items.Count)      'デバイスリストに未使用を設定
        Update_Plan_MTAxis(SelItem)                                 '計画管理（現在の段取り)のデバイス割付を更新

        '削除する機器がListBox の中程であれば､後続データーを１つづつ繰り上げ登録とリスト項目の削除
        ListView1.Items.RemoveAt(SelItem - 1)

        '削除されて１つ繰り上がった項目を再表示する
        For i = 1 To ListView1.Items.Count
            ' After the row is removed, later rows move up one place, so every row is redrawn from
            ' DeviceList. For example, deleting row 2 of 4 leaves 3 rows, each refreshed by
            ' Set_MainStatus.
            Call Set_MainStatus(i)
        Next i

        ' The selected row no longer exists, so the selection is cleared, just as after a clear.
        SelItem = 0                                                 '削除選択項目の解除

        DspDevCnt()                                                 '依然として登録されている機器の表示

    End Sub

    '----------------------------------------------------------------------------------------
    'Setting Command Click
    '----------------------------------------------------------------------------------------
    Private Sub CommandSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSet.Click

        Dim i, j As Short
        Dim DeviceSetForm As New DeviceSetDialog
        ' EnvC is a scratch copy that keeps the controller's settings in its slot 1, so that a
        ' cancel can put them back.
        Dim EnvC As New EnvControllerClass

        '該当する機器が選択されているか？ (登録機器が１つもないときＳｅｌｅｃｔＩｔｅｍ = 0 )
        If SelItem = 0 Or ListView1.Items.Count = 0 Then Exit Sub

        DeviceSetForm.Dev_Num = SelItem                              '選択機器の項目番号
        ' SetEnable starts False and becomes True when the selected device is in use by a running
        ' sequence, a plan measurement, an axis or the mark device. The dialog receives this flag.
        DeviceSetForm.SetEnable = False                              '制御シーケンス動作中かのチェック Open Formを禁止
        '制御シーケンスが動作中かのチェック コントローラーのみチェック
        For i = 1 To 3
            If ExeProc(i).Exe_Cnt <> 0 Then
                For j = 1 To ExeProc(i).Exe_Cnt
                    If SelItem = ExeProc(i).Exe_Tbl(j) Then
                        DeviceSetForm.SetEnable = True
                        ' Exit For leaves only the inner j loop; the outer loop goes on scanning,
                        ' but the flag is already set.
                        Exit For
                    End If
                Next
            End If
        Next i
        For i = 0 To Plan.MTsCount - 1
            If SelItem = Plan.MT(i).DevIx Then
                DeviceSetForm.SetEnable = True
                Exit For
            End If
        Next
        For i = 0 To Plan.AxesCount - 1
            If SelItem = Plan.Axis(i).DevIx Then
                DeviceSetForm.SetEnable = True
                Exit For
            End If
        Next
        If SelItem = Plan.MarkDevice Then
            DeviceSetForm.SetEnable = True
        End If

        If DeviceList.Dev_kind(SelItem) = 1 Then
            ' The controller's settings are copied out before the dialog opens, because the dialog
            ' can change them in place.
            CopyEnvController(EnvC, 1, EnvController, DeviceList.Dev_Env(SelItem))
        End If

        DeviceSetForm.ShowDialog()

        'キャンセル番のチェック
        If DeviceSetForm.Answer Then
            ' On confirmation, the device's current Dev_State is recorded for its interface and
            ' port, and every row is redrawn to show the new settings.
            Set_Comm_State(DeviceList.Dev_IF(SelItem), DeviceList.Dev_No(SelItem), DeviceList.Dev_State(SelItem))

            '装置設定状態をListBox に表示
            For i = 1 To ListView1.Items.Count
                Call Set_MainStatus(i)
            Next i
        Else
            If DeviceList.Dev_kind(SelItem) = 1 Then 'コントローラの場合
                ' On cancel, the saved copy is written back into the controller's slot, which
                ' undoes any change the dialog made.
                CopyEnvController(EnvController, DeviceList.Dev_Env(SelItem), EnvC, 1) '元に戻す
            End If
        End If

        ' Focus returns to the list so that keyboard selection carries on from the device just
        ' edited.
        ListView1.Focus()
        DspDevCnt()                                                  '依然として登録されている機器数の表示


    End Sub

    '----------------------------------------------------------------------------------------
    'Form Close Event
    '----------------------------------------------------------------------------------------


    Private Sub MainForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The cancel flag read here is written back at the end, so the close goes ahead as
        ' requested.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' Any error in the USB event section jumps to the label, so the protection finish step
        ' below still runs.
        On Error GoTo Skip_COM_ENT_Close  'イベントトラップルーチンの設定 
        BindType = COM_EVENT              'USB 用のイベントが来るようにする。

        If USB_Success_Flg Then
        End If
Skip_COM_ENT_Close:
        ' PasswordProtect1.Finish runs only when protection was started (ProtectFlg).
        If ProtectFlg Then
            PasswordProtect1.Finish()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Public Sub Mnu_Env_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Env.Click
        Dim bReturn As Boolean


        ' The current global options are copied into the dialog before it is shown modally. They
        ' are copied back only when Answer is True, so a cancel leaves every global unchanged.
        EnvDialog.Ex_Close = Excel_Close                'Excel 終了選択
        EnvDialog.Ex_MsgClose = Excel_CloseMsg
        EnvDialog.Separator = Text_SEPARATOR            'CSV/TEXT 結果ファイル区切り文字選択
        EnvDialog.SpaceNum = Text_SpaceNum              'CSV/TEXT 結果ファイル区切り文字選択
        EnvDialog.Time_Wrt = Time_Write                 '測定時間記録
        EnvDialog.Return_Origin = Return_Org            '実行終了後原点復帰
        EnvDialog.ExcelDisplayMode = ExcelDisplayMode   'Excel表示モード選択
        EnvDialog.Auto_Test = Auto_Test                 '自動テスト時に音を鳴らす

        EnvDialog.ShowDialog()
        bReturn = EnvDialog.Answer

        If bReturn Then                                 '確定 = true
            Excel_Close = EnvDialog.Ex_Close            'Excel 終了選択
            Excel_CloseMsg = EnvDialog.Ex_MsgClose
            Text_SEPARATOR = EnvDialog.Separator        'CSV/TEXT 結果ファイル区切り文字選択
            Text_SpaceNum = EnvDialog.SpaceNum          'CSV/TEXT 結果ファイル区切り文字選択
            Time_Write = EnvDialog.Time_Wrt             '測定時間記録
            Return_Org = EnvDialog.Return_Origin        '実行終了後原点復帰
            ExcelDisplayMode = EnvDialog.ExcelDisplayMode   'Excel表示モード選択
            Auto_Test = EnvDialog.Auto_Test             '自動テスト時に音を鳴らす
        End If

    End Sub

    Public Sub Mnu_File_End_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_File_End.Click
        ' The menu item reuses the exit button handler, so both ask the same confirmation.
        CommandEnd_Click(CommandEnd, New System.EventArgs())
    End Sub

    Private Sub CommandEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandEnd.Click

        If Langage Then
            If MsgBox("終了しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        Else
            If MsgBox(My.Resources.str1003, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        End If

        ' Me.Close raises FormClosing, where the protection finish step runs.
        Me.Close()

    End Sub

    ' A terminal that closes frees its port's flag again; its Tag holds the port number.
    Private Sub TermForm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs)
        ' The Tag set in CommandTerm is the port number, and it indexes the flag array of the
        ' matching family. The Else branch covers the USB terminal form.
        If TypeOf eventSender Is RS232C_TerminalForm Then
            RSTerm(eventSender.Tag) = False
        ElseIf TypeOf eventSender Is GPIB_TerminalForm Then
            GPTerm(eventSender.Tag) = False
        Else
            USBTerm(eventSender.Tag) = False
        End If
    End Sub

    Private Sub CommandTerm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandTerm.Click

        ' Only the form matching the device's interface is shown; the other two are never shown.
        Dim RS232CTerm As New RS232C_TerminalForm                       'Declare ＲＳｰ２３２Ｃ Form
        Dim GPIBTerm As New GPIB_TerminalForm                           'GP_IB Form
        Dim USBTermForm As New USB_TerminalForm                         'USB Form

        Dim Err_Flg As Boolean
        Err_Flg = False

        '該当する機器が選択されているか？ (登録機器が１つもないときＳｅｌｅｃｔＩｔｅｍ = 0 )
        If SelItem = 0 Or ListView1.Items.Count = 0 Then Exit Sub
        '選択機器の状態・種類チェック
        If DeviceList.Dev_State(SelItem) <> 1 Then                  'Not 接続状態？(Un Connect)
            ' Only state 1 (connected) may open a terminal.
            If Langage Then
                MsgBox("通信が接続されていません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1039, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        Else                                                        '**************

            'Terminal に通信オブジェクトを渡す
            'RS 232 or GP IB or USB
            If DeviceList.Dev_IF(SelItem) = 1 Then
                ' RSTerm, GPTerm and USBTerm keep one flag per port, which allows at most one
                ' terminal per port. The flag is set before Show, and TermForm_FormClosed clears
                ' it through the Tag.
                If RSTerm(DeviceList.Dev_No(SelItem)) = False Then
                    RS232CTerm.Term_IOobj = RSobj(DeviceList.Dev_No(SelItem))
                    RSTerm(DeviceList.Dev_No(SelItem)) = True
                    RS232CTerm.Tag = DeviceList.Dev_No(SelItem)
                    AddHandler RS232CTerm.FormClosed, AddressOf TermForm_FormClosed
                    RS232CTerm.Show()
                Else
                    Err_Flg = True
                End If
            ElseIf DeviceList.Dev_IF(SelItem) = 2 Then
                If GPTerm(DeviceList.Dev_No(SelItem)) = False Then
                    GPIBTerm.Term_IOobj = GPobj(DeviceList.Dev_No(SelItem))
                    GPTerm(DeviceList.Dev_No(SelItem)) = True
                    GPIBTerm.Tag = DeviceList.Dev_No(SelItem)
                    AddHandler GPIBTerm.FormClosed, AddressOf TermForm_FormClosed
                    GPIBTerm.Show()
                Else
                    Err_Flg = True
                End If
            ElseIf DeviceList.Dev_IF(SelItem) = 3 Then              '******** USB ************************
                If USBTerm(DeviceList.Dev_No(SelItem)) = False Then
                    USBTermForm.Term_IOobj = USBobj(DeviceList.Dev_No(SelItem))
                    USBTerm(DeviceList.Dev_No(SelItem)) = True
                    USBTermForm.Tag = DeviceList.Dev_No(SelItem)
                    AddHandler USBTermForm.FormClosed, AddressOf TermForm_FormClosed
                    USBTermForm.Show()
                Else
                    Err_Flg = True
                End If
            End If
            ' Err_Flg is set only when a terminal for that port is already open. An interface
            ' number outside 1 to 3 opens nothing and shows no message.
            If Err_Flg Then
                If Langage Then
                    MsgBox("起動済みです", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1043, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If
            End If
        End If

    End Sub

    Private Sub ListView1_AfterLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles ListView1.AfterLabelEdit
        Dim Cancel As Boolean = eventArgs.CancelEdit
        Dim NewString As String = eventArgs.Label


        ' Controller names cannot be changed. Setting Cancel makes the ListView keep the old
        ' label, and DeviceList is left as it was.
        If DeviceList.Dev_kind(SelItem) = 1 Then
            Cancel = True
            If Langage Then
                MsgBox("ｺﾝﾄﾛｰﾗの名称は変更できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1044, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        ' The ListView passes Nothing as Label when the edit is abandoned or the text is
        ' unchanged, so only a real new name reaches DeviceList, at the selected row.
        If Not Cancel AndAlso NewString IsNot Nothing Then
            DeviceList.Dev_Name(SelItem) = NewString
        End If
        eventArgs.CancelEdit = Cancel


    End Sub

    Private Sub ListView1_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        ' ItemSelectionChanged fires on deselection as well as selection. SelItem holds the last
        ' selected row and is cleared when that row is deselected. For example, clicking row 3
        ' after row 1 gives 3.
        If e.IsSelected Then
            SelItem = e.ItemIndex + 1
        ElseIf SelItem = e.ItemIndex + 1 Then
            SelItem = 0
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click opens the settings dialog for the row the selection handler has just
        ' stored in SelItem.
        CommandSet_Click(CommandSet, New System.EventArgs())

    End Sub

    '----------------------------------------------------------------------------------------
    'Information Menu
    '----------------------------------------------------------------------------------------
    Public Sub Mnu_Info_Help_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Info_Help.Click

        Dim HLPFile As String   'アプリケーションのヘルプファイル名
        Dim HWND As Integer     'ヘルプ表示するFormのウィンドウハンドル

        ' WinHelp takes the window handle as a 32-bit integer, and the help file is looked up in
        ' the application's own directory.
        HWND = Me.Handle.ToInt32 'HWND を設定

        HLPFile = My.Application.Info.DirectoryPath & "\SYMERA.HLP"

        WinHelp(HWND, HLPFile, 3, 0) ' ヘルプのインデックスを開く


    End Sub

    '----------------------------------------------------------------------------------------
    'Information Sub Menu Register
    '----------------------------------------------------------------------------------------

    Public Sub Mnu_Info_Regi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Info_Regi.Click

        Dim Ans As Boolean  'Protect Dialog Answer

        ' The protect dialog is shown modally with the registration caption, and
        ' ProtectDialogReturn is read after it closes.
        If Langage Then
            ProtectDialog.Label1.Text = "登録"
        Else
            ProtectDialog.Label1.Text = My.Resources.str585
        End If
        ProtectDialog.Label3.Text = ""
        ProtectDialog.Frame1.Top = 44
        ProtectDialog.ShowDialog()
        Ans = Not ProtectDialogReturn
        DispFrameProgInfoFlg = Ans                          'Set Answer
        ' The flag that controls the program information display finally follows whether LabelInfo
        ' holds any text after the dialog.
        If LabelInfo.Text = "" Then
            DispFrameProgInfoFlg = False
        Else
            DispFrameProgInfoFlg = True
        End If

    End Sub


    Public Sub Mnu_Info_Ver_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Info_Ver.Click

        ' The about form opens modeless, so the main form stays usable.
        frmAbout.Show()

    End Sub

End Class
