' A Windows Forms screen that reads and writes barcode decoder settings for one symbology at a
' time, using the Honeywell decoding library. A menu item picks the symbology: it stores its SymID
' in symIndex, sets the title, enables the controls that apply, and then calls btnGet_Click to
' load the current settings into the form. btnSet_Click turns the control states back into a
' SymbologyConfig, or into OCR setup calls on ctrl, and writes them out. Initialize runs on load
' and each time one of the first three menus pops up, disabling every option control, so each menu
' choice starts from a clean set of enabled controls.
Imports Honeywell.DataCollection.WinCE.Decoding
Imports Honeywell.DataCollection.Decoding

Public Class frmSetup
    ''' <summary>
    ''' The symbology that Get, Set and Default act on, shared by every handler. Only the menu click
    ''' handlers change it. Until one of them runs, Get and Set work on Australian Post.
    ''' </summary>
    Private symIndex As SymID = SymID.Aus2of5

    Public Sub New()
        Me.InitializeComponent()
        ' Moves panel1 to the left edge of the form and keeps its designer Y position.
        Me.panel1.Location = New Point(0, Me.panel1.Location.Y)
    End Sub

  ''' <summary>
  ''' Only resets which controls are enabled. Nothing is read from the decoder here, so the controls
  ''' keep their designer values until a menu item is chosen or Get is pressed.
  ''' </summary>
  Private Sub frmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialize()
  End Sub

    ''' <summary>
    ''' Each local starts as False or 0, and each symbology branch overwrites only the values that
    ''' apply to it. After the Select, every control is assigned, so options that don't apply to the
    ''' chosen symbology show as cleared or as 0.
    ''' </summary>
    Private Sub btnGet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGet.Click
        Dim symConfig As SymbologyConfig
        Dim bflags As Boolean
        Dim minLen As Integer = 0
        Dim maxLen As Integer = 0
        Dim bStartStop As Boolean = False
        Dim bFullAscii As Boolean = False
        Dim bAppendMode As Boolean = False
        Dim bCCCheck As Boolean = False
        Dim bXmitCC As Boolean = False
        Dim bReturnCC As Boolean = False
        Dim bCompOnUPC As Boolean = False
        Dim bXmitNumSys As Boolean = False
        Dim bUseAddReq As Boolean = False
        Dim bUseAddSep As Boolean = False
        Dim b2digitCk As Boolean = False
        Dim b5digitCk As Boolean = False

        ' Every barcode branch builds a SymbologyConfig for symIndex and reads the current setup,
        ' then pulls individual bits out of flags. There is no Case Else, so for any other SymID
        ' every control is simply cleared.
        Select Case symIndex
            Case SymID.Aus2of5
                symConfig = New SymbologyConfig(symIndex)
                symConfig.ReadConfig(SetupType.Current)
                ' Masking keeps only the one bit. Convert.ToBoolean turns any nonzero result into
                ' True. For example, flags holding Enabled and CCOn gives True here but False for
                ' StartStopCtl.
                bflags = Convert.ToBoolean(symConfig.flags And SymFlags.Enabled)
            Case SymID.Aztec
                symConfig = New SymbologyConfig(symIndex)
                symConfig.ReadConfig(SetupType.Current)
                bflags = Convert.ToBoolean(symConfig.flags And SymFlags.Enabled)
                minLen = symConfig.minLength
                maxLen = symConfig.maxLength
            Case SymID.Brit2of5
                symConfig = New SymbologyConfig(symIndex)
                symConfig.ReadConfig(SetupType.Current)
                bflags = Convert.ToBoolean(symConfig.flags And SymFlags.Enabled)
            Case SymID.Codabar
                symConfig = New SymbologyConfig(symIndex)
                symConfig.ReadConfig(SetupType.Current)
                bflags = Convert.ToBoolean(symConfig.flags And SymFlags.Enabled)
                minLen = symConfig.minLength
                maxLen = symConfig.maxLength
                ' For Codabar, chkXmitCC mirrors the ReturnCC bit and chkCCOn mirrors CCOn, the
                ' same pairing btnSet_Click uses when it writes.
                bStartStop = Convert.ToBoolean(symConfig.flags And SymFlags.StartStopCtl)
                bCCCheck = Convert.ToBoolean(symConfig.flags And SymFlags.CCOn)
                bXmitCC = Convert.ToBoolean(symConfig.flags And SymFlags.ReturnCC)
            Case SymID.Code11
                symConfig = New SymbologyConfig(symIndex)
                symConfig.ReadConfig(SetupType.Current)
                bflags = Convert.ToBoolean(symConfig.flags And SymFlags.Enabled)
                minLen = symConfig.minLength
                maxLen = symConfig.maxLength
                ' For Code 11, the CCOn bit is shown on chkReturnCC rather than chkCCOn, and
                ' btnSet_Click writes it back from that same checkbox.
                bReturnCC = Convert.ToBoolean(symConfig.flags And SymFlags.CCOn)
            Case SymID.Code39
                symConfig = New SymbologyConfig(symIndex)
                symConfig.ReadConfig(SetupType.Current)
                bflags = Convert.ToBoolean(symConfig.flags And SymFlags.Enabled)
                minLen = symConfig.minLength
                maxLen = symConfig.maxLength
                bStartStop = Convert.ToBoolean(symConfig.flags And SymFlags.StartStopCtl)
                bFullAscii = Convert.ToBoolean(symConfig.flags And SymFlags.FullAscii)
                bAppendMode = Convert.ToBoolean(symConfig.flags And SymFlags.Append)
                bCCCheck = Convert.ToBoolean(symConfig.flags And SymFlags.CCOn)
                bXmitCC = Convert.ToBoolean(symConfig.flags And SymFlags.ReturnCC)
            Case SymID.DataMatrix
                symConfig = New SymbologyConfig(symIndex)
                symConfig.ReadConfig(SetupType.Current)
                bflags = Convert.ToBoolean(symConfig.flags And SymFlags.Enabled)
                minLen = symConfig.minLength
                maxLen = symConfig.maxLength
            Case SymID.EAN13
                symConfig = New SymbologyConfig(symIndex)
                symConfig.ReadConfig(SetupType.Current)
                bflags = Convert.ToBoolean(symConfig.flags And SymFlags.Enabled)
                ' EAN-13 and UPC-A read no lengths, so both length up-downs are set to 0 below for
                ' these symbologies.
                bXmitCC = Convert.ToBoolean(symConfig.flags And SymFlags.ReturnCC)
                bUseAddReq = Convert.ToBoolean(symConfig.flags And SymFlags.UseAddRequired)
                bUseAddSep = Convert.ToBoolean(symConfig.flags And SymFlags.UseAddSeparator)
                b2digitCk = Convert.ToBoolean(symConfig.flags And SymFlags.Addenda2digit)
                b5digitCk = Convert.ToBoolean(symConfig.flags And SymFlags.Addenda5digit)
            Case SymID.EANUCC
                symConfig = New SymbologyConfig(symIndex)
                symConfig.ReadConfig(SetupType.Current)
                bflags = Convert.ToBoolean(symConfig.flags And SymFlags.Enabled)
                minLen = symConfig.minLength
                maxLen = symConfig.maxLength
                bCompOnUPC = Convert.ToBoolean(symConfig.flags And SymFlags.CompOnUPC)
            Case SymID.UPC_A
                symConfig = New SymbologyConfig(symIndex)
                symConfig.ReadConfig(SetupType.Current)
                bflags = Convert.ToBoolean(symConfig.flags And SymFlags.Enabled)
                bXmitCC = Convert.ToBoolean(symConfig.flags And SymFlags.ReturnCC)
                bUseAddReq = Convert.ToBoolean(symConfig.flags And SymFlags.UseAddRequired)
                bUseAddSep = Convert.ToBoolean(symConfig.flags And SymFlags.UseAddSeparator)
                b2digitCk = Convert.ToBoolean(symConfig.flags And SymFlags.Addenda2digit)
                b5digitCk = Convert.ToBoolean(symConfig.flags And SymFlags.Addenda5digit)
                bXmitNumSys = Convert.ToBoolean(symConfig.flags And SymFlags.XmitNumSys)
            Case SymID.OCR_Code
                ' OCR settings come from ctrl through ByRef outputs, not from SymbologyConfig. The
                ' locals are initialised first so each has a value before the call. The barcode
                ' locals keep their defaults, so all checkboxes and lengths are cleared
                ' afterwards.
                Dim font As OCRMode = OCRMode.FontDisabled, templ As String = "", g As String = "", h As String = "", chk As String = ""
                ctrl.GetSetupOCR(font, templ, g, h, chk)
                ' The OCRMode value returned is used directly as the combo box index, so the
                ' combo's item order must follow the enum's values.
                cbFont.SelectedIndex = font
                txtTemplate.Text = templ
                txtGroupG.Text = g
                txtGroupH.Text = h
                txtCheck.Text = chk
        End Select
        ' Written for every symbology, including OCR, so the checkboxes never keep values from a
        ' symbology chosen earlier.
        chkEnabled.Checked = bflags
        udMinLength.Value = minLen
        udMaxLength.Value = maxLen
        chkStart.Checked = bStartStop
        chkFullAscii.Checked = bFullAscii
        chkAppend.Checked = bAppendMode
        chkCCOn.Checked = bCCCheck
        chkXmitCC.Checked = bXmitCC
        chkXmitNumSys.Checked = bXmitNumSys
        chkCompOn.Checked = bCompOnUPC
        chkReturnCC.Checked = bReturnCC
        chkAddReq.Checked = bUseAddReq
        chkAddSep.Checked = bUseAddSep
        chkAdd2Dgt.Checked = b2digitCk
        chkAdd5Dgt.Checked = b5digitCk
    End Sub

    ''' <summary>
    ''' Reads every control up front and then, for the selected symbology, builds the flags word
    ''' from zero and writes it. Any flag bit that this form has no checkbox for, for that
    ''' symbology, is written as cleared.
    ''' </summary>
    Private Sub btnSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSet.Click
        Dim symConfig As SymbologyConfig
        ' Convert.ToInt16 rounds the Decimal value from the up-down and throws OverflowException
        ' outside the Int16 range. Only DecodeException is caught below.
        Dim minLen As Integer = Convert.ToInt16(udMinLength.Value)
        Dim maxLen As Integer = Convert.ToInt16(udMaxLength.Value)
        Dim bFlags As Boolean = chkEnabled.Checked
        Dim bStartStop As Boolean = chkStart.Checked
        Dim bCCCheck As Boolean = chkCCOn.Checked
        Dim bXmitCC As Boolean = chkXmitCC.Checked
        Dim bReturnCC As Boolean = chkReturnCC.Checked
        Dim bFullAscii As Boolean = chkFullAscii.Checked
        Dim bAppendMode As Boolean = chkAppend.Checked
        Dim bCompOnUPC As Boolean = chkCompOn.Checked
        Dim bXmitNumSys As Boolean = chkXmitNumSys.Checked
        Dim bUseAddReq As Boolean = chkAddReq.Checked
        Dim bUseAddSep As Boolean = chkAddSep.Checked
        Dim b2digitCk As Boolean = chkAdd2Dgt.Checked
        Dim b5digitCk As Boolean = chkAdd5Dgt.Checked
        Try
            Select Case symIndex
                Case SymID.Aus2of5
                    symConfig = New SymbologyConfig(symIndex)
                    ' Starting from 0 rather than from the value read from the decoder means the
                    ' written flags reflect only the checkboxes below.
                    symConfig.flags = 0
                    If bFlags Then symConfig.flags = symConfig.flags Or SymFlags.Enabled
                    symConfig.WriteConfig()
                Case SymID.Aztec
                    symConfig = New SymbologyConfig(symIndex)
                    symConfig.flags = 0
                    If bFlags Then symConfig.flags = symConfig.flags Or SymFlags.Enabled
                    symConfig.minLength = minLen
                    symConfig.maxLength = maxLen
                    symConfig.WriteConfig()
                Case SymID.Brit2of5
                    symConfig = New SymbologyConfig(symIndex)
                    symConfig.flags = 0
                    If bFlags Then symConfig.flags = symConfig.flags Or SymFlags.Enabled
                    symConfig.WriteConfig()
                Case SymID.Codabar
                    symConfig = New SymbologyConfig(symIndex)
                    symConfig.flags = 0
                    If bFlags Then symConfig.flags = symConfig.flags Or SymFlags.Enabled
                    ' Each checked box ORs in one bit. For example, Enabled and CCOn checked with
                    ' the others clear gives flags = Enabled Or CCOn.
                    If bStartStop Then symConfig.flags = symConfig.flags Or SymFlags.StartStopCtl
                    If bCCCheck Then symConfig.flags = symConfig.flags Or SymFlags.CCOn
                    If bXmitCC Then symConfig.flags = symConfig.flags Or SymFlags.ReturnCC
                    symConfig.minLength = minLen
                    symConfig.maxLength = maxLen
                    symConfig.WriteConfig()
                Case SymID.Code11
                    symConfig = New SymbologyConfig(symIndex)
                    symConfig.flags = 0
                    If bFlags Then symConfig.flags = symConfig.flags Or SymFlags.Enabled
                    ' Code 11 takes its CCOn bit from chkReturnCC, matching how btnGet_Click shows
                    ' it.
                    If bReturnCC Then symConfig.flags = symConfig.flags Or SymFlags.CCOn
                    symConfig.minLength = minLen
                    symConfig.maxLength = maxLen
                    symConfig.WriteConfig()
                Case SymID.Code39
                    symConfig = New SymbologyConfig(symIndex)
                    symConfig.flags = 0
                    If bFlags Then symConfig.flags = symConfig.flags Or SymFlags.Enabled
                    If bStartStop Then symConfig.flags = symConfig.flags Or SymFlags.StartStopCtl
                    If bCCCheck Then symConfig.flags = symConfig.flags Or SymFlags.CCOn
                    If bXmitCC Then symConfig.flags = symConfig.flags Or SymFlags.ReturnCC
                    If bFullAscii Then symConfig.flags = symConfig.flags Or SymFlags.FullAscii
                    If bAppendMode Then symConfig.flags = symConfig.flags Or SymFlags.Append
                    ' Lengths are written only for symbologies whose up-downs the menu handlers
                    ' enable. EAN-13, UPC-A and the two postal codes never set minLength or
                    ' maxLength.
                    symConfig.minLength = minLen
                    symConfig.maxLength = maxLen
                    symConfig.WriteConfig()
                Case SymID.DataMatrix
                    symConfig = New SymbologyConfig(symIndex)
                    symConfig.flags = 0
                    If bFlags Then symConfig.flags = symConfig.flags Or SymFlags.Enabled
                    symConfig.minLength = minLen
                    symConfig.maxLength = maxLen
                    symConfig.WriteConfig()
                Case SymID.EAN13
                    symConfig = New SymbologyConfig(symIndex)
                    symConfig.flags = 0
                    If bFlags Then symConfig.flags = symConfig.flags Or SymFlags.Enabled
                    If bXmitCC Then symConfig.flags = symConfig.flags Or SymFlags.ReturnCC
                    If b2digitCk Then symConfig.flags = symConfig.flags Or SymFlags.Addenda2digit
                    If b5digitCk Then symConfig.flags = symConfig.flags Or SymFlags.Addenda5digit
                    If bUseAddReq Then symConfig.flags = symConfig.flags Or SymFlags.UseAddRequired
                    If bUseAddSep Then symConfig.flags = symConfig.flags Or SymFlags.UseAddSeparator
                    symConfig.WriteConfig()
                Case SymID.EANUCC
                    symConfig = New SymbologyConfig(symIndex)
                    symConfig.flags = 0
                    If bFlags Then symConfig.flags = symConfig.flags Or SymFlags.Enabled
                    symConfig.minLength = minLen
                    symConfig.maxLength = maxLen
                    ' The order of the flag and length assignments doesn't matter, because nothing
                    ' is written until WriteConfig is called.
                    If bCompOnUPC Then symConfig.flags = symConfig.flags Or SymFlags.CompOnUPC
                    symConfig.WriteConfig()
                Case SymID.UPC_A
                    symConfig = New SymbologyConfig(symIndex)
                    symConfig.flags = 0
                    If bFlags Then symConfig.flags = symConfig.flags Or SymFlags.Enabled
                    If bXmitCC Then symConfig.flags = symConfig.flags Or SymFlags.ReturnCC
                    If bXmitNumSys Then symConfig.flags = symConfig.flags Or SymFlags.XmitNumSys
                    If b2digitCk Then symConfig.flags = symConfig.flags Or SymFlags.Addenda2digit
                    If b5digitCk Then symConfig.flags = symConfig.flags Or SymFlags.Addenda5digit
                    If bUseAddReq Then symConfig.flags = symConfig.flags Or SymFlags.UseAddRequired
                    If bUseAddSep Then symConfig.flags = symConfig.flags Or SymFlags.UseAddSeparator
                    symConfig.WriteConfig()
                Case SymID.OCR_Code
                    ' The selected combo index is cast to OCRMode, the reverse of the mapping in
                    ' btnGet_Click.
                    Dim font As OCRMode = cbFont.SelectedIndex
                    Dim templ As String = txtTemplate.Text, g As String = txtGroupG.Text, h As String = txtGroupH.Text, chk As String = txtCheck.Text
                    ctrl.SetupOCR(font, templ, g, h, chk)

                Case Else
                    ' Any symbology without a branch writes nothing.
                    Return
            End Select
        Catch ex As DecodeException
            MessageBox.Show(ex.Message, ex.ResultCode.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' After restoring the library defaults for the current symbology, it reloads the form through
    ''' btnGet_Click so the controls show what the decoder now holds.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDefault.Click
        ctrl.SetSymbologyDefaults(symIndex)
        Me.btnGet_Click(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Only resets what the form shows. Nothing is written until Set is pressed, so the decoder
    ''' keeps its settings.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
        Me.chkEnabled.Checked = False
        Me.udMinLength.Value = 0
        Me.udMaxLength.Value = 0
        Me.chkStart.Checked = False
        Me.chkCCOn.Checked = False
        Me.chkXmitCC.Checked = False
        Me.chkReturnCC.Checked = False
        Me.chkFullAscii.Checked = False
        Me.chkAppend.Checked = False
        Me.chkCompOn.Checked = False
        Me.chkXmitNumSys.Checked = False
        Me.chkAddReq.Checked = False
        Me.chkAddSep.Checked = False
        Me.chkAdd2Dgt.Checked = False
        Me.chkAdd5Dgt.Checked = False
        ' Picks the combo entry at index 5, not the first one. The list must have at least six
        ' items or this assignment throws.
        Me.cbFont.SelectedIndex = 5
        Me.txtTemplate.Text = ""
        Me.txtGroupG.Text = ""
        Me.txtGroupH.Text = ""
        Me.txtCheck.Text = ""
    End Sub

    ''' <summary>
    ''' Disables every option control except chkEnabled and hides the OCR panel. The menu click
    ''' handlers then re-enable only what their symbology uses, so they rely on this running first,
    ''' through load or a menu popup.
    ''' </summary>
    Private Sub Initialize()
        Me.panel1.Visible = False
        Me.udMinLength.Enabled = False
        Me.udMaxLength.Enabled = False
        Me.chkEnabled.Enabled = True
        Me.chkStart.Enabled = False
        Me.chkCCOn.Enabled = False
        Me.chkXmitCC.Enabled = False
        Me.chkReturnCC.Enabled = False
        Me.chkFullAscii.Enabled = False
        Me.chkAppend.Enabled = False
        Me.chkCompOn.Enabled = False
        Me.chkXmitNumSys.Enabled = False
        Me.chkAddReq.Enabled = False
        Me.chkAddSep.Enabled = False
        Me.chkAdd2Dgt.Enabled = False
        Me.chkAdd5Dgt.Enabled = False
    End Sub

    Private Sub frmSetup_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

    Private Sub chkEnabled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnabled.Click
        ' Keeps the enable checkbox usable after each click. Initialize also enables it.
        Me.chkEnabled.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs before a submenu opens, so the controls enabled for the previous symbology are disabled
    ''' before a new one is chosen.
    ''' </summary>
    Private Sub menuItem1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1.Popup
        Me.Initialize()
    End Sub

    Private Sub menuItem2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem2.Popup
        Me.Initialize()
    End Sub

    Private Sub menuItem3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3.Popup
        Me.Initialize()
    End Sub

    ''' <summary>
    ''' Australian Post enables no extra controls, so only chkEnabled is editable after the popup
    ''' reset.
    ''' </summary>
    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4.Click
        Me.Text = "Australian Post"
        symIndex = SymID.Aus2of5
        Me.btnGet_Click(Me, e)
    End Sub

    Private Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5.Click
        Me.Text = "Aztec Code"
        symIndex = SymID.Aztec
        ' Enabling the up-downs before btnGet_Click matches the fields the Aztec branches read and
        ' write, namely lengths and the enable flag.
        Me.udMinLength.Enabled = True
        Me.udMaxLength.Enabled = True
        Me.btnGet_Click(Me, e)
    End Sub

    Private Sub menuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem7.Click
        Me.Text = "British Post"
        symIndex = SymID.Brit2of5
        Me.btnGet_Click(Me, e)
    End Sub

    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10.Click
        Me.Text = "Codabar"
        symIndex = SymID.Codabar
        ' These enables match the bits the Codabar branches handle: start/stop, check character
        ' on, and ReturnCC through chkXmitCC, plus the lengths.
        Me.chkStart.Enabled = True
        Me.chkCCOn.Enabled = True
        Me.chkXmitCC.Enabled = True
        Me.udMinLength.Enabled = True
        Me.udMaxLength.Enabled = True
        Me.btnGet_Click(Me, e)
    End Sub

    Private Sub menuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem12.Click
        Me.Text = "Code 11"
        symIndex = SymID.Code11
        Me.udMinLength.Enabled = True
        Me.udMaxLength.Enabled = True
        ' Only the length up-downs and chkReturnCC are enabled, matching the Code 11 branches,
        ' which keep the CCOn bit in that checkbox.
        Me.chkReturnCC.Enabled = True
        Me.btnGet_Click(Me, e)
    End Sub

    Private Sub menuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem16.Click
        Me.Text = "Code 39"
        symIndex = SymID.Code39
        Me.chkStart.Enabled = True
        Me.chkCCOn.Enabled = True
        Me.chkXmitCC.Enabled = True
        Me.udMinLength.Enabled = True
        Me.udMaxLength.Enabled = True
        ' Code 39 uses the most controls. Full ASCII and append are handled only in its branches.
        Me.chkFullAscii.Enabled = True
        Me.chkAppend.Enabled = True
        Me.btnGet_Click(Me, e)
    End Sub

    Private Sub menuItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem19.Click
        Me.Text = "DataMatrix"
        symIndex = SymID.DataMatrix
        ' DataMatrix reads and writes only lengths and the enable flag, so only the length
        ' up-downs are added.
        Me.udMinLength.Enabled = True
        Me.udMaxLength.Enabled = True
        Me.btnGet_Click(Me, e)
    End Sub

    Private Sub menuItem21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem21.Click
        Me.Text = "EAN.UCC Composite"
        symIndex = SymID.EANUCC
        Me.udMinLength.Enabled = True
        Me.udMaxLength.Enabled = True
        ' Besides the lengths, only the composite-on-UPC flag applies to EAN.UCC Composite.
        Me.chkCompOn.Enabled = True
        Me.btnGet_Click(Me, e)
    End Sub

    Private Sub menuItem23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem23.Click
        Me.Text = "EAN-13"
        symIndex = SymID.EAN13
        ' The add-on controls enabled here match the flags that the EAN-13 branches read and
        ' write. No lengths are used.
        Me.chkXmitCC.Enabled = True
        Me.chkAdd2Dgt.Enabled = True
        Me.chkAdd5Dgt.Enabled = True
        Me.chkAddReq.Enabled = True
        Me.chkAddSep.Enabled = True
        Me.btnGet_Click(Me, e)
    End Sub

    Private Sub menuItem32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem32.Click
        Me.Text = "UPC-A"
        symIndex = SymID.UPC_A
        Me.chkXmitCC.Enabled = True
        ' UPC-A enables the same controls as EAN-13, plus the number-system transmit option that
        ' only its branches handle.
        Me.chkXmitNumSys.Enabled = True
        Me.chkAdd2Dgt.Enabled = True
        Me.chkAdd5Dgt.Enabled = True
        Me.chkAddReq.Enabled = True
        Me.chkAddSep.Enabled = True
        Me.btnGet_Click(Me, e)
    End Sub

    Private Sub menuItem45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem45.Click
        Me.Text = "OCR Code"
        symIndex = SymID.OCR_Code
        ' The OCR panel holds the font, template, group and check fields that btnGet_Click fills
        ' from ctrl.GetSetupOCR. Initialize hides it again on the next menu popup.
        Me.panel1.Visible = True
        Me.btnGet_Click(Me, e)
    End Sub
End Class
