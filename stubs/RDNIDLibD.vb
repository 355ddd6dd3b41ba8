' Stand-in for the smart-card reader library RDNIDLibD.dll, which can't be had here (and whose
' Declare functions Mono cannot call). It is no card reader and checks or makes no licence: readers
' and cards are folders under the one the environment variable RDNID_READERS names, read at each
' call. Each subfolder is a reader; a card is in it when it holds nid.txt (an ID card's
' '#'-separated text, UTF-8) or emv.txt (PAN#holder name#mmyy#network); photo.jpg is the ID card's
' photo and rid.txt the reader's ID as hex pairs.
Imports System.Globalization
Imports System.IO
Imports System.Text

Public Module RDNIDLibD

    Private Const NO_LICENSE As Integer = -1
    Private Const NO_READER As Integer = -2
    Private Const NO_CARD As Integer = -3
    ' NIDCardMain connects a card and tries getRidDD again on this code.
    Private Const NOT_CONNECTED As Integer = -4
    Private Const BUFFER_TOO_SMALL As Integer = -5
    Private Const NO_DATA As Integer = -6
    ' getNIDTextRD's answer for an EMV card; NIDCardMain then reads it with getEmvTextDD.
    Private Const EMV_CARD As Integer = -7

    Private Const MAX_RID_BYTES As Integer = 17

    Private ReadOnly Readers As New Dictionary(Of Integer, String)
    Private ReadOnly Connected As New HashSet(Of Integer)
    Private NextHandle As Integer

    ' A string passed in is read as a C function reads it: up to the first NUL.
    Private Function CText(s As String) As String
        If s Is Nothing Then Return ""
        Dim nul As Integer = s.IndexOf(ChrW(0))
        Return If(nul < 0, s, s.Substring(0, nul))
    End Function

    ' Writes data over the start of a pre-sized buffer, as into native memory: the rest of the
    ' buffer stays as it was and the string keeps its length. Texts end with a NUL.
    Private Function Fill(ByRef buffer As String, data As String) As Boolean
        If buffer Is Nothing OrElse data.Length > buffer.Length Then Return False
        buffer = data & buffer.Substring(data.Length)
        Return True
    End Function

    Private Function FillText(ByRef buffer As String, text As String) As Integer
        Return If(Fill(buffer, text & ChrW(0)), 0, BUFFER_TOO_SMALL)
    End Function

    Private Function ReaderNames() As String()
        Dim root As String = Environment.GetEnvironmentVariable("RDNID_READERS")
        If String.IsNullOrEmpty(root) OrElse Not Directory.Exists(root) Then Return New String() {}
        Dim names As New List(Of String)
        For Each d As String In Directory.GetDirectories(root)
            names.Add(Path.GetFileName(d))
        Next
        names.Sort(StringComparer.Ordinal)
        Return names.ToArray()
    End Function

    ' The named file in the reader of a selected handle, or Nothing.
    Private Function CardFile(obj As Integer, name As String) As String
        Dim f As String = Path.Combine(Readers(obj), name)
        Return If(File.Exists(f), f, Nothing)
    End Function

    Private Function CardText(f As String) As String
        Dim text As String = File.ReadAllText(f, Encoding.UTF8)
        If text.EndsWith(vbCrLf) Then Return text.Substring(0, text.Length - 2)
        If text.EndsWith(vbLf) Then Return text.Substring(0, text.Length - 1)
        Return text
    End Function

    Public Function openNIDLibRD(ByRef DLDFN As String) As Integer
        Return NO_LICENSE
    End Function

    Public Function closeNIDLibRD() As Integer
        Return 0
    End Function

    Public Function getSoftwareInfoRD(ByRef version As String) As Integer
        Return FillText(version, "RDNIDLibD stand-in 1.0")
    End Function

    Public Function getLicenseInfoRD(ByRef DLDInfo As String) As Integer
        FillText(DLDInfo, "No licence loaded (stand-in)")
        Return NO_LICENSE
    End Function

    ' Stands in for the maker's licence server, which always refuses.
    Public Function updateLicenseFileRD(ByRef targetPath As String) As Integer
        Return NO_LICENSE
    End Function

    Public Function getReaderListRD(ByRef zReaders As String, ByVal size As Integer) As Integer
        Dim names As String() = ReaderNames()
        Dim ret As Integer = FillText(zReaders, String.Join(";", names))
        Return If(ret < 0, ret, names.Length)
    End Function

    Public Function selectReaderRD(ByRef zReaders As String) As Integer
        Dim name As String = CText(zReaders)
        If name = "" OrElse Array.IndexOf(ReaderNames(), name) < 0 Then Return NO_READER
        Dim obj As Integer = NextHandle
        NextHandle += 1
        Readers(obj) = Path.Combine(Environment.GetEnvironmentVariable("RDNID_READERS"), name)
        Return obj
    End Function

    Public Function deselectReaderRD(ByVal obj As Integer) As Integer
        Connected.Remove(obj)
        Return If(Readers.Remove(obj), 0, NO_READER)
    End Function

    Public Function connectCardRD(ByVal obj As Integer) As Integer
        If Not Readers.ContainsKey(obj) Then Return NO_READER
        If CardFile(obj, "nid.txt") Is Nothing AndAlso CardFile(obj, "emv.txt") Is Nothing Then Return NO_CARD
        Connected.Add(obj)
        Return 0
    End Function

    Public Function disconnectCardRD(ByVal obj As Integer) As Integer
        Return If(Connected.Remove(obj), 0, NOT_CONNECTED)
    End Function

    ' The fit is measured against the buffer itself: NIDCardMain passes 0 for sizeData.
    Public Function getNIDTextRD(ByVal obj As Integer, ByRef strID As String, ByVal sizeData As Integer) As Integer
        If Not Connected.Contains(obj) Then Return NOT_CONNECTED
        Dim f As String = CardFile(obj, "nid.txt")
        If f Is Nothing Then Return If(CardFile(obj, "emv.txt") Is Nothing, NO_CARD, EMV_CARD)
        Return FillText(strID, CardText(f))
    End Function

    Public Function getEmvTextDD(ByVal obj As Integer, ByRef strData As String, ByRef sizeData As Integer) As Integer
        If Not Connected.Contains(obj) Then Return NOT_CONNECTED
        Dim f As String = CardFile(obj, "emv.txt")
        If f Is Nothing Then Return NO_DATA
        Return FillText(strData, CardText(f))
    End Function

    ' The photo's bytes become characters of the current culture's ANSI code page, which VB's
    ' FilePut writes back as the same bytes.
    Public Function getNIDPhotoRD(ByVal obj As Integer, ByRef strData As String, ByRef sizeData As Integer) As Integer
        If Not Connected.Contains(obj) Then Return NOT_CONNECTED
        Dim f As String = CardFile(obj, "photo.jpg")
        If f Is Nothing Then Return NO_DATA
        Dim bytes As Byte() = File.ReadAllBytes(f)
        Dim ansi As Encoding = Encoding.GetEncoding(CultureInfo.CurrentCulture.TextInfo.ANSICodePage)
        If Not Fill(strData, ansi.GetString(bytes)) Then Return BUFFER_TOO_SMALL
        sizeData = bytes.Length
        Return 0
    End Function

    ' Writes the bytes of the reader's rid.txt into strID and returns their count.
    Public Function getRidDD(ByVal obj As Integer, ByVal strID() As Byte) As Integer
        If Not Readers.ContainsKey(obj) Then Return NO_READER
        If Not Connected.Contains(obj) Then Return NOT_CONNECTED
        Dim f As String = CardFile(obj, "rid.txt")
        If f Is Nothing Then Return NO_DATA
        Dim pairs As String() = File.ReadAllText(f).Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        If pairs.Length > MAX_RID_BYTES OrElse pairs.Length > strID.Length Then Return BUFFER_TOO_SMALL
        For i As Integer = 0 To pairs.Length - 1
            strID(i) = Convert.ToByte(pairs(i), 16)
        Next
        Return pairs.Length
    End Function

End Module
