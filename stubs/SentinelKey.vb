' Stand-in for the Sentinel key library (SentinelKey, SentinelKeysLicense) that GARVONO
' compiles against. There is no dongle here: every call reports that no key was found, so the
' licence check stays in force. It holds no key and makes none.

Public Class SentinelKey

    ''' <summary>Error code the Sentinel calls return when no key is attached.</summary>
    Public Const SP_UNIT_NOT_FOUND As Integer = 3

    Public Class FeatureInfo
    End Class

    Public Function SFNTGetLicense(ByVal featureID As UInteger, ByVal softwareKey As Byte(), ByVal licenseID As Integer, ByVal flags As Integer) As Integer
        Return SP_UNIT_NOT_FOUND
    End Function

    Public Function SFNTSign(ByVal featureID As Integer, ByVal message As Byte(), ByVal length As Integer, ByVal signature As Byte()) As Integer
        Return SP_UNIT_NOT_FOUND
    End Function

    Public Function SFNTVerify(ByVal publicKey As Byte(), ByVal message As Byte(), ByVal length As Integer, ByVal signature As Byte()) As Integer
        Return SP_UNIT_NOT_FOUND
    End Function

    Public Function SFNTReleaseLicense() As Integer
        Return SP_UNIT_NOT_FOUND
    End Function
End Class

''' <summary>
''' Shaped like the project's SentinelKeysLicenseSGLCES, holding no key: the arrays stay zero.
''' </summary>
Public Class SentinelKeysLicense
    Public Const SP_SOFTWARE_KEY_LEN As Integer = 112
    Public PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(42) As Byte
    Public SOFTWARE_KEY(112) As Byte

    Public Function Initialize_SOFTWARE_KEY() As Integer
        Return 0
    End Function

    Public Function Initialize_PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC() As Integer
        Return 0
    End Function
End Class
