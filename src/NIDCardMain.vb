' Drives a card reader through external reader-library calls from a Windows form. On load it
' checks that the library and license files exist beside the executable, opens the library and
' fills the reader list. A card read selects the chosen reader, connects, fetches '#'-separated
' text and then either fills the EMV fields or, for an ID card, also fetches the photo, saves it
' to a file and shows it. Once a card is connected, every read path ends at one cleanup that
' disconnects, deselects and clears ReadingFg, the flag that blocks a second read and keeps the
' form open mid-read. The reader ID and license buttons reuse the same select, connect and release
' order.
Imports System.IO
Imports System.Drawing.Image

Public Partial Class NIDCardMain
    ''' <summary>
    ''' SpeedReadText times the text read and, for EMV cards, the EMV read that follows it;
    ''' SpeedReadAll spans text plus photo. Both are recreated on each read.
    ''' </summary>
    Dim SpeedReadText As Stopwatch
    Dim SpeedReadAll As Stopwatch
    ''' <summary>
    ''' Shared holder for library return codes; every check in this form treats a negative value as
    ''' an error.
    ''' </summary>
    Private RetValue As Short
    ''' <summary>
    ''' Pieces of the reader string split on ';'; only the first ReaderNum entries are shown.
    ''' </summary>
    Private ReaderList As String()
    Private ReaderNum As Short
    ''' <summary>
    ''' Handle from selectReaderRD, or a negative error code; every later card call and the
    ''' disconnect and deselect calls take it.
    ''' </summary>
    Private CardObj As Integer
    Private ReaderNameString As String
    Dim CardNIDNum As String
    Dim AllCardData As String
    Dim PhotoData As String
    ''' <summary>
    ''' True while a card read runs; it stops a second read from starting and cancels form closing.
    ''' </summary>
    Dim ReadingFg As Boolean

    ''' <summary>
    ''' Indexes into the '#'-separated text from getNIDTextRD; the _T group feeds m_txtFullNameT and
    ''' the _E group m_txtFullNameE.
    ''' </summary>
    Private Const NID_CODE As Integer = 0
    Private Const Title_T As Integer = 1
    Private Const Name_T As Integer = 2
    Private Const MidName_T As Integer = 3
    Private Const Surname_T As Integer = 4
    Private Const Title_E As Integer = 5
    Private Const Name_E As Integer = 6
    Private Const MidName_E As Integer = 7
    Private Const Surname_E As Integer = 8
    Private Const Home_No As Integer = 9
    Private Const Moo As Integer = 10
    Private Const Trok As Integer = 11
    Private Const Soi As Integer = 12
    Private Const Road As Integer = 13
    Private Const Tumbon As Integer = 14
    Private Const Amphoe As Integer = 15
    Private Const Province As Integer = 16
    Private Const Gender As Integer = 17
    Private Const Birth_Date As Integer = 18
    Private Const Issue_Place As Integer = 19
    Private Const Issue_Date As Integer = 20
    Private Const Expiry_Date As Integer = 21
    Private Const Issue_Num As Integer = 22

    ''' <summary>
    ''' Takes a four-character MMYY string and returns year first, e.g. "0726" gives "26/07". A "00"
    ''' part becomes "-", so "0000" gives "-/-". Fewer than four characters makes Substring throw.
    ''' </summary>
    Private Function _mmyy(d As String) As String
        Dim CardDate As String = ""
        Dim mm As String
        Dim yy As String
        mm = d.Substring(0, 2)
        yy = d.Substring(2, 2)

        Dim sm As String
        If (yy = "00") Then
            sm = "-"
        Else
            sm = yy
        End If
        If (mm = "00") Then
            mm = "-"
        End If
        CardDate = sm + "/" + mm
        Return CardDate
    End Function

    ''' <summary>
    ''' Reads an eight-character yyyymmdd string and returns "dd month yyyy", e.g. "25400115" gives
    ''' "15 ม.ค. 2540". A "0000" year, "00" month or "00" day each become "-". Month "99" returns
    ''' the raw digits as dd+mm+yyyy with no spaces, e.g. "25409901" gives "01992540".
    ''' </summary>
    Private Function _yyyymmdd_(ByRef strDate As String) As String
        Dim CardDate As String
        Dim yyyy As String
        Dim mm As String
        Dim dd As String

        yyyy = strDate.Substring(0, 4)
        mm = strDate.Substring(4, 2)
        dd = strDate.Substring(6, 2)

        Dim sMonth As String()
        ' Index 0 is empty, so a month number from 1 to 12 indexes its abbreviation directly.
        sMonth = New String(12) {"", "ม.ค.", "ก.พ.", "มี.ค.", "เม.ย.", "พ.ค.", "มิ.ย.", "ก.ค.", "ส.ค.", "ก.ย.", "ต.ค.", "พ.ย.", "ธ.ค."}
        Dim sm As String
        If (mm = "00") Then
            sm = "-"
        ElseIf (mm = "99") Then
            CardDate = dd + mm + yyyy
            Return CardDate
        Else
            ' The month string such as "07" converts implicitly to an index; a value above 12
            ' throws IndexOutOfRangeException.
            sm = sMonth(mm)
        End If
        If (yyyy = "0000") Then
            yyyy = "-"
        End If
        If (dd = "00") Then
            dd = "-"
        End If
        CardDate = dd + " " + sm + " " + yyyy
        Return CardDate

    End Function

    ''' <summary>
    ''' Writes the string to the named file in binary mode through a free file number and returns 0.
    ''' On any error the handler shows a message and sets -1, and Resume 2 reaches Exit Function, so
    ''' the caller gets -1.
    ''' </summary>
    Public Function writeFile(ByRef FData As String,
                              ByRef Fname As String) As Integer
        Dim fn As Integer
        fn = FreeFile()
        On Error GoTo 1
        FileOpen(fn, Fname, OpenMode.Binary)
        FilePut(fn, FData)
        FileClose(fn)
        Return 0
2:
        Exit Function

1:
        MessageBox.Show("Save buffer file error, write protected!" + vbCrLf + "(Please change the running folder or drive.)", Me.ProductName)
        writeFile = -1
        Resume 2
    End Function
    ''' <summary>
    ''' Blanks every ID, EMV and reader-ID field and the photo. Refresh repaints at once, so the
    ''' empty form shows before a blocking library call starts.
    ''' </summary>
    Private Sub clearScreen()
        m_txtID.Text = ""
        m_txtFullNameT.Text = ""
        m_txtFullNameE.Text = ""
        m_txtAddress.Text = ""
        m_txtBrithDate.Text = ""
        m_txtGender.Text = ""
        m_txtIssueDate.Text = ""
        m_txtExpiryDate.Text = ""
        m_txtIssueplace.Text = ""
        m_txtIssueNum.Text = ""
        m_txtReaderID.Text = ""
        m_picPhoto.Image = Nothing

        ' EMV
        m_txtEMVPAN.Text = ""
        m_txtEMVHolderName.Text = ""
        m_txtEMVExpiryDate.Text = ""
        m_txtEMVNetwork.Text = ""

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Hands the library a 2048-space buffer to fill with ';'-separated reader names and gets back
    ''' the reader count. A count of zero or less leaves the list empty.
    ''' </summary>
    Public Sub ListReaderName()
        Dim buflen As Integer

        m_ListReaderCard.Items.Clear()
        m_ListReaderCard.Text = Nothing

        ReaderNameString = Space(2048)
        buflen = Len(ReaderNameString)
        ReaderNum = getReaderListRD(ReaderNameString, buflen)

        If (ReaderNum > 0) Then
            ' The added ';' ends the list with a separator, so the last name splits off like the
            ' others. Only ReaderNum pieces are added, which leaves out the padding after them.
            ReaderNameString = ReaderNameString + ";"
            ReaderList = Split(ReaderNameString, ";")

            m_ListReaderCard.Items.Clear()

            For i = 0 To ReaderNum - 1
                m_ListReaderCard.Items.Add(ReaderList(i))
            Next
            ' Selects the first reader, so a read can start without the user choosing one.
            m_ListReaderCard.SelectedIndex = 0
        End If
    End Sub

    Private Sub NIDCardMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim i As Integer
        ReadingFg = False
        i = FreeFile()
        ' Opening for input only tests that the file exists. If it is missing, the message shows
        ' and End stops the application.
        Dim D As String = Application.StartupPath & "\RDNIDLibD.DLL"
        On Error GoTo 1
        FileOpen(i, D, OpenMode.Input)
        FileClose(i)
        GoTo 2
1:
        MessageBox.Show("DLL file not found!" + vbCrLf + D, Me.ProductName)
        End
2:
        i = FreeFile()
        ' A missing license file only warns: Resume 4 carries on with the library setup.
        D = Application.StartupPath & "\RDNIDLib.DLD"
        On Error GoTo 3
        FileOpen(i, D, OpenMode.Input)
        FileClose(i)
        GoTo 4
3:
        MessageBox.Show("DLD file not found!" + vbCrLf + D, Me.ProductName)
        Resume 4
4:
        ' Turns off error handling, so later failures raise normally instead of jumping to the
        ' labels above.
        On Error GoTo 0
        lblStatus.Text = "Status: Ready"
        Me.Text = Application.ProductName & " V" & Application.ProductVersion

        RetValue = openNIDLibRD(Application.StartupPath & "\RDNIDLib.DLD")
        If (RetValue < 0) Then
            lblStatus.Text = "Status: Error " & RetValue
            MessageBox.Show("Error: " & RetValue, Me.ProductName)
        End If

        Dim ver As String
        ver = Space(1024)
        ' The library writes into a space-padded buffer. The code keeps the trimmed text minus its
        ' final character.
        RetValue = getSoftwareInfoRD(ver)
        If (Len(ver) > 0) Then
            ver = Strings.Left(ver, Len(Trim(ver)) - 1)
        End If
        m_lblSoftwareInfo.Text = "RDNIDLib Info: " & ver

        ver = Space(1024)
        RetValue = getLicenseInfoRD(ver)
        If (Len(ver) > 0) Then
            ver = Strings.Left(ver, Len(Trim(ver)) - 1)
        End If
        m_lblDLDInfo.Text = "License Info: " & ver

        Call ListReaderName()

    End Sub

    ''' <summary>
    ''' Cancelling while ReadingFg is set keeps the library open during a read. Otherwise the
    ''' library is closed once as the form exits.
    ''' </summary>
    Private Sub NIDCardMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If (ReadingFg = True) Then
            e.Cancel = True
            Return
        End If
        RetValue = closeNIDLibRD()
    End Sub

    ''' <summary>
    ''' Clicking the list rescans, so readers attached after load appear.
    ''' </summary>
    Private Sub m_ListReaderCard_Click(sender As Object, e As EventArgs) Handles m_ListReaderCard.Click
        ListReaderName()
    End Sub

    Private Sub btnReadcard_Click(sender As Object, e As EventArgs) Handles btnReadcard.Click
        Dim CardType As Integer
        Dim CardDetail As String
        Dim TextReadTime As TimeSpan
        Dim TextReadStart As TimeSpan
        Dim TextReadEnd As TimeSpan

        lblStatus.Text = "Status: Reading..."
        lbl_Time.Text = ""

        SpeedReadAll = New Stopwatch()
        SpeedReadText = New Stopwatch()

        ' Star Speed Test
        SpeedReadAll.Start()
        SpeedReadText.Start()


        ' Re-entry guard: a press during a read returns before touching the reader.
        If (ReadingFg = True) Then
            Return
        End If

        ReadingFg = True

        Call clearScreen()

        ' Selects the reader by its shown name. On failure nothing is held yet, so it only resets
        ' the flag.
        CardObj = selectReaderRD(m_ListReaderCard.GetItemText(m_ListReaderCard.SelectedItem))
        If (CardObj < 0) Then
            lblStatus.Text = "Status: Error " + CardObj.ToString
            MessageBox.Show("Error: " + CardObj.ToString, Me.ProductName)
            ReadingFg = False
            Return
        End If

        ' The reader is already selected, so a failed connect must deselect it before returning.
        RetValue = connectCardRD(CardObj)
        If (RetValue < 0) Then
            deselectReaderRD(CardObj)

            lblStatus.Text = "Status: Error " + RetValue.ToString
            MessageBox.Show("Error: " + RetValue.ToString, Me.ProductName)
            ReadingFg = False
            Return
        End If

        ' A card text that can't be parsed shows its error at ReadError and still releases the card.
        On Error GoTo ReadError

        TextReadStart = SpeedReadText.Elapsed
        CardDetail = Space(1024)
        ' A result of 0 means ID-card text was read, -7 means an EMV card, and any other nonzero
        ' value is reported as an error. All three paths fall through to CloseCard.
        CardType = getNIDTextRD(CardObj, CardDetail, 0)
        TextReadEnd = SpeedReadText.Elapsed

        TextReadTime = TextReadEnd - TextReadStart


        If CardType = -7 Then ' found EMV


            Dim inDetail As String
            inDetail = Space(1024)
            Dim inDetailLen As Integer
            inDetailLen = 1024
            Dim EMVRet As Integer
            EMVRet = getEmvTextDD(CardObj, inDetail, inDetailLen)

            SpeedReadText.Stop()
            SpeedReadAll.Stop()

            ' The EMV time is the text watch's total minus the end of the text read. For example,
            ' a text read ending at 0.40 s and a stop at 1.10 s gives 0.70 s.
            Dim EMVReadTime As TimeSpan = SpeedReadText.Elapsed - (TextReadStart + TextReadTime)

            If (EMVRet <> 0) Then
                lblStatus.Text = "Status: Error " + EMVRet.ToString
                MessageBox.Show("Error: " + EMVRet.ToString, Me.ProductName)
            Else

                btnReadcard.BackColor = Color.FromArgb(192, 255, 192)

                ' Drops the padding and final character, then splits on '#' into PAN, holder name,
                ' MMYY expiry and network.
                inDetail = Strings.Left(inDetail, Len(Trim(inDetail)) - 1)
                Dim emvData() As String
                emvData = Split(inDetail, "#")

                m_txtEMVPAN.Text = emvData(0)
                m_txtEMVHolderName.Text = emvData(1)
                m_txtEMVExpiryDate.Text = _mmyy(emvData(2))
                m_txtEMVNetwork.Text = emvData(3)

                ''''''''' End EMV card

                lblStatus.Text = "Status: Ready"
                lbl_Time.Text = String.Format("Read EMV: {0} s", EMVReadTime.TotalSeconds.ToString("f2"))
            End If
        ElseIf (CardType <> 0) Then
            ''''''''' Other card
            SpeedReadText.Stop()
            SpeedReadAll.Stop()

            lblStatus.Text = "Status: Error " + CardType.ToString
        Else
            SpeedReadText.Stop()

            btnReadcard.BackColor = Color.FromArgb(255, 255, 192)
            Dim LenPhotoData As Integer
            ' A 5120-character buffer for the photo; its length goes to the library with it.
            LenPhotoData = 160 * 32
            Dim PhotoBuffer As String
            PhotoBuffer = Space(LenPhotoData)
            ' CardType now holds the photo result. A failure only marks the status, and the text
            ' fields are still filled.
            CardType = getNIDPhotoRD(CardObj, PhotoBuffer, LenPhotoData)
            SpeedReadAll.Stop()
            If (CardType <> 0) Then
                lblStatus.Text = "Status: Error " + CardType.ToString
            End If

            ' Math.Max keeps the length at 0 for an all-space buffer, giving the empty string
            ' tested below.
            CardDetail = Strings.Left(CardDetail, Math.Max(Len(Trim(CardDetail)) - 1, 0))
            AllCardData = Trim(CardDetail)
            If (AllCardData = "") Then
                lblStatus.Text = "Status: Read Text error"
                MessageBox.Show("Read Text error", Me.ProductName)
            Else

                Dim CardData() As String
                ' Fewer than 23 fields makes an index throw, which the handler at ReadError
                ' reports before releasing the card.
                CardData = Split(AllCardData, "#")
                m_txtID.Text = CardData(NID_CODE)
                m_txtFullNameT.Text = CardData(Title_T) + " " + CardData(Name_T) + " " + CardData(MidName_T) + " " + LTrim(RTrim(CardData(Surname_T)))
                m_txtFullNameE.Text = CardData(Title_E) & " " & CardData(Name_E) & " " & CardData(MidName_E) + " " + LTrim(RTrim(CardData(Surname_E)))
                m_txtAddress.Text = CardData(Home_No) & " " & CardData(Moo) & " " & CardData(Trok) & " " & CardData(Soi) & " " & CardData(Road) _
                                     & " " & CardData(Tumbon) & " " & CardData(Amphoe) + " " + LTrim(RTrim(CardData(Province)))
                m_txtBrithDate.Text = _yyyymmdd_(CardData(Birth_Date))

                Dim GenderText As String = ""
                ' Gender code "1" or "2" maps to a word; any other code leaves the box blank.
                If (CardData(Gender) = "1") Then
                    GenderText = "ชาย"
                ElseIf (CardData(Gender) = "2") Then
                    GenderText = "หญิง"
                End If
                m_txtGender.Text = GenderText

                m_txtIssueDate.Text = _yyyymmdd_(CardData(Issue_Date))

                Dim XD As String
                XD = CardData(Expiry_Date)
                ' "99999999" is shown with a lifelong label instead of passing through _yyyymmdd_.
                If (XD = "99999999") Then
                    m_txtExpiryDate.Text = "99999999 ตลอดชีพ"
                Else
                    m_txtExpiryDate.Text = _yyyymmdd_(XD)
                End If
                m_txtIssueplace.Text = LTrim(RTrim(CardData(Issue_Place)))
                m_txtIssueNum.Text = CardData(Issue_Num)


                ' Because CardType holds the photo result here, the photo is shown only when the
                ' photo read returned 0.
                If CardType = 0 Then
                    btnReadcard.BackColor = Color.FromArgb(255, 255, 192)
                    PhotoData = PhotoBuffer
                    If (PhotoData = "") Then
                        lblStatus.Text = "Status: Read Photo error"
                        MessageBox.Show("Status: Read Photo error ", Me.ProductName)
                        GoTo CloseCard
                    Else
                        ' Saves to nidphoto.jpg in the current directory, and the image is loaded
                        ' only when writeFile did not return -1.
                        RetValue = writeFile(PhotoData, "nidphoto.jpg")
                        If RetValue <> -1 Then
                            ' The image reads from its stream while it is shown, so the stream
                            ' is an in-memory copy of the file, left open.
                            Dim photoStream As New MemoryStream(File.ReadAllBytes("nidphoto.jpg"))
                            m_picPhoto.Image = FromStream(photoStream)
                        End If
                    End If
                    lblStatus.Text = "Status: Ready"

                End If

                ' Times are shown in seconds to two decimals.
                lbl_Time.Text = String.Format("Read Text: {0} s, Text + Photo: {1} s", SpeedReadText.Elapsed.TotalSeconds.ToString("f2"), SpeedReadAll.Elapsed.TotalSeconds.ToString("f2"))
            End If
        End If

' Reached by the EMV, error and ID card paths alike, and from ReadError; the card is disconnected
' before the reader is deselected.
CloseCard:
        ' Turns off the handler, so a failure in the release calls raises instead of looping back
        ' to ReadError.
        On Error GoTo 0
        RetValue = disconnectCardRD(CardObj)
        RetValue = deselectReaderRD(CardObj)


        ReadingFg = False
        Exit Sub

' Resume CloseCard clears the error and runs the same release steps as a normal read.
ReadError:
        lblStatus.Text = "Status: Error " + Err.Description
        MessageBox.Show("Error: " + Err.Description, Me.ProductName)
        Resume CloseCard
    End Sub

    ''' <summary>
    ''' Reads the reader ID into a 31-byte buffer; a positive result is the byte count. Each byte
    ''' becomes two hex digits joined by spaces, e.g. bytes 10 and 27 give "0A 1B". Slots past the
    ''' count are Nothing and trim away.
    ''' </summary>
    Private Sub btngetReaderID_Click(sender As Object, e As EventArgs) Handles btngetReaderID.Click
        Dim MetaData(30) As Byte
        m_txtReaderID.Text = ""
        lbl_Time.Text = ""
        lblStatus.Text = "Status: Reading..."
        Me.Refresh()
        Dim ReaderID As String
        Dim dataLen As Integer

        CardObj = selectReaderRD(m_ListReaderCard.GetItemText(m_ListReaderCard.SelectedItem))
        If (CardObj < 0) Then
            lblStatus.Text = "Status: Error " + CardObj.ToString
            MessageBox.Show("Error: " + CardObj.ToString, Me.ProductName)
            ReadingFg = False
            Return
        End If

        dataLen = getRidDD(CardObj, MetaData)
        If (dataLen > 0) Then
            Dim ByteArray() As String
            ReDim ByteArray(16)
            If (dataLen < 0) Then
                m_txtReaderID.Text = dataLen.ToString()

            Else
                For i As Integer = 0 To dataLen - 1
                    ByteArray(i) = MetaData(i).ToString("X2")
                Next

                ReaderID = Join(ByteArray)
                ReaderID = Trim(ReaderID)
                m_txtReaderID.Text = ReaderID
                deselectReaderRD(CardObj)
                lblStatus.Text = "Status: Ready"
            End If

        ElseIf (dataLen = -4) Then
            ' After a -4 result, connects a card and asks again. Every branch below releases what
            ' it opened.
            RetValue = connectCardRD(CardObj)
            If (RetValue < 0) Then
                deselectReaderRD(CardObj)
                lblStatus.Text = "Status: Error " + RetValue.ToString
                MessageBox.Show("Error: " + RetValue.ToString, Me.ProductName)
                ReadingFg = False
                Return
            End If
            dataLen = getRidDD(CardObj, MetaData)
            If (dataLen > 0) Then
                Dim ByteArray() As String
                ReDim ByteArray(16)
                If (dataLen < 0) Then
                    m_txtReaderID.Text = dataLen.ToString()
                Else
                    For i As Integer = 0 To dataLen - 1
                        ByteArray(i) = MetaData(i).ToString("X2")
                    Next

                    ReaderID = Join(ByteArray)
                    ReaderID = Trim(ReaderID)
                    m_txtReaderID.Text = ReaderID
                    disconnectCardRD(CardObj)
                    deselectReaderRD(CardObj)
                    lblStatus.Text = "Status: Ready"
                End If
            Else
                ' The retry failed, so both the connection and the selection are released before
                ' the error is shown.
                disconnectCardRD(CardObj)
                deselectReaderRD(CardObj)
                m_txtReaderID.Text = "Error: " + dataLen.ToString
                lblStatus.Text = "Status: Error " + dataLen.ToString
                MessageBox.Show("Error: " + dataLen.ToString, Me.ProductName)
                ReadingFg = False
                Return
            End If

        Else
            deselectReaderRD(CardObj)
            m_txtReaderID.Text = "Error: " + dataLen.ToString
            lblStatus.Text = "Status: Error " + dataLen.ToString
            MessageBox.Show("Error: " + dataLen.ToString, Me.ProductName)
            ReadingFg = False
            Return
        End If

        ReadingFg = False
    End Sub

    ''' <summary>
    ''' Updates the license file. On success it closes and reopens the library on the same path,
    ''' then refreshes the license label.
    ''' </summary>
    Private Sub btnloadLIC_Click(sender As Object, e As EventArgs) Handles btnloadLIC.Click
        Dim RetNum As Integer
        Dim TextData As String
        lblStatus.Text = "Status: Downloading..."
        Me.Refresh()
        lbl_Time.Text = ""

        RetValue = updateLicenseFileRD(Application.StartupPath + "\RDNIDLib.DLD")
        ' Keeps the update result, because RetValue is overwritten below; it is shown in brackets
        ' after the license text.
        RetNum = RetValue
        TextData = ""
        If (RetValue < 0) Then
            lblStatus.Text = "Status: Error " & RetValue
            MessageBox.Show("Error: " & RetValue, Me.ProductName)
        Else


            RetValue = closeNIDLibRD()

            RetValue = openNIDLibRD(Application.StartupPath & "\RDNIDLib.DLD")
            TextData = ""
            If (RetValue < 0) Then
                lblStatus.Text = "Status: Error " & RetValue
                MessageBox.Show("Error: " & RetValue, Me.ProductName)
            End If

            Dim ver As String
            ver = Space(1024)
            RetValue = getLicenseInfoRD(ver)
            If (Len(ver) > 0) Then
                ver = Strings.Left(ver, Len(Trim(ver)) - 1)
            End If
            m_lblDLDInfo.Text = "License Info: " & ver & " (" & RetNum & ")"


            lblStatus.Text = "Status: Ready"
        End If
    End Sub

    Private Sub btnClearScreen_Click(sender As Object, e As EventArgs) Handles btnClearScreen.Click
        Call clearScreen()
    End Sub
End Class
