' Stand-in for the Support functions of Microsoft.VisualBasic.Compatibility.VB6, which Mono does not ship.
' Only the functions SYMERA calls (as VB6.X, Support.X or unqualified).
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ' The item list of a ListBox or ComboBox.
        Private Function ItemsOf(ByVal ListOrCombo As Control) As Collections.IList
            If TypeOf ListOrCombo Is ListBox Then Return DirectCast(ListOrCombo, ListBox).Items
            Return DirectCast(ListOrCombo, ComboBox).Items
        End Function

        ' Replaces the text of item Index; an index one past the last item adds the item.
        Public Sub SetItemString(ByVal ListOrCombo As Control, ByVal Index As Integer, ByVal Item As String)
            Dim Items As Collections.IList = ItemsOf(ListOrCombo)
            If Index = Items.Count Then
                Items.Add(Item)
            Else
                Items(Index) = Item
            End If
        End Sub

        Public Function GetItemString(ByVal ListOrCombo As Control, ByVal Index As Integer) As String
            Return DirectCast(ListOrCombo, ListControl).GetItemText(ItemsOf(ListOrCombo)(Index))
        End Function

        ' A twip is 1/1440 inch: 15 twips a pixel at 96 dpi.
        Private Function TwipsPerPixel(ByVal Vertical As Boolean) As Double
            Using Screen As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return 1440.0 / If(Vertical, Screen.DpiY, Screen.DpiX)
            End Using
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixel(False)
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixel(True)
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixel(False)
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixel(True)
        End Function

        Public Function FontChangeGdiCharSet(ByVal CurrentFont As Font, ByVal GdiCharSet As Byte) As Font
            Return New Font(CurrentFont.FontFamily, CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit, GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.FontFamily, Size, CurrentFont.Style, CurrentFont.Unit, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        ' A copy of the array (the elements themselves are not copied).
        Public Function CopyArray(ByVal Source As Array) As Array
            If Source Is Nothing Then Return Nothing
            Return DirectCast(Source.Clone(), Array)
        End Function

    End Module

End Namespace
