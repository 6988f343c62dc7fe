Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the four-axis SHOT-304GS: the commands of Mark204.
''' </summary>
Friend Class SHOT304GS
    Inherits Mark204

    Public Enum SHOT304GSType
        SHOT304GS = 61
    End Enum

    Public Sub New()
        MyBase.New()
        MarkType = SHOT304GSType.SHOT304GS
    End Sub

End Class
