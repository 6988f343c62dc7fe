Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the two-axis SHOT/MARK-202, SHOT/MARK-202AM and SHOT-702. They speak the
''' commands of Mark204 with two axes.
''' </summary>
Friend Class Mark202
    Inherits Mark204

    Public Enum Mark202Type
        Mark202 = 6
        Mark202AM = 7
        SHOT702 = 71
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 2
        MarkType = Mark202Type.Mark202
    End Sub

End Class
