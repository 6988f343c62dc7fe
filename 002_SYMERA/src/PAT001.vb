Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the one-axis PAT-001/GSC-01: the commands of Mark204 with one axis.
''' </summary>
Friend Class PAT001
    Inherits Mark204

    Public Enum PAT001Type
        PAT001 = 15
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 1
        MarkType = PAT001Type.PAT001
    End Sub

End Class
