''' <summary>
''' Holds the identifiers, a signing-method selector and two byte buffers used for license
''' verification, and provides one method per buffer that writes its bytes in place. The constants
''' are fixed at compile time. The two arrays are instance fields that hold Byte defaults until
''' Initialize_SOFTWARE_KEY and Initialize_PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC run. A caller
''' therefore has to create an instance and call both initializers before passing either array on.
''' The two initializers share no state and can run in either order.
''' </summary>
Public Class SentinelKeysLicenseSGLCES
    Private VB_Name As String = "SentinelKeysLicense"

    ''''' The legal license license Constants -DEVELOPERID, LICENSEID
    Public Const DEVELOPERID As Long = 0
    ''' <summary>
    ''' Const members are copied into each caller at compile time, so code in another assembly keeps
    ''' the old values until it is rebuilt after a change here.
    ''' </summary>
    Public Const LICENSEID As Long = 0

    ''''' License sign and verify methods - SP_LICENSESIGNANDVERIFY_ECC
    Public Const SP_LICENSESIGNANDVERIFY_ECC As Long = 1
    '''''' Public Key for sp_licenseSignAndVerify_ecc()'s creator_sp fuction for license verification (the creator)
    Public PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(42) As Byte

    ''''' Constant for SoftwareKey Data
    Public Const SP_SOFTWARE_KEY_LEN As Integer = 112
    ''' <summary>
    ''' In Visual Basic the number in parentheses is the upper bound, so this array has 113 slots (0
    ''' to 112) and SOFTWARE_KEY.Length is 113, one more than SP_SOFTWARE_KEY_LEN.
    ''' Initialize_SOFTWARE_KEY writes indexes 0 to 111, which leaves index 112 at its default.
    ''' </summary>
    Public SOFTWARE_KEY(112) As Byte


    ''' <summary>
    ''' Fills this instance's software-key buffer with one fixed assignment per index from 0 to 111.
    ''' It must run before SOFTWARE_KEY is read. Calling it again writes the same values, so a
    ''' repeated call leaves the buffer unchanged.
    ''' </summary>
    Public Function Initialize_SOFTWARE_KEY() As Integer
        ' Each right-hand side is a String. With Option Strict Off, Visual Basic converts it to
        ' Byte at run time, and that conversion accepts the &H hex prefix. A literal outside 0 to
        ' 255 would raise an OverflowException on the line that assigns it.
        SOFTWARE_KEY(0) = "&H00"
        SOFTWARE_KEY(1) = "&H00"
        SOFTWARE_KEY(2) = "&H00"
        SOFTWARE_KEY(3) = "&H00"
        SOFTWARE_KEY(4) = "&H00"
        SOFTWARE_KEY(5) = "&H00"
        SOFTWARE_KEY(6) = "&H00"
        SOFTWARE_KEY(7) = "&H00"
        SOFTWARE_KEY(8) = "&H00"
        SOFTWARE_KEY(9) = "&H00"
        SOFTWARE_KEY(10) = "&H00"
        SOFTWARE_KEY(11) = "&H00"
        SOFTWARE_KEY(12) = "&H00"
        SOFTWARE_KEY(13) = "&H00"
        SOFTWARE_KEY(14) = "&H00"
        SOFTWARE_KEY(15) = "&H00"
        SOFTWARE_KEY(16) = "&H00"
        SOFTWARE_KEY(17) = "&H00"
        SOFTWARE_KEY(18) = "&H00"
        SOFTWARE_KEY(19) = "&H00"
        SOFTWARE_KEY(20) = "&H00"
        SOFTWARE_KEY(21) = "&H00"
        SOFTWARE_KEY(22) = "&H00"
        SOFTWARE_KEY(23) = "&H00"
        SOFTWARE_KEY(24) = "&H00"
        SOFTWARE_KEY(25) = "&H00"
        SOFTWARE_KEY(26) = "&H00"
        SOFTWARE_KEY(27) = "&H00"
        SOFTWARE_KEY(28) = "&H00"
        SOFTWARE_KEY(29) = "&H00"
        SOFTWARE_KEY(30) = "&H00"
        SOFTWARE_KEY(31) = "&H00"
        SOFTWARE_KEY(32) = "&H00"
        SOFTWARE_KEY(33) = "&H00"
        SOFTWARE_KEY(34) = "&H00"
        SOFTWARE_KEY(35) = "&H00"
        SOFTWARE_KEY(36) = "&H00"
        SOFTWARE_KEY(37) = "&H00"
        SOFTWARE_KEY(38) = "&H00"
        SOFTWARE_KEY(39) = "&H00"
        SOFTWARE_KEY(40) = "&H00"
        SOFTWARE_KEY(41) = "&H00"
        SOFTWARE_KEY(42) = "&H00"
        SOFTWARE_KEY(43) = "&H00"
        SOFTWARE_KEY(44) = "&H00"
        SOFTWARE_KEY(45) = "&H00"
        SOFTWARE_KEY(46) = "&H00"
        SOFTWARE_KEY(47) = "&H00"
        SOFTWARE_KEY(48) = "&H00"
        SOFTWARE_KEY(49) = "&H00"
        SOFTWARE_KEY(50) = "&H00"
        SOFTWARE_KEY(51) = "&H00"
        SOFTWARE_KEY(52) = "&H00"
        SOFTWARE_KEY(53) = "&H00"
        SOFTWARE_KEY(54) = "&H00"
        SOFTWARE_KEY(55) = "&H00"
        SOFTWARE_KEY(56) = "&H00"
        SOFTWARE_KEY(57) = "&H00"
        SOFTWARE_KEY(58) = "&H00"
        SOFTWARE_KEY(59) = "&H00"
        SOFTWARE_KEY(60) = "&H00"
        SOFTWARE_KEY(61) = "&H00"
        SOFTWARE_KEY(62) = "&H00"
        SOFTWARE_KEY(63) = "&H00"
        SOFTWARE_KEY(64) = "&H00"
        SOFTWARE_KEY(65) = "&H00"
        SOFTWARE_KEY(66) = "&H00"
        SOFTWARE_KEY(67) = "&H00"
        SOFTWARE_KEY(68) = "&H00"
        SOFTWARE_KEY(69) = "&H00"
        SOFTWARE_KEY(70) = "&H00"
        SOFTWARE_KEY(71) = "&H00"
        SOFTWARE_KEY(72) = "&H00"
        SOFTWARE_KEY(73) = "&H00"
        SOFTWARE_KEY(74) = "&H00"
        SOFTWARE_KEY(75) = "&H00"
        SOFTWARE_KEY(76) = "&H00"
        SOFTWARE_KEY(77) = "&H00"
        SOFTWARE_KEY(78) = "&H00"
        SOFTWARE_KEY(79) = "&H00"
        SOFTWARE_KEY(80) = "&H00"
        SOFTWARE_KEY(81) = "&H00"
        SOFTWARE_KEY(82) = "&H00"
        SOFTWARE_KEY(83) = "&H00"
        SOFTWARE_KEY(84) = "&H00"
        SOFTWARE_KEY(85) = "&H00"
        SOFTWARE_KEY(86) = "&H00"
        SOFTWARE_KEY(87) = "&H00"
        SOFTWARE_KEY(88) = "&H00"
        SOFTWARE_KEY(89) = "&H00"
        SOFTWARE_KEY(90) = "&H00"
        SOFTWARE_KEY(91) = "&H00"
        SOFTWARE_KEY(92) = "&H00"
        SOFTWARE_KEY(93) = "&H00"
        SOFTWARE_KEY(94) = "&H00"
        SOFTWARE_KEY(95) = "&H00"
        SOFTWARE_KEY(96) = "&H00"
        SOFTWARE_KEY(97) = "&H00"
        SOFTWARE_KEY(98) = "&H00"
        SOFTWARE_KEY(99) = "&H00"
        SOFTWARE_KEY(100) = "&H00"
        SOFTWARE_KEY(101) = "&H00"
        SOFTWARE_KEY(102) = "&H00"
        SOFTWARE_KEY(103) = "&H00"
        SOFTWARE_KEY(104) = "&H00"
        SOFTWARE_KEY(105) = "&H00"
        SOFTWARE_KEY(106) = "&H00"
        SOFTWARE_KEY(107) = "&H00"
        SOFTWARE_KEY(108) = "&H00"
        SOFTWARE_KEY(109) = "&H00"
        SOFTWARE_KEY(110) = "&H00"
        ' Index 111 is the last one written, which gives SP_SOFTWARE_KEY_LEN bytes counted from 0.
        SOFTWARE_KEY(111) = "&H00"
        ' Always returns 0. The method has no failure path of its own, so a conversion error
        ' surfaces as an exception and not through this value.
        Return (0)
    End Function

    ''' <summary>
    ''' Fills the 42 bytes at indexes 0 to 41 of the public-key buffer used for license
    ''' verification. The array's upper bound of 42 gives it 43 slots, so index 42 keeps its
    ''' default. It touches nothing that Initialize_SOFTWARE_KEY uses.
    ''' </summary>
    Public Function Initialize_PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC() As Integer
        ' Uses the same string-to-Byte conversion as Initialize_SOFTWARE_KEY. Changing the key
        ' means editing these literals one index at a time, keeping each within a single byte.
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(0) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(1) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(2) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(3) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(4) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(5) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(6) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(7) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(8) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(9) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(10) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(11) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(12) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(13) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(14) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(15) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(16) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(17) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(18) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(19) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(20) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(21) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(22) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(23) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(24) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(25) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(26) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(27) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(28) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(29) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(30) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(31) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(32) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(33) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(34) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(35) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(36) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(37) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(38) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(39) = "&H00"
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(40) = "&H00"
        ' This is the last index written. One more byte at index 42 would still fit the array, but
        ' index 43 would throw IndexOutOfRangeException.
        PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC(41) = "&H00"
        ' Returns 0 in every case, like Initialize_SOFTWARE_KEY.
        Return (0)
    End Function
End Class
