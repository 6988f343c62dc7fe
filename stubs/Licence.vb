' Stand-ins for the licence kits SYMERA checks: the Newtone ProtectKit component (PasswordProtect, with its native
' ProFuncNET/ProInfo DLLs) and the Sentinel USB key library (SentinelKey, SentinelKeysLicense).
' Neither kit can be had here, so these always refuse: no setting, date, key, file or password makes them pass.
Namespace Newtone.ProtectKit.Win

    Public Class PasswordProtect
        Inherits ComponentModel.Component

        ' The code's own answer of Initialize when the kit's native DLL cannot be used.
        Private Const KitNotUsable As Integer = -1
        Private Const NotLicensed As Integer = 1

        Public Property Stream As IO.MemoryStream
        Public Property DllFileName As String

        Public Sub New(ByVal Container As ComponentModel.IContainer)
            Container.Add(Me)
        End Sub

        Public Function Initialize(ByVal ExeName As String, ByVal InfoDllName As String) As Integer
            Return KitNotUsable
        End Function

        Public Function GetLockword() As String
            Return ""
        End Function

        Public Function QueryProtect() As Integer
            Return NotLicensed
        End Function

        ' Not registered: no days left.
        Public Function QueryRemainDays() As Integer
            Return 0
        End Function

        Public Function QueryPcID() As String
            Return Environment.MachineName
        End Function

        ' Every password is rejected (0 = False).
        Public Function SetPassword(ByVal Password As String) As Integer
            Return 0
        End Function

        Public Sub Finish()
        End Sub
    End Class

End Namespace

Public Class SentinelKey

    ' No key is present, so every call answers with this error code.
    Private Const NoKeyPresent As Integer = 1

    Public Class FeatureInfo
    End Class

    Public Function SFNTGetLicense(ByVal DeviceId As UInteger, ByVal SoftwareKey As Byte(), ByVal LicenseId As Integer, ByVal Flags As Integer) As Integer
        Return NoKeyPresent
    End Function

    Public Function SFNTSign(ByVal FeatureId As Integer, ByVal Data As Byte(), ByVal DataLength As Integer, ByVal Signature As Byte()) As Integer
        Return NoKeyPresent
    End Function

    Public Function SFNTVerify(ByVal PublicKey As Byte(), ByVal Data As Byte(), ByVal DataLength As Integer, ByVal Signature As Byte()) As Integer
        Return NoKeyPresent
    End Function

    Public Function SFNTReleaseLicense() As Integer
        Return NoKeyPresent
    End Function

End Class

' The key material of the licence; the stand-in holds none.
Public Class SentinelKeysLicense

    Public SOFTWARE_KEY As Byte()
    Public PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC As Byte()

    Public Sub Initialize_SOFTWARE_KEY()
        SOFTWARE_KEY = New Byte() {}
    End Sub

    Public Sub Initialize_PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC()
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC = New Byte() {}
    End Sub

End Class
