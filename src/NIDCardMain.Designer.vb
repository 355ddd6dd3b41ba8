<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NIDCardMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NIDCardMain))
        Me.m_txtIssueplace = New System.Windows.Forms.TextBox()
        Me.label13 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.btnClearScreen = New System.Windows.Forms.Button()
        Me.m_txtReaderID = New System.Windows.Forms.TextBox()
        Me.label11 = New System.Windows.Forms.Label()
        Me.btngetReaderID = New System.Windows.Forms.Button()
        Me.btnloadLIC = New System.Windows.Forms.Button()
        Me.m_txtIssueNum = New System.Windows.Forms.TextBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.m_txtFullNameE = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.m_txtGender = New System.Windows.Forms.TextBox()
        Me.m_picPhoto = New System.Windows.Forms.PictureBox()
        Me.label9 = New System.Windows.Forms.Label()
        Me.m_ListReaderCard = New System.Windows.Forms.ComboBox()
        Me.m_txtAddress = New System.Windows.Forms.TextBox()
        Me.m_txtID = New System.Windows.Forms.TextBox()
        Me.m_txtBrithDate = New System.Windows.Forms.TextBox()
        Me.m_txtExpiryDate = New System.Windows.Forms.TextBox()
        Me.m_txtIssueDate = New System.Windows.Forms.TextBox()
        Me.m_txtFullNameT = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.btnReadcard = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lbl_Time = New System.Windows.Forms.Label()
        Me.m_lblSoftwareInfo = New System.Windows.Forms.TextBox()
        Me.m_lblDLDInfo = New System.Windows.Forms.TextBox()
        Me.label17 = New System.Windows.Forms.Label()
        Me.label16 = New System.Windows.Forms.Label()
        Me.label15 = New System.Windows.Forms.Label()
        Me.label14 = New System.Windows.Forms.Label()
        Me.m_txtEMVExpiryDate = New System.Windows.Forms.TextBox()
        Me.m_txtEMVHolderName = New System.Windows.Forms.TextBox()
        Me.m_txtEMVNetwork = New System.Windows.Forms.TextBox()
        Me.m_txtEMVPAN = New System.Windows.Forms.TextBox()
        CType(Me.m_picPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_txtIssueplace
        '
        Me.m_txtIssueplace.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtIssueplace.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtIssueplace.Location = New System.Drawing.Point(131, 316)
        Me.m_txtIssueplace.Name = "m_txtIssueplace"
        Me.m_txtIssueplace.Size = New System.Drawing.Size(434, 24)
        Me.m_txtIssueplace.TabIndex = 104
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label13.Location = New System.Drawing.Point(7, 319)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(119, 18)
        Me.label13.TabIndex = 103
        Me.label13.Text = "หน่วยงานที่ออกบัตร"
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label12.Location = New System.Drawing.Point(6, 118)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(51, 20)
        Me.label12.TabIndex = 102
        Me.label12.Text = "Name"
        '
        'btnClearScreen
        '
        Me.btnClearScreen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnClearScreen.Location = New System.Drawing.Point(378, 473)
        Me.btnClearScreen.Name = "btnClearScreen"
        Me.btnClearScreen.Size = New System.Drawing.Size(90, 28)
        Me.btnClearScreen.TabIndex = 101
        Me.btnClearScreen.Text = "Clear Screen"
        Me.btnClearScreen.UseVisualStyleBackColor = False
        '
        'm_txtReaderID
        '
        Me.m_txtReaderID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtReaderID.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtReaderID.Location = New System.Drawing.Point(102, 406)
        Me.m_txtReaderID.Name = "m_txtReaderID"
        Me.m_txtReaderID.Size = New System.Drawing.Size(462, 24)
        Me.m_txtReaderID.TabIndex = 100
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label11.Location = New System.Drawing.Point(6, 404)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(74, 18)
        Me.label11.TabIndex = 99
        Me.label11.Text = "Reader ID"
        '
        'btngetReaderID
        '
        Me.btngetReaderID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btngetReaderID.Location = New System.Drawing.Point(188, 473)
        Me.btngetReaderID.Name = "btngetReaderID"
        Me.btngetReaderID.Size = New System.Drawing.Size(84, 28)
        Me.btngetReaderID.TabIndex = 98
        Me.btngetReaderID.Text = "Reader ID"
        Me.btngetReaderID.UseVisualStyleBackColor = False
        '
        'btnloadLIC
        '
        Me.btnloadLIC.Location = New System.Drawing.Point(275, 473)
        Me.btnloadLIC.Name = "btnloadLIC"
        Me.btnloadLIC.Size = New System.Drawing.Size(100, 28)
        Me.btnloadLIC.TabIndex = 97
        Me.btnloadLIC.Text = "Update License"
        Me.btnloadLIC.UseVisualStyleBackColor = True
        '
        'm_txtIssueNum
        '
        Me.m_txtIssueNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtIssueNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtIssueNum.Location = New System.Drawing.Point(430, 217)
        Me.m_txtIssueNum.Name = "m_txtIssueNum"
        Me.m_txtIssueNum.Size = New System.Drawing.Size(133, 22)
        Me.m_txtIssueNum.TabIndex = 96
        Me.m_txtIssueNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(1, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.label10.Location = New System.Drawing.Point(104, 507)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(375, 20)
        Me.label10.TabIndex = 93
        Me.label10.Text = "Sample Vendor Inc.  www.vendor.example"
        Me.label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'm_txtFullNameE
        '
        Me.m_txtFullNameE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtFullNameE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtFullNameE.Location = New System.Drawing.Point(103, 115)
        Me.m_txtFullNameE.Name = "m_txtFullNameE"
        Me.m_txtFullNameE.Size = New System.Drawing.Size(317, 26)
        Me.m_txtFullNameE.TabIndex = 92
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label2.Location = New System.Drawing.Point(386, 251)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(34, 20)
        Me.label2.TabIndex = 91
        Me.label2.Text = "เพศ"
        '
        'm_txtGender
        '
        Me.m_txtGender.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtGender.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtGender.Location = New System.Drawing.Point(427, 248)
        Me.m_txtGender.Name = "m_txtGender"
        Me.m_txtGender.Size = New System.Drawing.Size(138, 26)
        Me.m_txtGender.TabIndex = 90
        '
        'm_picPhoto
        '
        Me.m_picPhoto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_picPhoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_picPhoto.Location = New System.Drawing.Point(430, 49)
        Me.m_picPhoto.Name = "m_picPhoto"
        Me.m_picPhoto.Size = New System.Drawing.Size(133, 159)
        Me.m_picPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.m_picPhoto.TabIndex = 89
        Me.m_picPhoto.TabStop = False
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label9.Location = New System.Drawing.Point(6, 440)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(95, 20)
        Me.label9.TabIndex = 88
        Me.label9.Text = "เครื่องอ่านบัตร"
        '
        'm_ListReaderCard
        '
        Me.m_ListReaderCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_ListReaderCard.FormattingEnabled = True
        Me.m_ListReaderCard.Location = New System.Drawing.Point(103, 436)
        Me.m_ListReaderCard.Name = "m_ListReaderCard"
        Me.m_ListReaderCard.Size = New System.Drawing.Size(462, 28)
        Me.m_ListReaderCard.TabIndex = 87
        '
        'm_txtAddress
        '
        Me.m_txtAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtAddress.Location = New System.Drawing.Point(103, 149)
        Me.m_txtAddress.Multiline = True
        Me.m_txtAddress.Name = "m_txtAddress"
        Me.m_txtAddress.Size = New System.Drawing.Size(317, 90)
        Me.m_txtAddress.TabIndex = 85
        '
        'm_txtID
        '
        Me.m_txtID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtID.Location = New System.Drawing.Point(161, 47)
        Me.m_txtID.Name = "m_txtID"
        Me.m_txtID.Size = New System.Drawing.Size(259, 26)
        Me.m_txtID.TabIndex = 84
        '
        'm_txtBrithDate
        '
        Me.m_txtBrithDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtBrithDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtBrithDate.Location = New System.Drawing.Point(103, 248)
        Me.m_txtBrithDate.Name = "m_txtBrithDate"
        Me.m_txtBrithDate.Size = New System.Drawing.Size(137, 26)
        Me.m_txtBrithDate.TabIndex = 83
        '
        'm_txtExpiryDate
        '
        Me.m_txtExpiryDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtExpiryDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtExpiryDate.Location = New System.Drawing.Point(427, 283)
        Me.m_txtExpiryDate.Name = "m_txtExpiryDate"
        Me.m_txtExpiryDate.Size = New System.Drawing.Size(138, 26)
        Me.m_txtExpiryDate.TabIndex = 82
        '
        'm_txtIssueDate
        '
        Me.m_txtIssueDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtIssueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtIssueDate.Location = New System.Drawing.Point(103, 283)
        Me.m_txtIssueDate.Name = "m_txtIssueDate"
        Me.m_txtIssueDate.Size = New System.Drawing.Size(137, 26)
        Me.m_txtIssueDate.TabIndex = 86
        '
        'm_txtFullNameT
        '
        Me.m_txtFullNameT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtFullNameT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtFullNameT.Location = New System.Drawing.Point(103, 81)
        Me.m_txtFullNameT.Name = "m_txtFullNameT"
        Me.m_txtFullNameT.Size = New System.Drawing.Size(317, 26)
        Me.m_txtFullNameT.TabIndex = 81
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label8.Location = New System.Drawing.Point(6, 251)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(59, 20)
        Me.label8.TabIndex = 80
        Me.label8.Text = "เกิดวันที่"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label7.Location = New System.Drawing.Point(319, 286)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(101, 20)
        Me.label7.TabIndex = 79
        Me.label7.Text = "วันบัตรหมดอายุ"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label6.Location = New System.Drawing.Point(6, 286)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(75, 20)
        Me.label6.TabIndex = 78
        Me.label6.Text = "วันออกบัตร"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label5.Location = New System.Drawing.Point(6, 152)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(35, 20)
        Me.label5.TabIndex = 77
        Me.label5.Text = "ที่อยู่"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label4.Location = New System.Drawing.Point(6, 50)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(143, 20)
        Me.label4.TabIndex = 76
        Me.label4.Text = "เลขประจำตัวประชาชน"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label3.Location = New System.Drawing.Point(6, 84)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(64, 20)
        Me.label3.TabIndex = 75
        Me.label3.Text = "ชื่อ - สกุล"
        '
        'btnReadcard
        '
        Me.btnReadcard.BackColor = System.Drawing.Color.White
        Me.btnReadcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnReadcard.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReadcard.Location = New System.Drawing.Point(106, 473)
        Me.btnReadcard.Name = "btnReadcard"
        Me.btnReadcard.Size = New System.Drawing.Size(79, 28)
        Me.btnReadcard.TabIndex = 74
        Me.btnReadcard.Text = "Read Card"
        Me.btnReadcard.UseVisualStyleBackColor = False
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label1.Location = New System.Drawing.Point(13, 15)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(201, 20)
        Me.label1.TabIndex = 73
        Me.label1.Text = "ข้อมูลบัตรประจำตัวประชาชน"
        '
        'panel1
        '
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel1.Controls.Add(Me.lblStatus)
        Me.panel1.Controls.Add(Me.lbl_Time)
        Me.panel1.Location = New System.Drawing.Point(7, 631)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(555, 25)
        Me.panel1.TabIndex = 121
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(3, 1)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(263, 21)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "Status: "
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Time
        '
        Me.lbl_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lbl_Time.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Time.Location = New System.Drawing.Point(287, 0)
        Me.lbl_Time.Name = "lbl_Time"
        Me.lbl_Time.Size = New System.Drawing.Size(263, 21)
        Me.lbl_Time.TabIndex = 0
        Me.lbl_Time.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'm_lblSoftwareInfo
        '
        Me.m_lblSoftwareInfo.BackColor = System.Drawing.SystemColors.Control
        Me.m_lblSoftwareInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.m_lblSoftwareInfo.Location = New System.Drawing.Point(13, 570)
        Me.m_lblSoftwareInfo.Multiline = True
        Me.m_lblSoftwareInfo.Name = "m_lblSoftwareInfo"
        Me.m_lblSoftwareInfo.Size = New System.Drawing.Size(542, 18)
        Me.m_lblSoftwareInfo.TabIndex = 120
        Me.m_lblSoftwareInfo.Text = "RDNIDLiab Info"
        '
        'm_lblDLDInfo
        '
        Me.m_lblDLDInfo.BackColor = System.Drawing.SystemColors.Control
        Me.m_lblDLDInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.m_lblDLDInfo.Location = New System.Drawing.Point(13, 592)
        Me.m_lblDLDInfo.Multiline = True
        Me.m_lblDLDInfo.Name = "m_lblDLDInfo"
        Me.m_lblDLDInfo.Size = New System.Drawing.Size(542, 36)
        Me.m_lblDLDInfo.TabIndex = 119
        Me.m_lblDLDInfo.Text = "License Info"
        '
        'label17
        '
        Me.label17.AutoSize = True
        Me.label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label17.Location = New System.Drawing.Point(355, 350)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(90, 20)
        Me.label17.TabIndex = 130
        Me.label17.Text = "Expiry Date"
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label16.Location = New System.Drawing.Point(378, 380)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(67, 20)
        Me.label16.TabIndex = 129
        Me.label16.Text = "Network"
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label15.Location = New System.Drawing.Point(7, 379)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(102, 20)
        Me.label15.TabIndex = 128
        Me.label15.Text = "Holder Name"
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.label14.Location = New System.Drawing.Point(7, 350)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(41, 20)
        Me.label14.TabIndex = 127
        Me.label14.Text = "PAN"
        '
        'm_txtEMVExpiryDate
        '
        Me.m_txtEMVExpiryDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtEMVExpiryDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtEMVExpiryDate.Location = New System.Drawing.Point(451, 347)
        Me.m_txtEMVExpiryDate.Name = "m_txtEMVExpiryDate"
        Me.m_txtEMVExpiryDate.Size = New System.Drawing.Size(112, 24)
        Me.m_txtEMVExpiryDate.TabIndex = 126
        '
        'm_txtEMVHolderName
        '
        Me.m_txtEMVHolderName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtEMVHolderName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtEMVHolderName.Location = New System.Drawing.Point(109, 377)
        Me.m_txtEMVHolderName.Name = "m_txtEMVHolderName"
        Me.m_txtEMVHolderName.Size = New System.Drawing.Size(240, 24)
        Me.m_txtEMVHolderName.TabIndex = 125
        '
        'm_txtEMVNetwork
        '
        Me.m_txtEMVNetwork.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtEMVNetwork.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtEMVNetwork.Location = New System.Drawing.Point(451, 377)
        Me.m_txtEMVNetwork.Name = "m_txtEMVNetwork"
        Me.m_txtEMVNetwork.Size = New System.Drawing.Size(112, 24)
        Me.m_txtEMVNetwork.TabIndex = 124
        '
        'm_txtEMVPAN
        '
        Me.m_txtEMVPAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.m_txtEMVPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.m_txtEMVPAN.Location = New System.Drawing.Point(106, 347)
        Me.m_txtEMVPAN.Name = "m_txtEMVPAN"
        Me.m_txtEMVPAN.Size = New System.Drawing.Size(212, 24)
        Me.m_txtEMVPAN.TabIndex = 123
        '
        'NIDCardMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 659)
        Me.Controls.Add(Me.label17)
        Me.Controls.Add(Me.label16)
        Me.Controls.Add(Me.label15)
        Me.Controls.Add(Me.label14)
        Me.Controls.Add(Me.m_txtEMVExpiryDate)
        Me.Controls.Add(Me.m_txtEMVHolderName)
        Me.Controls.Add(Me.m_txtEMVNetwork)
        Me.Controls.Add(Me.m_txtEMVPAN)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.m_lblSoftwareInfo)
        Me.Controls.Add(Me.m_lblDLDInfo)
        Me.Controls.Add(Me.m_txtIssueplace)
        Me.Controls.Add(Me.label13)
        Me.Controls.Add(Me.label12)
        Me.Controls.Add(Me.btnClearScreen)
        Me.Controls.Add(Me.m_txtReaderID)
        Me.Controls.Add(Me.label11)
        Me.Controls.Add(Me.btngetReaderID)
        Me.Controls.Add(Me.btnloadLIC)
        Me.Controls.Add(Me.m_txtIssueNum)
        Me.Controls.Add(Me.label10)
        Me.Controls.Add(Me.m_txtFullNameE)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.m_txtGender)
        Me.Controls.Add(Me.m_picPhoto)
        Me.Controls.Add(Me.label9)
        Me.Controls.Add(Me.m_ListReaderCard)
        Me.Controls.Add(Me.m_txtAddress)
        Me.Controls.Add(Me.m_txtID)
        Me.Controls.Add(Me.m_txtBrithDate)
        Me.Controls.Add(Me.m_txtExpiryDate)
        Me.Controls.Add(Me.m_txtIssueDate)
        Me.Controls.Add(Me.m_txtFullNameT)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.btnReadcard)
        Me.Controls.Add(Me.label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "NIDCardMain"
        Me.Text = "Sample Vendor NIDCard VB.Net  0.00.00.00"
        CType(Me.m_picPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents m_txtIssueplace As System.Windows.Forms.TextBox
    Private WithEvents label13 As System.Windows.Forms.Label
    Private WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents btnClearScreen As System.Windows.Forms.Button
    Private WithEvents m_txtReaderID As System.Windows.Forms.TextBox
    Private WithEvents label11 As System.Windows.Forms.Label
    Private WithEvents btngetReaderID As System.Windows.Forms.Button
    Private WithEvents btnloadLIC As System.Windows.Forms.Button
    Private WithEvents m_txtIssueNum As System.Windows.Forms.TextBox
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents m_txtFullNameE As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents m_txtGender As System.Windows.Forms.TextBox
    Private WithEvents m_picPhoto As System.Windows.Forms.PictureBox
    Private WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents m_ListReaderCard As System.Windows.Forms.ComboBox
    Private WithEvents m_txtAddress As System.Windows.Forms.TextBox
    Private WithEvents m_txtID As System.Windows.Forms.TextBox
    Private WithEvents m_txtBrithDate As System.Windows.Forms.TextBox
    Private WithEvents m_txtExpiryDate As System.Windows.Forms.TextBox
    Private WithEvents m_txtIssueDate As System.Windows.Forms.TextBox
    Private WithEvents m_txtFullNameT As System.Windows.Forms.TextBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents btnReadcard As System.Windows.Forms.Button
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents lblStatus As System.Windows.Forms.Label
    Private WithEvents lbl_Time As System.Windows.Forms.Label
    Private WithEvents m_lblSoftwareInfo As System.Windows.Forms.TextBox
    Private WithEvents m_lblDLDInfo As System.Windows.Forms.TextBox
    Private WithEvents label17 As System.Windows.Forms.Label
    Private WithEvents label16 As System.Windows.Forms.Label
    Private WithEvents label15 As System.Windows.Forms.Label
    Private WithEvents label14 As System.Windows.Forms.Label
    Private WithEvents m_txtEMVExpiryDate As System.Windows.Forms.TextBox
    Private WithEvents m_txtEMVHolderName As System.Windows.Forms.TextBox
    Private WithEvents m_txtEMVNetwork As System.Windows.Forms.TextBox
    Private WithEvents m_txtEMVPAN As System.Windows.Forms.TextBox

End Class
