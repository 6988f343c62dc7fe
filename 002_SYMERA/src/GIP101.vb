Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the one-axis GIP-101: the commands of Mark204 with one axis.
''' </summary>
Friend Class GIP101
    Inherits Mark204

    Public Enum GIP101Type
        GIP101 = 72
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 1
        MarkType = GIP101Type.GIP101
    End Sub

End Class
