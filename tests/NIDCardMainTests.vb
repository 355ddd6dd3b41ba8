Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' Drives the shown main window as a person would, over readers and cards made in a temporary
' RDNID_READERS folder for the reader library's stand-in. A timer closes each message box.
Public Class NIDCardMainTests
    Implements IDisposable

    ''' <summary>
    ''' A new random folder for each test instance, so a test sees only the readers it adds; Dispose
    ''' deletes it with everything in it.
    ''' </summary>
    Private ReadOnly Readers As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Main As New NIDCardMain()
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread's message loop, so it can still fire while a
    ''' modal message box is pumping messages, and that lets tests click buttons that show boxes
    ''' without hanging.
    ''' </summary>
    Private WithEvents Closer As New Timer With {.Interval = 300}
    ''' <summary>
    ''' Counts the forms Closer has closed; Start sets it back to zero, so each test counts only the
    ''' boxes its own clicks raise.
    ''' </summary>
    Private Messages As Integer

    ' Fields: ID, titles, names and surnames in Thai and English, address, gender, birth, issue
    ' place, issue and expiry dates, issue number.
    Private Const IdText As String = "1234567890123#นาง#สมศรี##มีสุข#Mrs.#Somsri##Meesuk#9#หมู่ 2#ตรอก#ซอย#ถนน#ตำบล#อำเภอ#จังหวัด#2#25300315#เขตพญาไท#25600120#25700314#1234-56"

    Public Sub New()
        Directory.CreateDirectory(Readers)
        Environment.SetEnvironmentVariable("RDNID_READERS", Readers)
        Closer.Start()
    End Sub

    ''' <summary>
    ''' The timer stops first so it cannot tick over a disposed window; the folder goes last, after
    ''' nothing else uses it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Closer.Stop()
        Main.Dispose()
        Directory.Delete(Readers, True)
    End Sub

    Private Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        ' Copied to a list first, because closing a form changes Application.OpenForms while it is
        ' being walked.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f IsNot Main Then
                Messages += 1
                f.Close()
            End If
        Next
    End Sub

    Private Function AddReader(name As String, Optional card As String = Nothing, Optional text As String = Nothing) As String
        Dim folder As String = Path.Combine(Readers, name)
        Directory.CreateDirectory(folder)
        If card IsNot Nothing Then File.WriteAllText(Path.Combine(folder, card), text & vbLf)
        Return folder
    End Function

    ''' <summary>
    ''' The count is reset after Show, so any box raised while the window loads is not counted
    ''' against the test.
    ''' </summary>
    Private Sub Start()
        Main.Show()
        Messages = 0
    End Sub

    Private Function Field(name As String) As Control
        ' Searches nested controls too; it throws if no control has that name.
        Return Main.Controls.Find(name, True)(0)
    End Function

    Private Sub Click(name As String)
        CType(Field(name), Button).PerformClick()
    End Sub

    Private Sub ReadId(text As String)
        AddReader("ID", "nid.txt", text)
        Start()
        Click("btnReadcard")
    End Sub

    Private Function Run(method As String, arg As String) As String
        ' Calls a private instance method that takes one string, so its formatting can be checked
        ' without reading a card.
        Return GetType(NIDCardMain).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, New Object() {arg})
    End Function

    <Fact>
    Public Sub StartShowsLibraryLicenceAndReaders()
        AddReader("B")
        AddReader("A")
        Start()
        Assert.Equal("RDNIDLib Info: RDNIDLibD stand-in 1.0", Field("m_lblSoftwareInfo").Text)
        Assert.Equal("License Info: No licence loaded (stand-in)", Field("m_lblDLDInfo").Text)
        Dim list As ComboBox = Field("m_ListReaderCard")
        Assert.Equal(2, list.Items.Count)
        Assert.Equal(0, list.SelectedIndex)
        Assert.Equal("A", list.Text)
        Assert.Equal("Status: Error -1", Field("lblStatus").Text)
    End Sub

    <Fact>
    Public Sub ClickOnReaderListListsReadersAgain()
        AddReader("A")
        Start()
        AddReader("B")
        ' A combo box has no PerformClick, so the protected OnClick is raised by reflection; "B",
        ' added after Start, must now be listed.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Field("m_ListReaderCard"), New Object() {EventArgs.Empty})
        Assert.Equal(2, CType(Field("m_ListReaderCard"), ComboBox).Items.Count)
    End Sub

    <Fact>
    Public Sub ReadIdCardFillsFieldsAndSavesPhoto()
        Dim photo As New MemoryStream()
        Using b As New Bitmap(8, 8)
            b.Save(photo, ImageFormat.Jpeg)
        End Using
        File.WriteAllBytes(Path.Combine(AddReader("ID"), "photo.jpg"), photo.ToArray())
        ReadId(IdText)
        Assert.Equal("1234567890123", Field("m_txtID").Text)
        Assert.Equal("นาง สมศรี  มีสุข", Field("m_txtFullNameT").Text)
        Assert.Equal("Mrs. Somsri  Meesuk", Field("m_txtFullNameE").Text)
        Assert.Equal("9 หมู่ 2 ตรอก ซอย ถนน ตำบล อำเภอ จังหวัด", Field("m_txtAddress").Text)
        Assert.Equal("หญิง", Field("m_txtGender").Text)
        ' Worked example: 25300315 gives day 15, month 03 shown as มี.ค., and the year 2530 kept
        ' as it is.
        Assert.Equal("15 มี.ค. 2530", Field("m_txtBrithDate").Text)
        Assert.Equal("20 ม.ค. 2560", Field("m_txtIssueDate").Text)
        Assert.Equal("14 มี.ค. 2570", Field("m_txtExpiryDate").Text)
        Assert.Equal("เขตพญาไท", Field("m_txtIssueplace").Text)
        Assert.Equal("1234-56", Field("m_txtIssueNum").Text)
        Assert.NotNull(CType(Field("m_picPhoto"), PictureBox).Image)
        ' Only the photo's own length is compared, so bytes the file may hold after the photo do
        ' not matter.
        Assert.Equal(photo.ToArray(), File.ReadAllBytes("nidphoto.jpg").Take(CInt(photo.Length)).ToArray())
        Assert.Equal("Status: Ready", Field("lblStatus").Text)
    End Sub

    <Fact>
    Public Sub ReadEmvCardFillsEmvFields()
        AddReader("EMV", "emv.txt", "4111111111111111#SOMCHAI JAIDEE#0529#VISA")
        Start()
        Click("btnReadcard")
        Assert.Equal("4111111111111111", Field("m_txtEMVPAN").Text)
        Assert.Equal("SOMCHAI JAIDEE", Field("m_txtEMVHolderName").Text)
        ' The card holds mmyy "0529", and the field shows it as yy/mm, "29/05".
        Assert.Equal("29/05", Field("m_txtEMVExpiryDate").Text)
        Assert.Equal("VISA", Field("m_txtEMVNetwork").Text)
    End Sub

    <Fact>
    Public Sub ReaderIdConnectsCardAndShowsBytes()
        File.WriteAllText(Path.Combine(AddReader("ID", "nid.txt", IdText), "rid.txt"), "0A FF 01")
        Start()
        Click("btngetReaderID")
        Assert.Equal("0A FF 01", Field("m_txtReaderID").Text)
        Assert.Equal("Status: Ready", Field("lblStatus").Text)
    End Sub

    <Fact>
    Public Sub UpdateLicenceShowsRefusal()
        Start()
        Dim licence As String = Field("m_lblDLDInfo").Text
        Click("btnloadLIC")
        Assert.Equal("Status: Error -1", Field("lblStatus").Text)
        Assert.Equal(1, Messages)
        ' The refusal shows one box and leaves the licence label as it was.
        Assert.Equal(licence, Field("m_lblDLDInfo").Text)
    End Sub

    <Fact>
    Public Sub ClearScreenEmptiesFields()
        ReadId(IdText)
        Click("btnClearScreen")
        For Each name As String In {"m_txtID", "m_txtFullNameT", "m_txtAddress", "m_txtBrithDate", "m_txtGender", "m_txtExpiryDate", "m_txtIssueNum"}
            Assert.Equal("", Field(name).Text)
        Next
        Assert.Null(CType(Field("m_picPhoto"), PictureBox).Image)
    End Sub

    <Fact>
    Public Sub CloseIsRefusedWhileReading()
        Start()
        Dim reading As FieldInfo = GetType(NIDCardMain).GetField("ReadingFg", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' While ReadingFg is set, a close is refused and the window stays visible; once it is
        ' cleared, Close disposes the window.
        reading.SetValue(Main, True)
        Main.Close()
        Assert.True(Main.Visible)
        reading.SetValue(Main, False)
        Main.Close()
        Assert.True(Main.IsDisposed)
    End Sub

    <Fact>
    Public Sub DatesShowThaiMonthsAndMissingParts()
        ' A 00 day becomes "-", an all-zero date becomes "- - -", and 99999999 is kept with
        ' ตลอดชีพ after it.
        ReadId(IdText.Replace("25300315", "25300300").Replace("25600120", "00000000").Replace("25700314", "99999999"))
        Assert.Equal("- มี.ค. 2530", Field("m_txtBrithDate").Text)
        Assert.Equal("- - -", Field("m_txtIssueDate").Text)
        Assert.Equal("99999999 ตลอดชีพ", Field("m_txtExpiryDate").Text)
        Dim months As String() = {"ม.ค.", "ก.พ.", "มี.ค.", "เม.ย.", "พ.ค.", "มิ.ย.", "ก.ค.", "ส.ค.", "ก.ย.", "ต.ค.", "พ.ย.", "ธ.ค."}
        For m As Integer = 1 To 12
            Assert.Equal("15 " & months(m - 1) & " 2540", Run("_yyyymmdd_", "2540" & m.ToString("00") & "15"))
        Next
        ' Month 99 matches no Thai month, so day, month and year come back run together.
        Assert.Equal("15992540", Run("_yyyymmdd_", "25409915"))
        Assert.Equal("27/05", Run("_mmyy", "0527"))
        Assert.Equal("-/-", Run("_mmyy", "0000"))
    End Sub

    <Fact>
    Public Sub GenderShowsMaleFemaleOrNothing()
        For Each g As String() In {New String() {"1", "ชาย"}, New String() {"2", "หญิง"}, New String() {"3", ""}}
            ' "#2#" occurs only at the gender field of IdText, so only that field changes; each
            ' pass reuses and overwrites the "ID" reader.
            ReadId(IdText.Replace("#2#", "#" & g(0) & "#"))
            Assert.Equal(g(1), Field("m_txtGender").Text)
        Next
    End Sub

    <Fact>
    Public Sub ReaderWithoutCardShowsError()
        ' With no nid.txt or emv.txt, connectCardRD returns NO_CARD (-3) for both buttons, and
        ' each failure shows one box.
        AddReader("Empty")
        Start()
        Click("btnReadcard")
        Assert.Equal("Status: Error -3", Field("lblStatus").Text)
        Assert.Equal(1, Messages)
        Click("btngetReaderID")
        Assert.Equal("Status: Error -3", Field("lblStatus").Text)
        Assert.Equal(2, Messages)
    End Sub

    <Fact>
    Public Sub CardOfAnotherKindShowsStatusOnly()
        ' 1024 characters plus the NUL are expected not to fit the window's buffer, so FillText
        ' returns BUFFER_TOO_SMALL (-5); only the status shows it, with no box.
        ReadId(New String("9"c, 1024))
        Assert.Equal("Status: Error -5", Field("lblStatus").Text)
        Assert.Equal(0, Messages)
        Assert.Equal("", Field("m_txtID").Text)
    End Sub

    <Fact>
    Public Sub CardTextWithTooFewFieldsShowsErrorAndNextReadRuns()
        ' With two fields, reading the card fails on an array index. Rewriting nid.txt in the same
        ' reader then lets the next click read normally.
        ReadId("1234567890123#นาง")
        Assert.Equal("Status: Error Index was outside the bounds of the array.", Field("lblStatus").Text)
        Assert.Equal(1, Messages)
        AddReader("ID", "nid.txt", IdText)
        Click("btnReadcard")
        Assert.Equal("Mrs. Somsri  Meesuk", Field("m_txtFullNameE").Text)
    End Sub

    <Fact>
    Public Sub WriteFileReturnsMinusOneWhenFileCannotBeWritten()
        Start()
        ' The "missing" folder does not exist, so the write fails, one box is shown and writeFile
        ' returns -1.
        Assert.Equal(-1, Main.writeFile("data", Path.Combine(Readers, "missing", "x.jpg")))
        Assert.Equal(1, Messages)
    End Sub

End Class
