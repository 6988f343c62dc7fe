' Checks a USB-key licence and supports the form's grid and list views. Do_Processing runs a fixed
' sequence against oSentinelKey: it acquires a licence, signs a buffer, verifies the signature
' with a public key, then releases the licence, reporting each failure in English or Japanese
' depending on Langage. SeparateReadStrDev splits a bracketed item list from a trailing value.
' DGV_CellClick overlays the CmbFGridT combo box on the clicked grid cell, and
' ListViewItemComparer orders five-column ListView rows by one column as text, integer or date.
Imports System.Math
Imports NationalInstruments.NI4882
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits text such as "[A,B]12.5" into its bracketed items and the text after the closing
    ''' bracket: NStr1=1, NStr2=5 and Len1=4, so AA1="A,B", ItemStr={"A","B"} and ValStr="12.5".
    ''' When there is no "[" or no "]" after it, ItemStr stays a one-element array and ValStr stays
    ''' empty.
    ''' </summary>
    Sub SeparateReadStrDev(ByRef ReadStr As String, ByRef ItemStr() As String, ByRef ValStr As String)
        Dim NStr1, NStr2 As Short
        Dim Len1 As Short
        Dim AA1 As String

        ' Both outputs are reset first, so missing brackets never leave results from an earlier
        ' call in the caller's variables.
        ValStr = ""
        ReDim ItemStr(0)

        NStr1 = InStr(ReadStr, "[", CompareMethod.Binary)
        If NStr1 <> 0 Then
            NStr2 = InStr(NStr1, ReadStr, "]", CompareMethod.Binary)
            If NStr2 <> 0 Then
                Len1 = NStr2 - NStr1
                AA1 = Mid(ReadStr, NStr1 + 1, Len1 - 1)
                ItemStr = Split(AA1, ",")
                ValStr = Mid(ReadStr, NStr2 + 1, Len(ReadStr) - NStr2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the licence is obtained, signing succeeds and verification succeeds.
    ''' MsgFlg decides whether a failure is shown in a message box, and every path after a
    ''' successful SFNTGetLicense calls SFNTReleaseLicense before returning.
    ''' </summary>
    Function Do_Processing(ByRef MsgFlg As Boolean) As Boolean
        Dim A_LONG As Long
        Dim A_INT As Integer
        Dim DataLen As Integer

        Dim cmsg As String
        Dim MsgB As Short

        Dim array1(DataLen) As Byte
        Dim array2(42) As Byte
        Dim iVal As Integer
        Dim iVal2 As UInteger

        Dim error_code As Integer

        oSentinelKeysLicense.Initialize_SOFTWARE_KEY()

        A_LONG = -465093657

        ' Hex followed by UInteger.Parse reinterprets the same 32 bits of the negative Integer as
        ' an unsigned value, which is passed as the first argument of SFNTGetLicense.
        iVal = A_LONG
        iVal2 = UInteger.Parse(Hex(iVal), System.Globalization.NumberStyles.HexNumber)

        A_INT = &H20

        error_code = oSentinelKey.SFNTGetLicense(iVal2, oSentinelKeysLicense.SOFTWARE_KEY, 55396, A_INT)
        ' Any nonzero error code counts as failure. No licence is held yet, so nothing is released
        ' on this path.
        If error_code Then
            If MsgFlg Then

                If Not Langage Then
                    cmsg = "Failed to get the License!! Error code=" & error_code & ".  Insert the USB Key !"
                    MsgB = MsgBox(cmsg, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Else
                    cmsg = "ライセンスがありません。エラーコード=" & error_code & ".  USBキーを差込んでください。"
                    MsgB = MsgBox(cmsg, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If

            End If
            Do_Processing = False
            Exit Function
        End If

        DataLen = &H10
        ' array2 from this call is handed to SFNTVerify below together with the same array1 and
        ' DataLen. On failure the licence obtained above is released before returning False.
        error_code = oSentinelKey.SFNTSign(1, array1, DataLen, array2)
        If error_code Then
            If MsgFlg Then
                If Not Langage Then
                    cmsg = "There is no license information!! Error code=" & error_code & ".  Insert the USB Key !"
                    MsgB = MsgBox(cmsg, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Else
                    cmsg = "ライセンス情報がありません。エラーコード=" & error_code & ".  正しいUSBキーを差込んでください。"
                    MsgB = MsgBox(cmsg, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
            End If
            error_code = oSentinelKey.SFNTReleaseLicense()
            Do_Processing = False
            Exit Function
        End If

        ' Must run before SFNTVerify, which reads PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC.
        oSentinelKeysLicense.Initialize_PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC()

        DataLen = &H10
        error_code = oSentinelKey.SFNTVerify(oSentinelKeysLicense.PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC, array1, DataLen, array2)
        If error_code Then
            If MsgFlg Then
                If Not Langage Then
                    cmsg = "Failed to get the License information!! Error code=" & error_code & ".  Insert the USB Key !"
                    MsgB = MsgBox(cmsg, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Else
                    cmsg = "ライセンス情報が誤りです。エラーコード=" & error_code & ".  正しいUSBキーを差込んでください。"
                    MsgB = MsgBox(cmsg, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
            End If
            error_code = oSentinelKey.SFNTReleaseLicense()
            Do_Processing = False
            Exit Function
        End If

        ' The success path also releases the licence, but its error code is not checked, so a
        ' release failure still returns True.
        error_code = oSentinelKey.SFNTReleaseLicense()

        Do_Processing = True
    End Function

    ''' <summary>
    ''' Header clicks (RowIndex -1) and plans without axes are ignored; otherwise the combo box is
    ''' laid over the current cell. For example, with a row header 40 wide and columns 0 and 1 at
    ''' 100 and 80, clicking column 2 gives Left = DGV.Left + 40 + 100 + 80.
    ''' </summary>
    Private Sub DGV_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick

        If e.RowIndex < 0 Then
            Exit Sub
        End If
        If Plan.AxesCount = 0 Then Exit Sub
        Dim i As Short
        With DGV
            CmbFGridT.Top = .Top + .Columns(0).HeaderCell.Size.Height
            CmbFGridT.Left = .Left + .RowHeadersWidth
            For i = 1 To .CurrentCell.ColumnIndex
                CmbFGridT.Left = CmbFGridT.Left + .Columns(i - 1).Width
            Next i
            CmbFGridT.Width = .CurrentCell.Size.Width
            CmbFGridT.Height = .CurrentCell.Size.Height + 4
        End With
        With CmbFGridT
            For i = 0 To .Items.Count - 1
                If DGV.CurrentCell.Value = GetItemString(CmbFGridT, i) Then Exit For
            Next i
            ' No item matched the cell value, so the cell is reset to the first item's text.
            If i >= .Items.Count Then
                DGV.CurrentCell.Value = GetItemString(CmbFGridT, 0)
                .SelectedIndex = 0
            Else
                .SelectedIndex = i
            End If
            .Visible = True
            .Focus()
        End With
    End Sub

    Public Class ListViewItemComparer
        Implements IComparer

        Public Enum ComparerMode
            [String]
            [Integer]
            DateTime
        End Enum

        Private _column As Integer
        Private _order As SortOrder
        Private _mode As ComparerMode
        Private _columnModes() As ComparerMode

        'ソートする列番号
        '0で最初の列、1で2番目の列、...
        Public Property Column() As Integer
            Get
                Return _column
            End Get
            Set(value As Integer)
                ' Setting the same column again swaps Ascending and Descending, so repeated clicks
                ' on one header toggle the order; None is left unchanged.
                If _column = value Then
                    If _order = SortOrder.Ascending Then
                        _order = SortOrder.Descending
                    ElseIf _order = SortOrder.Descending Then
                        _order = SortOrder.Ascending
                    End If
                End If
                _column = value
            End Set
        End Property
        Public Property Order() As SortOrder
            Get
                Return _order
            End Get
            Set(value As SortOrder)
                _order = value
            End Set
        End Property

        Public Property Mode() As ComparerMode
            Get
                Return _mode
            End Get
            Set(value As ComparerMode)
                _mode = value
            End Set
        End Property
        Public WriteOnly Property ColumnModes() As ComparerMode()
            Set(value As ComparerMode())
                _columnModes = value
            End Set
        End Property

        '指定された列をソートに使用し
        'し、指定c−dの方法でソートす
        'るComparerオブジェクトを作成
        Public Sub New(ByVal col As Integer, ByVal ord As SortOrder, ByVal cmod As ComparerMode)
            _column = col
            _order = ord
            _mode = cmod
        End Sub
        Public Sub New()
            _column = 0
            _order = SortOrder.Ascending
            _mode = ComparerMode.String
        End Sub

        'xがyより小さいときは負の数、大きいときは正の数、
        '等しいときは0を返す
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
            Implements System.Collections.IComparer.Compare
            '処理を続行するかどうか調べる
            Dim p As Integer = 0
            Dim itemx As ListViewItem = DirectCast(x, ListViewItem)
            Dim itemy As ListViewItem = DirectCast(y, ListViewItem)
            ' Rows without exactly five subitems make Compare return 0, treating them as equal.
            If itemx.SubItems.Count = 5 And itemy.SubItems.Count = 5 Then
                'OK
            Else
                Exit Function
            End If
            ' A per-column mode overrides Mode and is written into _mode, so Mode afterwards
            ' reports the last compared column's mode.
            If _columnModes IsNot Nothing AndAlso _columnModes.Length > _column Then
                _mode = _columnModes(_column)
            End If
            Select Case _mode
                Case ComparerMode.String
                    p = String.Compare(itemx.SubItems(_column).Text, itemy.SubItems(_column).Text)
                Case ComparerMode.Integer
                    p = CType(Int32.Parse(itemx.SubItems(_column).Text) - Int32.Parse(itemy.SubItems(_column).Text), Integer)
                Case ComparerMode.DateTime
                    p = DateTime.Compare(DateTime.Parse(itemx.SubItems(_column).Text), DateTime.Parse(itemy.SubItems(_column).Text))
            End Select
            '降順の場合は、比較結果を反対にする
            If _order = SortOrder.Descending Then
                p = -p
            ElseIf _order = SortOrder.None Then
                p = 0
            End If
            Return p
        End Function
    End Class

End Class
