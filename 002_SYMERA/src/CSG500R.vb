Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the two-axis CSG-522R and CSG-532R: the commands of CSG600R.
''' </summary>
Friend Class CSG500R
    Inherits CSG600R

    Public Enum CSG500Type
        CSG522R = 1
        CSG532R = 2
    End Enum

    Public Sub New()
        MyBase.New()
        MarkType = CSG500Type.CSG522R
    End Sub

End Class
