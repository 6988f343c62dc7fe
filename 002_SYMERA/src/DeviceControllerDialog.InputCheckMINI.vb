' Validates the MINI axis grid: each axis column marked as in use is checked for decimal places,
' axis name, speeds, pitch, distance, pitch-and-distance consistency and turn count, then the
' speeds of columns 2 and 3 are checked against each other and row 13 goes to CheckUseHokan. The
' first failing cell is flagged through CheckInputErr and False is returned, so only one problem
' is reported per call. The fields d_MaxVal and d_MinVal are set here just before the pitch and
' distance checks run.
Imports NationalInstruments.NI4882
Imports sigma_usb32lib

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form
#Region "変数定義"

    '座標チェック用
#End Region

    '機能     : MINIテーブルの入力チェック
    '返り値   : True = 入力OK/False = 入力ｴﾗｰあり
    Private Function CheckInputMINI() As Boolean
        ' Any runtime error jumps to Err_Renamed, which shows the error and returns False.
        On Error GoTo Err_Renamed
        'FGridMINI表データをチェック
        Dim i_row, i_col, sf As Short
        ' Only the Exit Function path keeps this True; every failure returns False explicitly.
        CheckInputMINI = True

        Dim b_syu As Boolean
        Dim st_MaxVal As Decimal
        Dim st_Byte As Decimal
        Dim st_Pitch1 As Decimal
        Dim d_Max1 As Boolean
        Dim i As Short

        With FGridMINI
            ' Columns 0 and 1 are skipped, so each remaining column is one axis and there are
            ' ColumnCount - 2 axes.
            For i_col = 2 To .ColumnCount - 1
                ' Both the Japanese literal and the resource string are accepted, so the check
                ' works in either language.
                If .Item(i_col, 1).Value = "使用する" Or .Item(i_col, 1).Value = My.Resources.str564 Then
                    'ピッチ／1パルスの小数点以下桁数チェック
                    If .Item(i_col, 4).Value = "μｍ" Or .Item(i_col, 4).Value = My.Resources.str195 Then
                        ' i is the decimal count taken from pitch-per-pulse (row 3); move pitch
                        ' (row 10) and distance (row 11) may not have more decimals than that.
                        i = GetSyosuKeta(.Item(i_col, 3).Value)
                        sf = CheckSyosuKeta(.Item(i_col, 10).Value, i)
                        If Not sf Then
                            ' Langage True selects the Japanese message text.
                            If Langage Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & i & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & i, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridMINI, 10, i_col)
                            Return False
                        End If
                        sf = CheckSyosuKeta(.Item(i_col, 11).Value, i)
                        If Not sf Then
                            If Langage Then
                                MsgBox("移動距離：小数部は" & i & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & i, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridMINI, 11, i_col)
                            Return False
                        End If
                    End If

                    '１．軸名
                    If CheckAxisName(.Item(i_col, 2).Value) = False Then
                        CheckInputErr(FGridMINI, 2, i_col)
                        Return False
                    End If
                    '２．立ち上がり速度
                    '３．速度(複数行あり)
                    '４．立ち下がり速度
                    '５．動作速度
                    For i_row = 0 To 3
                        ' CheckSpeed_MINI signals an error with a True result, the opposite of
                        ' CheckPitch, CheckDist, CheckPitchDist and CheckTurn below.
                        sf = CheckSpeed_MINI(.Item(i_col, 5 + i_row).Value)
                        If sf Then
                            CheckInputErr(FGridMINI, 5 + i_row, i_col)
                            Return False
                        End If
                    Next

                    '６．チェック速度
                    sf = CheckSpeed_MINI(.Item(i_col, 9).Value)
                    If sf Then
                        CheckInputErr(FGridMINI, 9, i_col)
                        Return False
                    End If

                    If .Item(i_col, 4).Value = "μｍ" Or .Item(i_col, 4).Value = My.Resources.str195 Then
                        ' In μm the bound is scaled by pitch-per-pulse: with pitch 0.5, d_MaxVal =
                        ' 2097151 × 0.5 = 1048575.5 and d_MinVal becomes -1048575.5; in pulse
                        ' units the bounds are ±2097151.
                        st_MaxVal = 2097151
                        st_Pitch1 = Val(.Item(i_col, 3).Value)
                        st_Byte = st_MaxVal * st_Pitch1
                        d_MaxVal = CDbl(st_Byte)

                        b_syu = True
                        d_Max1 = False
                    Else
                        d_MaxVal = 2097151
                        b_syu = False
                        d_Max1 = True
                    End If
                    ' Here d_MinVal is always the negative of d_MaxVal.
                    st_MaxVal = d_MaxVal
                    st_Pitch1 = -1
                    st_Byte = st_MaxVal * st_Pitch1
                    d_MinVal = CDbl(st_Byte)

                    '７．ピッチ
                    sf = CheckPitch(.Item(i_col, 10).Value, b_syu, d_Max1, Val(.Item(i_col, 3).Value), Val(.Item(i_col, 11).Value))
                    If Not sf Then
                        CheckInputErr(FGridMINI, 10, i_col)
                        Return False
                    End If

                    If .Item(i_col, 4).Value = "μｍ" Or .Item(i_col, 4).Value = My.Resources.str195 Then
                        ' Before the distance check, d_MinVal is replaced by the smallest step:
                        ' the pitch-per-pulse in μm, or 1 in pulse units.
                        d_MinVal = Val(.Item(i_col, 3).Value)
                    Else
                        d_MinVal = 1
                    End If

                    '８．距離
                    sf = CheckDist(.Item(i_col, 11).Value, d_Max1)
                    If Not sf Then
                        CheckInputErr(FGridMINI, 11, i_col)
                        Return False
                    End If

                    'ピッチ＆距離の整合性チェック
                    sf = CheckPitchDist(.Item(i_col, 10).Value, .Item(i_col, 11).Value)
                    If Not sf Then
                        CheckInputErr(FGridMINI, 10, i_col)
                        Return False
                    End If

                    '１１．ターン数
                    sf = CheckTurn(.Item(i_col, 12).Value, .ColumnCount - 2)
                    If Not sf Then
                        CheckInputErr(FGridMINI, 12, i_col)
                        Return False
                    End If
                End If
            Next

            '２．速度(複数行あり)
            For i_row = 0 To 3
                sf = CheckSpeed_MINI2(.Item(2, 5 + i_row).Value, .Item(3, 5 + i_row).Value)
                If sf Then
                    CheckInputErr(FGridMINI, 5 + i_row, 2)
                    Return False
                End If
            Next

            sf = CheckSpeed_MINI2(.Item(2, 9).Value, .Item(3, 9).Value)
            If sf Then
                CheckInputErr(FGridMINI, 9, 2)
                Return False
            End If
        End With

        ' Row 13 is checked last; a failure returns False without calling CheckInputErr here.
        sf = CheckUseHokan(FGridMINI, 13)
        If Not sf Then
            Return False
        End If
        ' Exit Function keeps the success path from falling into the error handler and returns the
        ' True set at the start.
        Exit Function
Err_Renamed:
        ' The message puts the form caption and method name before the error number and
        ' description.
        MsgBox("[" & Me.Text & " CheckInputMINI]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Return False
    End Function

End Class
