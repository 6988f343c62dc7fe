' Validates the dialog's entered values. Each Check function reads the raw text with Val, tests it
' against a range (often the shared d_MinVal/d_MaxVal), shows an exclamation message in Japanese
' or in resource text depending on Langage, and returns False on failure. SeparateSpeed splits a
' speed string of the form S<min>F<max>R<rate> into its parts. CheckInputErr returns focus to a
' grid cell and reruns the input preparation routine chosen by d_GridType. CheckTurnAll and
' CheckUseHokan compare values across the axis columns, treating an axis as in use when row 1
' holds the "使用する" text or its resource equivalent.
Option Strict Off
Option Explicit On

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    '速度入力文字列の分離
    'パラメータ：調査する文字列
    '          ：最低速度を返す
    '          ：最高速度を返す
    '          ：動作速度を返す
    '戻り値   ：True  : 全データ採取成功
    '          ：False : 採取失敗
    Private Function SeparateSpeed(ByRef SpeedStr As String, ByRef MinStr As String, ByRef MaxStr As String, ByRef RateStr As String) As Boolean
        ' StartAddr and ToAddr hold the 1-based positions of "F" and "R" as returned by InStr,
        ' where 0 means not found.
        Dim StartAddr, ToAddr As Short
        Dim WorkStr As String

        ' Starts as True; every failure sets False and exits at once, so reaching the end means
        ' all three parts were extracted.
        SeparateSpeed = True
        WorkStr = SpeedStr
        ' Empty input, or a first character other than "S", fails before any output argument is
        ' written.
        If StrComp(WorkStr, "") = 0 Then
            SeparateSpeed = False : Exit Function
        Else
            If StrComp(Mid(WorkStr, 1, 1), "S") <> 0 Then
                SeparateSpeed = False : Exit Function
            Else
                MinStr = ""
                ' The search for "F" starts at position 2, past the leading "S". Example
                ' "S100F2000R50": F is at 5, so MinStr = Mid(text, 2, 3) = "100".
                StartAddr = InStr(2, WorkStr, "F") : If StartAddr = 0 Then
                    SeparateSpeed = False : Exit Function
                Else
                    MinStr = Mid(WorkStr, 2, CInt(StartAddr - 2))
                    MaxStr = ""
                    ' "R" is searched only after the F, giving 10 in the example. If no R is
                    ' found, MinStr has already been set and MaxStr is left empty.
                    ToAddr = InStr(StartAddr + 1, WorkStr, "R") : If ToAddr = 0 Then
                        SeparateSpeed = False : Exit Function
                    Else
                        ' For the example, MaxStr = Mid(text, 6, 10 - 5 - 1) = "2000".
                        MaxStr = Mid(WorkStr, StartAddr + 1, ToAddr - StartAddr - 1)
                        ' RateStr takes the Len - ToAddr characters after R, here 12 - 10 = 2,
                        ' giving "50". The parts are not tested for being numeric, so "SFR"
                        ' returns True with three empty strings.
                        RateStr = Mid(WorkStr, ToAddr + 1, Len(WorkStr) - ToAddr)
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' The DataGridView indexer takes column first, so Col comes before Row. After focusing, the
    ''' matching ReadyInput routine is called; types 2 and 6 share one routine, and any other value,
    ''' such as 7, calls none.
    ''' </summary>
    Private Sub CheckInputErr(ByRef Grid As System.Windows.Forms.DataGridView, ByRef Row As Short, ByRef Col As Short)

        Grid.CurrentCell = Grid(Col, Row) ' = set focus 
        Grid.Focus()

        Select Case d_GridType
            Case 1
                Call ReadyInputMINI()
            Case 2, 6
                Call ReadyInputCSG()
            Case 3
                Call ReadyInput102()
            Case 4
                Call ReadyInput2XX()
            Case 5
                Call ReadyInputMS()
            Case 8
                Call ReadyInputOMEC()
        End Select

    End Sub

    ''' <summary>
    ''' Only the empty string is rejected; any other text, including a space, passes.
    ''' </summary>
    Private Function CheckAxisName(ByRef Txt As String) As Boolean

        CheckAxisName = True

        If StrComp(Txt, "") = 0 Then

            If Langage = True Then
                MsgBox("軸名称：文字列", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1004, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If

            CheckAxisName = False

        End If

    End Function

    Private Function CheckPulseRate(ByRef Txt As String) As Boolean

        CheckPulseRate = True

        ' Val reads only the leading numeric part, so non-numeric text gives 0 and fails the lower
        ' bound. Both ends, 0.00001 and 1000000, are accepted.
        If Val(Txt) < 0.00001 Or Val(Txt) > 1000000 Then

            If Langage = True Then
                MsgBox("1ﾊﾟﾙｽ移動量：0.00001～1000000", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1008 & " : 0.00001 -> 1000000", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If

            CheckPulseRate = False

        End If
    End Function

    ''' <summary>
    ''' The pitch is first range-checked in one of two ways chosen by PeriodChk, then checked for a
    ''' decimal point (pulse units only) or else against Dist; the first failure shows one message
    ''' and returns False.
    ''' </summary>
    Private Function CheckPitch(ByRef Txt As String, ByRef BaiChk As Boolean, ByRef PeriodChk As Boolean, ByRef PulseRate As Double, ByRef Dist As Double) As Boolean

        Dim strTmp() As String

        CheckPitch = True

        If PeriodChk = True Then     'ピッチの単位がパルスのとき

            ' Pulse units: a single inclusive band from d_MinVal to d_MaxVal.
            If Val(Txt) < d_MinVal Or Val(Txt) > d_MaxVal Then

                If Langage = True Then
                    MsgBox("移動ﾋﾟｯﾁ：" & d_MinVal & "～" & d_MaxVal, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    ' With Option Strict Off, assigning the numeric limits to String elements
                    ' converts them to text.
                    ReDim strTmp(4)
                    strTmp(0) = My.Resources.str556
                    strTmp(1) = " : "
                    strTmp(2) = d_MinVal
                    strTmp(3) = " -> "
                    strTmp(4) = d_MaxVal
                    MsgBox(strTmp(0) & strTmp(1) & strTmp(2) & strTmp(3) & strTmp(4), MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If

                CheckPitch = False
                Exit Function

            End If

        Else

            ' Otherwise the value is accepted in either of two bands, d_MinVal..-PulseRate or
            ' PulseRate..d_MaxVal, so magnitudes below one pulse's travel fail. Example: d_MinVal
            ' -100, d_MaxVal 100, PulseRate 0.5: 0.2 fails both bands, while -3 passes the first.
            If (Val(Txt) < d_MinVal Or Val(Txt) > PulseRate * -1) And (Val(Txt) < PulseRate Or Val(Txt) > d_MaxVal) Then

                If Langage = True Then
                    MsgBox("移動ﾋﾟｯﾁ：" & d_MinVal & "～" & PulseRate * -1 & " " & PulseRate & "～" & d_MaxVal, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    ReDim strTmp(8)
                    strTmp(0) = My.Resources.str556
                    strTmp(1) = " : "
                    strTmp(2) = d_MinVal
                    strTmp(3) = " -> "
                    strTmp(4) = PulseRate * -1
                    strTmp(5) = " "
                    strTmp(6) = PulseRate
                    strTmp(7) = " -> "
                    strTmp(8) = d_MaxVal
                    MsgBox(strTmp(0) & strTmp(1) & strTmp(2) & strTmp(3) & strTmp(4) & strTmp(5) & strTmp(6) & strTmp(7) & strTmp(8), MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If

                CheckPitch = False
                Exit Function

            End If

        End If

        '入力値が整数か調べる
        If PeriodChk = True And InStr(Txt, ".") <> 0 Then

            ' Reached when pulse units are set and the text contains a decimal point; "5.0" fails
            ' even though its value is whole.
            If Langage = True Then
                MsgBox("移動ﾋﾟｯﾁ：" & d_MinVal & "～" & d_MaxVal & " (整数)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                ReDim strTmp(6)
                strTmp(0) = My.Resources.str556
                strTmp(1) = " : "
                strTmp(2) = d_MinVal
                strTmp(3) = " -> "
                strTmp(4) = d_MaxVal
                strTmp(5) = " "
                strTmp(6) = My.Resources.str1009
                MsgBox(strTmp(0) & strTmp(1) & strTmp(2) & strTmp(3) & strTmp(4) & strTmp(5) & strTmp(6), MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If

            CheckPitch = False

        ElseIf Math.Abs(Val(Txt)) > Dist Then

            ' Reached when the decimal-point test does not apply. In any unit the pitch's
            ' magnitude may not exceed Dist, so -30 fails when Dist is 20.
            If Langage = True Then
                MsgBox("移動ﾋﾟｯﾁ(絶対値)≦移動距離", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1010, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If

            CheckPitch = False

        End If

    End Function

    '================================================================================
    '機能      :移動距離チェック
    '
    '返り値    :True  : 正常
    '          :False : 異常
    '
    '機能説明  :移動距離の入力値のチェック
    '
    '備考      :
    '
    '================================================================================
    Private Function CheckDist(ByRef Txt As String, ByRef PeriodChk As Boolean) As Boolean
        ' One message is built up front because all three failure tests below show the same text.
        Dim strMsg As String
        CheckDist = True

        If Langage = True Then
            ' When the lower bound is exactly 0, the message adds the note about excluding 0,
            ' matching the second test below.
            If d_MinVal = 0 Then
                strMsg = "移動距離：" & d_MinVal & "～" & d_MaxVal & " (0を除く)"
            Else
                strMsg = "移動距離：" & d_MinVal & "～" & d_MaxVal
            End If
        Else
            If d_MinVal = 0 Then
                strMsg = My.Resources.str557 & " : " & d_MinVal & " -> " & d_MaxVal & " " & My.Resources.str1011
            Else
                strMsg = My.Resources.str557 & " : " & d_MinVal & " -> " & d_MaxVal
            End If
        End If

        ' Inclusive range test; non-numeric text reads as 0 through Val.
        If Val(Txt) < d_MinVal Or Val(Txt) > d_MaxVal Then
            MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDist = False
        ElseIf d_MinVal = 0 And Val(Txt) = d_MinVal Then
            MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDist = False
        ElseIf PeriodChk = True And InStr(Txt, ".") <> 0 Then
            MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDist = False
        End If
    End Function

    '================================================================================
    '機能      :移動距離、ピッチチェック
    '
    '返り値    :True  : 正常
    '          :False : 異常
    '
    '機能説明  :移動ポイント数のチェック
    '
    '備考      :
    '
    '================================================================================
    Private Function CheckPitchDist(ByRef TxtPitch As String, ByRef TxtDist As String) As Boolean
        Dim Kosuu As Double

        CheckPitchDist = True

        ' A zero pitch returns True without testing, which also keeps the division below from
        ' dividing by zero.
        If Val(TxtPitch) = 0 Then Exit Function
        ' Kosuu is the number of movement points. Distance 1000 with pitch 0.0001 gives
        ' 10,000,000, which passes; distance 1,000,000 with the same pitch gives 1e10, above the
        ' Integer maximum, and fails.
        Kosuu = Math.Abs(Val(TxtDist) / Val(TxtPitch))

        '2,147,483,647
        If Kosuu > 2147483647 Then
            If Langage = True Then
                MsgBox("移動ポイント数が多すぎます。" & vbCrLf & "(移動ピッチが移動距離に対して小さすぎます。)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1012 & vbCrLf & My.Resources.str1013, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If
            CheckPitchDist = False
        End If
    End Function

    Private Function CheckTurn(ByRef Txt As String, ByRef MaxVal As Short) As Boolean
        CheckTurn = True

        Dim strMsg As String
        If Langage = True Then
            strMsg = "順番：1～" & MaxVal
        Else
            strMsg = My.Resources.str558 & " : " & "1 -> " & MaxVal
        End If
        ' Text longer than one character fails before the range test, so "10" is rejected even
        ' when MaxVal is 10.
        If Len(Txt) > 1 Then
            MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckTurn = False
        ElseIf Val(Txt) < 1 Or Val(Txt) > MaxVal Then
            MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckTurn = False
        End If

    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '    ｸﾞﾘｯﾄﾞの全てのセルの内容が重複していたらmsgboxを表示する
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   Arg1 : ｸﾞﾘｯﾄﾞ(ActiveX)のオブジェクト
    '   Arg2 : 現在のグリッドポイント. 0<=POINT<=Rows-2
    '   Ret  :True
    '         False
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function CheckTurnAll(ByRef GridObj As Object, ByRef TurnGyo As Short) As Boolean
        ' TntIdxAry maps each order value to the axis column that holds it, and SiyouFlg marks the
        ' axis columns in use; index 0 of each starts unset.
        Dim i, j, MaxGyo As Short
        Dim TntIdxAry(4) As Short, MaxTntIdx As Short
        Dim SiyouFlg(4) As Boolean

        CheckTurnAll = True

        '２列目以降のデータがある列数を得る(結果:データのある列数の次)
        MaxGyo = GridObj.Cols - 2

        For j = 1 To 4 : TntIdxAry(j) = 0 : Next j
        For j = 1 To 4 : SiyouFlg(j) = False : Next j
        MaxTntIdx = 0

        '軸名称が空白の時、0:使用する　1:使用しない に設定されていたら、使用するを使用数としてカウント
        '       1:使用しない 以外の時は、使用する軸の設定時に順番をカスタムで設定とされている
        For i = 1 To MaxGyo '（この時、MaxGyo-1<=MaxTntIdxのはず）

            '  1997/9/29 β1-28E
            If GridObj.TextMatrix(1, i + 1) = "使用する" Or GridObj.TextMatrix(1, i + 1) = My.Resources.str564 Then
                ' MaxTntIdx counts the axes marked in use.
                MaxTntIdx = MaxTntIdx + 1
                SiyouFlg(i) = True
            End If

        Next i

        ' A second column with an order value already seen fails. Two blank cells both read as 0
        ' and therefore also count as a duplicate.
        For i = 1 To MaxGyo
            '  1997/9/29 β1-28E
            j = Val(GridObj.TextMatrix(TurnGyo, i + 1))
            If TntIdxAry(j) = 0 Then
                TntIdxAry(j) = i
            Else
                If Langage = True Then
                    MsgBox("順番：1～" & MaxGyo & "(異なる値)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str558 & " : " & "1 -> " & MaxGyo & "(Different value)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If
                CheckTurnAll = False
                Exit Function
            End If
        Next i

        ' Orders 1..MaxTntIdx must all sit on in-use axes. Example: axes 1 and 3 in use, orders
        ' 2,3,1 on columns 1..3: TntIdxAry(1)=3 and TntIdxAry(2)=1, both in use, so it passes. An
        ' order with no column leaves 0, and SiyouFlg(0) is False, so it fails.
        For i = 1 To MaxTntIdx
            If SiyouFlg(TntIdxAry(i)) = False Then
                If Langage = True Then
                    MsgBox("順番：1～" & MaxGyo & "(使用する軸から順に設定)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str558 & " : " & "1 -> " & MaxGyo & "(Set it sequentially from an axis to use)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If
                CheckTurnAll = False
                Exit For
            End If
        Next i

    End Function

    '20090821
    Private Function CheckUseHokan(ByRef GridObj As Object, ByRef RowNo As Short) As Boolean
        CheckUseHokan = True

        Dim TextBuf As String = ""
        Dim MaxGyo, i As Short
        Dim StrHokan As String = ""

        ' This grid is read through ColumnCount and Item(column, row).Value, unlike the TextMatrix
        ' calls in CheckTurnAll; both are late bound under Option Strict Off.
        MaxGyo = GridObj.ColumnCount - 2

        For i = 1 To MaxGyo '（この時、MaxGyo-1<=MaxTntIdxのはず）
            ' The first in-use axis with non-empty text in RowNo sets the reference value; a later
            ' in-use axis with different text marks a mismatch.
            If GridObj.Item(i + 1, 1).Value = "使用する" Or GridObj.Item(i + 1, 1).Value = My.Resources.str564 Then
                If TextBuf = "" Then
                    TextBuf = GridObj.Item(i + 1, RowNo).Value
                Else
                    If TextBuf <> GridObj.Item(i + 1, RowNo).Value Then
                        StrHokan = "ON"
                        Exit For
                    End If
                End If
            End If
        Next i

        ' A mismatch fails only when CmbHokan's first entry is selected; with any other selection
        ' the function returns True.
        If CmbHokan.SelectedIndex = 0 Then
            If StrHokan = "ON" Then
                If Langage = True Then
                    MsgBox("複数軸同時移動する場合は、各軸の「移動後の復帰」を同じ設定にしてください。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    MsgBox("When you move two or more axes simultaneously, similarly set up 'Return after movement' of each axis.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If
                CheckUseHokan = False
            End If
        End If

    End Function

End Class
