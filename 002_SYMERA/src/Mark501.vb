Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the one-axis MARK-501 levelling stage: the commands of Mark503 with one axis.
''' </summary>
Friend Class Mark501
    Inherits Mark503

    Public Enum Mark501Type
        Mark501 = 13
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 1
        MarkType = Mark501Type.Mark501
    End Sub

End Class
