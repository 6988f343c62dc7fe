Option Strict Off
Option Explicit On
''' <summary>
''' Builds command strings for a two-axis stage controller and sends nothing itself. Axis 0 means
''' both axes, 1 and 2 a single axis. A builder given values it does not accept returns an empty
''' string, so callers must check for "" before sending.
''' </summary>
Friend Class CSG600R
	
	' ***************************************
    ' *** 601R,600R,602R用クラスプログラム ***
	' ***************************************
    '   -------- MarkType の定数値 --------
    Public Enum CSG600Type
        ''' <summary>
        ''' This is the only member, and every new instance starts with it.
        ''' </summary>
        CSG602R = 3
    End Enum


    '   -------- 共通定数 --------
    Const MaxAxis As Short = 2


	''' <summary>
	''' Held as Short and converted in both directions by MarkType, with no check that the value is
	''' a defined enum member.
	''' </summary>
	Dim MarkKind As Short
	
    Private Sub Class_Initialize_Renamed()
        MarkKind = CSG600Type.CSG602R
    End Sub
	''' <summary>
	''' Sets MarkKind before first use, so MarkType never reads the zero default, which is not an
	''' enum member.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	'****************
	'*** Markタイプ ***
	'****************
    '   -------- MarkType　戻り値 --------
	Public Property MarkType() As CSG600Type
		Get
            MarkType = CType(MarkKind, CSG600Type)
		End Get
        Set(ByVal Value As CSG600Type) '////////////////////////////////
            MarkKind = CShort(Value)
		End Set
	End Property
	
	'*************************
	'*** 軸数(6021/6022用) ***
	'*************************
    '   -------- Max_Axis　戻り値 --------
	Public ReadOnly Property Max_Axis() As Short
		Get
            ' Fixed at 2 for every MarkType. Axis numbers above it make the builders return an
            ' empty string.
            Max_Axis = MaxAxis
		End Get
	End Property
	
	'********************
	'*** 原点復帰指令 ***
	' ********************
    '   -------- ReturnOrigin　戻り値 --------
    '  名　称      : ReturnOrigin
    '　機　能      : 原点復帰指令文字列をつくる
    '　戻り値      : 原点復帰指令文字列
    '　引き数      : Axis  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              :     0:両軸、1X軸、2:Y軸
    '              : Dir1  [I/ ]  ｲﾝｿｰﾗﾝﾌﾞｰﾙ
    '              :     True:M方向、False:P方向
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir1 As Boolean = False) As String
        ' Axis 0 uses the W form and applies the one Dir1 to both axes, so both home the same way.
        ' An Axis outside 0..2 gives an empty string.
        If Axis = 0 Then
            ReturnOrigin = "H:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir1)
        ElseIf Axis >= 1 And Axis <= 2 Then
            ReturnOrigin = "H:" & CStr(Axis) + GetAxisDir2(Dir1)
        Else
            ReturnOrigin = ""
        End If
    End Function

    '********************
    '*** 論理原点復帰 ***
    ' ********************
    '   -------- ReturnLogicalOrigin　戻り値 --------
    '  名　称      : ReturnLogicalOrigin
    '　機　能      : 論理原点復帰指令文字列をつくる
    '　戻り値      : 論理原点復帰指令文字列
    '　引き数      : Axis  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              :     0:両軸、1:X軸、2:Y軸

    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        ' Same axis rule as ReturnOrigin: 0 gives "R:W", 1 gives "R:1", and anything else an empty
        ' string.
        If Axis = 0 Then
            ReturnLogicalOrigin = "R:W" '両軸
        ElseIf Axis >= 1 And Axis <= 2 Then
            ReturnLogicalOrigin = "R:" & CStr(Axis)
        Else
            ReturnLogicalOrigin = ""
        End If
    End Function
	
	
	'*****************
	'*** 実行指令 ***
	'*****************
    '   -------- Go　戻り値 --------
    '  名　称      : Go
    '　機　能      : 実行指令文字列をつくる
    '　戻り値      : 実行指令文字列
    '　引き数      :
    Public Function Go() As String
        Go = "G"
    End Function
	
	'************************
	'*** 相対パルス指令 ***
	'************************
    '   -------- MoveRelativity　戻り値 --------
    '  名　称      : MoveRelativity
    '　機　能      : 相対パルス指令文字列をつくる
    '　戻り値      : 相対パルス指令文字列
    '　引き数      : Axis  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              :     0:両軸、1X軸、2:Y軸
    '              : Value1  [I/ ]  ﾛﾝｸﾞ
    '              : 移動するパルス数
    '              : Male: 正転方向
    '              : Female : 逆転方向
    '              : Value2  [I/ ]  ﾛﾝｸﾞ
    '              : Y軸を制御する時に、移動させるパルス数を入力
    '              : Male: 正転方向
    '              : Female : 逆転方向

    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        ' Each value's sign goes only to GetAxisDir, and only its magnitude follows "P". So -500
        ' on axis 1 gives "M:1" & GetAxisDir(-500) & "P500". Math.Abs throws OverflowException for
        ' Integer.MinValue.
        If Axis = 0 Then
            '両軸
            MoveRelativity = "M:W" & GetAxisDir(Value1) & "P" & CStr(Math.Abs(Value1)) & GetAxisDir(value2) & "P" & CStr(Math.Abs(value2))
        ElseIf Axis >= 1 And Axis <= 2 Then
            ' The single-axis form uses only Value1. value2 matters only when Axis is 0.
            MoveRelativity = "M:" & CStr(Axis) & GetAxisDir(Value1) & "P" & CStr(Math.Abs(Value1))
        Else
            MoveRelativity = ""
        End If
    End Function
	
	'************************
	'*** 絶対パルス指令 ***
	'************************
    '   -------- MoveAbsolutely　戻り値 --------
    '  名　称      : MoveAbsolutely
    '　機　能      : 絶対パルス指令文字列をつくる
    '　戻り値      : 絶対パルス指令文字列
    '　引き数      : Axis  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              :     0:両軸、1:X軸、2:Y軸
    '              : Value1  [I/ ]  ﾛﾝｸﾞ
    '              : 移動するパルス数
    '              : Value2  [I/ ]  ﾛﾝｸﾞ
    '              : Y軸を制御する時に、移動させるパルス数を入力

    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        MoveAbsolutely = ""
    End Function

    '****************
    '*** 停止指令 ***
    ' ****************
    '   -------- StopStageEmergency　戻り値 --------
    '  名　称      : StopStageEmergency
    '　機　能      : 駆動緊急停止指令文字列をつくる
    '　戻り値      : 緊急停止指令文字列
    '　引き数      :

    Public Function StopStageEmergency() As String
        ' Takes no axis, unlike StopStage, and returns the same "L:E" on every call.
        StopStageEmergency = "L:E"
    End Function
	
    '   -------- StopStage　戻り値 --------
    '  名　称      : StopStage
    '　機　能      : 駆動停止指令文字列をつくる
    '　戻り値      : 駆動停止指令文字列
    '　引き数      : Axis  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              :     0:両軸、1X軸、2:Y軸

    Public Function StopStage(ByRef Axis As Short) As String
        ' Axis 0 stops both axes with the W form. Values outside 0..2 give an empty string.
        If Axis = 0 Then
            '両軸
            StopStage = "L:W"
        ElseIf Axis >= 1 And Axis <= 2 Then
            StopStage = "L:" & CStr(Axis)
        Else
            StopStage = ""
        End If
    End Function
	
	'****************
	'*** FREE/HOLD***
	'****************
    '   -------- FreeHold　戻り値 --------
    '  名　称      : FreeHold
    '　機　能      : FreeかHoldのコード文字列をつくる
    '　戻り値      : FreeかHoldの設定コード文字列
    '　引き数      : Axis  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              : 0:両軸、1:X軸、2:Y軸
    '              : Mode  [I/ ]  ﾌﾞｰﾙ
    '              : True:Free、False:Hold

    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        ' Axis 0 is rejected here, so freeing or holding both axes takes two calls. CShort(True)
        ' is -1 and Math.Abs makes it 1, so axis 1 with Mode True gives "C:11" and axis 2 with
        ' False gives "C:20".
        If Axis >= 1 And Axis <= 2 Then
            FreeHold = "C:" & CShort(Axis) & CShort(Math.Abs(CShort(Mode)))
        Else
            FreeHold = ""
        End If
    End Function
	
	'************************
	'*** JOG/CONTINUE指令 ***
	'************************
    '   -------- Jog　戻り値 --------
    '  名　称      : Jog
    '　機　能      : JOG/CONTINUE指令文字列をつくる
    '　戻り値      : JOG/CONTINUE動作指令文字列
    '　引き数      : Axis  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              :     0:両軸、1X軸、2:Y軸
    '              : Dir1  [I/ ]  ﾌﾞｰﾙ
    '              :     Male: M方向、Female: P方向
    '              : Dir2  [I/ ]  ﾌﾞｰﾙ
    '              :     Male: M方向、Female: P方向
    '              :     Optionalにする
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True) As String
        ' Dir2 is read only when Axis is 0 and defaults to True. Single-axis jogs use Dir1 alone.
        If Axis = 0 Then
            '両軸
            Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
        ElseIf Axis >= 1 And Axis <= 2 Then
            Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
        Else
            Jog = ""
        End If
    End Function
	
	'*****************
	'*** スピード指令 ***
	'*****************
    '   -------- Speed　戻り値 --------
    '  名　称      : Speed
    '　機　能      : 速度設定指令文字列をつくる
    '　戻り値      : 速度設定指令文字列
    '　引き数      : Axis  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              :     0:両軸、1:X軸、2:Y軸
    '              : Slow1  [I/ ]  ﾛﾝｸﾞ
    '              :     初速度
    '              : Fast1  [I/ ]  ﾛﾝｸﾞ
    '              :     最高速度
    '              : Rate1  [I/ ]  ﾛﾝｸﾞ
    '              :     加/減速率
    '              : Slow2  [I/ ]  ﾛﾝｸﾞ
    '              :     初速度
    '              :     Y軸を制御する時に、入力
    '              : Fast2  [I/ ]  ﾛﾝｸﾞ
    '              :     最高速度
    '              :     Y軸を制御する時に、入力
    '              : Rate2  [I/ ]  ﾛﾝｸﾞ
    '              :     加/減速率
    '              :     Y軸を制御する時に、入力
    '              :     Y軸の速度設定値
    '              : Range  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              :     1:Low、2:High
    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String

        ' Both groups are always checked and written, Slow1/Fast1/Rate1 first, then
        ' Slow2/Fast2/Rate2. Range 1 allows speeds 1..200 and Range 2 allows 50..12500, with rates
        ' 0..1000 in both. The second group's defaults (1000, 5000, 200) fail the Range 1 limits,
        ' so low range needs them passed explicitly. For example, Range 2 with 500, 5000, 200 and
        ' the defaults gives "D:2S500F5000R200S1000F5000R200". Any other Range gives an empty
        ' string.
        If Range = 1 Then
            'Low Speed
            If (Slow1 >= 1 And Slow1 <= 200) And _
            (Fast1 >= 1 And Fast1 <= 200) And _
            (Rate1 >= 0 And Rate1 <= 1000) And _
            (Slow2 >= 1 And Slow2 <= 200) And _
            (Fast2 >= 1 And Fast2 <= 200) And _
            (Rate2 >= 0 And Rate2 <= 1000) Then
                Speed = "D:" & CStr(Range) & "S" & CStr(Math.Abs(Slow1)) & "F" & CStr(Math.Abs(Fast1)) & "R" & CStr(Math.Abs(Rate1)) _
                & "S" & CStr(Math.Abs(Slow2)) & "F" & CStr(Math.Abs(Fast2)) & "R" & CStr(Math.Abs(Rate2))

            Else
                Speed = ""
            End If
        ElseIf Range = 2 Then
            'High Speed
            If (Slow1 >= 50 And Slow1 <= 12500) And _
            (Fast1 >= 50 And Fast1 <= 12500) And _
            (Rate1 >= 0 And Rate1 <= 1000) And _
            (Slow2 >= 50 And Slow2 <= 12500) And _
            (Fast2 >= 50 And Fast2 <= 12500) And _
            (Rate2 >= 0 And Rate2 <= 1000) Then
                Speed = "D:" & CStr(Range) & "S" & CStr(Math.Abs(Slow1)) & "F" & CStr(Math.Abs(Fast1)) & "R" & CStr(Math.Abs(Rate1)) _
                & "S" & CStr(Math.Abs(Slow2)) & "F" & CStr(Math.Abs(Fast2)) & "R" & CStr(Math.Abs(Rate2))

            Else
                Speed = ""
            End If
        Else
            Speed = ""
        End If

    End Function
	
	'***************
	'*** 状態問合せ ***
	'***************
    '   -------- StatusQ　戻り値 --------
    '  名　称      : StatusQ
    '　機　能      : ＱーＳＴＡＴＵＳコマンド文字列をつくる
    '　戻り値      : ＱーＳＴＡＴＵＳコマンド文字列
    '　引き数      :
    Public Function StatusQ() As String
        StatusQ = "Q:"
	End Function
	
	'*******************
	'*** 状態のー２問合せ ***
	'*******************
    '   -------- Status2 戻り値 --------
    '  名　称      : Status2
    '　機　能      : ２ーＳＴＡＴＵＳコマンド文字列をつくる
    '　戻り値      : ２ーＳＴＡＴＵＳコマンド文字列
    '　引き数      :
	Function Status2() As String
		' Declared with no access modifier, so it is Public like the other builders.
		Status2 = "!:"
	End Function
	
	'*********************
	'*** 内部データ問合せ ***
	'*********************
    '   -------- InsideInformation　戻り値 --------
    '  名　称      : InsideInformation
    '　機　能      : 内部データのコマンドをつくる
    '　戻り値      : 内部データコマンド文字列
    '　引き数      : Func  [I/ ]新数
    '              : Axis  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              : 内部データを取得したい軸を指定する
    Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String

        ' Only iVersion yields a command ("?:V"). Every other InsideInfo value returns an empty
        ' string.
        Select Case Func
            '-------バージョン-------
            Case InsideInfo.iVersion
                InsideInformation = "?:V"
            Case Else 'それ以外
                InsideInformation = ""
        End Select

    End Function
	
	'*****************
	'*** 座標値取得 ***
	'*****************
    '   -------- Get_Coordinate_Value　戻り値 --------
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 2, Axis)
    End Function
	
	'*****************
	'*** 駆動状態取得 ***
	'*****************
    '   -------- Get_Stage_Status　戻り値 --------
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short, Optional ByVal Mode As Boolean = False) As String
        Get_Stage_Status = inGet_Stage_Status(Qstatus, 2, ACKNumber)
	End Function
	
	
	'**************************
	'*** ロストモーション量 ***
	'**************************
    '   -------- LostMotionRevision　戻り値 --------
    '  名　称      : LostMotionRevision
    '　機　能      : X軸・Y軸のロストモーション補正パルス数を設定する
    '　戻り値      :
    '　引き数      : Pulse1  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              : X軸のロストモーション補正パルス数
    '              : Pulse2  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              : Y軸のロストモーション補正パルス数
    Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        LostMotionRevision = ""
    End Function


    '*********************
    '*** 原点リスト変更指令 ***
    ' *********************
    '   -------- ClearOrigin　戻り値 --------
    '  名　称      : ClearOrigin
    '　機　能      : 原点リストの変更ができる
    '　戻り値      :
    '　引き数      : Axis  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              :     0:両軸、1X軸、2:Y軸
    '              : Value1  [I/ ]  ﾛﾝｸﾞ
    '              : 移動するパルス数
    '              : Value2  [I/ ]  ﾛﾝｸﾞ
    '              : Y軸を制御する時に、移動させるパルス数を入力

    Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String

        ClearOrigin = ""

    End Function

    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '未対応関数は以下に記述してコンパイルアウトすること
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
    '//////////////////////////////////////////
	
	'*********************
	'*** 円コマンド ***
	' *********************
	Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
		
		MoveCircle = ""
		
    End Function
	
	'*********************
	'*** 直線コマンド ***
	' *********************
	Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
		
		MoveLine = ""
		
	End Function
	
	'*********************
	'*** アラームリセット ***
	' *********************
	Public Function ResetAlarm(ByRef Axis As Short) As String
		
		ResetAlarm = ""
		
    End Function
	
	'*********************
	'*** WAIT-TIME(単位秒) ***
	' *********************
	Function Wait(ByRef wTime As Short) As String
		
		Wait = ""
		
    End Function

    '*********************
    '*** トリガ信号出力設定 ***
    ' *********************
    ' *********************
    '*** Delay設定 ***
    ' *********************
    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String

        OutputTrigger = ""

    End Function

    '*********************
    '*** 分割数設定 ***
	' *********************
    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String

        DivisionCount = ""

    End Function

    '****************
    '*** I/Oリクエスト ***
    '****************
    '   -------- InputIO　戻り値 --------
    '  名　称      : InputIO
    '　機　能      : I/Oを入力
    '　戻り値      :
    '　引き数      :
    Function InputIO() As String

        InputIO = ""

    End Function

    '****************
    '*** I/O出力 ***
    ' ****************
    '   -------- OutputIO　戻り値 --------
    '  名　称      : OutputIO
    '　機　能      : I/Oを出力
    '　戻り値      :
    '　引き数      : OutData  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              : 出力するデータ
    Function OutputIO(ByRef OutData As Short) As String

        OutputIO = ""

    End Function

    '****************
    '*** 遠隔制御 ***
    ' ****************
    '   -------- RemoteControl　戻り値 --------
    '  名　称      : RemoteControl
    '　機　能      : 遠隔制御用関数
    '　戻り値      :
    '　引き数      : Func  [I/ ]  列挙
    '              : PgNumber  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              : プログラム番号
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String

        RemoteControl = ""

    End Function


    ' ***************************************
    ' *** Ｆコマンド(601R(Ver3.00M)のみ有効 ***
    ' ***************************************
    '   -------- Fcommand　戻り値 --------
    '  名　称      : Fcommand
    '　機　能      : Ｆコマンドを文字列に展開する
    '　戻り値      : Ｆコマンド文字列
    '　引き数      : Func  [I/ ]  ﾗｲﾄﾝｸﾞ
    '              : 実行する機能
    '              : Load  [I/ ]  ﾌﾞｰﾙ
    '              : 現在のプログラムデータをメモリあるいはFDへ転送
    '              : 現在のプログラムデータをセーブすると同時に、
    '              : 駆動指令モードからプログラム選択・内容確認モードへ移る
    '              : PgNumber  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              : プログラム番号
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String

        Fcommand = ""

    End Function


    ' ***************************************
    ' *** 出力メモリスイッチ ***
    ' ***************************************
    '   -------- MemorySwitch　戻り値 --------
    '  名　称      : MemorySwitch
    '　機　能      : 出力メモリスイッチに値を設定する
    '　戻り値      :
    '　引き数      : Number  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              : 設定するメモリ番号
    '              : Data  [I/ ]  ｲﾝﾃｸﾞﾗ
    '              : 設定する値
    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        MemorySwitch = ""
    End Function

    '   -------- StatusU　戻り値 --------
    '  名　称      : StatusU
    '　機　能      : ＵコマンドをコントローラＩＣへ送る
    '　戻り値      : Ｕコマンド
    '　引き数      :
    Public Function StatusU() As String
        StatusU = ""
    End Function

    '   -------- Volt　戻り値 --------
    '  名　称      : Volt
    '　機　能      : 電圧とり込み命令設定
    '　戻り値      : Voltコマンド
    '　引き数      :
    Public Function Volt() As String
        Volt = ""
    End Function


    '   -------- Get_Volt_Value　戻り値 --------
    Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
        Get_Volt_Value = ""
    End Function

    '   -------- TrackMode　戻り値 --------
    '  名　称      : TrackMode
    '　機　能      : リアルタイムトラッキングMPG ON/OFF設定(601R)
    '　戻り値      :
    '　引き数      : Mode  [I/ ]  ﾌﾞｰﾙ
    '              :   True:ON、False:OFF
    Function TrackMode(ByRef Mode As Boolean) As String
        TrackMode = ""
    End Function

    '   -------- Hist　戻り値 --------
    '  名　称      : Hist
    '　機　能      : ステータスのヒストリ(601R)
    '　戻り値      :
    '　引き数      :
    Function Hist() As String
        Hist = ""
    End Function

End Class
