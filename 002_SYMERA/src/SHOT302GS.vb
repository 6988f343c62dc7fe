Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the two-axis SHOT-302GS: the commands of Mark204 with two axes.
''' </summary>
Friend Class SHOT302GS
    Inherits Mark204

    Public Enum SHOT302GSType
        SHOT302GS = 60
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 2
        MarkType = SHOT302GSType.SHOT302GS
    End Sub

End Class
