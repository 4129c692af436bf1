Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents btnDecoding As System.Windows.Forms.RadioButton
    Friend WithEvents btnIQ As System.Windows.Forms.RadioButton
    Friend WithEvents ctlImage As Honeywell.DataCollection.WinCE.Imaging.ImageControl
    Friend WithEvents ctlDecode As Honeywell.DataCollection.WinCE.Decoding.DecodeControl
    Friend WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem46 As System.Windows.Forms.MenuItem
    Private textBox1 As System.Windows.Forms.TextBox
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem45 = New System.Windows.Forms.MenuItem
        Me.menuItem3 = New System.Windows.Forms.MenuItem
        Me.menuItem38 = New System.Windows.Forms.MenuItem
        Me.menuItem41 = New System.Windows.Forms.MenuItem
        Me.menuItem42 = New System.Windows.Forms.MenuItem
        Me.menuItem40 = New System.Windows.Forms.MenuItem
        Me.menuItem5 = New System.Windows.Forms.MenuItem
        Me.menuItem6 = New System.Windows.Forms.MenuItem
        Me.menuItem7 = New System.Windows.Forms.MenuItem
        Me.menuItem4 = New System.Windows.Forms.MenuItem
        Me.menuItem8 = New System.Windows.Forms.MenuItem
        Me.menuItem9 = New System.Windows.Forms.MenuItem
        Me.menuItem10 = New System.Windows.Forms.MenuItem
        Me.menuItem11 = New System.Windows.Forms.MenuItem
        Me.menuItem12 = New System.Windows.Forms.MenuItem
        Me.menuItem13 = New System.Windows.Forms.MenuItem
        Me.menuItem14 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.menuItem15 = New System.Windows.Forms.MenuItem
        Me.menuItem16 = New System.Windows.Forms.MenuItem
        Me.menuItem27 = New System.Windows.Forms.MenuItem
        Me.menuItem28 = New System.Windows.Forms.MenuItem
        Me.menuItem18 = New System.Windows.Forms.MenuItem
        Me.menuItem19 = New System.Windows.Forms.MenuItem
        Me.menuItem21 = New System.Windows.Forms.MenuItem
        Me.menuItem22 = New System.Windows.Forms.MenuItem
        Me.menuItem23 = New System.Windows.Forms.MenuItem
        Me.menuItem24 = New System.Windows.Forms.MenuItem
        Me.menuItem29 = New System.Windows.Forms.MenuItem
        Me.menuItem30 = New System.Windows.Forms.MenuItem
        Me.menuItem31 = New System.Windows.Forms.MenuItem
        Me.menuItem25 = New System.Windows.Forms.MenuItem
        Me.menuItem26 = New System.Windows.Forms.MenuItem
        Me.menuItem32 = New System.Windows.Forms.MenuItem
        Me.menuItem33 = New System.Windows.Forms.MenuItem
        Me.menuItem34 = New System.Windows.Forms.MenuItem
        Me.menuItem35 = New System.Windows.Forms.MenuItem
        Me.menuItem36 = New System.Windows.Forms.MenuItem
        Me.menuItem37 = New System.Windows.Forms.MenuItem
        Me.menuItem44 = New System.Windows.Forms.MenuItem
        Me.menuItem46 = New System.Windows.Forms.MenuItem
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.btnDecoding = New System.Windows.Forms.RadioButton
        Me.btnIQ = New System.Windows.Forms.RadioButton
        Me.ctlImage = New Honeywell.DataCollection.WinCE.Imaging.ImageControl
        Me.ctlDecode = New Honeywell.DataCollection.WinCE.Decoding.DecodeControl
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        Me.mainMenu1.MenuItems.Add(Me.menuItem2)
        Me.mainMenu1.MenuItems.Add(Me.menuItem37)
        '
        'menuItem1
        '
        Me.menuItem1.MenuItems.Add(Me.menuItem45)
        Me.menuItem1.MenuItems.Add(Me.menuItem3)
        Me.menuItem1.MenuItems.Add(Me.menuItem5)
        Me.menuItem1.MenuItems.Add(Me.menuItem6)
        Me.menuItem1.MenuItems.Add(Me.menuItem7)
        Me.menuItem1.MenuItems.Add(Me.menuItem4)
        Me.menuItem1.MenuItems.Add(Me.menuItem8)
        Me.menuItem1.MenuItems.Add(Me.menuItem9)
        Me.menuItem1.MenuItems.Add(Me.menuItem10)
        Me.menuItem1.MenuItems.Add(Me.menuItem11)
        Me.menuItem1.MenuItems.Add(Me.menuItem12)
        Me.menuItem1.MenuItems.Add(Me.menuItem13)
        Me.menuItem1.MenuItems.Add(Me.menuItem14)
        Me.menuItem1.Text = "Params"
        '
        'menuItem45
        '
        Me.menuItem45.Text = "Aimer"
        '
        'menuItem3
        '
        Me.menuItem3.MenuItems.Add(Me.menuItem38)
        Me.menuItem3.MenuItems.Add(Me.menuItem40)
        Me.menuItem3.Text = "ALD"
        '
        'menuItem38
        '
        Me.menuItem38.MenuItems.Add(Me.menuItem41)
        Me.menuItem38.MenuItems.Add(Me.menuItem42)
        Me.menuItem38.Text = "Decode Mode"
        '
        'menuItem41
        '
        Me.menuItem41.Text = "STANDARD"
        '
        'menuItem42
        '
        Me.menuItem42.Text = "LINEAR PRIORITY"
        '
        'menuItem40
        '
        Me.menuItem40.Text = "Linear Range"
        '
        'menuItem5
        '
        Me.menuItem5.Text = "API Rev'n"
        '
        'menuItem6
        '
        Me.menuItem6.Text = "Attempt Limit"
        '
        'menuItem7
        '
        Me.menuItem7.Text = "Centering Win"
        '
        'menuItem4
        '
        Me.menuItem4.Text = "Decoder Rev'n"
        '
        'menuItem8
        '
        Me.menuItem8.Text = "Decode Time"
        '
        'menuItem9
        '
        Me.menuItem9.Text = "Engine Type"
        '
        'menuItem10
        '
        Me.menuItem10.Text = "Error Msg"
        '
        'menuItem11
        '
        Me.menuItem11.Text = "Max Msg Chars"
        '
        'menuItem12
        '
        Me.menuItem12.Text = "Print Weight"
        '
        'menuItem13
        '
        Me.menuItem13.Text = "Search Time"
        '
        'menuItem14
        '
        Me.menuItem14.Text = "Video Reverse"
        '
        'menuItem2
        '
        Me.menuItem2.MenuItems.Add(Me.menuItem15)
        Me.menuItem2.MenuItems.Add(Me.menuItem16)
        Me.menuItem2.MenuItems.Add(Me.menuItem18)
        Me.menuItem2.MenuItems.Add(Me.menuItem19)
        Me.menuItem2.MenuItems.Add(Me.menuItem21)
        Me.menuItem2.MenuItems.Add(Me.menuItem22)
        Me.menuItem2.MenuItems.Add(Me.menuItem23)
        Me.menuItem2.MenuItems.Add(Me.menuItem24)
        Me.menuItem2.MenuItems.Add(Me.menuItem25)
        Me.menuItem2.MenuItems.Add(Me.menuItem26)
        Me.menuItem2.Text = "Properties"
        '
        'menuItem15
        '
        Me.menuItem15.Text = "AimerTimeout"
        '
        'menuItem16
        '
        Me.menuItem16.MenuItems.Add(Me.menuItem27)
        Me.menuItem16.MenuItems.Add(Me.menuItem28)
        Me.menuItem16.Text = "AudioMode"
        '
        'menuItem27
        '
        Me.menuItem27.Text = "Standard"
        '
        'menuItem28
        '
        Me.menuItem28.Text = "Front Speaker"
        '
        'menuItem18
        '
        Me.menuItem18.Text = "AutoLED's"
        '
        'menuItem19
        '
        Me.menuItem19.Text = "AutoSounds"
        '
        'menuItem21
        '
        Me.menuItem21.Text = "ContScan"
        '
        'menuItem22
        '
        Me.menuItem22.Text = "ScanTimeout"
        '
        'menuItem23
        '
        Me.menuItem23.Text = "TraceMode"
        '
        'menuItem24
        '
        Me.menuItem24.MenuItems.Add(Me.menuItem29)
        Me.menuItem24.MenuItems.Add(Me.menuItem30)
        Me.menuItem24.MenuItems.Add(Me.menuItem31)
        Me.menuItem24.Text = "TriggerKey"
        '
        'menuItem29
        '
        Me.menuItem29.Text = "SCAN"
        '
        'menuItem30
        '
        Me.menuItem30.Text = "ENTER"
        '
        'menuItem31
        '
        Me.menuItem31.Text = "NONE"
        '
        'menuItem25
        '
        Me.menuItem25.Text = "VKMode"
        '
        'menuItem26
        '
        Me.menuItem26.MenuItems.Add(Me.menuItem32)
        Me.menuItem26.MenuItems.Add(Me.menuItem33)
        Me.menuItem26.MenuItems.Add(Me.menuItem34)
        Me.menuItem26.MenuItems.Add(Me.menuItem35)
        Me.menuItem26.MenuItems.Add(Me.menuItem36)
        Me.menuItem26.Text = "VKTerm"
        '
        'menuItem32
        '
        Me.menuItem32.Text = "NONE"
        '
        'menuItem33
        '
        Me.menuItem33.Text = "TAB"
        '
        'menuItem34
        '
        Me.menuItem34.Text = "ENTER"
        '
        'menuItem35
        '
        Me.menuItem35.Text = "FocusNEXT"
        '
        'menuItem36
        '
        Me.menuItem36.Text = "FocusPREV"
        '
        'menuItem37
        '
        Me.menuItem37.MenuItems.Add(Me.menuItem44)
        Me.menuItem37.MenuItems.Add(Me.menuItem46)
        Me.menuItem37.Text = "Symbologies"
        '
        'menuItem44
        '
        Me.menuItem44.Text = "Select"
        '
        'menuItem46
        '
        Me.menuItem46.Text = "Setup"
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(8, 216)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(224, 48)
        Me.textBox1.TabIndex = 4
        Me.textBox1.Text = "textBox1"
        '
        'btnDecoding
        '
        Me.btnDecoding.Checked = True
        Me.btnDecoding.Location = New System.Drawing.Point(36, 169)
        Me.btnDecoding.Name = "btnDecoding"
        Me.btnDecoding.Size = New System.Drawing.Size(88, 13)
        Me.btnDecoding.TabIndex = 5
        Me.btnDecoding.Text = "Decoding"
        '
        'btnIQ
        '
        Me.btnIQ.Location = New System.Drawing.Point(36, 188)
        Me.btnIQ.Name = "btnIQ"
        Me.btnIQ.Size = New System.Drawing.Size(88, 13)
        Me.btnIQ.TabIndex = 6
        Me.btnIQ.TabStop = False
        Me.btnIQ.Text = "IQ Imaging"
        '
        'ctlImage
        '
        Me.ctlImage.BorderWidth = CType(1, UInteger)
        Me.ctlImage.ConfigFilePath = "/IPSM/ImagingProfiles.exm"
        Me.ctlImage.Location = New System.Drawing.Point(3, 75)
        Me.ctlImage.Name = "ctlImage"
        Me.ctlImage.Profile = "Normal"
        Me.ctlImage.ScrollBars = Honeywell.DataCollection.Imaging.ScrollBarsEnum.AUTO
        Me.ctlImage.Size = New System.Drawing.Size(235, 88)
        Me.ctlImage.SizeMode = Honeywell.DataCollection.Imaging.SizeModeEnum.NORMAL
        Me.ctlImage.TabIndex = 9
        Me.ctlImage.Text = "imageControl1"
        Me.ctlImage.TraceMode = False
        Me.ctlImage.TriggerKey = CType(0, Honeywell.DataCollection.Imaging.TriggerKeyEnum)
        Me.ctlImage.ZoomValue = 17.916666666666668
        '
        'ctlDecode
        '
        Me.ctlDecode.AimerTimeout = 0
        Me.ctlDecode.AimIDDisplay = False
        Me.ctlDecode.AudioMode = CType(3, Honeywell.DataCollection.Decoding.AudioDevice)
        Me.ctlDecode.AutoLEDs = True
        Me.ctlDecode.AutoScan = False
        Me.ctlDecode.AutoSounds = True
        Me.ctlDecode.CodeIDDisplay = False
        Me.ctlDecode.ContinuousScan = False
        Me.ctlDecode.DecodeAttemptLimit = -1
        Me.ctlDecode.DecodeMode = Honeywell.DataCollection.Decoding.DecodeMode.STANDARD
        Me.ctlDecode.LightsMode = CType(3, Honeywell.DataCollection.Decoding.ScanLightsMode)
        Me.ctlDecode.LinearRange = -1
        Me.ctlDecode.Location = New System.Drawing.Point(4, 25)
        Me.ctlDecode.ModifierDisplay = False
        Me.ctlDecode.Multiline = True
        Me.ctlDecode.Name = "ctlDecode"
        Me.ctlDecode.PrintWeight = -1
        Me.ctlDecode.ScanTimeout = 5000
        Me.ctlDecode.SearchTimeLimit = -1
        Me.ctlDecode.Size = New System.Drawing.Size(234, 44)
        Me.ctlDecode.TabIndex = 10
        Me.ctlDecode.TabStop = False
        Me.ctlDecode.Text = "decodeControl1"
        Me.ctlDecode.TraceMode = False
        Me.ctlDecode.TriggerKey = Honeywell.DataCollection.WinCE.Decoding.TriggerKeyEnum.TK_ONSCAN
        Me.ctlDecode.VideoReverse = False
        Me.ctlDecode.VirtualKeyMode = False
        Me.ctlDecode.VirtualKeyTerm = Honeywell.DataCollection.Decoding.VirtualKeyTermEnum.NONE
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ctlDecode)
        Me.Controls.Add(Me.ctlImage)
        Me.Controls.Add(Me.btnIQ)
        Me.Controls.Add(Me.btnDecoding)
        Me.Controls.Add(Me.textBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Full Decoding Test"
        Me.ResumeLayout(False)

    End Sub

End Class
