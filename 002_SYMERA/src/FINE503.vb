Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the three-axis FINE-503 levelling stage: the commands of Mark503.
''' </summary>
Friend Class FINE503
    Inherits Mark503

    Public Enum FINE503Type
        FINE503 = 33
    End Enum

    Public Sub New()
        MyBase.New()
        MarkType = FINE503Type.FINE503
    End Sub

End Class
