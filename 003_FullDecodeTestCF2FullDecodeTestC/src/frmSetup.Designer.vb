Partial Class frmSetup
    Inherits System.Windows.Forms.Form
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem2 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem3 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem4 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem5 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem7 As System.Windows.Forms.MenuItem
    Private menuItem8 As System.Windows.Forms.MenuItem
    Private menuItem9 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem10 As System.Windows.Forms.MenuItem
    Private menuItem11 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem12 As System.Windows.Forms.MenuItem
    Private menuItem13 As System.Windows.Forms.MenuItem
    Private menuItem14 As System.Windows.Forms.MenuItem
    Private menuItem15 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem16 As System.Windows.Forms.MenuItem
    Private menuItem17 As System.Windows.Forms.MenuItem
    Private menuItem18 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem19 As System.Windows.Forms.MenuItem
    Private menuItem20 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem21 As System.Windows.Forms.MenuItem
    Private menuItem22 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem23 As System.Windows.Forms.MenuItem
    Private menuItem24 As System.Windows.Forms.MenuItem
    Private menuItem25 As System.Windows.Forms.MenuItem
    Private menuItem26 As System.Windows.Forms.MenuItem
    Private menuItem27 As System.Windows.Forms.MenuItem
    Private menuItem28 As System.Windows.Forms.MenuItem
    Private menuItem29 As System.Windows.Forms.MenuItem
    Private menuItem30 As System.Windows.Forms.MenuItem
    Private menuItem31 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem32 As System.Windows.Forms.MenuItem
    Private menuItem33 As System.Windows.Forms.MenuItem
    Private menuItem34 As System.Windows.Forms.MenuItem
    Private menuItem35 As System.Windows.Forms.MenuItem
    Private menuItem36 As System.Windows.Forms.MenuItem
    Private menuItem37 As System.Windows.Forms.MenuItem
    Private menuItem38 As System.Windows.Forms.MenuItem
    Private menuItem39 As System.Windows.Forms.MenuItem
    Private menuItem40 As System.Windows.Forms.MenuItem
    Private menuItem41 As System.Windows.Forms.MenuItem
    Private menuItem42 As System.Windows.Forms.MenuItem
    Private menuItem43 As System.Windows.Forms.MenuItem
    Private menuItem44 As System.Windows.Forms.MenuItem
    Private WithEvents menuItem45 As System.Windows.Forms.MenuItem
    Private menuItem46 As System.Windows.Forms.MenuItem
    Private menuItem47 As System.Windows.Forms.MenuItem
    Public WithEvents chkEnabled As System.Windows.Forms.CheckBox
    Public udMinLength As System.Windows.Forms.NumericUpDown
    Public udMaxLength As System.Windows.Forms.NumericUpDown
    Public chkStart As System.Windows.Forms.CheckBox
    Public chkCCOn As System.Windows.Forms.CheckBox
    Public chkXmitCC As System.Windows.Forms.CheckBox
    Public chkReturnCC As System.Windows.Forms.CheckBox
    Public chkFullAscii As System.Windows.Forms.CheckBox
    Public chkAppend As System.Windows.Forms.CheckBox
    Public chkCompOn As System.Windows.Forms.CheckBox
    Public chkAddReq As System.Windows.Forms.CheckBox
    Public chkAddSep As System.Windows.Forms.CheckBox
    Public chkAdd2Dgt As System.Windows.Forms.CheckBox
    Public chkAdd5Dgt As System.Windows.Forms.CheckBox
    Private WithEvents btnGet As System.Windows.Forms.Button
    Private WithEvents btnSet As System.Windows.Forms.Button
    Public chkXmitNumSys As System.Windows.Forms.CheckBox
    Private WithEvents btnClear As System.Windows.Forms.Button
    Private WithEvents btnDefault As System.Windows.Forms.Button
    Private ctrl As Honeywell.DataCollection.WinCE.Decoding.DecodeControl
    Private panel1 As System.Windows.Forms.Panel
    Private label3 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private label6 As System.Windows.Forms.Label
    Private txtTemplate As System.Windows.Forms.TextBox
    Private txtGroupG As System.Windows.Forms.TextBox
    Private txtGroupH As System.Windows.Forms.TextBox
    Private txtCheck As System.Windows.Forms.TextBox
    Private label7 As System.Windows.Forms.Label
    Private cbFont As System.Windows.Forms.ComboBox

  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    MyBase.Dispose(disposing)
  End Sub

  Private Sub InitializeComponent()
    Me.chkEnabled = New System.Windows.Forms.CheckBox()
    Me.udMinLength = New System.Windows.Forms.NumericUpDown()
    Me.label1 = New System.Windows.Forms.Label()
    Me.label2 = New System.Windows.Forms.Label()
    Me.udMaxLength = New System.Windows.Forms.NumericUpDown()
    Me.chkStart = New System.Windows.Forms.CheckBox()
    Me.chkCCOn = New System.Windows.Forms.CheckBox()
    Me.chkXmitCC = New System.Windows.Forms.CheckBox()
    Me.chkReturnCC = New System.Windows.Forms.CheckBox()
    Me.chkFullAscii = New System.Windows.Forms.CheckBox()
    Me.chkAppend = New System.Windows.Forms.CheckBox()
    Me.chkCompOn = New System.Windows.Forms.CheckBox()
    Me.chkAddReq = New System.Windows.Forms.CheckBox()
    Me.chkAddSep = New System.Windows.Forms.CheckBox()
    Me.chkAdd2Dgt = New System.Windows.Forms.CheckBox()
    Me.chkAdd5Dgt = New System.Windows.Forms.CheckBox()
    Me.btnGet = New System.Windows.Forms.Button()
    Me.btnSet = New System.Windows.Forms.Button()
    Me.mainMenu1 = New System.Windows.Forms.MainMenu()
    Me.menuItem1 = New System.Windows.Forms.MenuItem()
    Me.menuItem4 = New System.Windows.Forms.MenuItem()
    Me.menuItem5 = New System.Windows.Forms.MenuItem()
    Me.menuItem7 = New System.Windows.Forms.MenuItem()
    Me.menuItem8 = New System.Windows.Forms.MenuItem()
    Me.menuItem9 = New System.Windows.Forms.MenuItem()
    Me.menuItem10 = New System.Windows.Forms.MenuItem()
    Me.menuItem11 = New System.Windows.Forms.MenuItem()
    Me.menuItem12 = New System.Windows.Forms.MenuItem()
    Me.menuItem13 = New System.Windows.Forms.MenuItem()
    Me.menuItem14 = New System.Windows.Forms.MenuItem()
    Me.menuItem15 = New System.Windows.Forms.MenuItem()
    Me.menuItem16 = New System.Windows.Forms.MenuItem()
    Me.menuItem17 = New System.Windows.Forms.MenuItem()
    Me.menuItem18 = New System.Windows.Forms.MenuItem()
    Me.menuItem2 = New System.Windows.Forms.MenuItem()
    Me.menuItem19 = New System.Windows.Forms.MenuItem()
    Me.menuItem20 = New System.Windows.Forms.MenuItem()
    Me.menuItem21 = New System.Windows.Forms.MenuItem()
    Me.menuItem22 = New System.Windows.Forms.MenuItem()
    Me.menuItem23 = New System.Windows.Forms.MenuItem()
    Me.menuItem40 = New System.Windows.Forms.MenuItem()
    Me.menuItem41 = New System.Windows.Forms.MenuItem()
    Me.menuItem24 = New System.Windows.Forms.MenuItem()
    Me.menuItem25 = New System.Windows.Forms.MenuItem()
    Me.menuItem26 = New System.Windows.Forms.MenuItem()
    Me.menuItem27 = New System.Windows.Forms.MenuItem()
    Me.menuItem28 = New System.Windows.Forms.MenuItem()
    Me.menuItem29 = New System.Windows.Forms.MenuItem()
    Me.menuItem30 = New System.Windows.Forms.MenuItem()
    Me.menuItem31 = New System.Windows.Forms.MenuItem()
    Me.menuItem3 = New System.Windows.Forms.MenuItem()
    Me.menuItem45 = New System.Windows.Forms.MenuItem()
    Me.menuItem33 = New System.Windows.Forms.MenuItem()
    Me.menuItem34 = New System.Windows.Forms.MenuItem()
    Me.menuItem35 = New System.Windows.Forms.MenuItem()
    Me.menuItem36 = New System.Windows.Forms.MenuItem()
    Me.menuItem37 = New System.Windows.Forms.MenuItem()
    Me.menuItem38 = New System.Windows.Forms.MenuItem()
    Me.menuItem39 = New System.Windows.Forms.MenuItem()
    Me.menuItem42 = New System.Windows.Forms.MenuItem()
    Me.menuItem43 = New System.Windows.Forms.MenuItem()
    Me.menuItem44 = New System.Windows.Forms.MenuItem()
    Me.menuItem32 = New System.Windows.Forms.MenuItem()
    Me.menuItem46 = New System.Windows.Forms.MenuItem()
    Me.menuItem47 = New System.Windows.Forms.MenuItem()
    Me.chkXmitNumSys = New System.Windows.Forms.CheckBox()
    Me.btnClear = New System.Windows.Forms.Button()
    Me.btnDefault = New System.Windows.Forms.Button()
    Me.panel1 = New System.Windows.Forms.Panel()
    Me.label7 = New System.Windows.Forms.Label()
    Me.cbFont = New System.Windows.Forms.ComboBox()
    Me.label6 = New System.Windows.Forms.Label()
    Me.txtCheck = New System.Windows.Forms.TextBox()
    Me.label5 = New System.Windows.Forms.Label()
    Me.txtGroupH = New System.Windows.Forms.TextBox()
    Me.label4 = New System.Windows.Forms.Label()
    Me.txtGroupG = New System.Windows.Forms.TextBox()
    Me.label3 = New System.Windows.Forms.Label()
    Me.txtTemplate = New System.Windows.Forms.TextBox()
    Me.ctrl = New Honeywell.DataCollection.WinCE.Decoding.DecodeControl()
    Me.panel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'chkEnabled
    '
    Me.chkEnabled.AutoCheck = False
    Me.chkEnabled.Location = New System.Drawing.Point(8, 72)
    Me.chkEnabled.Name = "chkEnabled"
    Me.chkEnabled.Size = New System.Drawing.Size(72, 18)
    Me.chkEnabled.TabIndex = 28
    Me.chkEnabled.Text = "Enabled"
    '
    'udMinLength
    '
    Me.udMinLength.Location = New System.Drawing.Point(72, 24)
    Me.udMinLength.Name = "udMinLength"
    Me.udMinLength.Size = New System.Drawing.Size(72, 22)
    Me.udMinLength.TabIndex = 27
    '
    'label1
    '
    Me.label1.Location = New System.Drawing.Point(8, 24)
    Me.label1.Name = "label1"
    Me.label1.Size = New System.Drawing.Size(64, 16)
    Me.label1.Text = "MinLength"
    '
    'label2
    '
    Me.label2.Location = New System.Drawing.Point(8, 48)
    Me.label2.Name = "label2"
    Me.label2.Size = New System.Drawing.Size(64, 16)
    Me.label2.Text = "MaxLength"
    '
    'udMaxLength
    '
    Me.udMaxLength.Location = New System.Drawing.Point(72, 48)
    Me.udMaxLength.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
    Me.udMaxLength.Name = "udMaxLength"
    Me.udMaxLength.Size = New System.Drawing.Size(72, 22)
    Me.udMaxLength.TabIndex = 24
    '
    'chkStart
    '
    Me.chkStart.Location = New System.Drawing.Point(8, 92)
    Me.chkStart.Name = "chkStart"
    Me.chkStart.Size = New System.Drawing.Size(88, 18)
    Me.chkStart.TabIndex = 23
    Me.chkStart.Text = "Start/stop"
    '
    'chkCCOn
    '
    Me.chkCCOn.Location = New System.Drawing.Point(8, 112)
    Me.chkCCOn.Name = "chkCCOn"
    Me.chkCCOn.Size = New System.Drawing.Size(104, 18)
    Me.chkCCOn.TabIndex = 22
    Me.chkCCOn.Text = "CheckCharOn"
    '
    'chkXmitCC
    '
    Me.chkXmitCC.Location = New System.Drawing.Point(8, 132)
    Me.chkXmitCC.Name = "chkXmitCC"
    Me.chkXmitCC.Size = New System.Drawing.Size(104, 18)
    Me.chkXmitCC.TabIndex = 21
    Me.chkXmitCC.Text = "XmitCC"
    '
    'chkReturnCC
    '
    Me.chkReturnCC.Location = New System.Drawing.Point(8, 152)
    Me.chkReturnCC.Name = "chkReturnCC"
    Me.chkReturnCC.Size = New System.Drawing.Size(104, 18)
    Me.chkReturnCC.TabIndex = 20
    Me.chkReturnCC.Text = "ReturnCC"
    '
    'chkFullAscii
    '
    Me.chkFullAscii.Location = New System.Drawing.Point(8, 172)
    Me.chkFullAscii.Name = "chkFullAscii"
    Me.chkFullAscii.Size = New System.Drawing.Size(88, 18)
    Me.chkFullAscii.TabIndex = 19
    Me.chkFullAscii.Text = "FullASCII"
    '
    'chkAppend
    '
    Me.chkAppend.Location = New System.Drawing.Point(8, 192)
    Me.chkAppend.Name = "chkAppend"
    Me.chkAppend.Size = New System.Drawing.Size(72, 18)
    Me.chkAppend.TabIndex = 18
    Me.chkAppend.Text = "Append"
    '
    'chkCompOn
    '
    Me.chkCompOn.Location = New System.Drawing.Point(8, 212)
    Me.chkCompOn.Name = "chkCompOn"
    Me.chkCompOn.Size = New System.Drawing.Size(96, 18)
    Me.chkCompOn.TabIndex = 17
    Me.chkCompOn.Text = "CompOnUPC"
    '
    'chkAddReq
    '
    Me.chkAddReq.Location = New System.Drawing.Point(118, 92)
    Me.chkAddReq.Name = "chkAddReq"
    Me.chkAddReq.Size = New System.Drawing.Size(104, 18)
    Me.chkAddReq.TabIndex = 16
    Me.chkAddReq.Text = "AddendaReq"
    '
    'chkAddSep
    '
    Me.chkAddSep.Location = New System.Drawing.Point(118, 112)
    Me.chkAddSep.Name = "chkAddSep"
    Me.chkAddSep.Size = New System.Drawing.Size(104, 18)
    Me.chkAddSep.TabIndex = 15
    Me.chkAddSep.Text = "AddendaSep"
    '
    'chkAdd2Dgt
    '
    Me.chkAdd2Dgt.Location = New System.Drawing.Point(118, 132)
    Me.chkAdd2Dgt.Name = "chkAdd2Dgt"
    Me.chkAdd2Dgt.Size = New System.Drawing.Size(112, 18)
    Me.chkAdd2Dgt.TabIndex = 14
    Me.chkAdd2Dgt.Text = "Addenda2Digit"
    '
    'chkAdd5Dgt
    '
    Me.chkAdd5Dgt.Location = New System.Drawing.Point(118, 152)
    Me.chkAdd5Dgt.Name = "chkAdd5Dgt"
    Me.chkAdd5Dgt.Size = New System.Drawing.Size(112, 18)
    Me.chkAdd5Dgt.TabIndex = 13
    Me.chkAdd5Dgt.Text = "Addenda5Digit"
    '
    'btnGet
    '
    Me.btnGet.Location = New System.Drawing.Point(128, 0)
    Me.btnGet.Name = "btnGet"
    Me.btnGet.Size = New System.Drawing.Size(104, 20)
    Me.btnGet.TabIndex = 12
    Me.btnGet.Text = "Get Values"
    '
    'btnSet
    '
    Me.btnSet.Location = New System.Drawing.Point(8, 0)
    Me.btnSet.Name = "btnSet"
    Me.btnSet.Size = New System.Drawing.Size(104, 20)
    Me.btnSet.TabIndex = 11
    Me.btnSet.Text = "Set Values"
    '
    'mainMenu1
    '
    Me.mainMenu1.MenuItems.Add(Me.menuItem1)
    Me.mainMenu1.MenuItems.Add(Me.menuItem2)
    Me.mainMenu1.MenuItems.Add(Me.menuItem3)
    '
    'menuItem1
    '
    Me.menuItem1.MenuItems.Add(Me.menuItem4)
    Me.menuItem1.MenuItems.Add(Me.menuItem5)
    Me.menuItem1.MenuItems.Add(Me.menuItem7)
    Me.menuItem1.MenuItems.Add(Me.menuItem8)
    Me.menuItem1.MenuItems.Add(Me.menuItem9)
    Me.menuItem1.MenuItems.Add(Me.menuItem10)
    Me.menuItem1.MenuItems.Add(Me.menuItem11)
    Me.menuItem1.MenuItems.Add(Me.menuItem12)
    Me.menuItem1.MenuItems.Add(Me.menuItem13)
    Me.menuItem1.MenuItems.Add(Me.menuItem14)
    Me.menuItem1.MenuItems.Add(Me.menuItem15)
    Me.menuItem1.MenuItems.Add(Me.menuItem16)
    Me.menuItem1.MenuItems.Add(Me.menuItem17)
    Me.menuItem1.MenuItems.Add(Me.menuItem18)
    Me.menuItem1.Text = "Sym A-C"
    '
    'menuItem4
    '
    Me.menuItem4.Text = "Australian Post"
    '
    'menuItem5
    '
    Me.menuItem5.Text = "Aztec"
    '
    'menuItem7
    '
    Me.menuItem7.Text = "British Post"
    '
    'menuItem8
    '
    Me.menuItem8.Enabled = False
    Me.menuItem8.Text = "Canadian Post"
    '
    'menuItem9
    '
    Me.menuItem9.Enabled = False
    Me.menuItem9.Text = "China Post"
    '
    'menuItem10
    '
    Me.menuItem10.Text = "Codabar"
    '
    'menuItem11
    '
    Me.menuItem11.Enabled = False
    Me.menuItem11.Text = "Codablock"
    '
    'menuItem12
    '
    Me.menuItem12.Text = "Code 11"
    '
    'menuItem13
    '
    Me.menuItem13.Enabled = False
    Me.menuItem13.Text = "Code 128"
    '
    'menuItem14
    '
    Me.menuItem14.Enabled = False
    Me.menuItem14.Text = "Code 16K"
    '
    'menuItem15
    '
    Me.menuItem15.Enabled = False
    Me.menuItem15.Text = "Code 32"
    '
    'menuItem16
    '
    Me.menuItem16.Text = "Code 39"
    '
    'menuItem17
    '
    Me.menuItem17.Enabled = False
    Me.menuItem17.Text = "Code 49"
    '
    'menuItem18
    '
    Me.menuItem18.Enabled = False
    Me.menuItem18.Text = "Code 93"
    '
    'menuItem2
    '
    Me.menuItem2.MenuItems.Add(Me.menuItem19)
    Me.menuItem2.MenuItems.Add(Me.menuItem20)
    Me.menuItem2.MenuItems.Add(Me.menuItem21)
    Me.menuItem2.MenuItems.Add(Me.menuItem22)
    Me.menuItem2.MenuItems.Add(Me.menuItem23)
    Me.menuItem2.MenuItems.Add(Me.menuItem40)
    Me.menuItem2.MenuItems.Add(Me.menuItem41)
    Me.menuItem2.MenuItems.Add(Me.menuItem24)
    Me.menuItem2.MenuItems.Add(Me.menuItem25)
    Me.menuItem2.MenuItems.Add(Me.menuItem26)
    Me.menuItem2.MenuItems.Add(Me.menuItem27)
    Me.menuItem2.MenuItems.Add(Me.menuItem28)
    Me.menuItem2.MenuItems.Add(Me.menuItem29)
    Me.menuItem2.MenuItems.Add(Me.menuItem30)
    Me.menuItem2.MenuItems.Add(Me.menuItem31)
    Me.menuItem2.Text = "Sym D-M"
    '
    'menuItem19
    '
    Me.menuItem19.Text = "Data Matrix"
    '
    'menuItem20
    '
    Me.menuItem20.Enabled = False
    Me.menuItem20.Text = "Dutch Post"
    '
    'menuItem21
    '
    Me.menuItem21.Text = "EAN.UCC"
    '
    'menuItem22
    '
    Me.menuItem22.Enabled = False
    Me.menuItem22.Text = "EAN 8"
    '
    'menuItem23
    '
    Me.menuItem23.Text = "EAN 13"
    '
    'menuItem40
    '
    Me.menuItem40.Enabled = False
    Me.menuItem40.Text = "IATA 2of5"
    '
    'menuItem41
    '
    Me.menuItem41.Enabled = False
    Me.menuItem41.Text = "Indus 2of5"
    '
    'menuItem24
    '
    Me.menuItem24.Enabled = False
    Me.menuItem24.Text = "Inter 2of5"
    '
    'menuItem25
    '
    Me.menuItem25.Enabled = False
    Me.menuItem25.Text = "ISBT"
    '
    'menuItem26
    '
    Me.menuItem26.Enabled = False
    Me.menuItem26.Text = "Japan Post"
    '
    'menuItem27
    '
    Me.menuItem27.Enabled = False
    Me.menuItem27.Text = "Korea Post"
    '
    'menuItem28
    '
    Me.menuItem28.Enabled = False
    Me.menuItem28.Text = "Matrix 2of5"
    '
    'menuItem29
    '
    Me.menuItem29.Enabled = False
    Me.menuItem29.Text = "Maxicode"
    '
    'menuItem30
    '
    Me.menuItem30.Enabled = False
    Me.menuItem30.Text = "Micro PDF417"
    '
    'menuItem31
    '
    Me.menuItem31.Enabled = False
    Me.menuItem31.Text = "MSI"
    '
    'menuItem3
    '
    Me.menuItem3.MenuItems.Add(Me.menuItem45)
    Me.menuItem3.MenuItems.Add(Me.menuItem33)
    Me.menuItem3.MenuItems.Add(Me.menuItem34)
    Me.menuItem3.MenuItems.Add(Me.menuItem35)
    Me.menuItem3.MenuItems.Add(Me.menuItem36)
    Me.menuItem3.MenuItems.Add(Me.menuItem37)
    Me.menuItem3.MenuItems.Add(Me.menuItem38)
    Me.menuItem3.MenuItems.Add(Me.menuItem39)
    Me.menuItem3.MenuItems.Add(Me.menuItem42)
    Me.menuItem3.MenuItems.Add(Me.menuItem43)
    Me.menuItem3.MenuItems.Add(Me.menuItem44)
    Me.menuItem3.MenuItems.Add(Me.menuItem32)
    Me.menuItem3.MenuItems.Add(Me.menuItem46)
    Me.menuItem3.MenuItems.Add(Me.menuItem47)
    Me.menuItem3.Text = "Sym N-Z"
    '
    'menuItem45
    '
    Me.menuItem45.Text = "OCR"
    '
    'menuItem33
    '
    Me.menuItem33.Enabled = False
    Me.menuItem33.Text = "PDF 417"
    '
    'menuItem34
    '
    Me.menuItem34.Enabled = False
    Me.menuItem34.Text = "Planet"
    '
    'menuItem35
    '
    Me.menuItem35.Enabled = False
    Me.menuItem35.Text = "Plessey"
    '
    'menuItem36
    '
    Me.menuItem36.Enabled = False
    Me.menuItem36.Text = "PosiCode"
    '
    'menuItem37
    '
    Me.menuItem37.Enabled = False
    Me.menuItem37.Text = "PostNet"
    '
    'menuItem38
    '
    Me.menuItem38.Enabled = False
    Me.menuItem38.Text = "QR Code"
    '
    'menuItem39
    '
    Me.menuItem39.Enabled = False
    Me.menuItem39.Text = "RSS"
    '
    'menuItem42
    '
    Me.menuItem42.Enabled = False
    Me.menuItem42.Text = "TLC39"
    '
    'menuItem43
    '
    Me.menuItem43.Enabled = False
    Me.menuItem43.Text = "Telepen"
    '
    'menuItem44
    '
    Me.menuItem44.Enabled = False
    Me.menuItem44.Text = "Trioptic"
    '
    'menuItem32
    '
    Me.menuItem32.Text = "UPC-A"
    '
    'menuItem46
    '
    Me.menuItem46.Enabled = False
    Me.menuItem46.Text = "UPC-E0"
    '
    'menuItem47
    '
    Me.menuItem47.Enabled = False
    Me.menuItem47.Text = "UPC-E1"
    '
    'chkXmitNumSys
    '
    Me.chkXmitNumSys.Location = New System.Drawing.Point(8, 232)
    Me.chkXmitNumSys.Name = "chkXmitNumSys"
    Me.chkXmitNumSys.Size = New System.Drawing.Size(104, 18)
    Me.chkXmitNumSys.TabIndex = 6
    Me.chkXmitNumSys.Text = "XmitNumSys"
    '
    'btnClear
    '
    Me.btnClear.Font = New System.Drawing.Font("Verdana", 9.0F, System.Drawing.FontStyle.Bold)
    Me.btnClear.Location = New System.Drawing.Point(152, 24)
    Me.btnClear.Name = "btnClear"
    Me.btnClear.Size = New System.Drawing.Size(80, 20)
    Me.btnClear.TabIndex = 3
    Me.btnClear.Text = "Clear"
    '
    'btnDefault
    '
    Me.btnDefault.Font = New System.Drawing.Font("Verdana", 9.0F, System.Drawing.FontStyle.Bold)
    Me.btnDefault.Location = New System.Drawing.Point(152, 48)
    Me.btnDefault.Name = "btnDefault"
    Me.btnDefault.Size = New System.Drawing.Size(80, 20)
    Me.btnDefault.TabIndex = 2
    Me.btnDefault.Text = "Default"
    '
    'panel1
    '
    Me.panel1.Controls.Add(Me.label7)
    Me.panel1.Controls.Add(Me.cbFont)
    Me.panel1.Controls.Add(Me.label6)
    Me.panel1.Controls.Add(Me.txtCheck)
    Me.panel1.Controls.Add(Me.label5)
    Me.panel1.Controls.Add(Me.txtGroupH)
    Me.panel1.Controls.Add(Me.label4)
    Me.panel1.Controls.Add(Me.txtGroupG)
    Me.panel1.Controls.Add(Me.label3)
    Me.panel1.Controls.Add(Me.txtTemplate)
    Me.panel1.Location = New System.Drawing.Point(248, 72)
    Me.panel1.Name = "panel1"
    Me.panel1.Size = New System.Drawing.Size(240, 200)
    Me.panel1.Visible = False
    '
    'label7
    '
    Me.label7.Location = New System.Drawing.Point(8, 128)
    Me.label7.Name = "label7"
    Me.label7.Size = New System.Drawing.Size(56, 16)
    Me.label7.Text = "Font"
    '
    'cbFont
    '
    Me.cbFont.Items.Add("OCR_DISABLED")
    Me.cbFont.Items.Add("OCR_A")
    Me.cbFont.Items.Add("OCR_B")
    Me.cbFont.Items.Add("OCR_MONEY")
    Me.cbFont.Items.Add("OCR_MICR_UNSUPPORTED")
    Me.cbFont.Items.Add("")
    Me.cbFont.Location = New System.Drawing.Point(8, 144)
    Me.cbFont.Name = "cbFont"
    Me.cbFont.Size = New System.Drawing.Size(104, 22)
    Me.cbFont.TabIndex = 3
    '
    'label6
    '
    Me.label6.Location = New System.Drawing.Point(8, 96)
    Me.label6.Name = "label6"
    Me.label6.Size = New System.Drawing.Size(64, 16)
    Me.label6.Text = "ChkChar"
    '
    'txtCheck
    '
    Me.txtCheck.Location = New System.Drawing.Point(72, 96)
    Me.txtCheck.Multiline = True
    Me.txtCheck.Name = "txtCheck"
    Me.txtCheck.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtCheck.Size = New System.Drawing.Size(160, 22)
    Me.txtCheck.TabIndex = 5
    '
    'label5
    '
    Me.label5.Location = New System.Drawing.Point(8, 72)
    Me.label5.Name = "label5"
    Me.label5.Size = New System.Drawing.Size(64, 16)
    Me.label5.Text = "GroupH"
    '
    'txtGroupH
    '
    Me.txtGroupH.Location = New System.Drawing.Point(72, 72)
    Me.txtGroupH.Multiline = True
    Me.txtGroupH.Name = "txtGroupH"
    Me.txtGroupH.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtGroupH.Size = New System.Drawing.Size(160, 22)
    Me.txtGroupH.TabIndex = 7
    '
    'label4
    '
    Me.label4.Location = New System.Drawing.Point(8, 48)
    Me.label4.Name = "label4"
    Me.label4.Size = New System.Drawing.Size(64, 16)
    Me.label4.Text = "GroupG"
    '
    'txtGroupG
    '
    Me.txtGroupG.Location = New System.Drawing.Point(72, 48)
    Me.txtGroupG.Multiline = True
    Me.txtGroupG.Name = "txtGroupG"
    Me.txtGroupG.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtGroupG.Size = New System.Drawing.Size(160, 22)
    Me.txtGroupG.TabIndex = 9
    '
    'label3
    '
    Me.label3.Location = New System.Drawing.Point(8, 24)
    Me.label3.Name = "label3"
    Me.label3.Size = New System.Drawing.Size(64, 16)
    Me.label3.Text = "Template"
    '
    'txtTemplate
    '
    Me.txtTemplate.Location = New System.Drawing.Point(72, 24)
    Me.txtTemplate.Multiline = True
    Me.txtTemplate.Name = "txtTemplate"
    Me.txtTemplate.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtTemplate.Size = New System.Drawing.Size(160, 22)
    Me.txtTemplate.TabIndex = 11
    '
    'ctrl
    '
    Me.ctrl.AimerTimeout = 0
    Me.ctrl.AimIDDisplay = False
    Me.ctrl.AudioMode = Honeywell.DataCollection.Decoding.AudioDevice.Alternate
    Me.ctrl.AutoLEDs = True
    Me.ctrl.AutoScan = False
    Me.ctrl.AutoSounds = True
    Me.ctrl.CodeIDDisplay = False
    Me.ctrl.ContinuousScan = False
    Me.ctrl.DecodeAttemptLimit = -1
    Me.ctrl.DecodeMode = Honeywell.DataCollection.Decoding.DecodeMode.None
    Me.ctrl.LightsMode = Honeywell.DataCollection.Decoding.ScanLightsMode.Find
    Me.ctrl.LinearRange = -1
    Me.ctrl.Location = New System.Drawing.Point(400, 24)
    Me.ctrl.ModifierDisplay = False
    Me.ctrl.Multiline = True
    Me.ctrl.Name = "ctrl"
    Me.ctrl.PrintWeight = -1
    Me.ctrl.ReadOnly = False
    Me.ctrl.ScanTimeout = 5000
    Me.ctrl.ScrollBars = System.Windows.Forms.ScrollBars.None
    Me.ctrl.SearchTimeLimit = -1
    Me.ctrl.Size = New System.Drawing.Size(96, 24)
    Me.ctrl.TabIndex = 1
    Me.ctrl.Text = "decodeControl1"
    Me.ctrl.TraceMode = False
    Me.ctrl.TriggerKey = Honeywell.DataCollection.WinCE.Decoding.TriggerKeyEnum.TK_ONSCAN
    Me.ctrl.VideoReverse = False
    Me.ctrl.VirtualKeyMode = False
    Me.ctrl.VirtualKeyTerm = Honeywell.DataCollection.Decoding.VirtualKeyTermEnum.None
    '
    'frmSetup
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
    Me.ClientSize = New System.Drawing.Size(240, 268)
    Me.Controls.Add(Me.panel1)
    Me.Controls.Add(Me.ctrl)
    Me.Controls.Add(Me.btnDefault)
    Me.Controls.Add(Me.btnClear)
    Me.Controls.Add(Me.chkXmitNumSys)
    Me.Controls.Add(Me.btnSet)
    Me.Controls.Add(Me.btnGet)
    Me.Controls.Add(Me.chkAdd5Dgt)
    Me.Controls.Add(Me.chkAdd2Dgt)
    Me.Controls.Add(Me.chkAddSep)
    Me.Controls.Add(Me.chkAddReq)
    Me.Controls.Add(Me.chkCompOn)
    Me.Controls.Add(Me.chkAppend)
    Me.Controls.Add(Me.chkFullAscii)
    Me.Controls.Add(Me.chkReturnCC)
    Me.Controls.Add(Me.chkXmitCC)
    Me.Controls.Add(Me.chkCCOn)
    Me.Controls.Add(Me.chkStart)
    Me.Controls.Add(Me.udMaxLength)
    Me.Controls.Add(Me.label2)
    Me.Controls.Add(Me.label1)
    Me.Controls.Add(Me.udMinLength)
    Me.Controls.Add(Me.chkEnabled)
    Me.Menu = Me.mainMenu1
    Me.MinimizeBox = False
    Me.Name = "frmSetup"
    Me.Text = "Setup Symbologies"
    Me.panel1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
End Class
