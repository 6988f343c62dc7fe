' Loads a saved device file into device slot DevNo. The header line must carry the key "Program"
' and the application title, or the file is rejected. Each later line is a key and value pair:
' values go into DeviceList, into the EnvController, EnvKeisoku, EnvSeigyo and GraphicAxisCtl
' tables at the index `order`, or into the temporary RS1, GP1 and USB1 objects. After the file is
' closed, the other 32 slots are checked for the same interface and port, and the user is asked
' before anything is overwritten. The buffered communication settings are then copied into the
' shared RSobj, GPobj or USBobj entry chosen by Dev_IF and Dev_No. Any runtime error jumps to
' err1, which reports it and closes the file.
Option Strict Off
Option Explicit On

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

#Region "ReadDeviceFile"
    '機能：装置ファイルの読み込み
    Public Sub ReadDeviceFile(ByRef filename As String, ByRef DevNo As Short)
        ' Holds the MsgBox answer from the duplicate-port question, converted to Short so it can
        ' be compared with vbNo.
        Dim ret As Short
        Dim FileNum As Short
        Dim ReadLine As String
        Dim Convline() As String
        Dim Convcode As String
        Dim Code As String
        ' Row index into the Env tables and GraphicAxisCtl. It is only assigned when the Dev_kind
        ' line is read and is 0 until then.
        Dim order As Short
        Dim i As Short
        ' Decides whether the buffered communication settings are copied into the shared objects.
        ' It becomes False only when the user answers No to the overwrite question.
        Dim ret1 As Boolean
        ' Every runtime error below lands in err1, including a missing file, reading past the end,
        ' a failed CShort or an out-of-range array index.
        On Error GoTo err1
        ' RS1, GP1 and USB1 only collect settings while the file is read. The shared per-port
        ' objects are touched only after the duplicate check, so a refused overwrite leaves them
        ' unchanged.
        Dim RS1 As New SGRS232C
        RS1.RSobj = Me.SerialPort1
        Dim GP1 As New SGGPIB
        Dim USB1 As New sigma_usb32lib.USBClass
        ' FreeFile picks an unused file number, and the same number is used by every later read
        ' and close.
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
        Convcode = ""
        ' The first line is the header. On an empty file this read fails and control goes to err1
        ' instead of the format message.
        ReadLine = LineInput(FileNum)
        ' Afterwards Convline(0) holds the key, Convline(2) holds the sub-key or index for entries
        ' that have one, and Convcode holds the value.
        SeparateReadStrDev(ReadLine, Convline, Convcode)
        ' Or evaluates both tests, and either one rejects the file. InStr returns 0 when the title
        ' is missing, so the title may sit anywhere inside the header value but must be present.
        If Convline(0) <> "Program" Or InStr(Convcode, My.Application.Info.Title) = 0 Then
            If Langage Then
                MsgBox("装置ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The form of a device file is not right.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' This path leaves through Exit Sub rather than err1, so the file has to be closed
            ' here.
            FileClose(FileNum)
            ' No row is added for a rejected file, so the slot the caller claimed is freed again.
            DeviceList.Enable(DevNo) = False
            Exit Sub
        End If
        With DeviceList
            ' The loop runs until end of file. Keys that match no branch are skipped silently, so
            ' extra or unknown lines do no harm.
            Do Until EOF(FileNum)
                ' DoEvents keeps the form responsive during long files. It also lets other UI
                ' events run while DeviceList is only partly filled.
                System.Windows.Forms.Application.DoEvents()
                ReadLine = LineInput(FileNum)
                SeparateReadStrDev(ReadLine, Convline, Convcode)
                ' Keys are compared exactly and case-sensitively, so each one must match its
                ' spelling in the branches below.
                Code = Convline(0)
                If Code = "DeviceList.Enable" Then
                    ' With Option Strict Off, the string Convcode is converted implicitly to the
                    ' field's type. A value that cannot be converted raises an error that ends the
                    ' load in err1.
                    .Enable(DevNo) = Convcode
                ElseIf Code = "DeviceList.Dev_kind" Then
                    .Dev_kind(DevNo) = Convcode
                    ' The device kind selects the table: 1 takes a number from EnvController, 2
                    ' from EnvKeisoku, 3 from EnvSeigyo. Any other kind leaves Dev_Env(DevNo) at
                    ' its previous value.
                    Select Case .Dev_kind(DevNo)
                        Case 1
                            .Dev_Env(DevNo) = EnvController.Get_Num
                        Case 2
                            .Dev_Env(DevNo) = EnvKeisoku.Get_Num
                        Case 3
                            .Dev_Env(DevNo) = EnvSeigyo.Get_Num
                    End Select
                    ' Every later Env and GraphicAxisCtl line writes at this index, so the
                    ' Dev_kind line must come before them in the file. Lines above it write to row
                    ' 0. Nothing checks that a key belongs to the table chosen by the kind.
                    order = .Dev_Env(DevNo)
                ElseIf Code = "DeviceList.Dev_Mark" Then
                    .Dev_Mark(DevNo) = Convcode
                ElseIf Code = "DeviceList.Dev_Name" Then
                    .Dev_Name(DevNo) = Convcode
                ElseIf Code = "DeviceList.Dev_IF" Then
                    .Dev_IF(DevNo) = Convcode
                ElseIf Code = "DeviceList.Dev_No" Then
                    .Dev_No(DevNo) = Convcode
                ElseIf Code = "EnvController.Enable" Then
                    EnvController.Enable(order) = Convcode
                ElseIf Code = "EnvController.ControllerType" Then
                    EnvController.ControllerType(order) = Convcode
                ElseIf Code = "EnvController.AxisNum" Then
                    EnvController.AxisNum(order) = Convcode
                ElseIf Code = "EnvController.Connect" Then
                    ' Per-axis entries read the axis index from Convline(2). For example, a
                    ' MaxSpeed line with index 2 and value 5000 sets EnvController.MaxSpeed(order,
                    ' 2). A non-numeric index fails in CShort and jumps to err1.
                    i = CShort(Convline(2))
                    EnvController.Connect(order, i) = Convcode
                ElseIf Code = "EnvController.AxisName" Then
                    i = CShort(Convline(2))
                    EnvController.AxisName(order, i) = Convcode
                ElseIf Code = "EnvController.MaxSpeed" Then
                    i = CShort(Convline(2))
                    EnvController.MaxSpeed(order, i) = Convcode
                ElseIf Code = "EnvController.MinSpeed" Then
                    i = CShort(Convline(2))
                    EnvController.MinSpeed(order, i) = Convcode
                ElseIf Code = "EnvController.RateSpeed" Then
                    i = CShort(Convline(2))
                    EnvController.RateSpeed(order, i) = Convcode
                ElseIf Code = "EnvController.Range" Then
                    i = CShort(Convline(2))
                    EnvController.Range(order, i) = Convcode
                ElseIf Code = "EnvController.PulseRate" Then
                    i = CShort(Convline(2))
                    EnvController.PulseRate(order, i) = Convcode
                ElseIf Code = "EnvController.Unit" Then
                    i = CShort(Convline(2))
                    EnvController.unit(order, i) = Convcode
                ElseIf Code = "EnvController.DefaultPulse" Then
                    i = CShort(Convline(2))
                    EnvController.DefaultPulse(order, i) = Convcode
                ElseIf Code = "EnvController.Speed1" Then
                    i = CShort(Convline(2))
                    EnvController.Speed1(order, i) = Convcode
                ElseIf Code = "EnvController.Speed2" Then
                    i = CShort(Convline(2))
                    EnvController.Speed2(order, i) = Convcode
                ElseIf Code = "EnvController.Speed3" Then
                    i = CShort(Convline(2))
                    EnvController.Speed3(order, i) = Convcode
                ElseIf Code = "EnvController.Speed4" Then
                    i = CShort(Convline(2))
                    EnvController.Speed4(order, i) = Convcode
                ElseIf Code = "EnvController.RevDiv" Then
                    i = CShort(Convline(2))
                    EnvController.RevDiv(order, i) = Convcode
                ElseIf Code = "EnvController.Resolution" Then
                    i = CShort(Convline(2))
                    EnvController.Resolution(order, i) = Convcode
                ElseIf Code = "EnvController.LsLev" Then
                    i = CShort(Convline(2))
                    EnvController.LsLev(order, i) = Convcode
                ElseIf Code = "EnvController.RevOrigin" Then
                    i = CShort(Convline(2))
                    EnvController.RevOrigin(order, i) = Convcode
                ElseIf Code = "EnvController.Hosei" Then
                    ' Entries without a second field are stored once per row and do not read
                    ' Convline(2).
                    EnvController.Hosei(order) = Convcode
                ElseIf Code = "EnvController.AnsMode" Then
                    EnvController.AnsMode(order) = Convcode
                ElseIf Code = "EnvController.StopTimeOut" Then
                    EnvController.StopTimeOut(order) = Convcode
                ElseIf Code = "EnvController.CmdTimeOut" Then
                    EnvController.CmdTimeOut(order) = Convcode
                ElseIf Code = "EnvController.Test_Str" Then
                    EnvController.Test_Str(order) = Convcode
                ElseIf Code = "EnvController.Check_Mode" Then
                    EnvController.Check_Mode(order) = Convcode
                ElseIf Code = "EnvController.Check_Str" Then
                    EnvController.Check_Str(order) = Convcode
                ElseIf Code = "EnvController.Pitch" Then
                    i = CShort(Convline(2))
                    EnvController.Pitch(order, i) = Convcode
                ElseIf Code = "EnvController.Dist" Then
                    i = CShort(Convline(2))
                    EnvController.Dist(order, i) = Convcode
                ElseIf Code = "EnvController.Turn" Then
                    i = CShort(Convline(2))
                    EnvController.Turn(order, i) = Convcode
                ElseIf Code = "EnvController.SetPos" Then
                    i = CShort(Convline(2))
                    EnvController.SetPos(order, i) = Convcode
                ElseIf Code = "EnvController.Sync" Then
                    i = CShort(Convline(2))
                    EnvController.Sync(order, i) = Convcode
                ElseIf Code = "EnvController.Trigger" Then
                    EnvController.Trigger(order) = Convcode
                ElseIf Code = "EnvController.IOsign" Then
                    EnvController.IOsign(order) = Convcode
                ElseIf Code = "EnvController.IOmode" Then
                    EnvController.IOmode(order) = Convcode
                ElseIf Code = "EnvController.ExePoint" Then
                    i = CShort(Convline(2))
                    EnvController.ExePoint(order, i) = Convcode
                ElseIf Code = "EnvController.ExeCurrent" Then
                    i = CShort(Convline(2))
                    EnvController.ExeCurrent(order, i) = Convcode
                ElseIf Code = "EnvController.ExeTurn" Then
                    i = CShort(Convline(2))
                    EnvController.ExeTurn(order, i) = Convcode
                ElseIf Code = "EnvController.ExeDir" Then
                    i = CShort(Convline(2))
                    EnvController.ExeDir(order, i) = Convcode
                ElseIf Code = "EnvController.ExeBit" Then
                    EnvController.ExeBit(order) = Convcode
                ElseIf Code = "EnvController.ExeIniPos" Then
                    i = CShort(Convline(2))
                    EnvController.ExeIniPos(order, i) = Convcode
                ElseIf Code = "EnvController.ExeCPos" Then
                    i = CShort(Convline(2))
                    EnvController.ExeCPos(order, i) = Convcode
                ElseIf Code = "EnvController.Hokan" Then
                    EnvController.Hokan(order) = Convcode
                ElseIf Code = "EnvKeisoku.Enable" Then
                    EnvKeisoku.Enable(order) = Convcode
                ElseIf Code = "EnvKeisoku.Wrt_Str" Then
                    EnvKeisoku.Wrt_Str(order) = Convcode
                ElseIf Code = "EnvKeisoku.Red_Str" Then
                    EnvKeisoku.Red_Str(order) = Convcode
                ElseIf Code = "EnvKeisoku.Data_Div" Then
                    EnvKeisoku.Data_Div(order) = Convcode
                ElseIf Code = "EnvKeisoku.Edit_Enable" Then
                    EnvKeisoku.Edit_Enable(order) = Convcode
                ElseIf Code = "EnvKeisoku.Edit_Start" Then
                    EnvKeisoku.Edit_Start(order) = Convcode
                ElseIf Code = "EnvKeisoku.Edit_Length" Then
                    EnvKeisoku.Edit_Length(order) = Convcode
                ElseIf Code = "EnvKeisoku.Retry_Num" Then
                    EnvKeisoku.Retry_Num(order) = Convcode
                ElseIf Code = "EnvKeisoku.Retry_Interval" Then
                    EnvKeisoku.Retry_Interval(order) = Convcode
                ElseIf Code = "EnvKeisoku.Dummy_Num" Then
                    EnvKeisoku.Dummy_Num(order) = Convcode
                ElseIf Code = "EnvKeisoku.Test_Str" Then
                    EnvKeisoku.Test_Str(order) = Convcode
                ElseIf Code = "EnvKeisoku.Check_Mode" Then
                    EnvKeisoku.Check_Mode(order) = Convcode
                ElseIf Code = "EnvKeisoku.Check_Str" Then
                    EnvKeisoku.Check_Str(order) = Convcode
                ElseIf Code = "EnvKeisoku.Sep_Str" Then
                    EnvKeisoku.Sep_Str(order) = Convcode
                ElseIf Code = "EnvKeisoku.Read_Wait" Then
                    EnvKeisoku.Read_Wait(order) = Convcode
                ElseIf Code = "EnvSeigyo.Enable" Then
                    EnvSeigyo.Enable(order) = Convcode
                ElseIf Code = "EnvSeigyo.Wrt_Str" Then
                    EnvSeigyo.Wrt_Str(order) = Convcode
                ElseIf Code = "EnvSeigyo.Red_Str" Then
                    EnvSeigyo.Red_Str(order) = Convcode
                ElseIf Code = "EnvSeigyo.Wait_Time" Then
                    EnvSeigyo.Wait_Time(order) = Convcode
                ElseIf Code = "EnvSeigyo.Test_Str" Then
                    EnvSeigyo.Test_Str(order) = Convcode
                ElseIf Code = "EnvSeigyo.Check_Mode" Then
                    EnvSeigyo.Check_Mode(order) = Convcode
                ElseIf Code = "EnvSeigyo.Check_Str" Then
                    EnvSeigyo.Check_Str(order) = Convcode
                ElseIf Code = "RSobj" Then
                    Select Case Convline(2)
                        Case "ComPort"
                            RS1.CommPort = Convcode
                        Case "DTREnable"
                            RS1.DTREnable = Convcode
                        Case "EOFEnable"
                            RS1.EOFEnable = Convcode
                        Case "Handshaking"
                            ' Handshaking is the only RSobj setting converted explicitly. The
                            ' other RSobj settings rely on implicit conversion.
                            RS1.Handshaking = CShort(Convcode)
                        Case "InBufferSize"
                            RS1.InBufferSize = Convcode
                        Case "InputMode"
                            RS1.IO_InputMode = Convcode
                        Case "NullDiscard"
                            RS1.NullDiscard = Convcode
                        Case "OutBufferSize"
                            RS1.OutBufferSize = Convcode
                        Case "ParityReplace"
                        Case "RThreshold"
                            RS1.RThreshold = Convcode
                        Case "RTSEnable"
                            RS1.RTSEnable = Convcode
                        Case "Baudrate"
                            RS1.Baudrate = Convcode
                        Case "Parity"
                            RS1.Parity = Convcode
                        Case "DataBit"
                            RS1.DataBit = Convcode
                        Case "StopBit"
                            RS1.StopBit = Convcode
                        Case "Delimiter"
                            ' The words CRLF, CR and LF are turned into the matching control
                            ' characters. Any other text is used as the delimiter exactly as
                            ' written, so a file value of "CR" becomes a single carriage return.
                            Select Case Convcode
                                Case "CRLF"
                                    RS1.Delimiter = vbCrLf
                                Case "CR"
                                    RS1.Delimiter = vbCr
                                Case "LF"
                                    RS1.Delimiter = vbLf
                                Case Else
                                    RS1.Delimiter = Convcode
                            End Select
                        Case "TimeOut"
                            RS1.TimeOut = Convcode
                    End Select
                ElseIf Code = "GPobj" Then
                    ' GPobj lines use the same sub-key scheme as RSobj but fill GP1.
                    Select Case Convline(2)
                        Case "Address"
                            GP1.Address = Convcode
                        Case "Index"
                            GP1.Index = Convcode
                        Case "Address2"
                            GP1.Address2 = Convcode
                        Case "TimeOut"
                            GP1.TimeOut = Convcode
                        Case "EOI"
                            GP1.EOI = Convcode
                        Case "EOS"
                            GP1.EOS = Convcode
                        Case "Delimiter"
                            ' The delimiter mapping matches the RSobj branch, so both interfaces
                            ' read these words the same way.
                            Select Case Convcode
                                Case "CRLF"
                                    GP1.Delimiter = vbCrLf
                                Case "CR"
                                    GP1.Delimiter = vbCr
                                Case "LF"
                                    GP1.Delimiter = vbLf
                                Case Else
                                    GP1.Delimiter = Convcode
                            End Select
                    End Select
                ElseIf Code = "USBobj" Then
                    ' USB settings are converted to Short explicitly. A value outside the Short
                    ' range fails and jumps to err1.
                    Select Case Convline(2)
                        Case "ID"
                            USB1.ID = CShort(Convcode)
                        Case "TimeOut"
                            USB1.TimeOut = CShort(Convcode)
                    End Select
                ElseIf Code = "GraphicAxisCtl.Enable" Then
                    ' GraphicAxisCtl also uses `order`, the same row number as the device's Env
                    ' table.
                    GraphicAxisCtl.Enable(order) = Convcode
                ElseIf Code = "GraphicAxisCtl.AxisCtlType" Then
                    GraphicAxisCtl.AxisCtlType(order) = Convcode
                ElseIf Code = "GraphicAxisCtl.Axis" Then
                    i = CShort(Convline(2))
                    GraphicAxisCtl.Axis(order, i) = Convcode
                ElseIf Code = "GraphicAxisCtl.Area" Then
                    i = CShort(Convline(2))
                    GraphicAxisCtl.Area(order, i) = Convcode
                ElseIf Code = "GraphicAxisCtl.Grid" Then
                    GraphicAxisCtl.Grid(order) = Convcode
                ElseIf Code = "GraphicAxisCtl.Dir" Then
                    i = CShort(Convline(2))
                    ' The file key is Dir, but the value is stored in AxisDir.
                    GraphicAxisCtl.AxisDir(order, i) = Convcode
                ElseIf Code = "GraphicAxisCtl.GridInterval" Then
                    GraphicAxisCtl.GridInterval(order) = Convcode
                ElseIf Code = "GraphicAxisCtl.Snap" Then
                    GraphicAxisCtl.Snap(order) = Convcode
                ElseIf Code = "GraphicAxisCtl.MemoryNum" Then
                    GraphicAxisCtl.MemoryNum(order) = Convcode
                ElseIf Code = "GraphicAxisCtl.GridColor" Then
                    GraphicAxisCtl.GridColor(order) = Convcode
                ElseIf Code = "GraphicAxisCtl.GridJikuColor" Then
                    GraphicAxisCtl.GridJikuColor(order) = Convcode
                ElseIf Code = "GraphicAxisCtl.AreaBackColor" Then
                    GraphicAxisCtl.AreaBackColor(order) = Convcode
                End If
            Loop
        End With
        ' The file is closed before the duplicate check, so it is not held open while the question
        ' dialog waits.
        FileClose(FileNum)
        With DeviceList
            ret1 = True
            ' Slots 1 through 32 are scanned, skipping the slot being loaded. Only enabled slots
            ' count, and the first match stops the scan, so the question is asked at most once.
            For i = 1 To 32
                If i <> DevNo Then
                    If .Enable(i) Then
                        ' Two devices clash when both the interface kind and the port number
                        ' match. Those two values select the same shared entry in RSobj, GPobj or
                        ' USBobj.
                        If .Dev_IF(i) = .Dev_IF(DevNo) And .Dev_No(i) = .Dev_No(DevNo) Then
                            ' The new device takes the state of the device already using the port.
                            ' This happens before the question, so it applies whichever answer the
                            ' user gives.
                            .Dev_State(DevNo) = .Dev_State(i)
                            If Langage Then
                                ret = CShort(MsgBox("インターフェイス、接続先は既に使用されています。通信設定を上書きしますか？", CType(vbQuestion + vbYesNo, MsgBoxStyle), My.Application.Info.Title))
                            Else
                                ret = CShort(MsgBox("The interface and the port are already used. Is a communication setup overwritten?", CType(vbQuestion + vbYesNo, MsgBoxStyle), My.Application.Info.Title))
                            End If
                            ' Answering No keeps the existing communication settings. The device
                            ' data and Env rows read from the file stay loaded either way.
                            If ret = vbNo Then
                                ret1 = False
                            End If
                            Exit For
                        End If
                    End If
                End If
            Next
            ' When no other slot uses the port, ret1 stays True and the settings are applied
            ' without asking.
            If ret1 Then
                ' Dev_IF 1 fills RSobj, 2 fills GPobj and 3 fills USBobj, each at index
                ' Dev_No(DevNo). Other values apply no communication settings.
                Select Case .Dev_IF(DevNo)
                    Case 1
                        ' The port is closed before its settings change, so the new values are
                        ' used when it is next opened.
                        RSobj(.Dev_No(DevNo)).SGIOClose()
                        RSobj(.Dev_No(DevNo)).CommPort = RS1.CommPort
                        RSobj(.Dev_No(DevNo)).DTREnable = RS1.DTREnable
                        RSobj(.Dev_No(DevNo)).EOFEnable = RS1.EOFEnable
                        RSobj(.Dev_No(DevNo)).Handshaking = RS1.Handshaking
                        RSobj(.Dev_No(DevNo)).InBufferSize = RS1.InBufferSize
                        RSobj(.Dev_No(DevNo)).IO_InputMode = RS1.IO_InputMode
                        RSobj(.Dev_No(DevNo)).NullDiscard = RS1.NullDiscard
                        RSobj(.Dev_No(DevNo)).OutBufferSize = RS1.OutBufferSize
                        RSobj(.Dev_No(DevNo)).ParityReplace = RS1.ParityReplace
                        RSobj(.Dev_No(DevNo)).RThreshold = RS1.RThreshold
                        RSobj(.Dev_No(DevNo)).RTSEnable = RS1.RTSEnable
                        RSobj(.Dev_No(DevNo)).Baudrate = RS1.Baudrate
                        RSobj(.Dev_No(DevNo)).Parity = RS1.Parity
                        RSobj(.Dev_No(DevNo)).DataBit = RS1.DataBit
                        RSobj(.Dev_No(DevNo)).StopBit = RS1.StopBit
                        RSobj(.Dev_No(DevNo)).Delimiter = RS1.Delimiter
                        RSobj(.Dev_No(DevNo)).TimeOut = RS1.TimeOut
                    Case 2
                        ' GPobj is closed only when it reports an open state, while RSobj and
                        ' USBobj are closed unconditionally.
                        If GPobj(.Dev_No(DevNo)).IO_Open_State Then
                            GPobj(.Dev_No(DevNo)).SGIOClose()
                        End If
                        GPobj(.Dev_No(DevNo)).Address = GP1.Address
                        GPobj(.Dev_No(DevNo)).Index = GP1.Index
                        GPobj(.Dev_No(DevNo)).Address2 = GP1.Address2
                        GPobj(.Dev_No(DevNo)).TimeOut = GP1.TimeOut
                        GPobj(.Dev_No(DevNo)).EOI = GP1.EOI
                        GPobj(.Dev_No(DevNo)).EOS = GP1.EOS
                        GPobj(.Dev_No(DevNo)).Delimiter = GP1.Delimiter
                    Case 3
                        'dll切断処理
                        USBobj(.Dev_No(DevNo)).SGIOClose()
                        'objクラス代入
                        USBobj(.Dev_No(DevNo)).ID = USB1.ID
                        USBobj(.Dev_No(DevNo)).TimeOut = USB1.TimeOut
                End Select
            End If
        End With
        ' This stops the normal path from running on into the error handler.
        Exit Sub
err1:
        If Langage Then
            ' The message shows Err.Number and Err.Description to identify the failing step.
            MsgBox("装置ファイルの読み込みでエラーが発生しました。" & vbCrLf & vbCrLf & "(ReadDeviceFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("The error occurred in loading a device file." & vbCrLf & vbCrLf & "(ReadDeviceFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        ' The handler only closes the file. Enable(DevNo) and any values already read stay as they
        ' are, unlike the header-rejection path.
        FileClose(FileNum)
    End Sub
#End Region
End Class
