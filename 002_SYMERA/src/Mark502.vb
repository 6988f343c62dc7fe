Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the two-axis MARK-502 levelling stage: the commands of Mark503 with two axes.
''' </summary>
Friend Class Mark502
    Inherits Mark503

    Public Enum Mark502Type
        Mark502 = 14
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 2
        MarkType = Mark502Type.Mark502
    End Sub

End Class
