' Drives one axis of a stage controller, or several axes when AxisNo is 0, through a late-bound
' I/O object. Each command method gets a command string from SGobj(EnvNo), writes it with
' IOobj.SGIOWrite, may read and check an OK reply, then polls Wait_Ready and often Wait_Stop until
' the controller reports idle or stopped. Setting DevListNo copies the device type, interface,
' environment number and per-axis unit, rate and mode from DeviceList and EnvController, so AxisNo
' and FormObj must be assigned first. Acc_Flg and Wait_Flg are test-and-set guards that make
' nested calls return early, and the public Move_Stop_Flg makes a running wait loop send a stop.
' Positions read during waits are converted to user units and stored in CurrentPosition of this
' object or of sibling axis objects registered with SetAllAxisTbl.
Option Strict Off
Option Explicit On

Friend Class AxisCtlClass

    Const m_def_DevListNo As Short = 0
    ''' <summary>
    ''' Index into the DeviceList tables; only values above 0 load settings, so 0 leaves every
    ''' device field at its constructor default.
    ''' </summary>
    Private m_DevListNo As Short
    Const m_def_AxisNo As Short = 1
    ''' <summary>
    ''' Axis this object drives. Several methods treat 0 specially: position updates go through
    ''' Set_CposAll, and device types 50 and 51 query axes 1 and 2 separately in Wait_Ready.
    ''' </summary>
    Private m_AxisNo As Short
    Const m_def_CurrentPosition As Short = 0
    Const m_def_GrpNo As Short = 1
    Private m_GrpNo As Short
    ''' <summary>
    ''' Last known position in user units. Set_Cpos, GetPosition and the all-axes setters fill it
    ''' from controller replies, so it changes as a side effect of every wait loop.
    ''' </summary>
    Private m_CurrentPosition As Double
    ''' <summary>
    ''' Late-bound form. Only its TextCurrentPos collection is used, indexed by
    ''' m_TextCurrentPosIndex. It is only touched when Dsp_Flg is True.
    ''' </summary>
    Private m_FormObj As Object
    ''' <summary>
    ''' Late-bound transport. This class uses its SGIOWrite, SGIORead, SG_USBStopListen and ID
    ''' members and treats a False return from any of them as a failed command.
    ''' </summary>
    Private m_IOobj As Object
    ''' <summary>
    ''' Index of the text box in FormObj.TextCurrentPos that shows this axis's position; the
    ''' all-axes setters read it from each sibling object rather than from this one.
    ''' </summary>
    Private m_TextCurrentPosIndex As Short

    'Variable
    Private MarkType As Short '装置タイプ
    ''' <summary>
    ''' Interface code loaded from DeviceList. When it equals 3, every write and read is padded with
    ''' WAIT_USB_STOPLISTEN sleeps and followed by SG_USBStopListen(IOobj.ID - 1).
    ''' </summary>
    Private Interface_Renamed As Short 'Device Interface
    Private CommNo As Short 'Communication No
    ''' <summary>
    ''' Environment index shared by SGobj(EnvNo), which builds and parses command strings, and
    ''' EnvController, which supplies timeouts, units, rates and the reply mode.
    ''' </summary>
    Private EnvNo As Short
    Private State As Short 'Device Open フラグ

    Private AnsMode As Boolean 'GPIBアンサーバックモード True=ON,False=OFF
    ''' <summary>
    ''' Set_Cpos and the all-axes setters write to the form text boxes only when this is True. The
    ''' DevListNo setter refreshes it only if FormObj is already assigned.
    ''' </summary>
    Private Dsp_Flg As Boolean 'フォーム表示更新フラグ True/False=Invisible/Visible
    ''' <summary>
    ''' Held by a command method from Check_2Acc until its exit or error label clears it. A second
    ''' command arriving meanwhile, for example from an event handler run by DoEvents inside a wait
    ''' loop, returns without touching the device.
    ''' </summary>
    Private Acc_Flg As Boolean '２重アクセスフラグ
    ''' <summary>
    ''' Held by Wait_Ready or Wait_Stop while it polls. A nested wait that arrives while it is set
    ''' returns True at once without polling.
    ''' </summary>
    Private Wait_Flg As Boolean
    ''' <summary>
    ''' Public stop request. Wait_Ready and Wait_Stop check it on every pass and, when it is True,
    ''' send StopStage or StopStageEmergency depending on MarkType and leave the loop. Both stop
    ''' methods clear it again on exit.
    ''' </summary>
    Public Move_Stop_Flg As Boolean '非常停止フラグ
    ''' <summary>
    ''' Divisor applied to raw readings for device types 10, 11, 60 and 61 when OCmode is False. A
    ''' value of 0 skips the division, so the raw reading is used.
    ''' </summary>
    Private MSHosei As Double '駆動システム補正値
    ''' <summary>
    ''' Per-axis mode from EnvController.LsLev. It selects the divide-by-MSHosei path and the
    ''' Double-versus-CInt argument form in the move commands, and it is passed to Check_PulseMicro.
    ''' </summary>
    Private OCmode As Boolean 'OMEC互換モード（V2以降）
    Private unit As String 'パルス単位
    ''' <summary>
    ''' Per-axis pulse rate passed with unit to the Chg_Unit helpers that convert between user units
    ''' and pulses. The default of 1 holds until DevListNo loads a value.
    ''' </summary>
    Private pRate As Double 'パルスレート
    ''' <summary>
    ''' Sibling axis objects in slots 1 to 4; slot 0 is never used. They are accessed late-bound for
    ''' AxisNo, CurrentPosition, FormObj and TextCurrentPosIndex. Slots left Nothing are skipped by
    ''' the all-axes setters.
    ''' </summary>
    Private AllAxisTbl() As Object

   
    ' Class 初期化処理     27/09/06

    Public Sub Class_Initialize_Renamed()
        '******************** 変数初期化 ********************
        m_DevListNo = m_def_DevListNo
        ' Resets every field to its default. It is public and can be called again to return the
        ' object to an unconfigured state, but the loop at the end needs AllAxisTbl to have been
        ' allocated by the constructor.
        m_AxisNo = m_def_AxisNo
        m_CurrentPosition = m_def_CurrentPosition
        m_GrpNo = m_def_GrpNo
        m_IOobj = Nothing
        m_FormObj = Nothing

        MarkType = 0 '装置タイプを初期化
        Acc_Flg = False
        Wait_Flg = False
        Interface_Renamed = 1 'Device Interfaceを初期化

        CommNo = 1 'Communication No を初期化

        EnvNo = 0
        State = 0 '装置作動状態を初期化
        AnsMode = False 'ANS Flg を初期化
        Dsp_Flg = False 'Form Dsip Flg を初期化
        Move_Stop_Flg = False
        ' Default divisor of 200. With it, a raw reading of 1000 on a type 10 device with OCmode
        ' False becomes a position of 5.
        MSHosei = 200 '駆動システム補正値を初期化
        OCmode = True

        '----- 20091019 -----------------------------------------------------
        If Langage = True Then
            ' The default unit text is a fixed literal when the global Langage flag is True and
            ' the str194 resource otherwise. DevListNo replaces it with the configured unit for
            ' the axis.
            unit = "パルス" 'パルス単位を初期化
        Else
            unit = My.Resources.str194  'パルス単位を初期化
        End If
        '--------------------------------------------------------------------
        pRate = 1 'パルスレートを初期化

        'インデックスの初期化
        m_TextCurrentPosIndex = 0

        Dim i As Short
        ' Clears slots 1 to 4 only. Slot 0, created by ReDim AllAxisTbl(4), is left as allocated.
        For i = 1 To 4
            AllAxisTbl(i) = Nothing
        Next
    End Sub
    ''' <summary>
    ''' The array must be sized before Class_Initialize_Renamed runs, because that routine writes to
    ''' AllAxisTbl(1) to AllAxisTbl(4). Swapping the two calls would raise a NullReferenceException.
    ''' </summary>
    Sub New()
        MyBase.New()
        ReDim AllAxisTbl(4)
        Class_Initialize_Renamed()
    End Sub
    '-----------------------------------------------------------------------------
    'デバイスリスト番号
    Public Property DevListNo() As Short
        Get
            DevListNo = m_DevListNo
        End Get
        Set(ByVal Value As Short)
            ' Setting a positive number pulls everything device-specific from DeviceList and
            ' EnvController. Unit, rate and OCmode are read per axis using the current AxisNo, and
            ' Dsp_Flg is read only when FormObj is set, so assign AxisNo and FormObj before this
            ' property. Changing AxisNo later leaves the old axis's unit, rate and mode in place
            ' until DevListNo is set again.
            m_DevListNo = Value
            If m_DevListNo > 0 Then
                'Getting Environment Data
                MarkType = DeviceList.Dev_Mark(DevListNo)
                Interface_Renamed = DeviceList.Dev_IF(DevListNo)
                CommNo = DeviceList.Dev_No(DevListNo)
                EnvNo = DeviceList.Dev_Env(DevListNo)
                State = DeviceList.Dev_State(DevListNo)
                AnsMode = EnvController.AnsMode(EnvNo)
                MSHosei = EnvController.Hosei(EnvNo)
                '-- 単位とレートは軸でわかれている　2001/03/29　----------------------
                OCmode = EnvController.LsLev(EnvNo, AxisNo)
                unit = EnvController.unit(EnvNo, AxisNo)
                pRate = EnvController.PulseRate(EnvNo, AxisNo)

                ' Without a form there is nothing to update, so Dsp_Flg keeps its previous value,
                ' which is False after construction.
                If Not (FormObj Is Nothing) Then
                    Dsp_Flg = SGForm(DevListNo)
                End If

            End If

        End Set
    End Property
    '-----------------------------------------------------------------------------
    '軸番号(有効範囲1,2)　2001/2/5
    '軸番号が４まで拡張　3/12
    Public Property AxisNo() As Short
        Get
            AxisNo = m_AxisNo
        End Get
        Set(ByVal Value As Short)
            ' Negative values are ignored silently. Zero is accepted and selects the all-axes
            ' paths in Wait_Ready, Wait_Stop and ReturnOrigin.
            If (Value >= 0) And (AxisNo <= 4) Then
                m_AxisNo = Value
            End If
        End Set
    End Property
    '-----------------------------------------------------------------------------
    'グループ番号　2003/9/5
    Public Property GrpNo() As Short
        Get
            GrpNo = m_GrpNo
        End Get
        Set(ByVal Value As Short)
            ' Only group 1 or 2 is accepted; anything else leaves the previous group unchanged.
            ' The group replaces AxisNo as the channel argument for device types 52 and 53.
            If (Value >= 1) And (Value <= 2) Then
                m_GrpNo = Value
            End If
        End Set
    End Property
    '-----------------------------------------------------------------------------
    'カード・インターフェースクラス
    Public Property IOobj() As Object
        Get
            IOobj = m_IOobj
        End Get
        Set(ByVal Value As Object)
            ' Must be set before any command method runs; every command dereferences it late-bound
            ' without a Nothing check.
            m_IOobj = Value
        End Set
    End Property
    '-----------------------------------------------------------------------------
    'フォームオブジェクト
    Public Property FormObj() As Object
        Get
            FormObj = m_FormObj
        End Get
        Set(ByVal Value As Object)
            m_FormObj = Value
        End Set
    End Property
    'Method
    '-----------------------------------------------------------------------------
    '-----------------------------------------------------------------------------
    '現在位置
    Public Property CurrentPosition() As Double
        Get
            CurrentPosition = m_CurrentPosition
        End Get
        Set(ByVal Value As Double)
            ' Storing a value here does not refresh the form; only Set_Cpos and the all-axes
            ' setters write to the text box.
            m_CurrentPosition = Value '座標にフィードバックする現在位置
        End Set
    End Property

    '現在位置更新時に使用されるテキストインデックス
    Public Property TextCurrentPosIndex() As Short
        Get
            TextCurrentPosIndex = m_TextCurrentPosIndex
        End Get
        Set(ByVal Value As Short)
            If (Value >= 0) And (AxisNo <= 3) Then
                m_TextCurrentPosIndex = Value
            End If
        End Set
    End Property

    '-----------------------------------------------
    '   ２重アクセスチェック関数    27/09/03
    '-----------------------------------------------
    Private Function Check_2Acc() As Boolean

        ' Test-and-set on Acc_Flg. It returns True and takes the flag when free, and False when
        ' another command already holds it. Every caller must clear Acc_Flg on each exit path
        ' after a True result, or all later commands on this object are refused.
        If Acc_Flg = True Then
            Check_2Acc = False '2重アクセスエラー
        Else
            Acc_Flg = True '2重アクセスエラー設定
            Check_2Acc = True
        End If
    End Function

    Private Function Check_Wait() As Boolean

        ' Same test-and-set pattern for Wait_Flg. Unlike Check_2Acc, its callers treat a False
        ' result as success and return True, so a nested wait does not poll.
        If Wait_Flg = True Then
            Check_Wait = False '停止中
        Else
            Wait_Flg = True
            Check_Wait = True
        End If
    End Function

    '---------------------------------------------
    '現在位置セットルーチン（単軸）    2003/06/23

    Public Sub Set_Cpos(ByRef pos As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean)
        ' Converts one controller reply, or a literal number, into this axis's CurrentPosition and
        ' optionally shows it. It is called from Wait_Ready and Wait_Stop on every poll with a
        ' reply when AxisNo is not 0.
        Dim data As String
        Dim pdat As Double
        '----- OMEC互換 -------------------------------------------------------
        Dim num As Double
        Dim jougaku As Object
        '----------------------------------------------------------------------

        If StrMode = True Then
            ' Asks SGobj to pull this axis's coordinate field out of the reply string. The spaces
            ' are then stripped so padded replies still pass IsNumeric, for example " -1 250"
            ' becomes "-1250".
            data = SGobj(EnvNo).Get_Coordinate_Value(pos, AxisNo)
            Dim strb As String
            strb = data.Replace(" ", "")
            data = strb

            If IsNumeric(data) = True Then
                pdat = CDbl(data)

                ' For device types 10, 11, 60 and 61 with OCmode False, the reading is divided by
                ' MSHosei in Decimal arithmetic. With MSHosei 200, a reading of 1000 gives 5 and a
                ' reading of 3 gives 0.015.
                If (((MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61)) And (OCmode = False)) Then
                    If MSHosei <> 0 Then
                        jougaku = CDec(pdat) / CDec(MSHosei)
                        m_CurrentPosition = jougaku
                    Else
                        m_CurrentPosition = pdat
                    End If

                ElseIf ((MarkType = 62) Or (MarkType = 63) Or (MarkType = 64) Or (MarkType = 65) Or (MarkType = 66) Or (MarkType = 67) Or (MarkType = 68) Or (MarkType = 69)) Then                  'MD-SASC-3D

                    ' Device types 62 to 69 convert with Chg_Unit2_Bio, which also receives the
                    ' unit text; the OCmode check is not applied here.
                    m_CurrentPosition = Chg_Unit2_Bio(pdat, pRate, unit)

                ElseIf Check_PulseMicro(MarkType, unit, OCmode) = False Then 'パルスの単位がmmの場合
                    ' The remaining types convert with Chg_Unit2 only when Check_PulseMicro
                    ' returns False for the axis's unit and mode. Otherwise the reading is already
                    ' in the display unit and is stored unchanged.
                    m_CurrentPosition = Chg_Unit2(pdat, pRate)
                Else  'PAMC-4E
                    m_CurrentPosition = pdat
                End If

            Else
                ' A reply whose coordinate is not numeric after removing spaces sets the position
                ' to 0 instead of raising an error, so a garbled reply shows as 0.
                m_CurrentPosition = 0
            End If

        Else
            ' With StrMode False, pos is taken as a plain number. CDbl raises InvalidCastException
            ' if it is not numeric, and no handler here catches it.
            m_CurrentPosition = CDbl(pos)
        End If

        ' Both DspMode and Dsp_Flg must be True. The text is the Double formatted by CStr, so 5
        ' shows as "5" and 0.015 as "0.015".
        If DspMode = True Then
            If Dsp_Flg = True Then
                FormObj.TextCurrentPos(TextCurrentPosIndex).Text = CStr(CurrentPosition) '座標更新
            End If
        End If
    End Sub

    '---------------------------------------
    '現在位置セットルーチン（全軸）　2005/6/10
    Public Sub Set_CposAll(ByRef pos As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean)
        ' Applies one reply to every registered sibling axis, in slot order 1 to 4. It is used by
        ' Wait_Ready and Wait_Stop when this object's AxisNo is 0, so one status reply updates all
        ' axes.
        Dim data As String
        Dim pdat As Double
        '----- OMEC互換 -------------------------------------------------------
        Dim num As Double
        Dim jougaku As Object
        '----------------------------------------------------------------------
        Dim AxisStep As Short
        Dim Lev As Boolean
        Dim PR As Double
        Dim ut As String

        For AxisStep = 1 To 4
            If AllAxisTbl(AxisStep) IsNot Nothing Then
                ' Rate, unit and mode are looked up with the sibling's own AxisNo. The device
                ' type, OCmode and MSHosei used below are this object's, so the divide-by-MSHosei
                ' choice is shared by all siblings.
                Lev = EnvController.LsLev(EnvNo, AllAxisTbl(AxisStep).AxisNo)
                PR = EnvController.PulseRate(EnvNo, AllAxisTbl(AxisStep).AxisNo)
                ut = EnvController.unit(EnvNo, AllAxisTbl(AxisStep).AxisNo)
                If StrMode = True Then
                    ' Each sibling's coordinate is extracted from the same reply string using that
                    ' sibling's axis number; pos must therefore carry all axes.
                    data = SGobj(EnvNo).Get_Coordinate_Value(pos, AllAxisTbl(AxisStep).AxisNo)
                    Dim strb As String
                    strb = data.Replace(" ", "")
                    data = strb
                    If IsNumeric(data) = True Then
                        pdat = CDbl(data)
                        If (((MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61)) And (OCmode = False)) Then
                            If MSHosei <> 0 Then
                                jougaku = CDec(pdat) / CDec(MSHosei)
                                AllAxisTbl(AxisStep).CurrentPosition = jougaku
                            Else
                                AllAxisTbl(AxisStep).CurrentPosition = pdat
                            End If
                        ElseIf ((MarkType = 62) Or (MarkType = 63) Or (MarkType = 64) Or (MarkType = 65) Or (MarkType = 66) Or (MarkType = 67) Or (MarkType = 68) Or (MarkType = 69)) Then                  'MD-SASC-3D
                            AllAxisTbl(AxisStep).CurrentPosition = Chg_Unit2_Bio(pdat, PR, ut)
                        ElseIf Check_PulseMicro(MarkType, ut, Lev) = False Then 'パルスの単位がmmの場合
                            AllAxisTbl(AxisStep).CurrentPosition = Chg_Unit2(pdat, PR)
                        Else  'PAMC-4E
                            AllAxisTbl(AxisStep).CurrentPosition = pdat
                        End If
                    Else
                        AllAxisTbl(AxisStep).CurrentPosition = 0
                    End If
                Else
                    ' In literal mode the single number is written to every registered sibling
                    ' alike.
                    AllAxisTbl(AxisStep).CurrentPosition = CDbl(pos)
                End If
                If DspMode = True Then
                    If Dsp_Flg = True Then
                        ' The write goes to the sibling's own form and text box index but depends
                        ' on this object's Dsp_Flg, not on the sibling's.
                        AllAxisTbl(AxisStep).FormObj.TextCurrentPos(AllAxisTbl(AxisStep).TextCurrentPosIndex).Text = CStr(AllAxisTbl(AxisStep).CurrentPosition) '座標更新
                    End If
                End If
            End If
        Next AxisStep
    End Sub

    '-------------------------------------------------
    '現在位置セットルーチン（OMEC2XX用）   2006/12/9
    Public Sub Set_CposAllOMEC2XX(ByRef pos() As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean)
        ' Two-axis variant used when Wait_Ready queries axes 1 and 2 separately. pos(0) holds the
        ' axis 1 reply and pos(1) the axis 2 reply.
        Dim data As String
        Dim pdat As Double
        Dim AxisStep As Short
        Dim Lev As Boolean
        Dim PR As Double
        Dim ut As String
        ' Only slots 1 and 2 are visited, and the slot number is used directly as the axis number
        ' for the EnvController lookups and for coordinate extraction, regardless of the sibling's
        ' AxisNo.
        For AxisStep = 1 To 2
            If AllAxisTbl(AxisStep) IsNot Nothing Then
                Lev = EnvController.LsLev(EnvNo, AxisStep)
                PR = EnvController.PulseRate(EnvNo, AxisStep)
                ut = EnvController.unit(EnvNo, AxisStep)
                If StrMode = True Then
                    data = SGobj(EnvNo).Get_Coordinate_Value(pos(AxisStep - 1), AxisStep)
                    Dim strb As String
                    strb = data.Replace(" ", "")
                    data = strb
                    If IsNumeric(data) = True Then
                        pdat = CDbl(data)
                        ' There is no device-type branch here. Conversion depends only on
                        ' Check_PulseMicro for each axis's unit and mode.
                        If Check_PulseMicro(MarkType, ut, Lev) = False Then 'パルスの単位がmmの場合
                            AllAxisTbl(AxisStep).CurrentPosition = Chg_Unit2(pdat, PR)
                        Else  'PAMC-4E
                            AllAxisTbl(AxisStep).CurrentPosition = pdat
                        End If
                    Else
                        AllAxisTbl(AxisStep).CurrentPosition = 0
                    End If
                Else
                    AllAxisTbl(AxisStep).CurrentPosition = CDbl(pos(AxisStep - 1))
                End If
                If DspMode = True Then
                    If Dsp_Flg = True Then
                        AllAxisTbl(AxisStep).FormObj.TextCurrentPos(AllAxisTbl(AxisStep).TextCurrentPosIndex).Text = CStr(AllAxisTbl(AxisStep).CurrentPosition) '座標更新
                    End If
                End If
            End If
        Next AxisStep
    End Sub

    '---------------------------------------
    ' 現在位置セットルーチン（全軸オブジェクトの追加）　2005/6/6
    Public Sub SetAllAxisTbl(ByRef AxisIx As Short, ByRef Obj As Object)
        ' Indices outside 1 to 4 are ignored silently, and a later call for the same index
        ' replaces the earlier object. Passing Nothing clears the slot, so the all-axes setters
        ' skip it.
        If (AxisIx < 1) Or (AxisIx > 4) Then
            Exit Sub
        End If

        AllAxisTbl(AxisIx) = Obj
    End Sub
    '-----------------------------------------------------------------------------
    '関数名：Wait_Ready
    '機能：アイドル状態を待つ
    Public Function Wait_Ready() As Boolean
        ' Polls the controller status until it reports the ready code, the timeout elapses, an I/O
        ' step fails or Move_Stop_Flg asks for a stop. It returns False only on timeout or I/O
        ' failure; a stop request, a disabled timeout and a nested call all return True. Each
        ' reply also updates the displayed position through the Set_Cpos family.
        Dim errflg As Boolean 'エラーフラグ
        Dim level1 As String 'レベルストリング
        Dim data As String
        Dim StartTime As Single
        Dim StartDay As Object
        Dim AxNo As Short
        Dim cnt As Integer
        Dim pos() As String = New String(1) {} '2005/06/10
        Dim pos1 As String
        Dim pos2 As String
        '------------ 2008/01/11 X軸の動作中に原点復帰できない ---------------------
        Dim TPM_Getcrd As Single
        '----------------------------------------------------------------------------
        Dim chk As Boolean
        cnt = 0

        errflg = True
        Wait_Ready = True
        pos2 = ""
        ' A nested call made while another wait is polling returns True immediately because
        ' Wait_Ready was set to True above.
        If Check_Wait() = False Then
            Exit Function
        End If
        '再試行するかどうかを設定する
        '2007/12/11 TPM で座標問い合わせをするようにする。
        chk = False
        ' Device types 50 and 51 with AxisNo 0 need separate status queries for axes 1 and 2, and
        ' both must report ready before the loop ends.
        If ((MarkType = 50) Or (MarkType = 51)) AndAlso AxisNo = 0 Then
            chk = True
        End If
        TPM_Getcrd = EnvController.CmdTimeOut(EnvNo)
        ' A configured command timeout of 0 or less skips polling entirely and reports success, so
        ' a mistyped timeout turns the wait off.
        If TPM_Getcrd <= 0 Then
            GoTo 10
        End If
        'タイムアウト開始時刻の設定
        StartTime = VB.Timer
        StartDay = Today 'オーバーナイト対応　―　2002/03/01

        ' The ready code compared below is "N" for devices accepted by Check_OPT_Dev and "R" for
        ' all others. Those devices also need an axis or group argument for the status query:
        ' GrpNo for types 52 and 53, otherwise AxisNo with 0 mapped to 1.
        If Check_OPT_Dev(MarkType) Then
            level1 = "N"
            If MarkType = 52 OrElse MarkType = 53 Then
                AxNo = GrpNo
            Else
                AxNo = AxisNo
                If AxNo = 0 Then
                    AxNo = 1
                End If
            End If
        Else
            level1 = "R"
        End If

        Do
            ' Lets pending UI messages run on every pass. That is how Move_Stop_Flg can change
            ' during the wait, and also why Acc_Flg and Wait_Flg guard against calls made by those
            ' handlers.
            System.Windows.Forms.Application.DoEvents()

            ' Types 12, 13, 14 and 31 to 34 get StopStage, which skips the Acc_Flg check for them;
            ' other types get StopStageEmergency. Either way the loop ends and Wait_Ready returns
            ' True.
            If Move_Stop_Flg = True Then
                If (MarkType = 12) Or (MarkType = 13) Or (MarkType = 14) Or (MarkType = 33) Or (MarkType = 31) Or (MarkType = 32) Or (MarkType = 34) Then
                    StopStage()
                Else
                    StopStageEmergency()
                End If
                Exit Do '非常停止をかける   2003/2/8
            End If

            ' Reset each pass because the second query below changes AxNo to 2.
            If chk = True Then
                AxNo = 1
            End If
            If Check_OPT_Dev(MarkType) Then
                data = SGobj(EnvNo).StatusQ(AxNo)
            Else
                data = SGobj(EnvNo).StatusQ
            End If

            If data = "" Then
                GoTo Err_
            End If

            ' An empty command string or a failed write ends the wait with False through Err_.
            If IOobj.SGIOWrite(data) = False Then
                GoTo Err_
            End If

            ' Interface 3 needs a pause between the write and the read and a stop-listen call
            ' after the read. The same write, sleep, read, sleep, stop-listen, sleep pattern
            ' repeats in every command method.
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            pos(0) = ""
            If IOobj.SGIORead(pos(0)) = False Then
                GoTo Err_
            End If

            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                ' The transport's ID is passed with 1 subtracted; the other calls in this class do
                ' the same.
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            End If

            ' Second query for axis 2, sent only in the two-axis case; its reply goes to pos2 and
            ' is paired with pos(0) below.
            If chk = True Then
                AxNo = 2

                data = SGobj(EnvNo).StatusQ(AxNo)
                If data = "" Then
                    GoTo Err_
                End If

                If IOobj.SGIOWrite(data) = False Then
                    GoTo Err_
                End If

                If Interface_Renamed = 3 Then
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                End If

                pos2 = ""
                If IOobj.SGIORead(pos2) = False Then
                    GoTo Err_
                End If

                If Interface_Renamed = 3 Then
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                        GoTo Err_
                    End If
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                End If

            End If

            If chk = True Then
                ' Both replies must be non-empty before they are stored and tested; if either is
                ' empty, this pass only checks the timeout.
                If pos(0) <> "" And pos2 <> "" Then
                    pos(1) = pos2
                    Call Set_CposAllOMEC2XX(pos, True, True)

                    Dim level4 As String

                    data = SGobj(EnvNo).Get_Stage_Status(pos(0), 3, False)

                    level4 = SGobj(EnvNo).Get_Stage_Status(pos(1), 3, False)
                    ' UCase makes the check case-insensitive. Field 3 of each reply must equal the
                    ' ready code for both axes; one ready axis is not enough.
                    If UCase(data) = level1 And UCase(level4) = level1 Then
                        Exit Do
                    End If
                End If

            Else

                If pos(0) <> "" Then


                    ' AxisNo 0 spreads the reply over all registered siblings, otherwise only this
                    ' axis is updated. DspMode is passed as True, so the form refreshes on every
                    ' poll when Dsp_Flg allows.
                    If AxisNo = 0 Then
                        Call Set_CposAll(pos(0), True, True)
                    Else
                        Call Set_Cpos(pos(0), True, True)
                    End If

                    ' Devices accepted by Check_Bio_Dev report their state in field 6 of the
                    ' reply; all others in field 3.
                    If Check_Bio_Dev(MarkType) Then                                                                              'MD-SASC-3D
                        data = SGobj(EnvNo).Get_Stage_Status(pos(0), 6, False)
                    Else
                        data = SGobj(EnvNo).Get_Stage_Status(pos(0), 3, False)
                    End If

                    ' Device type 72 must report ready on two polls: the first match increments
                    ' cnt and jumps to L100, skipping the timeout check, and only the second match
                    ' exits. Other types exit on the first match.
                    If UCase(data) = level1 Then
                        '2007/11/29　モードにとらわれて再試行していたのをやめる
                        If MarkType = 72 AndAlso cnt < 1 Then
                            cnt = cnt + 1
                            GoTo L100
                        End If
                        Exit Do
                    End If
                End If
            End If

            ' Check_Timer receives the start day as well as the start time, so a wait that runs
            ' past midnight can still be timed. A True result ends the wait with False.
            If Check_Timer(StartDay, StartTime, TPM_Getcrd) = True Then
                GoTo Err_
            End If
' Target of the type 72 retry; jumping here skips only the timeout check for that pass.
L100:

        Loop

10:
        ' Normal exit: the wait guard is released and the True set at the start is returned.
        Wait_Flg = False
        Exit Function
Err_: 'エラー処理
        ' Error exit: the guard is released before returning False, so a later wait is not
        ' refused.
        Wait_Flg = False
        Wait_Ready = False
        Exit Function

    End Function

    '-----------------------------------------------------------------------------
    '関数名：Wait_Stop
    '機能：停止を待つ
    Public Function Wait_Stop() As Boolean
        ' Polls the stop-status field until the controller reports one of the accepted codes, the
        ' timeout elapses, I/O fails or a stop is requested. Only timeout and I/O failure return
        ' False. Each reply also updates the displayed position.
        Dim data As String
        Dim level1 As String
        Dim level4 As String
        Dim StartDay As Object
        Dim StartTime As Single
        Dim TPM_Getcrd As Single
        Wait_Stop = True

        If Check_Wait() = False Then
            Exit Function
        End If
        ' Uses the environment's stop timeout rather than the command timeout, and 0 or less again
        ' skips polling and returns True.
        TPM_Getcrd = EnvController.StopTimeOut(EnvNo)
        If TPM_Getcrd <= 0 Then
            GoTo 10
        End If

        'タイムアウト開始時刻の設定
        StartTime = VB.Timer
        StartDay = Today 'オーバーナイト対応　―　2002/03/01

        Do
            System.Windows.Forms.Application.DoEvents()

            If Move_Stop_Flg = True Then
                ' Compared with Wait_Ready, types 62 to 70 are added to the StopStage group here.
                If (MarkType = 12) Or (MarkType = 13) Or (MarkType = 14) Or (MarkType = 33) Or (MarkType = 31) Or (MarkType = 32) Or (MarkType = 34) Or (MarkType = 62) Or (MarkType = 63) Or (MarkType = 64) Or (MarkType = 65) Or (MarkType = 66) Or (MarkType = 67) Or (MarkType = 68) Or (MarkType = 69) Or (MarkType = 70) Then
                    StopStage()
                Else
                    StopStageEmergency()
                End If
                Exit Do '非常停止をかける   2003/2/8
            End If
            ' The status query is sent without an axis argument for every device type, unlike
            ' Wait_Ready.
            data = SGobj(EnvNo).StatusQ
            If data = "" Then
                GoTo Err_
            End If

            If IOobj.SGIOWrite(data) = False Then
                GoTo Err_
            End If


            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            '------------ 2008/01/11 X軸の動作中に原点復帰できない ---------------------
            level1 = ""
            ' The raw reply is read into level1; despite the name, nothing is compared with it
            ' directly.
            If IOobj.SGIORead(level1) = False Then
                GoTo Err_
            End If

            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            End If
            '----------------------------------------------------------------------------

            If level1 <> "" Then

                ' An empty reply skips both the position update and the code check; the loop then
                ' only tests the timeout.
                If AxisNo = 0 Then
                    Call Set_CposAll(level1, True, True)
                Else
                    Call Set_Cpos(level1, True, True)
                End If

                ' Devices accepted by Check_Bio_Dev report the stop code in field 1; all others in
                ' field 2.
                If Check_Bio_Dev(MarkType) Then                                                                              'MD-SASC-3D
                    data = SGobj(EnvNo).Get_Stage_Status(level1, 1, False)
                    level4 = data
                Else
                    data = SGobj(EnvNo).Get_Stage_Status(level1, 2, False)
                    level4 = data
                End If
                ' "K" ends the wait, and so do "L", "M" and "W" and any code from "1" to "9" or
                ' "A" to "E". All of these exit with True, so a caller cannot tell which code
                ' ended the wait.
                If level4 = "K" Then
                    Wait_Stop = True
                    Exit Do
                ElseIf (level4 = "L") Or (level4 = "M") Or (level4 = "W") Then
                    Exit Do
                ElseIf ((level4 >= "1") And (level4 <= "9")) Or ((level4 >= "A") And (level4 <= "E")) Then
                    Exit Do
                End If
            End If

            ' Any other code, such as an empty field, keeps polling until Check_Timer reports the
            ' stop timeout, which returns False.
            If Check_Timer(StartDay, StartTime, TPM_Getcrd) = True Then
                GoTo Err_
            End If

        Loop

10:
        Wait_Flg = False
        Exit Function
Err_:
        Wait_Flg = False
        Wait_Stop = False
        Exit Function

    End Function

    '-----------------------------------------------------------------------------
    '関数名：GetPosition
    '機能：現在位置を取得する
    Public Function GetPosition() As String

        ' Sends one status query, extracts this axis's coordinate, converts it as Set_Cpos does
        ' and stores it in CurrentPosition. It returns the converted value as text, "0" on any
        ' failure, and an empty string if another command holds Acc_Flg.
        Dim data As String
        Dim level As String
        Dim str1 As String
        Dim str2 As String
        '----- OMEC互換 -------------------------------------------------------
        Dim Jougaku As Object
        Dim num As Double
        Dim dat As String
        '----------------------------------------------------------------------
        Dim Axi As Short

        str1 = ""
        str2 = ""
        ' str1 was set to "" above, so a refused call returns an empty string rather than "0".
        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        ' Devices accepted by Check_OPT_Dev need an axis or group argument with the query; here
        ' AxisNo 0 is passed unchanged, unlike Wait_Ready.
        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                Axi = GrpNo
            Else
                Axi = AxisNo
            End If
            data = SGobj(EnvNo).StatusQ(Axi)
        Else
            data = SGobj(EnvNo).StatusQ
        End If

        If data = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(data) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If IOobj.SGIORead(str2) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                GoTo Err_
            End If
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
        End If

        'このRevision から MTSA,MTSNA,MTSH他の装置は回転座標系のため座標指定は角度で入力するように変更した。
        data = SGobj(EnvNo).Get_Coordinate_Value(str2, AxisNo)
        ' The coordinate is extracted and its spaces removed exactly as in Set_Cpos, and a value
        ' that is not numeric afterwards sends the call to Err_ and a result of "0".
        level = data.Replace(" ", "")
        data = level

        If Not IsNumeric(data) Then
            GoTo Err_
        End If

        ' Access is released before conversion. A conversion exception after this point therefore
        ' leaves the flag clear.
        Acc_Flg = False

        ' Same type rule as Set_Cpos. With MSHosei 200 and a reading of 500, the Decimal result is
        ' 2.5, so "2.5" is both returned and stored; with MSHosei 0 the raw text is returned.
        If ((MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61)) And (OCmode = False) Then
            num = CDbl(data)
            If MSHosei <> 0 Then
                Jougaku = CDec(num) / CDec(MSHosei)
                str1 = CStr(Jougaku)
                data = CStr(Jougaku)
            Else
                str1 = data
            End If
        ElseIf ((MarkType = 62) Or (MarkType = 63) Or (MarkType = 64) Or (MarkType = 65) Or (MarkType = 66) Or (MarkType = 67) Or (MarkType = 68) Or (MarkType = 69)) Then                  'MD-SASC-3D
            'パルス数着時の単位変換
            num = CDbl(data)
            dat = Chg_Unit2_Bio(num, pRate, unit)
            data = dat
            str1 = data
        ElseIf Check_PulseMicro(MarkType, unit, OCmode) = False Then 'パルスの単位がmmの場合
            'パルス数着時の単位変換
            num = CDbl(data)
            dat = Chg_Unit2(num, pRate)
            data = dat
            str1 = data
        Else   'PAMC-4E
            str1 = data
        End If

        ' data holds the converted value for every branch, so CurrentPosition and the returned
        ' text match; the form is not refreshed here.
        CurrentPosition = CDbl(data) '現在位置を更新

        GoTo COMPLETION
Err_:

        ' Error exit returns the text "0" and releases Acc_Flg.
        Acc_Flg = False
        str1 = CStr(0)
COMPLETION:
        GetPosition = str1

    End Function
    '-----------------------------------------------------------------------------
    '関数名：ReturnOrigin
    '機能：原点復帰を行う
    'Dir==True 逆方向,default False正方向

    Public Function ReturnOrigin(Optional ByRef Dir_Renamed As Boolean = False) As Boolean
        ' Sends the origin-return command and waits for completion. The pre-wait is skipped when
        ' the global HighSpeedFlg is True, and the completion waits always run. It returns False
        ' on I/O, reply or wait failure and True if another command already holds Acc_Flg.
        Dim comm As String 'コマンドストリング
        Dim level As String 'レベルストリング
        Dim Axi As Short

        ReturnOrigin = True

        level = ""

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        ' The global HighSpeedFlg skips the pre-wait, so the command is sent without confirming
        ' the controller is ready first.
        If HighSpeedFlg = False Then
            If Wait_Ready() = False Then
                GoTo Err_
            End If
        End If

        ' For device types 1, 2, 3 and 5 the caller's direction is replaced by the inverse of
        ' EnvController.RevOrigin, using axis 1 when AxisNo is 0. Because the parameter is ByRef,
        ' the caller's variable changes too.
        If MarkType = 3 Or MarkType = 1 Or MarkType = 2 Or MarkType = 5 Then
            If AxisNo = 0 Then
                Dir_Renamed = Not EnvController.RevOrigin(EnvNo, 1)
            Else
                Dir_Renamed = Not EnvController.RevOrigin(EnvNo, AxisNo)
            End If
        End If

        ' Devices accepted by Check_OPT_Dev receive the axis or group number where the others
        ' receive the direction, so Dir_Renamed has no effect for them.
        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                Axi = GrpNo
            Else
                Axi = AxisNo
            End If
            comm = SGobj(EnvNo).ReturnOrigin(AxisNo, Axi)
        Else
            comm = SGobj(EnvNo).ReturnOrigin(AxisNo, Dir_Renamed)
        End If

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        ' When the environment's reply mode is on, the controller must answer with text containing
        ' "OK", in any case; any other reply, or a failed read, makes the command fail.
        If AnsMode = True Then
            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            End If

            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_

            End If
        End If

        ' The controller must become ready again even when the pre-wait was skipped.
        If Wait_Ready() = False Then
            GoTo Err_
        End If

        '2007/10/03 エアベアリング対応試験　――　ユーザーからの要求
        If Check_OPT_Dev(MarkType) Then
        ElseIf HighSpeedFlg = False Then
            ' Devices accepted by Check_OPT_Dev and calls made with HighSpeedFlg True skip the
            ' stop wait, so the function may return while the axis is still settling.
            If Wait_Stop() = False Then
                GoTo Err_
            End If
        End If

        Acc_Flg = False '2重アクセスOK
        Exit Function
Err_:
        Acc_Flg = False
        ReturnOrigin = False
        Exit Function
COMPLETION:

    End Function
    '-----------------------------------------------------------------------------
    '関数名：ResetPosition
    '機能：論理原点復帰

    Public Function ResetPosition() As Boolean
        ' Sends the logical-origin command with the same pre-wait, reply check and ready wait as
        ' ReturnOrigin, but never calls Wait_Stop afterwards.
        Dim comm As String 'コマンドストリング
        Dim level As String 'レベルストリング
        Dim Axi As Short

        ResetPosition = True

        level = ""

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        If HighSpeedFlg = False Then
            If Wait_Ready() = False Then
                GoTo Err_
            End If
        End If

        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                Axi = GrpNo
            Else
                Axi = AxisNo
            End If
            ' Devices accepted by Check_OPT_Dev get the axis or group number as a second argument;
            ' the others get only AxisNo.
            comm = SGobj(EnvNo).ReturnLogicalOrigin(AxisNo, Axi)
        Else
            comm = SGobj(EnvNo).ReturnLogicalOrigin(AxisNo)
        End If

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then
            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            End If

            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_

            End If
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If


        Acc_Flg = False '2重アクセスOK
        Exit Function
Err_:
        Acc_Flg = False
        ResetPosition = False
        Exit Function
COMPLETION:

    End Function

    '-----------------------------------------------------------------------------
    '関数名：ReturnLogicalOrigin
    '機能：論理原点復帰
    Public Function ReturnLogicalOrigin(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0) As Boolean
        ' Moves by the negation of the given offsets, so passing the axis's current offset from
        ' its logical origin drives it back there. Offset conversion, command, optional Go and the
        ' waits follow Move exactly.
        Dim comm As String 'コマンドストリング
        Dim level As String 'レベルストリング
        Dim Axi As Short

        ReturnLogicalOrigin = True

        level = ""

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        ' A single-axis call with a zero first offset returns True at once, releasing the access
        ' flag without sending anything.
        If (AxisNo <> 0) And (Vdata1 = 0) Then
            Acc_Flg = False
            Exit Function
        End If

        If HighSpeedFlg = False Then
            If Wait_Ready() = False Then
                GoTo Err_
            End If
        End If

        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                Axi = GrpNo
            Else
                Axi = AxisNo
            End If
            ' Devices accepted by Check_OPT_Dev take only two values, rounded with CInt and
            ' negated; offsets 3 and 4 are not sent.
            comm = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Vdata1 * -1), CInt(Vdata2 * -1), Axi)

        ElseIf Check_Bio_Dev(MarkType) Then                                                                              'MD-SASC-3D
            ' Devices accepted by Check_Bio_Dev convert each offset with Chg_Unit_Bio using this
            ' axis's rate and unit for all four values.
            comm = SGobj(EnvNo).MoveRelativity(AxisNo, Chg_Unit_Bio(Vdata1, pRate, unit) * -1, Chg_Unit_Bio(Vdata2, pRate, unit) * -1, Chg_Unit_Bio(Vdata3, pRate, unit) * -1, Chg_Unit_Bio(Vdata4, pRate, unit) * -1)

        ElseIf Check_PulseMicro(MarkType, unit, OCmode) = False Then 'パルスの単位がmmの場合
            ' Types 10 to 14, 31 to 34, 60 and 61 with OCmode False keep the converted pulses as
            ' Double; the other types below round them with CInt.
            If (((MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61)) Or _
              ((MarkType = 12) Or (MarkType = 13) Or (MarkType = 14) Or (MarkType = 33) Or (MarkType = 31) Or (MarkType = 32) Or (MarkType = 34))) And (OCmode = False) Then
                comm = SGobj(EnvNo).MoveRelativity(AxisNo, Chg_Unit(Vdata1, pRate) * -1, Chg_Unit(Vdata2, pRate) * -1, Chg_Unit(Vdata3, pRate) * -1, Chg_Unit(Vdata4, pRate) * -1)
            Else
                ' CInt rounds half to even: if Chg_Unit gives 12.5 for offset 1, the negated value
                ' -12.5 is sent as -12; 13.5 would give -14.
                comm = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Chg_Unit(Vdata1, pRate) * -1), CInt(Chg_Unit(Vdata2, pRate) * -1), CInt(Chg_Unit(Vdata3, pRate) * -1), CInt(Chg_Unit(Vdata4, pRate) * -1))
            End If
        Else   'PAMC-4E
            If (((MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61)) Or _
              ((MarkType = 12) Or (MarkType = 13) Or (MarkType = 14) Or (MarkType = 33) Or (MarkType = 31) Or (MarkType = 32) Or (MarkType = 34))) And (OCmode = False) Then
                comm = SGobj(EnvNo).MoveRelativity(AxisNo, Vdata1 * -1, Vdata2 * -1, Vdata3 * -1, Vdata4 * -1)
            Else
                comm = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Vdata1 * -1), CInt(Vdata2 * -1), CInt(Vdata3 * -1), CInt(Vdata4 * -1))
            End If
        End If


        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then
            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_

            End If
        End If
        ' Devices accepted by Check_OPT_Dev act on the move command alone; all others need a
        ' separate Go command, checked the same way, before they move.
        If Check_OPT_Dev(MarkType) Then
        Else
            comm = SGobj(EnvNo).Go
            If comm = "" Then
                GoTo Err_
            End If

            If IOobj.SGIOWrite(comm) = False Then
                GoTo Err_
            End If

            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            If AnsMode = True Then
                If IOobj.SGIORead(level) = False Then
                    GoTo Err_
                End If
                If Interface_Renamed = 3 Then
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                        GoTo Err_
                    End If
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                End If

                If InStr(1, UCase(level), "OK") = 0 Then
                    GoTo Err_
                End If
            End If


        End If
        If Wait_Ready() = False Then
            GoTo Err_
        End If
        If Check_OPT_Dev(MarkType) Then
        ElseIf HighSpeedFlg = False Then
            If Wait_Stop() = False Then
                GoTo Err_
            End If
        End If

        Acc_Flg = False '2重アクセスOK

        Exit Function
Err_:
        Acc_Flg = False
        ReturnLogicalOrigin = False
        Exit Function
COMPLETION:

    End Function

    '-----------------------------------------------------------------------------
    '関数名：Move
    '機能：相対移動を行う

    Public Function Move(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0, Optional ByRef RdyChk As Boolean = True) As Boolean
        ' Relative move in user units. The offsets are converted to pulses per device type, the
        ' move command and, for non-Check_OPT_Dev devices, a Go command are sent, and then the
        ' method waits for ready and stop. RdyChk set to False, or HighSpeedFlg set to True, skips
        ' only the pre-wait.
        Dim comm As String 'コマンドストリング
        Dim level As String 'レベルストリング
        Dim Axi As Short


        Move = True

        level = ""

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        ' A single-axis call with a zero distance is treated as done. With AxisNo 0, a zero first
        ' value is still sent because other axes may move.
        If (AxisNo <> 0) And (Vdata1 = 0) Then
            Acc_Flg = False
            Exit Function
        End If
        '---------2007/11/01---------------------------------------------------
        If RdyChk = True Then
            '----------2008/2/9 XY Moveの待ち時間の短縮---------------------
            If HighSpeedFlg = False Then
                If Wait_Ready() = False Then
                    GoTo Err_
                End If
            End If
        End If

        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                Axi = GrpNo
            Else
                Axi = AxisNo
            End If
            ' Devices accepted by Check_OPT_Dev take the first two values unconverted, rounded to
            ' Integer; 2.5 sends 2 and 3.5 sends 4.
            comm = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Vdata1), CInt(Vdata2), Axi)

        ElseIf Check_Bio_Dev(MarkType) Then                                                                              'MD-SASC-3D
            comm = SGobj(EnvNo).MoveRelativity(AxisNo, Chg_Unit_Bio(Vdata1, pRate, unit), Chg_Unit_Bio(Vdata2, pRate, unit), Chg_Unit_Bio(Vdata3, pRate, unit), Chg_Unit_Bio(Vdata4, pRate, unit))

        ElseIf Check_PulseMicro(MarkType, unit, OCmode) = False Then 'パルスの単位がmmの場合
            ' The same type rule as ReturnLogicalOrigin chooses between Double pulses and
            ' CInt-rounded pulses; only the sign differs.
            If (((MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61)) Or _
              ((MarkType = 12) Or (MarkType = 13) Or (MarkType = 14) Or (MarkType = 33) Or (MarkType = 31) Or (MarkType = 32) Or (MarkType = 34))) And (OCmode = False) Then
                comm = SGobj(EnvNo).MoveRelativity(AxisNo, Chg_Unit(Vdata1, pRate), Chg_Unit(Vdata2, pRate), Chg_Unit(Vdata3, pRate), Chg_Unit(Vdata4, pRate))
            Else
                comm = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Chg_Unit(Vdata1, pRate)), CInt(Chg_Unit(Vdata2, pRate)), CInt(Chg_Unit(Vdata3, pRate)), CInt(Chg_Unit(Vdata4, pRate)))
            End If
        Else   'PAMC-4E
            If (((MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61)) Or _
              ((MarkType = 12) Or (MarkType = 13) Or (MarkType = 14) Or (MarkType = 33) Or (MarkType = 31) Or (MarkType = 32) Or (MarkType = 34))) And (OCmode = False) Then
                comm = SGobj(EnvNo).MoveRelativity(AxisNo, Vdata1, Vdata2, Vdata3, Vdata4)
            Else
                comm = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Vdata1), CInt(Vdata2), CInt(Vdata3), CInt(Vdata4))
            End If
        End If

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then

            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If

            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_
            End If
        End If
        ' The Go command is what starts the motion for devices outside Check_OPT_Dev; without it
        ' they would accept the move and never run it.
        If Check_OPT_Dev(MarkType) Then
        Else
            comm = SGobj(EnvNo).Go

            If comm = "" Then
                GoTo Err_
            End If

            If IOobj.SGIOWrite(comm) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            If AnsMode = True Then
                If IOobj.SGIORead(level) = False Then
                    GoTo Err_
                End If
                If Interface_Renamed = 3 Then
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                        GoTo Err_
                    End If
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                End If

                If InStr(1, UCase(level), "OK") = 0 Then
                    GoTo Err_

                End If
            End If
        End If

        ' Both waits run after the move even when the pre-wait was skipped; Wait_Stop is skipped
        ' for devices accepted by Check_OPT_Dev and when HighSpeedFlg is True.
        If Wait_Ready() = False Then
            GoTo Err_
        End If
        If Check_OPT_Dev(MarkType) Then
        ElseIf HighSpeedFlg = False Then
            If Wait_Stop() = False Then
                GoTo Err_
            End If
        End If

        Acc_Flg = False  '2重アクセスOK
        Exit Function
Err_:
        Acc_Flg = False
        Move = False
        Exit Function
COMPLETION:

    End Function


    '::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    ''''''''''''''''''''AllAXIS Move `
    '-----------------------------------------------------------------------------
    '関数名：Move
    '機能：相対移動を行う

    Public Function MoveAllAxis(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0, Optional ByRef RdyChk As Boolean = True) As Boolean
        ' Multi-axis relative move that looks up unit, rate and mode for axes 1 to 4 separately,
        ' instead of using this object's single-axis settings as Move does. Sending, Go and
        ' waiting are the same as in Move.
        Dim comm As String 'コマンドストリング
        Dim level As String 'レベルストリング
        Dim PulseX As Double
        Dim PulseY As Double
        Dim PulseZ As Double
        Dim PulseU As Double
        Dim ut(4) As String
        Dim PR(4) As Double
        Dim Lev(4) As Boolean
        Dim Axi As Short


        MoveAllAxis = True

        level = ""

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        If (AxisNo <> 0) And (Vdata1 = 0) Then
            Acc_Flg = False
            Exit Function
        End If
        '---------2007/11/01---------------------------------------------------
        If RdyChk = True Then
            '----------2008/2/9 XY Moveの待ち時間の短縮---------------------
            If HighSpeedFlg = False Then
                If Wait_Ready() = False Then
                    GoTo Err_
                End If
            End If
        End If

        Dim i As Short
        ' Slots 1 to 4 of the local arrays follow the axis numbers; slot 0 is unused.
        For i = 1 To 4
            ut(i) = EnvController.unit(EnvNo, i)
            PR(i) = EnvController.PulseRate(EnvNo, i)
            Lev(i) = EnvController.LsLev(EnvNo, i)
        Next

        If Check_OPT_Dev(MarkType) Then
            ' Devices accepted by Check_OPT_Dev get the raw first two values; PulseZ and PulseU
            ' stay 0 and are not sent.
            PulseX = Vdata1
            PulseY = Vdata2
        ElseIf Check_Bio_Dev(MarkType) Then                                                                              'MD-SASC-3D
            PulseX = Chg_Unit_Bio(Vdata1, PR(1), ut(1))
            PulseY = Chg_Unit_Bio(Vdata2, PR(2), ut(2))
            PulseZ = Chg_Unit_Bio(Vdata3, PR(3), ut(3))
            PulseU = Chg_Unit_Bio(Vdata4, PR(4), ut(4))

        Else
            ' Each axis is converted only if Check_PulseMicro returns False for its own unit and
            ' mode, so axes configured with different units can be mixed in one call.
            If Check_PulseMicro(MarkType, ut(1), Lev(1)) = False Then 'パルスの単位がmmの場合
                PulseX = Chg_Unit(Vdata1, PR(1))
            Else
                PulseX = Vdata1
            End If
            If Check_PulseMicro(MarkType, ut(2), Lev(2)) = False Then 'パルスの単位がmmの場合
                PulseY = Chg_Unit(Vdata2, PR(2))
            Else
                PulseY = Vdata2
            End If
            If Check_PulseMicro(MarkType, ut(3), Lev(3)) = False Then 'パルスの単位がmmの場合
                PulseZ = Chg_Unit(Vdata3, PR(3))
            Else
                PulseZ = Vdata3
            End If
            If Check_PulseMicro(MarkType, ut(4), Lev(4)) = False Then 'パルスの単位がmmの場合
                PulseU = Chg_Unit(Vdata4, PR(4))
            Else
                PulseU = Vdata4
            End If
        End If


        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                Axi = GrpNo
            Else
                Axi = AxisNo
            End If
            comm = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(PulseX), CInt(PulseY), Axi)

        ElseIf Check_Bio_Dev(MarkType) Then                                                                              'MD-SASC-3D
            comm = SGobj(EnvNo).MoveRelativity(AxisNo, PulseX, PulseY, PulseZ, PulseU)
        Else
            ' Unlike Move, types 10 to 14, 31 to 34, 60 and 61 always receive Double pulses here,
            ' whatever OCmode is; other types are rounded with CInt.
            If ((MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61)) Or _
              ((MarkType = 12) Or (MarkType = 13) Or (MarkType = 14) Or (MarkType = 33) Or (MarkType = 31) Or (MarkType = 32) Or (MarkType = 34)) Then
                comm = SGobj(EnvNo).MoveRelativity(AxisNo, PulseX, PulseY, PulseZ, PulseU)
            Else
                comm = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(PulseX), CInt(PulseY), CInt(PulseZ), CInt(PulseU))
            End If
        End If

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then

            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If

            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_
            End If
        End If
        If Check_OPT_Dev(MarkType) Then
        Else
            comm = SGobj(EnvNo).Go

            If comm = "" Then
                GoTo Err_
            End If

            If IOobj.SGIOWrite(comm) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            If AnsMode = True Then
                If IOobj.SGIORead(level) = False Then
                    GoTo Err_
                End If
                If Interface_Renamed = 3 Then
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                        GoTo Err_
                    End If
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                End If

                If InStr(1, UCase(level), "OK") = 0 Then
                    GoTo Err_

                End If
            End If
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If
        If Check_OPT_Dev(MarkType) Then
        ElseIf HighSpeedFlg = False Then
            If Wait_Stop() = False Then
                GoTo Err_
            End If
        End If

        Acc_Flg = False  '2重アクセスOK
        Exit Function
Err_:
        Acc_Flg = False
        MoveAllAxis = False
        Exit Function
COMPLETION:

    End Function

    '-----------------------------------------------------------------------------
    'OMEC DS102のAbsoluteモードに対応　2005/6/06
    '関数名：Move
    '機能：絶対移動を行う
    Public Function MoveAbs(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0) As Boolean
        ' Absolute move with the same conversion and type rules as Move. It always waits for ready
        ' before sending, ignoring HighSpeedFlg, and always waits for stop afterwards on devices
        ' outside Check_OPT_Dev.
        Dim comm As String 'コマンドストリング
        Dim level As String 'レベルストリング
        Dim Axi As Short

        MoveAbs = True

        level = ""

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        ' No zero-value shortcut here, because a target of 0 is a real position.
        If Wait_Ready() = False Then
            GoTo Err_
        End If
        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                Axi = GrpNo
            Else
                Axi = AxisNo
            End If
            ' Devices accepted by Check_OPT_Dev receive only the first two targets, rounded with
            ' CInt, plus the axis or group number.
            comm = SGobj(EnvNo).MoveAbsolutely(AxisNo, CInt(Vdata1), CInt(Vdata2), Axi)

        ElseIf Check_Bio_Dev(MarkType) Then                                                                              'MD-SASC-3D
            comm = SGobj(EnvNo).MoveAbsolutely(AxisNo, Chg_Unit_Bio(Vdata1, pRate, unit), Chg_Unit_Bio(Vdata2, pRate, unit), Chg_Unit_Bio(Vdata3, pRate, unit), Chg_Unit_Bio(Vdata4, pRate, unit))

        ElseIf Check_PulseMicro(MarkType, unit, OCmode) = False Then 'パルスの単位がmmの場合
            If (((MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61)) Or _
              ((MarkType = 12) Or (MarkType = 13) Or (MarkType = 14) Or (MarkType = 33) Or (MarkType = 31) Or (MarkType = 32) Or (MarkType = 34))) And (OCmode = False) Then
                comm = SGobj(EnvNo).MoveAbsolutely(AxisNo, Chg_Unit(Vdata1, pRate), Chg_Unit(Vdata2, pRate), Chg_Unit(Vdata3, pRate), Chg_Unit(Vdata4, pRate))
            Else
                comm = SGobj(EnvNo).MoveAbsolutely(AxisNo, CInt(Chg_Unit(Vdata1, pRate)), CInt(Chg_Unit(Vdata2, pRate)), CInt(Chg_Unit(Vdata3, pRate)), CInt(Chg_Unit(Vdata4, pRate)))
            End If
        Else   'PAMC-4E
            If (((MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61)) Or _
              ((MarkType = 12) Or (MarkType = 13) Or (MarkType = 14) Or (MarkType = 33) Or (MarkType = 31) Or (MarkType = 32) Or (MarkType = 34))) And (OCmode = False) Then
                comm = SGobj(EnvNo).MoveAbsolutely(AxisNo, Vdata1, Vdata2, Vdata3, Vdata4)
            Else
                comm = SGobj(EnvNo).MoveAbsolutely(AxisNo, CInt(Vdata1), CInt(Vdata2), CInt(Vdata3), CInt(Vdata4))
            End If
        End If

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then

            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If

            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_
            End If
        End If
        If Check_OPT_Dev(MarkType) Then
        Else
            comm = SGobj(EnvNo).Go

            If comm = "" Then
                GoTo Err_
            End If

            If IOobj.SGIOWrite(comm) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            If AnsMode = True Then
                If IOobj.SGIORead(level) = False Then
                    GoTo Err_
                End If
                If Interface_Renamed = 3 Then
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                        GoTo Err_
                    End If
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                End If

                If InStr(1, UCase(level), "OK") = 0 Then
                    GoTo Err_

                End If
            End If
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If
        If Check_OPT_Dev(MarkType) Then
        Else

            ' Wait_Stop here is not skipped by HighSpeedFlg, unlike the relative moves.
            If Wait_Stop() = False Then
                GoTo Err_
            End If
        End If

        Acc_Flg = False '2重アクセスOK
        Exit Function
Err_:
        Acc_Flg = False
        MoveAbs = False
        Exit Function
COMPLETION:

    End Function
    '-----------------------------------------------------------------------------
    '関数名：StopStageEmergency
    '機能：停止
    Public Function StopStageEmergency() As Boolean
        ' Sends a stop without taking Acc_Flg, so it also works while another command on this
        ' object is waiting. Before sending, it sets Move_Stop_Flg so any running wait loop ends.
        ' Some device types then wait for ready, and on return Acc_Flg and Move_Stop_Flg are
        ' cleared whatever set them.
        Dim comm As String
        ' Set before anything is sent so that a wait loop running further up the call stack leaves
        ' at its next check.
        Move_Stop_Flg = True '非常停止フラグを設定 2003/2/8
        Dim level As String
        level = ""

        Dim Axi As Short

        ' Devices accepted by Check_OPT_Dev or Check_Bio_Dev, and type 70, get the ordinary
        ' per-axis stop command; all other types get the controller's emergency stop command.
        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                Axi = GrpNo
            Else
                Axi = AxisNo
            End If
            comm = SGobj(EnvNo).StopStage(AxisNo, Axi)
        ElseIf Check_Bio_Dev(MarkType) Then                                                                              'MD-SASC-3D
            comm = SGobj(EnvNo).StopStage(AxisNo)
        ElseIf MarkType = 70 Then
            comm = SGobj(EnvNo).StopStage(AxisNo)
        Else

            comm = SGobj(EnvNo).StopStageEmergency
        End If

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        ' The reply is read to clear it from the transport, but its text is not checked for "OK"
        ' here.
        If AnsMode = True Then
            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            End If
        End If

        '---------2007/10/03　MTSHのコマンド修正(STOP,Kという特殊な処理にでた)　追加--------
        If Check_OPT_Dev(MarkType) Then
            ' Both flags are cleared first: with Move_Stop_Flg still set, Wait_Ready would send
            ' another stop, and with Wait_Flg still held by an outer wait it would return without
            ' polling.
            Move_Stop_Flg = False
            Wait_Flg = False
            If Wait_Ready() = False Then
                GoTo Err_
            End If
        End If

        If Check_Bio_Dev(MarkType) Then
            Move_Stop_Flg = False
            Wait_Flg = False
            If Wait_Ready() = False Then
                GoTo Err_
            End If
        End If

        If (MarkType = 70) Then
            Move_Stop_Flg = False
            Wait_Flg = False
            If Wait_Ready() = False Then
                GoTo Err_
            End If

        End If

        ' Acc_Flg is cleared even though this method never took it, which also releases a command
        ' that was running when the stop was requested.
        Acc_Flg = False '2重アクセスOK
        StopStageEmergency = True
        Move_Stop_Flg = False '2003/2/8
        Exit Function
Err_:

        Acc_Flg = False
        StopStageEmergency = False
        Move_Stop_Flg = False '2003/2/8
        Exit Function
COMPLETION:

    End Function


    '-----------------------------------------------------------------------------
    '関数名：StopStage
    '機能：停止
    'stage自身の停止と停止complete信号のreset
    Public Function StopStage() As Boolean
        ' Sends the per-axis stop command, then waits for ready and, except for devices accepted
        ' by Check_OPT_Dev, for stop. Both Acc_Flg and Move_Stop_Flg are cleared on every exit
        ' except a refused access check.
        Dim comm As String 'コマンドストリング
        Dim level As String 'リードレベル
        Dim Axi As Short

        StopStage = True

        level = ""

        ' Types 12, 13, 14, 31, 32, 33, 34 and 62 to 70 skip the guard. For these types the wait
        ' loops call StopStage while the outer command still holds Acc_Flg, so the guard would
        ' refuse the stop. On exit the flag is cleared regardless of who set it.
        If (MarkType <> 12) And (MarkType <> 13) And (MarkType <> 14) And
        (MarkType <> 33) And
        (MarkType <> 31) And
        (MarkType <> 32) And
        (MarkType <> 34) And ((MarkType < 62) Or (MarkType > 70)) Then


            If Check_2Acc() = False Then
                GoTo COMPLETION
            End If
        End If

        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                Axi = GrpNo
            Else
                Axi = AxisNo
            End If
            ' Devices accepted by Check_OPT_Dev get the axis or group number as a second argument;
            ' the others get only AxisNo.
            comm = SGobj(EnvNo).StopStage(AxisNo, Axi)
        Else
            comm = SGobj(EnvNo).StopStage(AxisNo)
        End If

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then
            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then

                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち

            End If

            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_

            End If
        End If

        '---------2007/10/03　MTSHのコマンド修正(STOP,Kという特殊な処理にでた)　追加--------
        If Wait_Ready() = False Then
            GoTo Err_
        End If
        ' When called from a wait loop, Wait_Flg is still held by that loop, so these waits return
        ' True without polling.
        If Check_OPT_Dev(MarkType) Then
        Else
            If Wait_Stop() = False Then
                GoTo Err_
            End If
        End If

        ' Clearing Move_Stop_Flg here lets the next command run normally after a requested stop.
        Acc_Flg = False '2重アクセスOK
        Move_Stop_Flg = False '2003/2/8
        Exit Function
Err_:

        Acc_Flg = False
        StopStage = False
        Move_Stop_Flg = False '2003/2/8
        Exit Function
COMPLETION:

    End Function

    '-----------------------------------------------------------------------------
    '関数名：FreeHold
    '機能：ブレーキ解除
    'Modeは現在不明　True in real context
    Public Function FreeHold(ByRef Mode As Boolean) As Boolean
        ' Sends the hold or free command for this axis with the caller's Mode, waiting for ready
        ' before and after; there is no stop wait.
        Dim comm As String 'コマンドストリング
        Dim level As String 'リードレベル

        FreeHold = True

        level = ""

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If

        ' AxisNo and Mode are passed to SGobj unchanged; the command text is built there.
        comm = SGobj(EnvNo).FreeHold(AxisNo, Mode)

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then
            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            End If
            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_

            End If
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If

        Acc_Flg = False '2重アクセスOK
        Exit Function
Err_:

        Acc_Flg = False
        FreeHold = False
        Exit Function
COMPLETION:

    End Function
    '-----------------------------------------------------------------------------
    '関数名：JogDrive
    '機能：ジョグ駆動
    'dir True -> 正方向、False <- 逆方向
    Public Function JogDrive(ByRef Dir_Renamed As Boolean) As Boolean
        ' Starts a jog in the given direction, then blocks until the controller reports ready and
        ' one of the accepted stop codes, so it returns only after the jog ends or the stop
        ' timeout passes.
        Dim comm As String 'コマンドストリング
        Dim level As String 'リードレベル

        JogDrive = True

        level = ""

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If

        ' The direction flag goes to SGobj unchanged, and no unit conversion applies to a jog.
        comm = SGobj(EnvNo).Jog(AxisNo, Dir_Renamed)

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then
            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            End If

            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_

            End If
        End If
        ' Devices accepted by Check_Bio_Dev start jogging on the jog command alone; all others
        ' need the Go command sent below.
        If Check_Bio_Dev(MarkType) Then
        Else 'MD-SASC-3D
            comm = SGobj(EnvNo).Go

            If comm = "" Then
                GoTo Err_
            End If

            If IOobj.SGIOWrite(comm) = False Then
                GoTo Err_
            End If

            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            If AnsMode = True Then
                If IOobj.SGIORead(level) = False Then
                    GoTo Err_
                End If
                If Interface_Renamed = 3 Then
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                        GoTo Err_
                    End If
                    Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち

                End If

                If InStr(1, UCase(level), "OK") = 0 Then
                    GoTo Err_

                End If
            End If

        End If 'MD-SASC-3D
        '処理待ち追加 20070214 Rev1150
        If Wait_Ready() = False Then
            GoTo Err_
        End If
        ' Both waits run for every device type, so a jog without a configured stop timeout returns
        ' as soon as the controller reports ready.
        If Wait_Stop() = False Then
            GoTo Err_
        End If

        Acc_Flg = False '2重アクセスOK
        Exit Function
Err_:

        Acc_Flg = False
        JogDrive = False
        Exit Function
COMPLETION:

    End Function
    '-----------------------------------------------------------------------------
    '関数名：SetSpeed
    '機能：速度指定
    Public Function SetSpeed(ByVal S1 As Integer, ByVal F1 As Integer, ByVal R1 As Integer, Optional ByVal S2 As Integer = 500, Optional ByVal F2 As Integer = 5000, Optional ByVal R2 As Integer = 200, Optional ByVal S3 As Integer = 750, Optional ByVal F3 As Integer = 7500, Optional ByVal R3 As Integer = 200, Optional ByVal S4 As Integer = 1000, Optional ByVal F4 As Integer = 10000, Optional ByVal R4 As Integer = 200, Optional ByVal Range As Short = 2) As Boolean

        ' Sets speed parameters and waits for ready afterwards. Devices accepted by Check_Bio_Dev
        ' are handed to SetBioSpeed before any access check, and devices accepted by Check_OPT_Dev
        ' receive only S1.
        Dim comm As String 'コマンドストリング
        Dim level As String 'リードレベル
        Dim Axi As Short

        SetSpeed = True

        level = ""

        'MD-SASC-3D
        If Check_Bio_Dev(MarkType) Then
            ' F1 is passed as the speed and R1 as the acceleration. SetBioSpeed takes Acc_Flg
            ' itself, so this path must not take it first.
            SetSpeed = SetBioSpeed(F1, R1)
            Exit Function
        End If

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If
        If HighSpeedFlg = False Then
            If Wait_Ready() = False Then
                GoTo Err_

            End If
        End If
        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                Axi = GrpNo
            Else
                Axi = AxisNo
            End If
            ' Only S1 is sent, narrowed with CShort, which raises an OverflowException for values
            ' above 32767 or below -32768.
            comm = SGobj(EnvNo).Speed(CShort(S1))
        Else
            ' All four speed sets and Range go to SGobj as given; the defaults apply whenever the
            ' caller omits them.
            comm = SGobj(EnvNo).Speed(AxisNo, S1, F1, R1, S2, F2, R2, S3, F3, R3, S4, F4, R4, Range)
        End If

        If comm = "" Then
            GoTo Err_

        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_

        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '３ミリ秒待ち
        End If

        If AnsMode = True Then
            If IOobj.SGIORead(level) = False Then
                GoTo Err_

            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '３ミリ秒待ち
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_

                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '３ミリ秒待ち
            End If

            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_

            End If
        End If

        If Wait_Ready() = False Then
            GoTo Err_

        End If
        Acc_Flg = False '2重アクセスOK
        Exit Function
Err_:

        Acc_Flg = False
        SetSpeed = False
        Exit Function
COMPLETION:

    End Function

    '-----------------------------------------------------------------------------
    '関数名：SetBioSpeed
    '機能：速度指定 MD-SASC-3D
    Public Function SetBioSpeed(ByVal D1 As Integer, Optional ByVal A1 As Integer = -1) As Boolean
        ' Sends a speed command and, when A1 is not -1, an acceleration command. Neither reply is
        ' read, and the method then waits for ready.
        Dim comm As String 'コマンドストリング
        Dim level As String 'リードレベル

        SetBioSpeed = True
        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If
        If HighSpeedFlg = False Then
            If Wait_Ready() = False Then
                GoTo Err_

            End If
        End If

        ' D1 is sent as given, with no unit conversion.
        comm = SGobj(EnvNo).Speed(AxisNo, D1)

        If comm = "" Then
            GoTo Err_

        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_

        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '３ミリ秒待ち
        End If

        ' -1 is the marker for leaving the acceleration unchanged, so a caller cannot send -1 as a
        ' real value.
        If A1 <> -1 Then
            comm = SGobj(EnvNo).Accele(AxisNo, A1)

            If comm = "" Then
                GoTo Err_

            End If

            If IOobj.SGIOWrite(comm) = False Then
                GoTo Err_

            End If

            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '３ミリ秒待ち
            End If
        End If

        If Wait_Ready() = False Then
            GoTo Err_

        End If
        Acc_Flg = False '2重アクセスOK
        Exit Function
Err_:

        Acc_Flg = False
        SetBioSpeed = False
        Exit Function
COMPLETION:

    End Function


    '-----------------------------------------------------------------------------
    '関数名：Trigger
    '機能：トリガ信号
    Public Function Trigger() As Boolean
        ' Sends the trigger-output command built by SGobj with a fixed argument, with a ready wait
        ' before and after.
        Dim comm As String 'コマンドストリング
        Dim level As String 'リードレベル
        Trigger = True

        level = ""

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If


        comm = SGobj(EnvNo).OutputTrigger(CShort(4))

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then
            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            End If
            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_

            End If
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If
        Acc_Flg = False '2重アクセスOK
        Exit Function

Err_:
        Acc_Flg = False
        Trigger = False
        Exit Function
COMPLETION:

    End Function

    '-----------------------------------------------------------------------------
    '関数名：OutputIO
    '機能：デジタル出力
    Public Function OutputIO(ByRef data As Short) As Boolean
        ' Sends a digital output value through SGobj, with a ready wait before and after; the
        ' value is passed unchanged.
        Dim comm As String 'コマンドストリング
        Dim level As String 'リードレベル

        OutputIO = True

        level = ""

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If

        comm = SGobj(EnvNo).OutputIO(data)
        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then

            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If

            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            End If
            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_

            End If
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If
        Acc_Flg = False '2重アクセスOK
        Exit Function

Err_:
        Acc_Flg = False
        OutputIO = False
        Exit Function
COMPLETION:

    End Function
    '-----------------------------------------------------------------------------
    '関数名：GetVolt
    '機能：電源電圧出力モード設定
    Public Function GetVolt() As String
        ' Queries a voltage reading for device types 12, 13, 14 and 31 to 34 and returns it as
        ' text. Other types, a refused access check, a failed read and a non-numeric reply all
        ' return "0".
        Dim comm As String 'コマンドストリング
        GetVolt = "0"
        Dim level As String 'リードレベル
        Dim level2 As String 'リードレベル
        level = ""

        '------------------------2007/06/04 MD-SASC-3D----------------------------
        If (MarkType <> 12) And (MarkType <> 13) And (MarkType <> 14) And
        (MarkType <> 33) And
        (MarkType <> 31) And
        (MarkType <> 32) And
        (MarkType <> 34) Then
            ' Other device types return "0" without touching the device or Acc_Flg.
            Exit Function
        End If
        '-----------------------------------------------------------------------------

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If


        comm = SGobj(EnvNo).Volt(AxisNo)

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        ' The reply is read whatever AnsMode is, because the answer carries the value.
        If IOobj.SGIORead(level) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                GoTo Err_
            End If
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 3ミリ秒空ける。
        End If
        level2 = level
        Dim num As Double
        If IsNumeric(level2) = False Then
            GoTo Err_
        End If
        ' Round-tripping through Double normalizes the text, for example a reply of "024.50" is
        ' returned as "24.5".
        num = CDbl(level2)

        Acc_Flg = False '2重アクセスOK

        GetVolt = CStr(num)

        Exit Function

Err_:

        Acc_Flg = False
        GetVolt = CStr(0)

        Exit Function
COMPLETION:

    End Function
    '-----------------------------------------------------------------------------
    '関数名：KTrackMode
    '機能：電源電圧出力モード設定
    Public Function KTrackMode(ByRef Mode As Boolean) As Boolean
        ' Sets the track mode for device types 12, 13, 14 and 31 to 34, with ready waits before
        ' and after the command.
        Dim comm As String 'コマンドストリング
        Dim level As String 'リードレベル
        KTrackMode = True

        level = ""

        '------------------------2007/06/04 MD-SASC-3D----------------------------
        If (MarkType <> 12) And (MarkType <> 13) And (MarkType <> 14) And
        (MarkType <> 33) And
        (MarkType <> 31) And
        (MarkType <> 32) And
        (MarkType <> 34) Then
            ' Other device types return True without sending anything, so a caller cannot tell the
            ' mode was not applied.
            Exit Function
        End If
        '-----------------------------------------------------------------------------
        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If
        comm = SGobj(EnvNo).TrackMode(Mode)

        If comm = "" Then
            GoTo Err_
        End If

        If IOobj.SGIOWrite(comm) = False Then
            GoTo Err_
        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        If AnsMode = True Then

            If IOobj.SGIORead(level) = False Then
                GoTo Err_
            End If

            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_
                End If
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
            End If

            If InStr(1, UCase(level), "OK") = 0 Then
                GoTo Err_
            End If
        End If

        If Wait_Ready() = False Then
            GoTo Err_
        End If
        Acc_Flg = False  '2重アクセスOK
        Exit Function

Err_:
        Acc_Flg = False
        KTrackMode = False
        Exit Function
COMPLETION:

    End Function

    '-----------------------------------------------------------------------------
    '関数名：Check_Ready
    '機能：ステージがトラブルか否かを調べる　－－　2003/4/17
    Public Function Check_Ready() As Boolean
        ' Sends one status query and reports whether the reply shows the ready code, "N" for
        ' devices accepted by Check_OPT_Dev and "R" otherwise. It does not wait, retry or update
        ' the position; a refused access check, an empty reply and an I/O failure all return
        ' False.
        Dim comm As String 'コマンドストリング
        Dim level1 As String 'レベルストリング
        Dim data As String
        Dim AxNo As Short

        If Check_2Acc() = False Then
            GoTo COMPLETION
        End If
        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 OrElse MarkType = 53 Then
                AxNo = GrpNo
            Else
                AxNo = AxisNo
            End If
            level1 = "N"
            data = SGobj(EnvNo).StatusQ(AxNo)
        Else
            level1 = "R"
            data = SGobj(EnvNo).StatusQ
        End If


        If data = "" Then
            GoTo Err_

        End If

        If IOobj.SGIOWrite(data) = False Then
            GoTo Err_

        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒待ち
        End If

        comm = ""
        If IOobj.SGIORead(comm) = False Then
            GoTo Err_

        End If

        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '2007/10/03 ３ミリ秒空ける。
            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                GoTo Err_

            End If
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '３ミリ秒空ける。
        End If
        ' An empty reply leaves the result at False; devices accepted by Check_Bio_Dev are checked
        ' in field 6 and all others in field 3, compared without case.
        If comm <> "" Then
            If Check_Bio_Dev(MarkType) Then
                data = SGobj(EnvNo).Get_Stage_Status(comm, 6, False)
            Else
                data = SGobj(EnvNo).Get_Stage_Status(comm, 3, False)
            End If

            If UCase(data) = level1 Then
                Check_Ready = True

            End If
        End If

        ' The access flag is released on the normal path too, because this method never calls the
        ' wait routines.
        Acc_Flg = False

        Exit Function

Err_:

        Acc_Flg = False
        Check_Ready = False
        Exit Function
COMPLETION:

    End Function
End Class
