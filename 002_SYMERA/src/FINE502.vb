Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the two-axis FINE-502 levelling stage: the commands of Mark503 with two axes.
''' </summary>
Friend Class FINE502
    Inherits Mark503

    Public Enum FINE502Type
        FINE502 = 32
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 2
        MarkType = FINE502Type.FINE502
    End Sub

End Class
