Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the one-axis FINE-501 and FINE-01/01Gamma levelling stages: the commands of
''' Mark503 with one axis.
''' </summary>
Friend Class FINE501
    Inherits Mark503

    Public Enum FINE501Type
        FINE501 = 31
        FINE01 = 34
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 1
        MarkType = FINE501Type.FINE501
    End Sub

End Class
