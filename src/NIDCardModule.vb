''' <summary>
''' Makes functions of the native library RDNIDLibD.dll callable from Visual Basic, all with Ansi
''' string marshalling and Integer results. Functions that take an Integer obj expect a value the
''' caller supplies; this module neither stores it nor enforces any call order.
''' </summary>
Module NIDCardModule

    Public Declare Ansi Function openNIDLibRD Lib "RDNIDLibD.dll" (ByRef DLDFN As String) As Integer

    Public Declare Ansi Function closeNIDLibRD Lib "RDNIDLibD.dll" () As Integer

    ''' <summary>
    ''' zReaders is ByRef, so the native function can write a string back into the caller's
    ''' variable; size goes by value and is not updated.
    ''' </summary>
    Public Declare Ansi Function getReaderListRD Lib "RDNIDLibD.dll" (ByRef zReaders As String, ByVal size As Integer) As Integer

    Public Declare Ansi Function selectReaderRD Lib "RDNIDLibD.dll" (ByRef zReaders As String) As Integer

    Public Declare Ansi Function deselectReaderRD Lib "RDNIDLibD.dll" (ByVal obj As Integer) As Integer

    Public Declare Ansi Function connectCardRD Lib "RDNIDLibD.dll" (ByVal obj As Integer) As Integer

    Public Declare Ansi Function disconnectCardRD Lib "RDNIDLibD.dll" (ByVal obj As Integer) As Integer

    Public Declare Ansi Function getNIDNumberRD Lib "RDNIDLibD.dll" (ByVal obj As Integer, ByRef strID As String) As Integer

    Public Declare Ansi Function getNIDTextRD Lib "RDNIDLibD.dll" (ByVal obj As Integer, ByRef strID As String, ByVal sizeData As Integer) As Integer

    Public Declare Ansi Function getATextDD Lib "RDNIDLibD.dll" (ByVal obj As Integer, ByRef strAText As String, ByVal sizeData As Integer) As Integer

    ''' <summary>
    ''' Unlike getNIDTextRD, sizeData here is ByRef, so the native side can also write a length
    ''' back, as it can in getEmvTextDD.
    ''' </summary>
    Public Declare Ansi Function getNIDPhotoRD Lib "RDNIDLibD.dll" (ByVal obj As Integer, ByRef strData As String, ByRef sizeData As Integer) As Integer

    Public Declare Ansi Function getEmvTextDD Lib "RDNIDLibD.dll" (ByVal obj As Integer, ByRef strData As String, ByRef sizeData As Integer) As Integer

    Public Declare Ansi Function getSoftwareInfoRD Lib "RDNIDLibD.dll" (ByRef version As String) As Integer

    Public Declare Ansi Function getLicenseInfoRD Lib "RDNIDLibD.dll" (ByRef DLDInfo As String) As Integer

    ''' <summary>
    ''' The byte array goes ByVal, unlike the String parameters, so the native code receives the
    ''' array's contents rather than a reference to the caller's variable.
    ''' </summary>
    Public Declare Ansi Function getRidDD Lib "RDNIDLibD.dll" (ByVal obj As Integer, ByVal strID() As Byte) As Integer

    Public Declare Ansi Function updateLicenseFileRD Lib "RDNIDLibD.dll" (ByRef targetPath As String) As Integer

End Module
