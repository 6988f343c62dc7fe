Imports System.Math
''' <summary>
''' Command builder for a two-axis controller. Every builder returns "" for an axis outside 0 to
''' MaxAxis, so callers must treat an empty result as rejected.
''' </summary>
Class Mark102
    ''' <summary>
    ''' Upper bound for every single-axis check below and the axis count handed to the status
    ''' parsers. Raising it makes the builders accept higher axis numbers, but the all-axes forms
    ''' still emit exactly two axis fields.
    ''' </summary>
    Protected MaxAxis As Short = 2                    '最大軸数

    '●プロパティ変数宣言
    Private MarkKind As Short

    Public Sub New()
        ' Runs the initializer so that MarkKind holds 5 before any builder reads it. Go and Speed
        ' branch on it.
        Class_Initialize_Renamed()
    End Sub
    Private Sub Class_Initialize_Renamed()
        ' 5 equals Mark102Type.Mark102, so the default is the plain Mark102 command set.
        MarkKind = 5
    End Sub
    '動作設定
    Public Property MarkType() As Mark102Type
        Get
            ' The Short field is widened back to the enum. Any Short stored through the setter
            ' comes back unchanged, even one that matches no member.
            MarkType = MarkKind
        End Get
        Set(ByVal Value As Mark102Type)
            ' No validation is done here. Any value other than Mark102 (5) makes Go return "G" and
            ' makes Speed use its Range-based branch.
            MarkKind = Value
        End Set
    End Property
    '最大軸数
    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property
    '原点出し
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        ReturnOrigin = ""

        ' Axis 0 means all axes. It writes "H:W" and then one direction field per axis, and both
        ' fields come from the same Dir_Renamed, so the two axes cannot home in different
        ' directions.
        If Axis = 0 Then
            '全軸
            ReturnOrigin = "H:W" & GetAxisDir2(Dir_Renamed) & GetAxisDir2(Dir_Renamed)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            '１軸
            ReturnOrigin = "H:" & Axis & GetAxisDir2(Dir_Renamed)
        Else
            ReturnOrigin = ""
        End If
    End Function
    '論理原点設定
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        ReturnLogicalOrigin = ""

        ' Axis 0 gives "R:W". Axis 1 gives "R:1", because the Short is concatenated as its decimal
        ' text.
        If Axis = 0 Then
            '全軸
            ReturnLogicalOrigin = "R:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            '１軸
            ReturnLogicalOrigin = "R:" & Axis
        Else
            ReturnLogicalOrigin = ""
        End If
    End Function

    Public Function Go() As String
        ' With the default MarkKind of 5 this returns "G:". After MarkType is set to Mark102M5P it
        ' returns "G".
        Go = ""

        ' Only Mark102 takes "G:"; every other type takes "G".
        If MarkKind = Mark102Type.Mark102 Then
            Go = "G:"
        Else
            Go = "G"
        End If
    End Function

    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        '相対移動
        MoveRelativity = ""

        ' The direction comes from the sign via GetAxisDir, and the magnitude from Abs. For Value1
        ' -500 and value2 300 this gives "M:W" & GetAxisDir(-500) & "P500" & GetAxisDir(300) &
        ' "P300". Abs throws OverflowException for Integer.MinValue.
        If Axis = 0 Then
            '全軸
            MoveRelativity = "M:W" & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1)) & GetAxisDir(value2) & "P" & CStr(System.Math.Abs(value2))
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            '１軸
            MoveRelativity = "M:" & Axis & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))
        Else
            MoveRelativity = ""
        End If
    End Function

    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        ' Returns "" for every input, which callers read as rejected under the class contract.
        MoveAbsolutely = ""
    End Function

    '全軸急停止
    Public Function StopStageEmergency() As String
        ' A fixed string with no axis field, so it needs no range check and never comes back
        ' empty.
        StopStageEmergency = "L:E"
    End Function
    '１軸停止
    Public Function StopStage(ByRef Axis As Short) As String
        StopStage = ""

        ' This has no all-axes form (Axis 0); StopStageEmergency covers all axes.
        If Axis >= 1 And Axis <= MaxAxis Then
            '１軸
            StopStage = "L:" & Axis
        Else
            StopStage = ""
        End If
    End Function

    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        FreeHold = ""

        ' Axis 0 is outside this range, so there is no all-axes form. CShort(True) is -1 and Abs
        ' makes it 1, while False gives 0. Axis 2 with Mode True therefore yields "C:21".
        If Axis >= 1 And Axis <= MaxAxis Then
            '１軸
            FreeHold = "C:" & CStr(Axis) & CStr(System.Math.Abs(CShort(Mode)))
        Else
            FreeHold = ""
        End If
    End Function
    '手動運転
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True) As String
        Jog = ""

        ' For all axes, Dir1 sets axis 1 and Dir2 sets axis 2. In the single-axis branch Dir2 has
        ' no effect.
        If Axis = 0 Then
            '全軸

            Jog = "J:W" & GetAxisDir2(Dir1) & GetAxisDir2(Dir2)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            '１軸
            Jog = "J:" & Axis & GetAxisDir2(Dir1)
        Else
            Jog = ""
        End If
    End Function
    '速度定義
    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
        ' Every rejection path leaves this empty string in place. That includes the early Exit on
        ' a range failure.
        Speed = ""

        ' Both the first and the second speed sets are range-checked even for a single axis, so
        ' invalid defaults in set 2 also block a one-axis command. Slow3 to Rate4 are never used.
        If Slow1 < 1 Or Slow1 > 20000 Or Fast1 < 1 Or Fast1 > 20000 Or Rate1 < 0 Or Rate1 > 1000 Or Slow2 < 1 Or Slow2 > 20000 Or Fast2 < 1 Or Fast2 > 20000 Or Rate2 < 0 Or Rate2 > 1000 Then
            ' Limits are 1 to 20000 for Slow and Fast and 0 to 1000 for Rate. Because they pass
            ' this check, the Abs calls below never change a value.
            Exit Function
        End If

        ' Axis 1 with Slow 100, Fast 1000 and Rate 20 gives "D:1S100F1000R20". Axis 0 sends both
        ' sets after "D:W".
        If MarkKind = Mark102Type.Mark102 Then
            'K:1,Axis,Slow1,Fast1,Rate1
            'K:2,Axis,Slow2,Fast2,Rate2
            If Axis = 0 Then
                '全軸

                Speed = "D:WS" & CStr(Abs(Slow1)) & "F" & CStr(Abs(Fast1)) & "R" & CStr(Abs(Rate1)) & "S" & CStr(Abs(Slow2)) & "F" & CStr(Abs(Fast2)) & "R" & CStr(Abs(Rate2))
            ElseIf Axis >= 1 And Axis <= MaxAxis Then
                '１軸
                Speed = "D:" & Axis & "S" & CStr(Abs(Slow1)) & "F" & CStr(Abs(Fast1)) & "R" & CStr(Abs(Rate1))
            Else
                ' Here Axis is used only for the range check. In the other branch Axis is ignored
                ' and Range selects the target.
                Speed = ""
            End If
        Else
            'K:1,Range,Slow1,Fast1,Rate1
            'K:1,Range,Slow2,Fast2,Rate2
            '固定された２軸に対する速度定義（Slow Fast Rate Slow Fast Rate)

            If Range >= 1 And Range <= 2 Then
                'D:3,S100,F1000,R20
                Speed = "D:" & Range & "S" & CStr(Abs(Slow1)) & "F" & CStr(Abs(Fast1)) & "R" & CStr(Abs(Rate1)) & _
                        "S" & CStr(Abs(Slow2)) & "F" & CStr(Abs(Fast2)) & "R" & CStr(Abs(Rate2))
            Else
                ' A Range outside 1 to 2 gives "". With Range 1, set 1 at (100, 1000, 20) and set
                ' 2 left at its defaults, the result is "D:1S100F1000R20S1000F5000R200".
                Speed = ""
            End If
        End If
    End Function

    Public Function StatusQ() As String
        ' A fixed query string that takes no axis argument.
        StatusQ = "Q:"
    End Function

    Public Function Status2() As String
        ' A fixed string that does not depend on MarkKind or MaxAxis.
        Status2 = "!:"
    End Function
    '内部パラメータの確認
    Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
        ' Axis and MemNumber do not enter the result for any Func value.
        InsideInformation = ""
        ' Only iVersion produces a command; every other function gives "".
        Select Case Func
            'バージョン確認
            Case InsideInfo.iVersion
                InsideInformation = "?:V"
            Case Else
                InsideInformation = ""
        End Select
    End Function
    'QステータスのX,Y,Z軸の座標値を取得
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        ' Passes MaxAxis (2) as the axis count to the shared status parser.
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, MaxAxis, Axis)
    End Function

    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short, Optional ByVal Mode As Boolean = False) As String
        ' Coordinate and status extraction happens in the shared parser. This wrapper only
        ' supplies MaxAxis and ACKNumber.
        Get_Stage_Status = inGet_Stage_Status(Qstatus, MaxAxis, ACKNumber)
    End Function

    'バックラッシュ
    Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        ' Every builder from here to the end of the class returns "" whatever its arguments are.
        ' Callers get the same empty-means-rejected result as for a bad axis.
        LostMotionRevision = ""
    End Function
    'オフセット設定
    Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        '原点解除
        ClearOrigin = ""
    End Function

    '円弧補間
    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        MoveCircle = ""
    End Function
    '直線補間
    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        MoveLine = ""
    End Function

    Public Function ResetAlarm(ByRef Axis As Short) As String
        ResetAlarm = ""
    End Function
    'ダミー動作
    Public Function Wait(ByRef wTime As Short) As String
        Wait = ""
    End Function
    '同期信号
    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        OutputTrigger = ""
    End Function
    '分周比定義
    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        DivisionCount = ""
    End Function
    '入力ポート読込み
    Public Function InputIO() As String
        InputIO = ""
    End Function
    '出力ポート書込み
    Public Function OutputIO(ByRef OutData As Short) As String
        OutputIO = ""
    End Function

    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
        RemoteControl = ""
    End Function
    'Ｆコマンドの実行
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        Fcommand = ""
    End Function
    '各メモリースイッチの内容読込み、変更。
    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        MemorySwitch = ""
    End Function
    'ステータスＵの読込み
    Public Function StatusU() As String
        StatusU = ""
    End Function
    'モータ電圧の読込み
    Public Function Volt() As String
        Volt = ""
    End Function
    Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
        ' Returns "" for any Ustatus and Axis, so there is no parsed value to use.
        Get_Volt_Value = ""
    End Function
    'EncoderトラックモードON/OFF
    Public Function TrackMode(ByRef Mode As Boolean) As String
        TrackMode = ""
    End Function
    'ヒストリモードＯＮ／ＯＦＦ
    Public Function Hist() As String
        Hist = ""
    End Function

    ''' <summary>
    ''' MarkKind stores these values as Short, so 5 and &amp;H28 are what get compared. Only Mark102
    ''' is tested, in Go and Speed, and every other value takes the alternative branch.
    ''' </summary>
    Enum Mark102Type
        Mark102 = 5
        Mark102M5P = &H28
    End Enum
End Class
