Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the two-axis FENDETRO-ID-02: the commands of Mark204 with two axes. The forms
''' offer no speed, jog or origin return for it.
''' </summary>
Friend Class PKAID02
    Inherits Mark204

    Public Enum PKAID02Type
        FENDETRO_ID_02 = 70
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 2
        MarkType = PKAID02Type.FENDETRO_ID_02
    End Sub

End Class
