' Stand-in for the control arrays of Microsoft.VisualBasic.Compatibility.VB6 (ButtonArray, RadioButtonArray, ...),
' which Mono does not ship. Only what SYMERA's forms use: New(IContainer), SetIndex, GetIndex, the default Item,
' ISupportInitialize, and the events the forms handle, raised with the element as sender.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public MustInherit Class BaseControlArray(Of T As Control)
        Inherits ComponentModel.Component
        Implements ComponentModel.ISupportInitialize

        Private ReadOnly Elements As New Collections.Generic.Dictionary(Of Short, T)
        Private ReadOnly Indexes As New Collections.Generic.Dictionary(Of T, Short)
        Private Initializing As Boolean

        ''' <summary>
        ''' Only these five events, plus CheckedChanged and SelectedIndexChanged in two subclasses,
        ''' are passed on by this stub. The control arrays of the VB6 compatibility library also
        ''' pass on others, such as KeyPress, Enter and Leave.
        ''' </summary>
        Public Event Click As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event TextChanged As EventHandler
        Public Event Validating As ComponentModel.CancelEventHandler

        Public Sub New(ByVal Container As ComponentModel.IContainer)
            Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal Element As T, ByVal Index As Short)
            Elements(Index) = Element
            Indexes(Element) = Index
            ' During the designer's BeginInit/EndInit the events are hooked at EndInit.
            If Not Initializing Then HookEvents(Element)
        End Sub

        Public Function GetIndex(ByVal Element As T) As Short
            Return Indexes(Element)
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return Elements(Index)
            End Get
        End Property

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
            Initializing = False
            For Each Element As T In Elements.Values
                HookEvents(Element)
            Next
        End Sub

        Protected Overridable Sub HookEvents(ByVal Element As T)
            AddHandler Element.Click, Sub(Sender As Object, Arguments As EventArgs) RaiseEvent Click(Sender, Arguments)
            AddHandler Element.MouseDown, Sub(Sender As Object, Arguments As MouseEventArgs) RaiseEvent MouseDown(Sender, Arguments)
            AddHandler Element.MouseUp, Sub(Sender As Object, Arguments As MouseEventArgs) RaiseEvent MouseUp(Sender, Arguments)
            AddHandler Element.TextChanged, Sub(Sender As Object, Arguments As EventArgs) RaiseEvent TextChanged(Sender, Arguments)
            AddHandler Element.Validating, Sub(Sender As Object, Arguments As ComponentModel.CancelEventArgs) RaiseEvent Validating(Sender, Arguments)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits BaseControlArray(Of Button)
        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits BaseControlArray(Of RadioButton)
        Public Event CheckedChanged As EventHandler
        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
        Protected Overrides Sub HookEvents(ByVal Element As RadioButton)
            MyBase.HookEvents(Element)
            AddHandler Element.CheckedChanged, Sub(Sender As Object, Arguments As EventArgs) RaiseEvent CheckedChanged(Sender, Arguments)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits BaseControlArray(Of CheckBox)
        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits BaseControlArray(Of ComboBox)
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
        Protected Overrides Sub HookEvents(ByVal Element As ComboBox)
            MyBase.HookEvents(Element)
            AddHandler Element.SelectedIndexChanged, Sub(Sender As Object, Arguments As EventArgs) RaiseEvent SelectedIndexChanged(Sender, Arguments)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits BaseControlArray(Of GroupBox)
        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)
        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class ListBoxArray
        Inherits BaseControlArray(Of ListBox)
        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class PictureBoxArray
        Inherits BaseControlArray(Of PictureBox)
        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits BaseControlArray(Of TextBox)
        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
    End Class

End Namespace
