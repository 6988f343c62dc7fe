' Stand-in for Microsoft Excel, the host program SYMERA drives late-bound through
' CreateObject("Excel.Application"). There is no Excel and no COM here: the ProgId attribute lets
' CreateObject make this class, and the books are real .xlsx files read and written with ClosedXML
' (.xls cannot be read). There is no window: Visible, WindowState and ScrollRow are only kept.
' Only the members SYMERA calls. As in Excel, a number typed as text is stored as a number, a book
' is written only when it has changes, and Close() without SaveChanges asks about them while
' DisplayAlerts is on. As in Excel, two books of the same name are not open at once.
' A book never saved goes to the program's folder as <Name>.xlsx. Books that are
' still open and unsaved when the program ends, because it left Excel open to the user, are saved
' then, as the user would have done.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Linq
Imports ClosedXML.Excel

Namespace Excel

    <System.Runtime.InteropServices.ProgId("Excel.Application")> _
    Public Class Application
        Private Shared ReadOnly Running As New List(Of Application)
        Public Visible As Boolean
        Public DisplayAlerts As Boolean = True
        Public WindowState As Integer = -4143 'xlNormal
        Public Selection As Range
        Public ReadOnly Workbooks As New Workbooks(Me)
        Public ReadOnly Windows As New Windows(Me)
        Friend ActiveBook As Workbook

        Shared Sub New()
            AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf SaveOpenBooks
        End Sub

        Public Sub New()
            SyncLock Running
                Running.Add(Me)
            End SyncLock
        End Sub

        Public ReadOnly Property ActiveWindow() As Window
            Get
                If ActiveBook Is Nothing Then Return Nothing
                Return ActiveBook.Window
            End Get
        End Property

        Public ReadOnly Property Worksheets() As Sheets
            Get
                Return ActiveBook.Worksheets
            End Get
        End Property

        ''' <summary>Closes every book as Close() does; a Cancel in the save question keeps Excel running.</summary>
        Public Sub Quit()
            For Each Book As Workbook In Workbooks.List.ToArray()
                If Not Book.CloseBook(Nothing) Then Exit Sub
            Next
            SyncLock Running
                Running.Remove(Me)
            End SyncLock
        End Sub

        Private Shared Sub SaveOpenBooks(ByVal sender As Object, ByVal e As EventArgs)
            SyncLock Running
                For Each App As Application In Running
                    For Each Book As Workbook In App.Workbooks.List
                        Try
                            If Not Book.Saved Then Book.Save()
                        Catch ex As Exception
                            Console.Error.WriteLine("Excel stand-in: " & Book.Name & " not saved: " & ex.Message)
                        End Try
                    Next
                Next
            End SyncLock
        End Sub
    End Class

    <System.Reflection.DefaultMember("Item")> _
    Public Class Workbooks
        Implements IEnumerable
        Private ReadOnly App As Application
        Friend ReadOnly List As New List(Of Workbook)
        Private NewBookCount As Integer

        Friend Sub New(ByVal App As Application)
            Me.App = App
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>By number from 1, or by Name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Workbook
            Get
                If TypeOf Index Is String Then
                    Dim Found As Workbook = List.Find(Function(Book) String.Compare(Book.Name, CStr(Index), True) = 0)
                    If Found Is Nothing Then Throw New IndexOutOfRangeException("Subscript out of range: " & CStr(Index))
                    Return Found
                End If
                ' A number outside 1 to Count throws ArgumentOutOfRangeException from the list,
                ' not the "Subscript out of range" error that the name lookup above raises.
                Return List(CInt(Index) - 1)
            End Get
        End Property

        Public Function Open(ByVal Filename As String) As Workbook
            If List.Exists(Function(Book) String.Compare(Book.Name, Workbook.FileNameOf(Filename), True) = 0) Then
                Throw New InvalidOperationException("A book named '" & Workbook.FileNameOf(Filename) & "' is already open.")
            End If
            Return Activate(New Workbook(App, New XLWorkbook(Filename), Filename))
        End Function

        ''' <summary>A new book "Book<n>" with one sheet, not yet saved to a file.</summary>
        Public Function Add() As Workbook
            Dim NewBook As New XLWorkbook()
            NewBook.Worksheets.Add("Sheet1")
            NewBookCount += 1
            Dim Book As New Workbook(App, NewBook, "")
            Book.Name = "Book" & NewBookCount
            Return Activate(Book)
        End Function

        Private Function Activate(ByVal Book As Workbook) As Workbook
            List.Add(Book)
            App.ActiveBook = Book
            Return Book
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Friend ReadOnly Book As XLWorkbook
        Friend ReadOnly Window As Window
        Public Name As String
        Public FullName As String
        Friend Saved As Boolean = True
        Public ReadOnly Worksheets As Sheets

        Friend Sub New(ByVal App As Application, ByVal Book As XLWorkbook, ByVal FullName As String)
            Me.App = App
            Me.Book = Book
            Me.FullName = FullName
            Name = FileNameOf(FullName)
            Window = New Window(Me)
            Worksheets = New Sheets(Me)
        End Sub

        Friend Shared Function FileNameOf(ByVal Path As String) As String
            Return Path.Substring(Math.Max(Path.LastIndexOf("\"c), Path.LastIndexOf("/"c)) + 1)
        End Function

        Friend Sub Activate()
            App.ActiveBook = Me
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            CloseBook(SaveChanges)
        End Sub

        ''' <summary>False when the user cancels the save question and the book stays open.</summary>
        Friend Function CloseBook(ByVal SaveChanges As Object) As Boolean
            If SaveChanges Is Nothing OrElse TypeOf SaveChanges Is System.Reflection.Missing Then
                If Not Saved AndAlso App.DisplayAlerts Then
                    Select Case MsgBox("Do you want to save the changes you made to '" & Name & "'?", _
                                       MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation, "Microsoft Excel")
                        Case MsgBoxResult.Yes
                            Save()
                        Case MsgBoxResult.Cancel
                            Return False
                    End Select
                End If
            ElseIf CBool(SaveChanges) AndAlso Not Saved Then
                Save()
            End If
            App.Workbooks.List.Remove(Me)
            If App.ActiveBook Is Me Then
                App.ActiveBook = App.Workbooks.List.LastOrDefault()
            End If
            Return True
        End Function

        Friend Sub Save()
            If FullName = "" Then
                FullName = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Name & ".xlsx")
                Dim Number As Integer = 1
                While System.IO.File.Exists(FullName)
                    Number += 1
                    FullName = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Name & " (" & Number & ").xlsx")
                End While
                Name = FileNameOf(FullName)
            End If
            Book.SaveAs(FullName)
            Saved = True
        End Sub
    End Class

    <System.Reflection.DefaultMember("Item")> _
    Public Class Windows
        Private ReadOnly App As Application

        Friend Sub New(ByVal App As Application)
            Me.App = App
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return App.Workbooks.Count
            End Get
        End Property

        ''' <summary>Each book has one window, named as the book.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Window
            Get
                ' A number picks the book in opening order, unlike Excel, where Windows(1) is
                ' always the active window and the numbers follow the window stacking order.
                Return App.Workbooks(Index).Window
            End Get
        End Property
    End Class

    Public Class Window
        Private ReadOnly Book As Workbook
        Public WindowState As Integer = -4143 'xlNormal
        Public ScrollRow As Integer = 1

        Friend Sub New(ByVal Book As Workbook)
            Me.Book = Book
        End Sub

        Public Sub Activate()
            Book.Activate()
        End Sub
    End Class

    <System.Reflection.DefaultMember("Item")> _
    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly Book As Workbook
        Private ReadOnly Wrappers As New Dictionary(Of IXLWorksheet, Worksheet)

        Friend Sub New(ByVal Book As Workbook)
            Me.Book = Book
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Book.Book.Worksheets.Count
            End Get
        End Property

        ''' <summary>By number from 1, or by Name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                Dim Sheet As IXLWorksheet = Nothing
                If TypeOf Index Is String Then
                    If Not Book.Book.Worksheets.TryGetWorksheet(CStr(Index), Sheet) Then
                        Throw New IndexOutOfRangeException("Subscript out of range: " & CStr(Index))
                    End If
                Else
                    Sheet = Book.Book.Worksheet(CInt(Index))
                End If
                If Not Wrappers.ContainsKey(Sheet) Then Wrappers(Sheet) = New Worksheet(Book, Sheet)
                Return Wrappers(Sheet)
            End Get
        End Property

        ''' <summary>A new sheet "Sheet<n>" after the sheet given; it becomes the active sheet.</summary>
        Public Function Add(ByVal After As Worksheet) As Worksheet
            ' The only parameter is After, so a positional argument is also taken as After, unlike
            ' Excel, where the first positional argument of Sheets.Add is Before.
            Dim Number As Integer = Count + 1
            While Book.Book.Worksheets.Contains("Sheet" & Number)
                Number += 1
            End While
            Dim NewSheet As Worksheet = Item(Book.Book.Worksheets.Add("Sheet" & Number, After.Sheet.Position + 1).Position)
            Book.Saved = False
            NewSheet.Activate()
            Return NewSheet
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim All As New List(Of Worksheet)
            For Number As Integer = 1 To Count
                All.Add(Item(Number))
            Next
            Return All.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(ByVal Book As Workbook, ByVal Sheet As IXLWorksheet)
            Me.Book = Book
            Me.Sheet = Sheet
        End Sub

        Public Property Name() As String
            Get
                Return Sheet.Name
            End Get
            Set(ByVal Value As String)
                Sheet.Name = Value
                Book.Saved = False
            End Set
        End Property

        Public Sub Activate()
            ' Only the book becomes active and no active sheet is kept, unlike Excel, where
            ' Activate also makes this sheet the shown one and the ActiveSheet.
            Book.Activate()
        End Sub

        Public Function Cells(ByVal Row As Integer, ByVal Column As Integer) As Range
            Return New Range(Me, Row, Column)
        End Function

        ''' <summary>Rows.Count is the row count of a sheet (Excel 2007 and later).</summary>
        Public ReadOnly Property Rows() As SheetRows
            Get
                Return New SheetRows()
            End Get
        End Property

        Public ReadOnly Property Columns() As SheetColumns
            Get
                Return New SheetColumns(Me)
            End Get
        End Property
    End Class

    Public Class SheetRows
        Public ReadOnly Property Count() As Integer
            Get
                Return XLHelper.MaxRowNumber
            End Get
        End Property
    End Class

    Public Class SheetColumns
        Private ReadOnly Owner As Worksheet

        Friend Sub New(ByVal Owner As Worksheet)
            Me.Owner = Owner
        End Sub

        ''' <summary>Widens every used column to its contents.</summary>
        Public Sub AutoFit()
            Owner.Sheet.ColumnsUsed().AdjustToContents()
            Owner.Book.Saved = False
        End Sub
    End Class

    ''' <summary>One cell.</summary>
    Public Class Range
        Private ReadOnly Owner As Worksheet
        Public ReadOnly Row As Integer
        Public ReadOnly Column As Integer

        Friend Sub New(ByVal Owner As Worksheet, ByVal Row As Integer, ByVal Column As Integer)
            Me.Owner = Owner
            Me.Row = Row
            Me.Column = Column
        End Sub

        Private ReadOnly Property Cell() As IXLCell
            Get
                Return Owner.Sheet.Cell(Row, Column)
            End Get
        End Property

        ''' <summary>Nothing for an empty cell, else Double, String, Boolean or Date.</summary>
        Public Property Value() As Object
            Get
                If Cell.IsEmpty() Then Return Nothing
                Return Cell.Value
            End Get
            Set(ByVal NewValue As Object)
                Dim Number As Double
                If NewValue Is Nothing OrElse NewValue.Equals("") Then
                    Cell.Value = ""
                ElseIf TypeOf NewValue Is String AndAlso Double.TryParse(CStr(NewValue), Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, Number) Then
                    Cell.SetValue(Number)
                ElseIf TypeOf NewValue Is String Then
                    Cell.SetValue(CStr(NewValue))
                Else
                    Cell.Value = NewValue
                End If
                Owner.Book.Saved = False
            End Set
        End Property

        Public ReadOnly Property Interior() As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Friend Sub SetFill(ByVal ColorIndex As Integer)
            ' Excel's ColorIndex n is entry n + 7 of the file's indexed colours.
            Cell.Style.Fill.BackgroundColor = XLColor.FromIndex(ColorIndex + 7)
            Owner.Book.Saved = False
        End Sub

        ''' <summary>A thin border round the cell, in Color (an RGB() value).</summary>
        Public Sub BorderAround(Optional ByVal LineStyle As Object = Nothing, Optional ByVal Weight As Object = Nothing, _
                                Optional ByVal ColorIndex As Object = Nothing, Optional ByVal Color As Object = Nothing)
            Dim Rgb As Integer = 0
            If Color IsNot Nothing AndAlso Not TypeOf Color Is System.Reflection.Missing Then Rgb = CInt(Color)
            ' LineStyle, Weight and ColorIndex are ignored and the border is always thin, unlike
            ' Excel, where they set the line's style, thickness and palette colour; with no Color
            ' the line is black.
            Cell.Style.Border.OutsideBorder = XLBorderStyleValues.Thin
            Cell.Style.Border.OutsideBorderColor = XLColor.FromArgb(Rgb And &HFF, (Rgb >> 8) And &HFF, (Rgb >> 16) And &HFF)
            Owner.Book.Saved = False
        End Sub

        ''' <summary>Only xlUp (-4162): the edge of the filled block above, or the next filled cell up, or row 1.</summary>
        Public Function [End](ByVal Direction As Integer) As Range
            If Direction <> -4162 Then Throw New NotSupportedException("End: only xlUp")
            Dim Used As New HashSet(Of Integer)(Owner.Sheet.Column(Column).CellsUsed().Select(Function(UsedCell) UsedCell.Address.RowNumber))
            Dim Target As Integer = Row
            If Used.Contains(Target) AndAlso Used.Contains(Target - 1) Then
                While Used.Contains(Target - 1)
                    Target -= 1
                End While
            Else
                Target = Used.Where(Function(UsedRow) UsedRow < Row).DefaultIfEmpty(1).Max()
            End If
            Return New Range(Owner, Target, Column)
        End Function

        Public Sub [Select]()
            Owner.Activate()
            Owner.Book.App.Selection = Me
        End Sub
    End Class

    Public Class Interior
        Private ReadOnly Owner As Range

        Friend Sub New(ByVal Owner As Range)
            Me.Owner = Owner
        End Sub

        Public WriteOnly Property ColorIndex() As Integer
            Set(ByVal Value As Integer)
                Owner.SetFill(Value)
            End Set
        End Property
    End Class

End Namespace
