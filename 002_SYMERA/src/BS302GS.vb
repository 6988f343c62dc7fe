Option Strict Off
Option Explicit On
''' <summary>
''' Builds command text for a two-axis controller; no builder sends anything. Axis 0 selects the
''' all-axis "W" form, 1 to MaxAxis selects one axis, and any other number gives an empty string.
''' </summary>
Friend Class BS302GS

    ''' <summary>
    ''' Every axis range check in this class uses this value: 2 here, so 1 and 2 are the single-axis
    ''' numbers accepted, and 4 in BS304GS, which sets it to take 1 to 4.
    ''' </summary>
    Protected MaxAxis As Short = 2
    ''' <summary>
    ''' These values equal the Mark_Type codes 62 to 65, which AxisCtlForm.SetmFRValue handles in
    ''' its 62 to 69 branch.
    ''' </summary>
    Public Enum BS302GSType
        BS302GS_001 = 62
        BS302GS_002 = 63
        BS302GS_005 = 64
        BS302GS_010 = 65
    End Enum
    Private MarkKind As Short

    Private Sub Class_Initialize_Renamed()
        ' A new instance starts as BS302GS_001.
        MarkKind = 62
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' The setter stores Value without checking that it is a defined member of BS302GSType.
    ''' </summary>
    Public Property MarkType() As BS302GSType
        Get
            MarkType = Me.MarkKind
        End Get
        Set(ByVal Value As BS302GSType)
            Me.MarkKind = Value
        End Set
    End Property


    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property

    '   コマンド              機能
    '------------------------------------------------------------
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 原点復帰動作設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis  (I)   軸
        '         Dir   (I)   方向（＋： True,  − : False）
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Axis = 0 Then
            ReturnOrigin = "H:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            ReturnOrigin = "H:" & Axis
        Else
            ReturnOrigin = ""
        End If

    End Function

    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 論理原点復帰動作設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis  (I)   軸
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If Axis = 0 Then
            ReturnLogicalOrigin = "R:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            ReturnLogicalOrigin = "R:" & Axis
        Else
            ReturnLogicalOrigin = ""
        End If

    End Function
    ''' <summary>
    ''' Same axis rules as ReturnLogicalOrigin, but this builds "Z" where that one builds "R".
    ''' </summary>
    Public Function LogicalOrigin(ByRef Axis As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 論理原点復帰動作設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis  (I)   軸
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Axis = 0 Then
            LogicalOrigin = "Z:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            LogicalOrigin = "Z:" & Axis
        Else
            LogicalOrigin = ""
        End If

    End Function
    Public Function Go() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 動作スタート
        '返り: 設定されたコマンド（正常終了）
        '引数: なし
        '注意: デフォルトのポジションテーブル番号は１
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Go = "G"

    End Function


    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, _
                                   Optional ByRef Value2 As Double = 0, _
                                   Optional ByRef Value3 As Double = 0, _
                                   Optional ByRef Value4 As Double = 0) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 相対移動座標登録コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis   (I)   軸
        '      Value1 (I)   移動データ(1...800000)　　パルス数にて設定
        '      Value2 (I)   移動データ
        '      Value3 (I)   移動データ
        '      Value4 (I)   移動データ
        '注意: デフォルトのポジションテーブル番号は１
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Axis = 0 Then
            ' GetAxisDir3 supplies the text before each "P", and Math.Abs strips the sign from the
            ' number itself. CStr keeps any fraction, so 1500.5 becomes "P1500.5". With Axis 0 and
            ' Value2 omitted, axis 2 gets a move of 0.
            MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1)) & _
                                 GetAxisDir3(Value2) & "P" & CStr(Math.Abs(Value2))
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            MoveRelativity = "M:" & Axis & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
        Else
            MoveRelativity = ""
        End If

    End Function
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, _
                                   Optional ByRef Value2 As Double = 0, _
                                   Optional ByRef Value3 As Double = 0, _
                                   Optional ByRef Value4 As Double = 0) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 絶対移動先座標登録コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis   (I)   軸
        '      Value1 (I)   移動データ(1...800000)　　パルス数にて設定
        '      Value2 (I)   移動データ
        '      Value3 (I)   移動データ
        '      Value4 (I)   移動データ
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Axis = 0 Then
            ' Same layout as the relative move. With Axis 0 and Value2 omitted, 0 is sent as axis
            ' 2's absolute target, so both axes always receive a target.
            MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1)) & _
                                 GetAxisDir3(Value2) & "P" & CStr(Math.Abs(Value2))
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            MoveAbsolutely = "A:" & Axis & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
        Else
            MoveAbsolutely = ""
        End If

    End Function

    ''' <summary>
    ''' "E" stands where an axis would be, unlike the all-axis "L:W" from StopStage.
    ''' </summary>
    Public Function StopStageEmergency() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 全軸緊急停止設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: なし
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        StopStageEmergency = "L:E"

    End Function

    Public Function StopStage(ByRef Axis As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 停止設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis  (I)   軸
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Axis = 0 Then
            StopStage = "L:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            StopStage = "L:" & Axis
        Else
            StopStage = ""
        End If

    End Function

    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能:  フリー/ホールド設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis  (I)   軸
        '          Mode (I)   モード(Off,On)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Axis = 0 Then
            ' CShort(True) is -1, so -CShort(Mode) is 1 and the digit is always 0 or 1. Axis 1
            ' with Mode True gives "C:11", and Axis 0 with Mode False gives "C:W0".
            FreeHold = "C:W" & Math.Abs(-CShort(Mode))
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            FreeHold = "C:" & Axis & Math.Abs(-CShort(Mode))
        Else
            FreeHold = ""
        End If

    End Function

    ''' <summary>
    ''' There is no all-axis jog: Axis 0 returns "" just like an out-of-range axis. SPD must be 1 to
    ''' 4.
    ''' </summary>
    Public Function Jog(ByRef Axis As Short, ByRef Dir_Renamed As Boolean, Optional ByRef SPD As Short = 1) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能:  ジョグコマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis  (I)   軸
        '          Dir   (I)   方向（＋： True,  − : False）
        '         SPD   (I)   速度
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Axis = 0 Then
            Jog = ""
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            If SPD >= 1 And SPD <= 4 Then
                ' + binds tighter than &, so the space, the GetAxisDir2 text and the speed digit
                ' are joined before being appended. Axis 1 with SPD 3 gives "JY:1 ", then the
                ' direction text, then "3".
                Jog = ("JY:" & Axis) & " " + GetAxisDir2(Dir_Renamed) + CStr(SPD)
            Else
                Jog = ""
            End If
        Else
            Jog = ""
        End If

    End Function

    ''' <summary>
    ''' Fast2 is checked even for a single-axis command, so an out-of-range Fast2 blanks that
    ''' command too; its default of 500000 passes. Both values are confined to 1 to 4000000, so
    ''' Math.Abs never changes them.
    ''' </summary>
    Public Function Speed(ByRef Axis As Short, _
                          ByRef Fast1 As Integer, Optional ByRef Fast2 As Integer = 500000, _
                          Optional ByRef Fast3 As Integer = 500000, Optional ByRef Fast4 As Integer = 500000) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 速度テーブル設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis  (I)   軸
        '      Fast1 (I)   速度データ(1...4000000)　　パルス周波数にて設定
        '      Fast2 (I)   速度データ
        '      Fast3 (I)   速度データ
        '      Fast4 (I)   速度データ
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Fast1 < 1 Or Fast1 > 4000000 Or _
           Fast2 < 1 Or Fast2 > 4000000 Then
            Speed = ""
        ElseIf Axis = 0 Then
            ' Both speeds go in one command. Fast1 of 1000 with the default Fast2 gives
            ' "D:WF1000F500000".
            Speed = "D:WF" & CStr(Math.Abs(Fast1)) & "F" & CStr(Math.Abs(Fast2))
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            Speed = "D:" & Axis & "F" & CStr(Math.Abs(Fast1))
        Else
            Speed = ""
        End If

    End Function

    Public Function StatusQ() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 応答要求設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: なし
        '注意: 返答としてコントローラからのフォーマットは以下のようになる
        '      O:+00000000, +00000000, +00000000, +00000000 &CR; ('CrChar')
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        StatusQ = "Q:"

    End Function

    Public Function Status2() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 応答要求設定コマンド（ステップ情報用）
        '返り: 設定されたコマンド（正常終了）
        '引数: なし
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Status2 = "!:"

    End Function


    ''' <summary>
    ''' Response parsing goes through inGet_BioCoordinate_Value; this class adds only its axis count
    ''' of 2.
    ''' </summary>
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' 機能說明 ： 現在値エリアの座標データの取得   符号付
        '
        '     QStatus        （応答フォーマット）
        '
        ' 応答："O:+000000000,+000000000,+000000000,+000000000 &CR;"　の場合
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Get_Coordinate_Value = inGet_BioCoordinate_Value(Qstatus, MaxAxis, Axis)
    End Function

    ''' <summary>
    ''' Status checking goes through inGet_BioStage_Status with this class's axis count of 2.
    ''' </summary>
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short, Optional ByVal Mode As Boolean = False) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' 機能說明 ： 応答要求信号(STATUS Q応答)
        '            応答エリアのチェック
        '
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Get_Stage_Status = inGet_BioStage_Status(Qstatus, MaxAxis, ACKNumber)
    End Function

    Public Function InputIO() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 入力I/O情報応答要求設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: なし
        '注意: 返答としてコントローラからのフォーマットは以下のようになる
        '      I:0000000000000000 &CR; ('CrChar')
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        InputIO = "I:"

    End Function

    ''' <summary>
    ''' An out-of-range value still produces "O:0" rather than "", so it yields a command with
    ''' output data 0.
    ''' </summary>
    Public Function OutputIO(ByRef OutData As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 出力I/O情報設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Data  (I)  出力データ(0...15)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If OutData < 0 Or OutData > 15 Then
            OutputIO = "O:0"
        Else
            OutputIO = "O:" & OutData
        End If

    End Function

    Public Function ResetAlarm() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: アラームリセットコマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: なし
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ResetAlarm = "RESET:"

    End Function

    ''' <summary>
    ''' Value1 must be 0 to 1000, so a negative value is rejected before GetAxisDir3 sees it.
    ''' </summary>
    Public Function MovePSRelativity(ByRef Axis As Short, ByRef Value1 As Double) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: ポジションテーブル送りコマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis   (I)   軸
        '      Value1 (I)   移動データ(0...1000)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Value1 < 0 Or Value1 > 1000 Then
            MovePSRelativity = ""
        ElseIf Axis = 0 Then
            ' CInt rounds to the nearest integer, with halves going to the even number: 12.6 gives
            ' 13 and 2.5 gives 2. Unlike most commands here, a space follows W or the axis number.
            MovePSRelativity = "JG:W " & GetAxisDir3(Value1) & CInt(Math.Abs(Value1))
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            MovePSRelativity = "JG:" & Axis & " " & GetAxisDir3(Value1) & CInt(Math.Abs(Value1))
        Else
            MovePSRelativity = ""
        End If

    End Function

    ''' <summary>
    ''' Axis 0 is rejected, so there is no all-axis acceleration form. Axis 2 with Rate 500 gives
    ''' "ACC:2 500".
    ''' </summary>
    Public Function Accele(ByRef Axis As Short, ByRef Rate_Renamed As Integer) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 加速度テーブル設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis  (I)   軸
        '      Rate  (I)   加速度データ(0...1000)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Axis >= 1 And Axis <= MaxAxis Then
            If Rate_Renamed >= 0 And Rate_Renamed <= 1000 Then
                Accele = "ACC:" & Axis & " " & Rate_Renamed
            Else
                Accele = ""
            End If
        Else
            Accele = ""
        End If

    End Function

    Public Function Get_Pos(ByRef Axis As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 指令位置取得コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis   (I)   軸
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Axis = 0 Then
            Get_Pos = "P:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            Get_Pos = "P:" & Axis
        Else
            Get_Pos = ""
        End If

    End Function

    Public Function Get_SRQ() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: サービスリクエスト要求設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: なし
        '注意: 返答はサービスリクエストが発生した場合、
        '      数字となる。返答はない場合があることを
        '      考慮する必要がある。
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Get_SRQ = "SRQ:"

    End Function

    Public Function Set_Mode(ByRef Mode As Boolean) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: リモートモード設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Mode  (I)   リモートモード
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Mode = True Then
            Set_Mode = "MODE:REMOTE"
        Else
            Set_Mode = "MODE:LOCAL"
        End If

    End Function

    Public Function Get_Mode() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: リモートモード取得設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: なし
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Get_Mode = "MODE?"

    End Function

    ''' <summary>
    ''' Mode is checked before Axis, and the two are written with no separator. Axis 1 with Mode 2
    ''' gives "F:12", and Axis 0 with Mode 1 gives "F:W1".
    ''' </summary>
    Public Function Stage_Mode(ByRef Axis As Short, ByRef Mode As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: ステージモード設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '引数: Axis  (I)   軸
        '      Mode  (I)   モード(0...2)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Mode < 0 Or Mode > 2 Then
            Stage_Mode = ""
        ElseIf Axis = 0 Then
            Stage_Mode = "F:W" & CStr(Mode)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            Stage_Mode = "F:" & Axis & CStr(Mode)
        Else
            Stage_Mode = ""
        End If

    End Function

    ''' <summary>
    ''' Returns "" for every argument, the same result the other builders give for rejected input.
    ''' </summary>
    Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, _
                                                     Optional ByRef Value3 As Integer = 0, _
                                                     Optional ByRef Value4 As Integer = 0) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 原点位置移動設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: Axis   (I)   軸
        '      Value1 (I)   原点クリア量
        '      Value2 (I)   原点クリア量
        '      Value3 (I)   原点クリア量
        '      Value4 (I)   原点クリア量
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ClearOrigin = ""

    End Function

    Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 内部情報ファンクション設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: Func   (I)   ファンクション
        '      Axis     (I)   軸
        '      MemNumber  (I)   記憶番号
        '注意: 対応しない場合は""を返す。
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        InsideInformation = ""

    End Function

    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 円弧移動コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: EndX     (I)  移動先座標終点（X)
        '      EndY     (I)  移動先座標終点（Y)
        '      CenX     (I)  円弧の中心座標（X)
        '      CenY     (I)  円弧の中心座標（Y)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        MoveCircle = ""

    End Function

    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 直線補間移動コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: EndX  (I)  移動先座標終点（X)
        '      EndY  (I)  移動先座標終点（Y)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        MoveLine = ""

    End Function

    Public Function Wait(ByRef wTime As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 時間待ちステップコマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: wTime (I)  0.2sec x wTime(0....32767)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Wait = ""

    End Function

    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 分周パルス設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: Axis    (I)   軸
        '      DivNum  (I)  分周（1-32)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        DivisionCount = ""

    End Function

    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: トリガ出力コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: Func   (I)   トリガのファンクション
        '                   OnTimer : タイマオン
        '                   OffTimer: タイマオフ
        '                   DiffPulseMid: パルス差中間点出力
        '                   DiffPulseEven: パルス差一定間隔
        '      Timer (I)   タイマ番号(1...16)
        '      Axis  (I)   軸指定
        '      Pulse (I)   パルス数　DiffPulseMid: 20...65535
        '                            DiffPulseEven:  1...65535
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        OutputTrigger = ""

    End Function

    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: プログラム制御コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: Func     (I)  ファンクション
        '      PgNumber (I)  プログラム番号(1...99)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        RemoteControl = ""

    End Function

    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: ステージ制御コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: Func     (I)  ファンクション
        '      Load     (I)  ロード部
        '      PgNumber (I)  プログラム番号(1...99)
        '                    ロード未指定時は、0
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Fcommand = ""

    End Function

    Public Function MemorySwitch(ByRef Number As Short, ByRef data As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: メモリスイッチコマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: Number  (I)  メモリスイッチ番号(1...31)
        '      Value   (I)  メモリスイッチ設定データ
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        MemorySwitch = ""

    End Function

    Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: バックラッシュ補正量設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: Pulse1  (I)  送り方向によるヒゲ量（正）
        '      Pulse2  (I)  送り方向によるヒゲ量（負）
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        LostMotionRevision = ""

    End Function

    Public Function StatusU() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 状態取得コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: なし
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        StatusU = ""

    End Function

    Public Function Volt() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 電圧応答要求設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: なし
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Volt = ""

    End Function

    Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' 機能說明 ： 電圧データの取得
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Get_Volt_Value = ""
    End Function

    Public Function TrackMode(ByRef Mode As Boolean) As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: トラックモードコマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: Mode  (I)   モード
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        TrackMode = ""

    End Function

    Public Function Hist() As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '機能: 移動履歴応答要求設定コマンド
        '返り: 設定されたコマンド（正常終了）
        '      ""（異常）
        '引数: なし
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Hist = ""

    End Function

End Class
