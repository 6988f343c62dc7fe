' Validates every grid column from index 2 whose row 1 says it is in use, with each column holding
' one axis's settings, before the dialog's values are accepted. It stops at the first bad cell: it
' shows a Japanese or English message according to Langage, passes the row and column to
' CheckInputErr, and returns False. The form fields d_MaxVal and d_MinVal are reassigned between
' the pitch and distance checks, so the order of those calls matters. A last check of row 16 runs
' across the whole grid once every column has passed.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports NationalInstruments.NI4882
Imports System.Runtime.InteropServices.Marshal


Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form
	
	Private Function CheckInput102() As Boolean
		Dim i, j, k As Short 'カウンタ
        Dim sVABuf As String = ""
        Dim sVHBuf As String = ""
        Dim sTurnBuf As String = ""
        Dim bTest As Boolean
        Dim bFlag As Boolean
        Dim bRet As Boolean = True

        Dim lRes As Short
        Dim Dec1, Dec2, Dec3 As Decimal
        ' Any runtime error jumps to the handler, which reports it. The function then ends without
        ' assigning a result, so it returns the Boolean default, False.
        On Error GoTo PreInputCheck_Err
        For i = 2 To FGrid102.ColumnCount - 1
            ' The cell is compared with both a literal and a resource string, so the check works
            ' whichever language's label the combo box holds.
            If (FGrid102(i, 1).Value = "使用する") Or (FGrid102(i, 1).Value = My.Resources.str564) Then 'コンボボックスの    '//2014-04-10
                '//-----小数点以下の桁数の制限-----↓↓↓2_42↓↓↓
                If FGrid102(i, 4).Value = "μｍ" Or FGrid102(i, 4).Value = My.Resources.str195 Then
                    ' The allowed number of decimal places for pitch and distance comes from the
                    ' per-pulse amount in row 3. CheckSyosuKeta returns -1 when the value is
                    ' within that limit.
                    k = GetSyosuKeta(FGrid102(i, 3).Value)
                    lRes = CheckSyosuKeta(FGrid102(i, 13).Value, k)
                    If lRes <> -1 Then
                        If Langage = True Then
                            MsgBox("移動ﾋﾟｯﾁ：小数部は" & k & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str556 & " : Decimal places is to " & k, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        CheckInputErr(FGrid102, 13, i)
                        Return False
                    End If
                    lRes = CheckSyosuKeta(FGrid102(i, 14).Value, k)
                    If lRes <> -1 Then
                        If Langage = True Then
                            MsgBox("移動距離：小数部は" & k & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str557 & " : Decimal places is to " & k, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        CheckInputErr(FGrid102, 14, i)
                        Return False
                    End If
                End If
                '//----------------------------------------------------------↑↑↑
                If CheckAxisName(FGrid102(i, 2).Value) = False Then
                    CheckInputErr(FGrid102, 2, i)
                    Return False
                End If

                If FGrid102(i, 4).Value = "μｍ" Or FGrid102(i, 4).Value = My.Resources.str195 Then
                    ' For the unit in row 4, only the per-pulse amounts 0.5, 1 and 2 are accepted.
                    Select Case Val(FGrid102(i, 3).Value)
                        Case 0.5, 1, 2
                        Case Else
                            If Langage = True Then
                                MsgBox("1ﾊﾟﾙｽ移動量：0.5 , 1 , 2", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1008 & " : 0.5 , 1 , 2", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid102, 3, i)
                            Return False
                    End Select
                End If
                For j = 0 To 3 'スピード
                    ' Each of rows 6 to 9 holds a speed string. It is split into three parts,
                    ' which CheckSpeed_102 then tests. A nonzero result marks that row.
                    If SeparateSpeed(FGrid102(i, 6 + j).Value, sVABuf, sVHBuf, sTurnBuf) = False Then
                        If Langage = True Then
                            MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        CheckInputErr(FGrid102, 6 + j, i)
                        Return False
                    End If
                    lRes = CheckSpeed_102(sVABuf, sVHBuf, sTurnBuf)
                    If lRes <> 0 Then
                        CheckInputErr(FGrid102, 6 + j, i)
                        Return False
                    End If
                Next
                lRes = CheckSpeed_102(FGrid102(i, 10).Value, FGrid102(i, 11).Value, FGrid102(i, 12).Value)
                If lRes <> 0 Then
                    ' Here the nonzero code from CheckSpeed_102 picks the cell: 1 gives row 10, 2
                    ' gives row 11 and 3 gives row 12.
                    CheckInputErr(FGrid102, lRes + 9, i)
                    Return False
                End If

                '---------------ここ有り-----
                '2015-11-08 加減速0対策
                If FGrid102(i, 4).Value = "μｍ" Or FGrid102(i, 4).Value = My.Resources.str195 Then
                    ' The upper limit scales with the per-pulse amount. For example, with 0.5,
                    ' d_MaxVal = 9999999 × 0.5 = 4999999.5, and d_MinVal below becomes -4999999.5.
                    ' For other units the limits are ±9999999.
                    Dec1 = 9999999D
                    Dec2 = Val(FGrid102(i, 3).Value)
                    Dec3 = Dec1 * Dec2
                    d_MaxVal = Dec3
                    ' bTest and bFlag are always opposite. They are passed to CheckPitch, and
                    ' bFlag is also passed to CheckDist.
                    bTest = True
                    bFlag = False
                Else
                    d_MaxVal = 9999999D
                    bTest = False
                    bFlag = True
                End If
                Dec1 = d_MaxVal
                Dec2 = -1
                Dec3 = Dec1 * Dec2
                d_MinVal = Dec3


                '-----------------------------------------------
                '//移動ピッチチェック2007/05/10
                lRes = CheckPitch(FGrid102(i, 13).Value, bTest, bFlag, Val(FGrid102(i, 3).Value), Val(FGrid102(i, 14).Value))
                If lRes <> -1 Then
                    CheckInputErr(FGrid102, 13, i)
                    Return False
                End If

                ' d_MinVal is replaced after the pitch check and before the distance check. It
                ' becomes the per-pulse amount, for example 0.5, or 1 for other units.
                If FGrid102(i, 4).Value = "μｍ" Or FGrid102(i, 4).Value = My.Resources.str195 Then
                    d_MinVal = Val(FGrid102(i, 3).Value)
                Else
                    d_MinVal = 1
                End If

                lRes = CheckDist(FGrid102(i, 14).Value, bFlag)
                If lRes <> -1 Then
                    CheckInputErr(FGrid102, 14, i)
                    Return False
                End If

                '//移動ピッチと移動量の関係
                lRes = CheckPitchDist(FGrid102(i, 13).Value, FGrid102(i, 14).Value)
                If lRes <> -1 Then
                    CheckInputErr(FGrid102, 13, i)
                    Return False
                End If

                ' ColumnCount - 2 equals the number of axis columns, because the loop starts at
                ' column 2.
                lRes = CheckTurn(FGrid102(i, 15).Value, FGrid102.ColumnCount - 2)    '周回
                If lRes <> -1 Then
                    CheckInputErr(FGrid102, 15, i)
                    Return False
                End If

            End If
        Next i
        ' The row 16 check runs only after all columns pass. On failure this function shows no
        ' message and calls no CheckInputErr of its own.
        lRes = CheckUseHokan(FGrid102, 16)
        If lRes <> -1 Then Return False
        Return bRet
PreInputCheck_Err: 
        MsgBox("[" & Me.Text & " CheckInput102]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
		
	End Function
	
End Class
