Partial Class frmSymbology
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Private WithEvents columnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents btnSelect As System.Windows.Forms.Button
    Private WithEvents btnClear As System.Windows.Forms.Button
    Public WithEvents listView1 As System.Windows.Forms.ListView
    Private WithEvents btnDefault As System.Windows.Forms.Button
    Private Sub InitializeComponent()
        Dim aztec As New System.Windows.Forms.ListViewItem
        Dim listViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem18 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem20 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem21 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem22 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem23 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem24 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem25 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem26 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem27 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem28 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem29 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem30 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem31 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem32 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem33 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem34 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem35 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem36 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem37 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem38 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem39 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem40 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem41 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem42 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem43 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem44 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem45 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem46 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim listViewItem47 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.listView1 = New System.Windows.Forms.ListView
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.btnDefault = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.btnSelect.Location = New System.Drawing.Point(144, 8)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(96, 24)
        Me.btnSelect.TabIndex = 3
        Me.btnSelect.Text = "Select All"
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.btnClear.Location = New System.Drawing.Point(144, 40)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(96, 24)
        Me.btnClear.TabIndex = 2
        Me.btnClear.Text = "Clear All"
        '
        'listView1
        '
        Me.listView1.CheckBoxes = True
        Me.listView1.Columns.Add(Me.columnHeader1)

        aztec.Text = "AZTEC"
        listViewItem1.Text = "CODABAR"
        listViewItem2.Text = "CODE11"
        listViewItem3.Text = "CODE128"
        listViewItem4.Text = "CODE39"
        listViewItem5.Text = "CODE49"
        listViewItem6.Text = "CODE93"
        listViewItem7.Text = "COMPOSITE"
        listViewItem8.Text = "DATAMATRIX"
        listViewItem9.Text = "EAN8"
        listViewItem10.Text = "EAN13"
        listViewItem11.Text = "INT25"
        listViewItem12.Text = "MAXICODE"
        listViewItem13.Text = "MICROPDF"
        listViewItem14.Text = "OCR"
        listViewItem15.Text = "PDF417"
        listViewItem16.Text = "POSTNET"
        listViewItem17.Text = "QR"
        listViewItem18.Text = "RSS"
        listViewItem19.Text = "UPCA"
        listViewItem20.Text = "UPCE0"
        listViewItem21.Text = "UPCE1"
        listViewItem22.Text = "ISBT"
        listViewItem23.Text = "BPO"
        listViewItem24.Text = "CANPOST"
        listViewItem25.Text = "AUSPOST"
        listViewItem26.Text = "IATA25"
        listViewItem27.Text = "CODABLOCK"
        listViewItem28.Text = "JAPOST"
        listViewItem29.Text = "PLANET"
        listViewItem30.Text = "DUTCHPOST"
        listViewItem31.Text = "MSI"
        listViewItem32.Text = "TLCODE39"
        listViewItem33.Text = "TRIOPTIC"
        listViewItem34.Text = "CODE32"
        listViewItem35.Text = "STRT25"
        listViewItem36.Text = "MATRIX25"
        listViewItem37.Text = "PLESSEY"
        listViewItem38.Text = "CHINAPOST"
        listViewItem39.Text = "KOREAPOST"
        listViewItem40.Text = "TELEPEN"
        listViewItem41.Text = "CODE16K"
        listViewItem42.Text = "POSICODE"
        listViewItem43.Text = "COUPONCODE"
        listViewItem44.Text = "USPS-4CB"
        listViewItem45.Text = "IDTAG"
        listViewItem46.Text = "LABEL"
        listViewItem47.Text = "GS1-128"

        Me.listView1.Items.Add(aztec)
        Me.listView1.Items.Add(listViewItem1)
        Me.listView1.Items.Add(listViewItem2)
        Me.listView1.Items.Add(listViewItem3)
        Me.listView1.Items.Add(listViewItem4)
        Me.listView1.Items.Add(listViewItem5)
        Me.listView1.Items.Add(listViewItem6)
        Me.listView1.Items.Add(listViewItem7)
        Me.listView1.Items.Add(listViewItem8)
        Me.listView1.Items.Add(listViewItem9)
        Me.listView1.Items.Add(listViewItem10)
        Me.listView1.Items.Add(listViewItem11)
        Me.listView1.Items.Add(listViewItem12)
        Me.listView1.Items.Add(listViewItem13)
        Me.listView1.Items.Add(listViewItem14)
        Me.listView1.Items.Add(listViewItem15)
        Me.listView1.Items.Add(listViewItem16)
        Me.listView1.Items.Add(listViewItem17)
        Me.listView1.Items.Add(listViewItem18)
        Me.listView1.Items.Add(listViewItem19)
        Me.listView1.Items.Add(listViewItem20)
        Me.listView1.Items.Add(listViewItem21)
        Me.listView1.Items.Add(listViewItem22)
        Me.listView1.Items.Add(listViewItem23)
        Me.listView1.Items.Add(listViewItem24)
        Me.listView1.Items.Add(listViewItem25)
        Me.listView1.Items.Add(listViewItem26)
        Me.listView1.Items.Add(listViewItem27)
        Me.listView1.Items.Add(listViewItem28)
        Me.listView1.Items.Add(listViewItem29)
        Me.listView1.Items.Add(listViewItem30)
        Me.listView1.Items.Add(listViewItem31)
        Me.listView1.Items.Add(listViewItem32)
        Me.listView1.Items.Add(listViewItem33)
        Me.listView1.Items.Add(listViewItem34)
        Me.listView1.Items.Add(listViewItem35)
        Me.listView1.Items.Add(listViewItem36)
        Me.listView1.Items.Add(listViewItem37)
        Me.listView1.Items.Add(listViewItem38)
        Me.listView1.Items.Add(listViewItem39)
        Me.listView1.Items.Add(listViewItem40)
        Me.listView1.Items.Add(listViewItem41)
        Me.listView1.Items.Add(listViewItem42)
        Me.listView1.Items.Add(listViewItem43)
        Me.listView1.Items.Add(listViewItem44)
        Me.listView1.Items.Add(listViewItem45)
        Me.listView1.Items.Add(listViewItem46)
        Me.listView1.Items.Add(listViewItem47)
        Me.listView1.Location = New System.Drawing.Point(8, 0)
        Me.listView1.Name = "listView1"
        Me.listView1.Size = New System.Drawing.Size(128, 260)
        Me.listView1.TabIndex = 1
        Me.listView1.View = System.Windows.Forms.View.Details
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Symbology"
        Me.columnHeader1.Width = 110
        '
        'btnDefault
        '
        Me.btnDefault.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.btnDefault.Location = New System.Drawing.Point(144, 72)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(96, 24)
        Me.btnDefault.TabIndex = 0
        Me.btnDefault.Text = "Restore Defaults"
        '
        'frmSymbology
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(242, 280)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.listView1)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnSelect)
        Me.MinimizeBox = False
        Me.Name = "frmSymbology"
        Me.Text = "Select Symbologies"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
