' Runs test bodies on an STA thread, and answers modal dialogs and message boxes from the test.
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Ui
    ' The texts of the message boxes shown during the test, and the button that answers them
    ' ("" = the first button).
    Public MsgTexts As New List(Of String)
    Public MsgAnswer As String = ""

    ' Runs Body on its own STA thread and rethrows what it threw. Message boxes are answered.
    Public Sub RunSta(ByVal Body As Action)
        Dim err As Exception = Nothing
        MsgTexts.Clear()
        MsgAnswer = ""
        ' Mono's file dialog falls back to the desktop folder when the last folder it used is gone
        ' (a test's temporary folder), and an open dialog then refuses any file if that folder is missing.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop, Environment.SpecialFolderOption.DoNotVerify))
        Dim t As New Thread(Sub()
                                Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
                                AddHandler tm.Tick, AddressOf AnswerMsgBox
                                tm.Start()
                                Try
                                    Body()
                                Catch ex As Exception
                                    err = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(120000) Then Throw New TimeoutException("UI test hung")
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    Private Sub AnswerMsgBox(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                MsgTexts.Add(CStr(Field(f, "msgbox_text")))
                Dim btns = f.Controls.OfType(Of Button)()
                Dim b As Button = If(btns.FirstOrDefault(Function(x) x.Text = MsgAnswer), btns.First())
                b.PerformClick()
            End If
        Next
    End Sub

    ' When a form of type T opens (for example inside ShowDialog), Answer is called on it once.
    Public Sub OnOpen(Of T As Form)(ByVal Answer As Action(Of T))
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                    If TypeOf f Is T AndAlso f.Visible Then
                                        tm.Stop()
                                        Answer(DirectCast(f, T))
                                        Exit Sub
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    Public Function Field(ByVal Obj As Object, ByVal Name As String) As Object
        Return Obj.GetType().GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Obj)
    End Function

    Public Sub Click(ByVal Btn As Button)
        Btn.PerformClick()
        Application.DoEvents()
    End Sub
End Module
