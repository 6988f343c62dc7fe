' Prepares the main window and handles its measurement-mode and save-file controls. MainForm_Load
' reads switches from the command line (language, two USB wait values, auto-run and a
' settings-file path), runs the protection check, builds the list view columns and sets many
' shared globals to their defaults. It then shows the form and splash, loads the settings file if
' one was given, and can start a measurement. ComboFuncMain_SelectedIndexChanged switches between
' the tab pages for the two measurement kinds and stores the chosen kind in KeisokuType.
' CmdSaveFileRef_Click writes the chosen output path back into Plan and TxtSaveFile.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports sigma23
Imports System.IO
Imports Newtone.ProtectKit.Win

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで生成されたコード "
#End Region

    'ProtectKit Password protection
    '======================================================

    Public Shared oSentinelKey As New SentinelKey()
    ''' <summary>
    ''' Shared fields, so every MainForm instance and any code that reaches them through the class
    ''' name uses the same key, license and feature objects.
    ''' </summary>
    Public Shared oSentinelKeysLicense As SentinelKeysLicense = New SentinelKeysLicense()
    Public Shared oFeatureInfo As SentinelKey.FeatureInfo = New SentinelKey.FeatureInfo()

    ''' <summary>
    ''' Gives the form font and each direct child control's font the GDI charset value below. Only
    ''' Me.Controls is walked, so controls nested inside containers are not visited by this loop.
    ''' MainForm_Load calls it only when Langage is True.
    ''' </summary>
    Private Sub Set_Fontvalue()

        ' A control whose font cannot be changed is skipped and the loop goes on to the next one.
        On Error Resume Next
        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, &H80)

        Dim cX As Control
        For Each cX In Me.Controls
            cX.Font = VB6.FontChangeGdiCharSet(cX.Font, &H80)
        Next cX

    End Sub

    Private Sub ChkInstStartMsg_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkInstStartMsg.CheckStateChanged
        '=======================================================================
        'TASK: ﾃﾞｰﾀの保存の指示
        '=======================================================================

        If ChkInstStartMsg.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            PlanInstStartMsgFlg = False
        Else
            PlanInstStartMsgFlg = True
        End If

    End Sub
    ''' <summary>
    ''' The text branch and the Excel branch share one dialog; the text branch turns off the
    ''' CheckFileExists that the Excel branch turns on, so a new text file can be named.
    ''' </summary>
    Private Sub CmdSaveFileRef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSaveFileRef.Click
        '=======================================================================
        'TASK: 保存ファイル名の設定
        '=======================================================================
        Dim nP As Short
        Dim sPath, sFile As String

        ' OptSave(1) selects the text-file branch, and every other choice falls through to the
        ' Excel branch.
        If OptSave(1).Checked = True Then
            ' Splits at the last backslash, e.g. "C:\data\out.txt" gives nP = 8, sPath "C:\data\"
            ' and sFile "out.txt" (15 - 8 = 7 characters). With no backslash nP is 0, sPath is
            ' empty and sFile is the whole name.
            nP = VB.InStrRev(Plan.CsvFileName, "\") 'csvファイル Windows 専用のﾊﾟｽ区切りをＨ
            sPath = VB.Left(Plan.CsvFileName, nP)
            sFile = Mid(Plan.CsvFileName, nP + 1, Len(Plan.CsvFileName) - nP)

            ' From here to the end of the procedure any runtime error is ignored and the next
            ' statement runs.
            On Error Resume Next
            With CDlSave
                If Langage = True Then
                    .Title = "ﾃｷｽﾄﾌｧｲﾙの選択"
                Else
                    .Title = My.Resources.str1055 'Text file Select Dialog 
                   
                End If
                .Filter = "Text(*.txt) | *.txt"
                .FileName = sFile
                .InitialDirectory = sPath
                .CheckFileExists = False
                ' On Cancel the procedure exits and Plan.CsvFileName and TxtSaveFile keep their
                ' old values.
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    Plan.CsvFileName = CDlSave.FileName
                    TxtSaveFile.Text = CDlSave.FileName
                Else
                    Exit Sub
                End If
            End With
        Else
            nP = InStrRev(Plan.ExcelFileName, "\")
            ' A bare file name with no folder part makes the dialog open in the application's own
            ' directory.
            If nP = 0 Then
                sPath = My.Application.Info.DirectoryPath
                sFile = Plan.ExcelFileName
            Else
                sPath = VB.Left(Plan.ExcelFileName, nP)
                sFile = Mid(Plan.ExcelFileName, nP + 1, Len(Plan.ExcelFileName) - nP)
            End If

            On Error Resume Next
            With CDlSave
                If Langage = True Then
                    .Title = "Excelブックの選択"
                    .Filter = "Excelブック (*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb"
                Else
                    .Title = My.Resources.str1056 'Excel Book SelectDialog
                    .Filter = "Excel book (*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb"
                End If
                .FilterIndex = 1
                .FileName = sFile
                .InitialDirectory = sPath
                .CheckFileExists = True
                .CheckPathExists = True
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End With
            ' The marker searched for depends on Langage, so a Japanese marker is not recognised
            ' in English mode, and the reverse.
            If Langage Then
                nP = InStr(CDlSave.FileName, "新規ﾌﾞｯｸ")
            Else
                nP = InStr(CDlSave.FileName, "New book")
            End If
            ' A chosen path that contains the marker is stored as the bare marker text, e.g.
            ' "C:\x\New book1.xlsx" becomes "New book". Any other path is stored in full.
            If nP = 0 Then
                Plan.ExcelFileName = CDlSave.FileName
            Else
                If Langage Then
                    Plan.ExcelFileName = "新規ﾌﾞｯｸ"
                Else
                    Plan.ExcelFileName = "New book"
                End If
            End If
            TxtSaveFile.Text = Plan.ExcelFileName
        End If
    End Sub
    Private Sub ComboFuncMain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboFuncMain.SelectedIndexChanged
        Dim bStatus As Boolean

        'bチェックオフなら簡易計測かExcel指示計測かを選択するタブを表示
        If (ComboFuncMain.SelectedIndex = 0) Then
            _tabPageManager.ChangeTabPageVisible(1, True)
            _tabPageManager.ChangeTabPageVisible(2, False)
        Else
            ' Excel is checked each time a non-zero index is picked, not once at startup.
            bStatus = ExcelCheck()
            If (bStatus = False) Then
                If (Langage = True) Then
                    MsgBox("Excelがインストールされていないため、Excel指示計測は実行できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    'Excel is not installed, Excel is Instructions cannot be executed to measure.
                    MsgBox(My.Resources.str1036, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If

                ' Index 1 is taken to be the Excel item. Setting SelectedIndex to 0 re-enters this
                ' handler, which shows tab 1 and sets KeisokuType to 0 before this call returns,
                ' so the Exit Sub skips the final assignment.
                ComboFuncMain.Items.RemoveAt(1)
                ComboFuncMain.SelectedIndex = 0
                Exit Sub
            Else
                _tabPageManager.ChangeTabPageVisible(1, False)
                _tabPageManager.ChangeTabPageVisible(2, True)
            End If
        End If

        ' KeisokuType always equals the combo index, so code that sets KeisokuType first has it
        ' overwritten by this line.
        KeisokuType = ComboFuncMain.SelectedIndex
    End Sub
    Private Sub MainForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim cX As Control
        Dim sCommand As String
        Dim sList As String
        Dim nStart As Short
        Dim sString As String
        Dim dUSBReadWait As Short
        Dim sCommand2 As String

        ' Any error from here on, including errors raised by the called routines, goes to
        ' Load_Err.
        On Error GoTo Load_Err

        ' sCommand2 keeps the original case for extracting the file path. sCommand is upper-cased
        ' so the switch tests match in any case.
        sCommand = Command()
        sCommand2 = sCommand
        sCommand = UCase(sCommand)

        'Ｊｐ付きでコマンド実行
        nStart = InStr(sCommand, "/JP")
        If nStart <> 0 Then
            Langage = True
        Else
            Langage = False
        End If

        If Langage = False Then Set_Langage()

        nStart = InStr(sCommand, "/USB")
        If nStart = 0 Then
            sList = "20"
        Else
            ' Takes the two characters after "/USB", e.g. "/USB35" gives 35. A value that is not
            ' numeric, or numeric but outside 10 to 99 (for example "/USB5"), falls back to 20.
            sList = Mid(sCommand, nStart + 4, 2)
            If IsNumeric(sList) = False Then
                sList = "20"
            End If
        End If
        If Val(sList) >= 10 And Val(sList) <= 99 Then
            dUSBReadWait = CShort(Val(sList))
        Else
            dUSBReadWait = 20
        End If
        nStart = InStr(sCommand, "/STOPUSB")
        If nStart = 0 Then
            sList = "10"
        Else
            ' The same rule applies to "/STOPUSB", which has eight characters, with a default of
            ' 10, e.g. "/STOPUSB50" gives 50.
            sList = Mid(sCommand, nStart + 8, 2)
            If IsNumeric(sList) = False Then
                sList = "10"
            End If
        End If
        If Val(sList) >= 10 And Val(sList) <= 99 Then
            WAIT_USB_STOPLISTEN = CInt(Val(sList))
        Else
            WAIT_USB_STOPLISTEN = 10
        End If

        'Ｍ付きでコマンド実行
        nStart = InStr(sCommand, "/M")
        If nStart <> 0 Then
            AutoRunFlg = True
        Else
            AutoRunFlg = False
        End If

        SHOT3xxBioFlg = True
        'SGS付きでコマンド実行
        nStart = InStrRev(sCommand2, ":")

        If nStart = 0 Then
            sString = ""
        Else
            nStart = nStart - 1
            sString = Mid(sCommand2, nStart, Len(sCommand2) - (nStart - 1))
            If InStr(sString, """") <> 0 Then sString = VB.Left(sString, InStr(sString, """") - 1)
        End If

        ' Set unconditionally, so Check_Protect always runs.
        ProtectFlg = True

        PrgTitle = "SYMERA"
        FrameProgInfo.Visible = True
        LabelInfo.Visible = True
        LabelDay.Visible = True
        FrameProgInfo.Enabled = True
        LabelInfo.Enabled = True
        LabelDay.Enabled = True
        Mnu_Info_Regi.Enabled = True
        Mnu_Info_Regi.Visible = True
        Mnu_Info_Tmp2.Visible = True

        Me.Text = PrgTitle

        If ProtectFlg = True Then

            ' A failed check closes the form before the tab manager, the lists and the globals
            ' below are set up.
            If Check_Protect() = False Then
                Me.Close()
                Exit Sub
            End If
        End If
        ' ComboFuncMain_SelectedIndexChanged uses _tabPageManager, so the SelectedIndex
        ' assignments below must stay after this line.
        _tabPageManager = New TabPageManager(SSTab1)

        StartMes.Visible = False
        StopMes.Visible = False


        SSTab1.SelectedIndex = 0

        Timer1.Enabled = False
        LabelMsg.Visible = False

        ComboFuncMain.SelectedIndex = 0

        USB_Success_Flg = False
        ' The window handle is stored as a 32-bit integer in a global so that other routines can
        ' reach this form.
        MainForm_hWnd = Me.Handle.ToInt32()

        USBReadWait = dUSBReadWait

        'リスト部の設定
        If Langage Then
            ' The fractions 1/3 + 3 × 2/9 add up to the full width, e.g. a 450-pixel list gives
            ' columns of 150, 100, 100 and 100. Each width is converted to twips and back before
            ' it is rounded with CInt.
            HeadX = ListView1.Columns.Add("機器名称", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) / 3)), HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add("ｲﾝﾀｰﾌｪｲｽ", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) * 2 / 9)), HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add("接続先", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) * 2 / 9)), HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add("状態", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) * 2 / 9)), HorizontalAlignment.Left)
        Else
            HeadX = ListView1.Columns.Add(My.Resources.str131, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) / 3)), HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add(My.Resources.str132, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) * 2 / 9)), HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add(My.Resources.str133, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) * 2 / 9)), HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add(My.Resources.str134, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) * 2 / 9)), HorizontalAlignment.Left)
        End If
        ListView1.LargeImageList = ImageList1
        ListView1.SmallImageList = ImageList1
        ListView1.LabelEdit = False


        'データ初期化
        Init_Data()
        Init_Comm_Data()

        KeisokuType = 0
        ComboFuncMain.SelectedIndex = KeisokuType

        '使用する機器部の設定
        If Langage Then
            ' The fractions 3, 2, 2, 1.5 and 1.5 tenths add up to the full width, e.g. 400 pixels
            ' gives 120, 80, 80, 60 and 60.
            ClmxU = ListViewUse.Columns.Add("", "機器名", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewUse.Width) * 3 / 10)))
            ClmxU = ListViewUse.Columns.Add("", "ｲﾝﾀｰﾌｪｲｽ", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewUse.Width) * 2 / 10)))
            ClmxU = ListViewUse.Columns.Add("", "接続先", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewUse.Width) * 2 / 10)))
            ClmxU = ListViewUse.Columns.Add("", "実行場所", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewUse.Width) * 1.5 / 10)))
            ClmxU = ListViewUse.Columns.Add("", "ｲﾝﾀｰﾊﾞﾙ", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewUse.Width) * 1.5 / 10)))
        Else
            ClmxU = ListViewUse.Columns.Add("", My.Resources.str131, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewUse.Width) * 3 / 10)))
            ClmxU = ListViewUse.Columns.Add("", My.Resources.str132, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewUse.Width) * 2 / 10)))
            ClmxU = ListViewUse.Columns.Add("", My.Resources.str133, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewUse.Width) * 2 / 10)))
            ClmxU = ListViewUse.Columns.Add("", My.Resources.str135, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewUse.Width) * 1.5 / 10)))
            ClmxU = ListViewUse.Columns.Add("", My.Resources.str136, CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListViewUse.Width) * 1.5 / 10)))
        End If
        ListViewUse.LargeImageList = ImageList2
        ListViewUse.SmallImageList = ImageList2
        ListViewUse.LabelEdit = False

        ' Create an instance of a ListView column sorter and assign
        ' it to the ListView control.
        listViewItemSorter = New ListViewItemComparer()

        ' Set the sort modes of the ListView columns: the first column
        ' is sorted as String, the second as Integer
        Me.listViewItemSorter.ColumnModes = New ListViewItemComparer.ComparerMode() {ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.Integer}
        ListViewUse.ListViewItemSorter = listViewItemSorter


        '画面クリア
        Init_Info()

        FrameInfo.Item(3).Visible = True

        'デフォルト設定値
        OptionForm.Item(OutputFormat).Checked = True
        TextFile.Text = OutputFile
        SelItem = 0
        Sv_Interval = 0
        Sv_ExePosition = 2
        ' Runs after the defaults above are assigned, so any values it loads take their place.
        Load_ProcData()

        Mes_MarkLink = False
        ' Mes_MarkLink was just set to False, so mode 1 selects item 0 here. Any mode other than 1
        ' or 2 is forced to 1.
        If (Mes_Mode <> 1) And (Mes_Mode <> 2) Then Mes_Mode = 1

        If Mes_Mode = 1 Then
            If Mes_MarkLink = False Then
                ComboFunc.SelectedIndex = 0
            Else
                ComboFunc.SelectedIndex = 1
            End If
        ElseIf Mes_Mode = 2 Then
            ComboFunc.SelectedIndex = 2
        End If
        ' Mes_Cnt is raised to at least 1 before Set_MesCnt uses it.
        If Mes_Cnt < 1 Then Mes_Cnt = 1
        Set_MesCnt()
        StopMes.Enabled = False
        StartMes.Enabled = True
        Manual_Mes_Flg = False

        'グローバルアドレス初期化
        Stop_Operation(True, True)

        'Excelデータ初期化
        InitPlan()

        Excel_Close = False
        Excel_CloseMsg = True

        Text_SEPARATOR = ","
        Text_SpaceNum = 15

        ExcelDisplayMode = 0

        Time_Write = False

        Return_Org = True
        Auto_Test = False

        '一連のファイルを名指しで初期化
        EMSFile = "SYMERA.sgs"
        ' Avoids a doubled backslash when the directory path already ends in one, as a drive root
        ' does.
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            EMSCurPath = My.Application.Info.DirectoryPath & EMSFile
        Else
            EMSCurPath = My.Application.Info.DirectoryPath & "\" & EMSFile
        End If
        ' SGDFile is a wildcard, so SGDCurPath holds a search pattern rather than the name of a
        ' single file.
        SGDFile = "*.sgv"
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            SGDCurPath = My.Application.Info.DirectoryPath & SGDFile
        Else
            SGDCurPath = My.Application.Info.DirectoryPath & "\" & SGDFile
        End If

        MsgProgramTabClick = False
        MsgExcelTabClick = False

        '終端蓄積
        TerminalEndFlg = True

        HighSpeedFlg = False

        '日本語選択の場合、フォントを設定する。
        If Langage = True Then Set_Fontvalue()

        'フォームの表示
        Me.Show()
        ' ShowDialog blocks until the splash closes. The form is shown first so that the splash
        ' appears over it.
        frmSplash.ShowDialog()
        ' Captures FrameProgInfo's visibility only after the splash has closed.
        DispFrameProgInfoFlg = FrameProgInfo.Visible

        If sString <> "" Then
            '保存データを読み込む
            ReadSetFile(sString)

            ' If any controller in the loaded settings cannot be used, all device settings are
            ' reset. The warning is shown only in Japanese mode.
            If CheckControllerUsable() = True Then
                AutoTest()
                DispAllData()
            Else
                '機器設定の初期化
                InitAllData()
                If Langage = True Then
                    MsgBox("使用できない機器があるため読み込めません。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If
            End If

            ' The path from the command line is recorded even when its settings were rejected and
            ' reset.
            EMSFile = sString
            EMSCurPath = sString
        End If

        If AutoRunFlg = True Then
            KeisokuType = 1
            ' Selecting index 1 runs the combo handler. If Excel is missing, that handler resets
            ' the index and KeisokuType to 0, so the test below fails and no measurement starts.
            ComboFuncMain.SelectedIndex = 1
            If KeisokuType = 1 Then
                SSTab1.SelectedIndex = 1
                ' Clicks Start on the Excel tab, just as the user would.
                StartMes.PerformClick()
            End If
        End If

        Exit Sub

Load_Err:
        ' Shows the error number and description, then disables every direct child Button and
        ' TabControl and the three menus, leaving only CommandEnd usable so the user can still
        ' close the program.
        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Exclamation, My.Application.Info.Title)
        ' Errors raised while disabling controls are ignored so that the handler always runs to
        ' its end.
        On Error Resume Next
        For Each cX In Me.Controls
            If TypeOf cX Is Button Then cX.Enabled = False
            If TypeOf cX Is TabControl Then cX.Enabled = False
        Next cX
        Mnu_Env.Enabled = False
		Mnu_File.Enabled = False
		Mnu_Info.Enabled = False
		CommandEnd.Enabled = True
    End Sub

End Class
