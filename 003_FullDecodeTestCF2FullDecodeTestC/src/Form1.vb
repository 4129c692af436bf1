' Drives a barcode decode control from a test form. The constructor and the menu popup handlers
' copy the control's current settings into menu check marks. Each menu click either toggles a
' setting directly or opens the shared get/set dialog in a loop that reads or writes one property.
' A trigger key press starts an image capture, a decode, or both, depending on the two mode
' buttons, and the control's DecodeEvent then shows the decoded message and any captured image.
' ShowGS and every get/set handler share the result field and one dialog instance, so a value
' written into the dialog survives to its next showing.
Imports Honeywell.DataCollection.WinCE.Imaging
Imports Honeywell.DataCollection.WinCE.Decoding
Imports Honeywell.DataCollection.Decoding

Partial Public Class Form1

    ''' <summary>
    ''' Outcome of one dialog showing. mGet asks the caller to read the property into the dialog,
    ''' mSet asks it to write the dialog's value to the control, and Done ends the caller's loop.
    ''' </summary>
    Private Enum GSResult
        mGet
        mSet
        Done
    End Enum
    ''' <summary>
    ''' Shared by every get/set loop in this form. It is overwritten at the start of each pass, so
    ''' its value between menu clicks does not matter.
    ''' </summary>
    Private result As GSResult = GSResult.Done

    ''' <summary>
    ''' Entry point that runs the form's message loop until the form closes.
    ''' </summary>
    Public Shared Sub Main()

        Application.Run(Form1)
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, _
                            ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' The key must match the control's trigger key, the control must report that key as down,
        ' and the key must not be None. When TriggerKey is 0, as menuItem31 sets it, a match needs
        ' KeyCode None, which the third test rejects, so no key press starts a capture or decode.
        If e.KeyCode = CType(ctlDecode.TriggerKey, System.Windows.Forms.Keys) AndAlso (ctlDecode.TriggerKeyIsDown() AndAlso e.KeyCode <> Keys.None) Then
            ' raise decode event
            If (btnIQ.Checked = True) Then
                ' capture image
                Try
                    ' The capture is described by desc. DecodeEvent later displays the image using
                    ' the same object's width, height and resolution. A DecodeException only shows
                    ' a message, and the decode step below still runs if its button is checked.
                    ctlDecode.CaptureIQImage(desc)
                Catch cptImgException As DecodeException
                    MessageBox.Show("Unable to capture image from this barcode " & _
                        "using the specified parameters")
                End Try
            End If
            ' When both buttons are checked, the capture runs before the decode.
            If (btnDecoding.Checked = True) Then
                ' decode image
                Try
                    ctlDecode.ScanBarcode()
                Catch decodeEx As DecodeException
                    MessageBox.Show("Unable to read this barcode using the " & _
                        "specified parameters")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs for each decode the control reports. It first reapplies the aimer setting from
    ''' menuItem45's check mark, so a change to that item also takes effect at the next decode. It
    ''' then shows the message text and, if present, the captured image.
    ''' </summary>
    Private Sub ctlDecode_DecodeEvent(ByVal sender As Object, _
        ByVal e As Honeywell.DataCollection.Decoding.DecodeBase.DecodeEventArgs) Handles ctlDecode.DecodeEvent
        ' test new aimer
        ctlDecode.EnableAimer(menuItem45.Checked)

        ' test decode message
        textBox1.Text = e.DecodeResults.pchMessage

        ' test binary data
        Dim test_buffer(4096) As Byte
        test_buffer = e.DecodeResults.binaryData

        ' IqImageData is Nothing until an image has been captured. The dimensions come from desc,
        ' not from the image data, so they must match what CaptureIQImage was given.
        If Not ctlDecode.IqImageData Is Nothing Then
            Me.ctlImage.DisplayImage(ctlDecode.IqImageData, desc.width, _
                desc.height, desc.resolution)
        End If
    End Sub

    ''' <summary>
    ''' One dialog instance is reused by every get/set handler. ShowGS relies on this to keep a
    ''' value the caller wrote between two showings.
    ''' </summary>
    Dim getSet As frmGetSet = New frmGetSet
    ''' <summary>
    ''' Shared by capture and display. The image format is passed as the enum value 0.
    ''' </summary>
    Dim desc As New IntellImgDesc(1, 2, 45, 120, 65, 4, _
        CType(0, Honeywell.DataCollection.Decoding.ImageFormat))

    ''' <summary>
    ''' After the designer builds the controls, each menu check mark is set from the control's
    ''' current value. The menus therefore start out matching the device rather than the designer
    ''' defaults.
    ''' </summary>
    Public Sub New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

        Me.menuItem18.Checked = Me.ctlDecode.AutoLEDs
        Me.menuItem19.Checked = Me.ctlDecode.AutoSounds
        Me.menuItem21.Checked = Me.ctlDecode.ContinuousScan
        Me.menuItem23.Checked = Me.ctlDecode.TraceMode
        Me.menuItem25.Checked = Me.ctlDecode.VirtualKeyMode
        ' AudioMode is a bit set. Masking with one device flag gives a nonzero value, which
        ' converts to True, only when that flag is on.
        Me.menuItem27.Checked = CType(Me.ctlDecode.AudioMode And AudioDevice.Beeper, Boolean)
        Me.menuItem28.Checked = CType(Me.ctlDecode.AudioMode And AudioDevice.Alternate, Boolean)
        ' Only these three trigger key values are mapped. Any other value leaves the three items
        ' as the designer set them.
        Select Case Me.ctlDecode.TriggerKey
            Case TriggerKeyEnum.TK_ONSCAN
                menuItem29.Checked = True
                menuItem30.Checked = False
                menuItem31.Checked = False
            Case 13 ' =ENTER
                menuItem29.Checked = False
                menuItem30.Checked = True
                menuItem31.Checked = False
            Case 0 ' =NONE
                menuItem29.Checked = False
                menuItem30.Checked = False
                menuItem31.Checked = True
        End Select
        ' The five items act as one radio group. A value outside these cases leaves them
        ' unchanged.
        Select Case Me.ctlDecode.VirtualKeyTerm
            Case Honeywell.DataCollection.Decoding.VirtualKeyTermEnum.NONE
                Me.menuItem32.Checked = True
                Me.menuItem33.Checked = False
                Me.menuItem34.Checked = False
                Me.menuItem35.Checked = False
                Me.menuItem36.Checked = False

            Case Honeywell.DataCollection.Decoding.VirtualKeyTermEnum.TAB
                Me.menuItem32.Checked = False
                Me.menuItem33.Checked = True
                Me.menuItem34.Checked = False
                Me.menuItem35.Checked = False
                Me.menuItem36.Checked = False

            Case Honeywell.DataCollection.Decoding.VirtualKeyTermEnum.ENTER
                Me.menuItem32.Checked = False
                Me.menuItem33.Checked = False
                Me.menuItem34.Checked = True
                Me.menuItem35.Checked = False
                Me.menuItem36.Checked = False

            Case Honeywell.DataCollection.Decoding.VirtualKeyTermEnum.FocusNEXT
                Me.menuItem32.Checked = False
                Me.menuItem33.Checked = False
                Me.menuItem34.Checked = False
                Me.menuItem35.Checked = True
                Me.menuItem36.Checked = False

            Case Honeywell.DataCollection.Decoding.VirtualKeyTermEnum.FocusPREV
                Me.menuItem32.Checked = False
                Me.menuItem33.Checked = False
                Me.menuItem34.Checked = False
                Me.menuItem35.Checked = False
                Me.menuItem36.Checked = True

        End Select

        ' Only STANDARD and LINEAR_priority are mapped. Any other mode leaves both items as
        ' designed.
        Select Case Me.ctlDecode.DecodeMode
            Case DecodeMode.STANDARD
                Me.menuItem41.Checked = True
                Me.menuItem42.Checked = False
            Case DecodeMode.LINEAR_priority
                Me.menuItem41.Checked = False
                Me.menuItem42.Checked = True
        End Select
    End Sub

#Region "Generic Methods"
    ''' <summary>
    ''' Configures the shared dialog for one property, shows it modally, and turns the button that
    ''' closed it into a GSResult. Callers loop until Done, filling or reading the dialog's fields
    ''' between showings.
    ''' </summary>
    Private Function ShowGS(ByVal mode As frmGetSet.Mode, _
    ByVal type As frmGetSet.Type, ByVal title As String) As GSResult
        Dim showResult As GSResult = GSResult.Done
        getSet.mMode = mode
        getSet.tType = type
        getSet.Text = title
        ' The value fields are cleared only when the dialog last closed with OK or its close
        ' box (Cancel), which starts a new session. Inside a Get/Set loop the value written by
        ' the caller survives to the next ShowDialog, so the dialog shows it. On first use
        ' DialogResult is neither, so nothing is cleared.
        If getSet.DialogResult = System.Windows.Forms.DialogResult.OK _
            OrElse getSet.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
            getSet.txtValue.Text = ""
            getSet.tbValue.Value = 0
        End If
        ' The last button's result is dropped, so that closing the dialog gives Cancel.
        getSet.DialogResult = System.Windows.Forms.DialogResult.None
        getSet.ShowDialog()

        ' Any result not listed, such as Cancel from the close box, leaves showResult at its
        ' initial Done, so closing the dialog also ends the caller's loop.
        Select Case getSet.DialogResult
            Case System.Windows.Forms.DialogResult.No
                showResult = GSResult.mGet
            Case System.Windows.Forms.DialogResult.Yes
                showResult = GSResult.mSet
            Case System.Windows.Forms.DialogResult.OK
                showResult = GSResult.Done
        End Select
        Return showResult
    End Function
#End Region
#Region "Parameter Values"
    ''' <summary>
    ''' Refreshes the centering and video-reverse check marks each time this menu opens.
    ''' </summary>
    Private Sub menuItem1_Popup(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles menuItem1.Popup
        ' test GetDecodeCenteringWindow
        ' test GetVideoReverse
        Dim centerRect As New Rect
        Dim bResult As Boolean = False
        Try
            ' The centering window is read from the RAM setup. If the read throws, menuItem7 is
            ' disabled, and nothing in this form enables it again.
            ctlDecode.GetDecodeCenteringWindow(SetupType.RAM, bResult, centerRect)
            menuItem7.Checked = bResult
        Catch getWinEx As DecodeException
            ' disable this item
            menuItem7.Enabled = False
        End Try
        ' Read on every popup, so the check mark follows the control even if another form changed
        ' it.
        bResult = ctlDecode.VideoReverse
        menuItem14.Checked = bResult
    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Resyncs these check marks with the control on every popup, as the constructor does once.
    ''' </summary>
    Private Sub menuItem2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem2.Popup
        ' test AutoLEDs
        ' test AutoSounds
        ' test ContinuousScan
        ' test TraceMode
        ' test VirtualKeyMode
        Me.menuItem18.Checked = Me.ctlDecode.AutoLEDs
        Me.menuItem19.Checked = Me.ctlDecode.AutoSounds
        Me.menuItem21.Checked = Me.ctlDecode.ContinuousScan
        Me.menuItem23.Checked = Me.ctlDecode.TraceMode
        Me.menuItem25.Checked = Me.ctlDecode.VirtualKeyMode
    End Sub
    ' get
    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4.Click
        '  test GetDecoderRevision
        Do
            ' Get-only pattern used by several handlers. Each Get press writes the current value
            ' into the dialog, and the loop shows the dialog again with that value. OK or closing
            ' the dialog returns Done and ends the loop.
            result = ShowGS(frmGetSet.Mode.mGet, _
                frmGetSet.Type.Text, "DecoderRevision")
            If result = GSResult.mGet Then
                getSet.txtValue.Text = ctlDecode.GetDecoderRevision()
            End If
        Loop Until result = GSResult.Done
    End Sub

    ' get
    Private Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5.Click
        ' test GetAPIRevision
        Do
            result = ShowGS(frmGetSet.Mode.mGet, _
                frmGetSet.Type.Text, "APIRevision")
            If result = GSResult.mGet Then
                getSet.txtValue.Text = ctlDecode.GetAPIRevision()
            End If
        Loop Until result = GSResult.Done
    End Sub

    ' get, set
    Private Sub menuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem6.Click
        ' test DecodeAttemptLimit
        Do
            ' Numeric dialogs use tbValue for both directions. Convert.ToInt16 accepts only -32768
            ' to 32767 and throws OverflowException outside that range.
            result = ShowGS(frmGetSet.Mode.mGet_Set, _
                frmGetSet.Type.Num, "DecodeAttemptLimit")
            If result = GSResult.mGet Then
                getSet.tbValue.Value = ctlDecode.DecodeAttemptLimit
            End If
            If result = GSResult.mSet Then
                ctlDecode.DecodeAttemptLimit = Convert.ToInt16(getSet.tbValue.Value)
            End If
        Loop Until result = GSResult.Done
    End Sub

    ' get, set
    ' hel-483
    Private Sub menuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem7.Click
        ' test DecodeCenteringWindow
        Dim bResult As Boolean = False
        Dim centerRect As New Rect
        ' The current rectangle is read so that the setup call below changes only the enabled
        ' flag. The new flag comes from toggling the menu check mark, not from bResult.
        ctlDecode.GetDecodeCenteringWindow(SetupType.RAM, bResult, centerRect)

        ' toggle centering button
        Me.menuItem7.Checked = Not (Me.menuItem7.Checked)
        ctlDecode.SetupDecodeCenteringWindow(SetupType.RAM, menuItem7.Checked, centerRect)
    End Sub

    ' get
    Private Sub menuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem8.Click
        ' test GetLastDecodeTime
        Do
            result = ShowGS(frmGetSet.Mode.mGet, _
                frmGetSet.Type.Text, "DecodeTime")
            If result = GSResult.mGet Then
                getSet.txtValue.Text = ctlDecode.GetLastDecodeTime.ToString()
            End If
        Loop Until result = GSResult.Done
    End Sub

    ' get
    Private Sub menuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem9.Click
        ' test GetEngineType
        Do
            result = ShowGS(frmGetSet.Mode.mGet, _
                frmGetSet.Type.Text, "EngineType")
            If result = GSResult.mGet Then
                getSet.txtValue.Text = ctlDecode.GetEngineType().ToString()
            End If
        Loop Until (result = GSResult.Done)
    End Sub

    ' get
    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10.Click
        ' test GetErrorMessage
        Do
            result = ShowGS(frmGetSet.Mode.mGet, _
                frmGetSet.Type.lst, "ErrorMessage")
            If result = GSResult.mGet Then
                ' The number on tbValue is used directly as a Result code, and the control's text
                ' for that code is shown in the text field.
                Dim resultValue As Honeywell.DataCollection.Decoding.Result = CType(Convert.ToInt32(getSet.tbValue.Value), Honeywell.DataCollection.Decoding.Result)
                getSet.txtValue.Text = ctlDecode.GetErrorMessage(resultValue)
            End If
        Loop Until result = GSResult.Done
    End Sub

    ' get
    Private Sub menuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem11.Click
        ' test GetMaxMessageChars
        Do
            result = ShowGS(frmGetSet.Mode.mGet, _
                frmGetSet.Type.Text, "MaxMessageChars")
            If result = GSResult.mGet Then
                getSet.txtValue.Text = ctlDecode.GetMaxMessageChars().ToString()
            End If
        Loop Until result = GSResult.Done
    End Sub

    ' get, set
    Private Sub menuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem12.Click
        ' test PrintWeight
        Do
            result = ShowGS(frmGetSet.Mode.mGet_Set, _
                frmGetSet.Type.Num, "PrintWeight")
            If result = GSResult.mGet Then
                getSet.tbValue.Value = ctlDecode.PrintWeight
            End If
            If result = GSResult.mSet Then
                ' A rejected weight shows a message, and then 4 is written to the control and to
                ' the dialog, so the next showing displays what the control now holds.
                Try
                    ctlDecode.PrintWeight = Convert.ToInt16(getSet.tbValue.Value)
                Catch printException As DecodeException
                    MessageBox.Show("Print Weight value is invalid. " _
                                & "Setting to 4", "Invalid!")
                    ctlDecode.PrintWeight = 4
                    getSet.tbValue.Value = 4
                End Try
            End If
        Loop Until result = GSResult.Done
    End Sub

    ' get, set
    Private Sub menuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem13.Click
        ' test SearchTimeLimit
        Do
            result = ShowGS(frmGetSet.Mode.mGet_Set, _
                frmGetSet.Type.Num, "SearchTimeLimit")
            If result = GSResult.mGet Then
                Try
                    ' If reading the limit throws ArgumentException, 0 is written to both the
                    ' dialog and the control, and the loop continues.
                    getSet.tbValue.Value = ctlDecode.SearchTimeLimit
                Catch rangeArg As ArgumentException
                    getSet.tbValue.Value = 0
                    ctlDecode.SearchTimeLimit = 0
                    ' Test that SearchTimeLimit sets
                    ' value to 0 with invalid result.
                End Try

            End If
            If result = GSResult.mSet Then
                ctlDecode.SearchTimeLimit = Convert.ToInt16(getSet.tbValue.Value)
            End If
        Loop Until result = GSResult.Done
    End Sub

    ' HEL-486
    Private Sub menuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem14.Click
        ' test VideoReverse
        menuItem14.Checked = Not (menuItem14.Checked)
        ' The property follows the toggled check mark. menuItem1's popup reads the property back
        ' the next time the menu opens.
        ctlDecode.VideoReverse = menuItem14.Checked
    End Sub

    ' get, set
    Private Sub menuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem15.Click
        ' test AimerTimeout
        Do
            result = ShowGS(frmGetSet.Mode.mGet_Set, _
                frmGetSet.Type.Num, "AimerTimeout")
            If result = GSResult.mGet Then
                getSet.tbValue.Value = ctlDecode.AimerTimeout
            End If
            If result = GSResult.mSet Then
                ' Unlike the Int16 properties above, this one is converted with ToInt32.
                ctlDecode.AimerTimeout = Convert.ToInt32(getSet.tbValue.Value)
            End If
        Loop Until result = GSResult.Done
    End Sub

    ' get, set
    Private Sub menuItem18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem18.Click
        ' test AutoLEDs
        ctlDecode.AutoLEDs = Not (ctlDecode.AutoLEDs)
        ' The check mark is read back from the control after the write, so it shows the value the
        ' control actually holds rather than the intended one.
        Me.menuItem18.Checked = ctlDecode.AutoLEDs
        Return
    End Sub

    Private Sub menuItem19_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem19.Click
        ' test AutoSounds
        ctlDecode.AutoSounds = Not (ctlDecode.AutoSounds)
        Me.menuItem19.Checked = ctlDecode.AutoSounds
        Return
    End Sub

    Private Sub menuItem21_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem21.Click
        ' test ContinuousScan
        ctlDecode.ContinuousScan = Not (ctlDecode.ContinuousScan)
        Me.menuItem21.Checked = ctlDecode.ContinuousScan
        Return
    End Sub

    ' get, set
    Private Sub menuItem22_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem22.Click
        ' test ScanTimeout
        Do
            result = ShowGS(frmGetSet.Mode.mGet_Set, frmGetSet.Type.Num, "ScanTimeout")
            If result = GSResult.mGet Then
                getSet.tbValue.Value = ctlDecode.ScanTimeout
            End If
            If result = GSResult.mSet Then
                ctlDecode.ScanTimeout = Convert.ToInt32(getSet.tbValue.Value)
            End If
        Loop Until result = GSResult.Done
    End Sub

    Private Sub menuItem23_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem23.Click
        ' test TraceMode
        ctlDecode.TraceMode = Not (ctlDecode.TraceMode)
        Me.menuItem23.Checked = ctlDecode.TraceMode
        Return
    End Sub


    ' get, set
    Private Sub menuItem25_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem25.Click
        ' test VirtualKeyMode
        ctlDecode.VirtualKeyMode = Not (ctlDecode.VirtualKeyMode)
        Me.menuItem25.Checked = ctlDecode.VirtualKeyMode
        Return
    End Sub

    ' get, set
    Private Sub menuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem27.Click
        ' test AudioMode front speaker off
        Me.menuItem27.Checked = Not (Me.menuItem27.Checked)
        ' The Beeper bit is cleared first and set again only if the item is now checked, so the
        ' other bits stay as they were. Example: Beeper Or Alternate with the item unchecked
        ' leaves only Alternate.
        ctlDecode.AudioMode = ctlDecode.AudioMode And Not Honeywell.DataCollection.Decoding.AudioDevice.Beeper
        If Me.menuItem27.Checked = True Then
            ctlDecode.AudioMode = ctlDecode.AudioMode Or Honeywell.DataCollection.Decoding.AudioDevice.Beeper
        End If
    End Sub

    ' get, set
    Private Sub menuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem28.Click
        ' test AudioMode front speaker on
        Me.menuItem28.Checked = Not (Me.menuItem28.Checked)
        ' Same clear-then-set as menuItem27, applied to the Alternate bit.
        ctlDecode.AudioMode = ctlDecode.AudioMode And Not Honeywell.DataCollection.Decoding.AudioDevice.Alternate
        If Me.menuItem28.Checked = True Then
            ctlDecode.AudioMode = ctlDecode.AudioMode Or Honeywell.DataCollection.Decoding.AudioDevice.Alternate
        End If
    End Sub

    ''' <summary>
    ''' The three trigger key items behave as a radio group, each setting one value and checking
    ''' only itself. The values match the constructor's cases: TK_ONSCAN, 13 and 0.
    ''' </summary>
    Private Sub menuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem29.Click
        ' test TriggerKeyAsKeyDown scan
        ctlDecode.TriggerKey = Honeywell.DataCollection.WinCE.Decoding.TriggerKeyEnum.TK_ONSCAN
        menuItem29.Checked = True
        menuItem30.Checked = False
        menuItem31.Checked = False
    End Sub

    ' Set
    Private Sub menuItem30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem30.Click
        ' test TriggerKeyAsKeyDown enter 
        ctlDecode.TriggerKey = CType(13, Honeywell.DataCollection.WinCE.Decoding.TriggerKeyEnum)
        menuItem29.Checked = False
        menuItem30.Checked = True
        menuItem31.Checked = False
    End Sub

    Private Sub menuItem31_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem31.Click
        ' test TriggerKeyAsKeyDown none 
        ctlDecode.TriggerKey = CType(0, Honeywell.DataCollection.WinCE.Decoding.TriggerKeyEnum)
        menuItem29.Checked = False
        menuItem30.Checked = False
        menuItem31.Checked = True
    End Sub

    ''' <summary>
    ''' Each of the five terminator items sets one VirtualKeyTerm value and checks only itself,
    ''' matching the constructor's mapping.
    ''' </summary>
    Private Sub menuItem32_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem32.Click
        ' test VirtualKeyTermAttribute none 
        ctlDecode.VirtualKeyTerm = VirtualKeyTermEnum.NONE
        Me.menuItem32.Checked = True
        Me.menuItem33.Checked = False
        Me.menuItem34.Checked = False
        Me.menuItem35.Checked = False
        Me.menuItem36.Checked = False
    End Sub

    Private Sub menuItem33_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem33.Click
        ' test VirtualKeyTermAttribute tab 
        ctlDecode.VirtualKeyTerm = VirtualKeyTermEnum.TAB
        Me.menuItem32.Checked = False
        Me.menuItem33.Checked = True
        Me.menuItem34.Checked = False
        Me.menuItem35.Checked = False
        Me.menuItem36.Checked = False
    End Sub

    Private Sub menuItem34_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem34.Click
        ' test VirtualKeyTermAttribute enter 
        ctlDecode.VirtualKeyTerm = VirtualKeyTermEnum.ENTER
        Me.menuItem32.Checked = False
        Me.menuItem33.Checked = False
        Me.menuItem34.Checked = True
        Me.menuItem35.Checked = False
        Me.menuItem36.Checked = False
    End Sub

    Private Sub menuItem35_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem35.Click
        ' test VirtualKeyTermAttribute focusnext
        ctlDecode.VirtualKeyTerm = VirtualKeyTermEnum.FocusNEXT
        Me.menuItem32.Checked = False
        Me.menuItem33.Checked = False
        Me.menuItem34.Checked = False
        Me.menuItem35.Checked = True
        Me.menuItem36.Checked = False
    End Sub

    Private Sub menuItem36_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem36.Click
        ' test VirtualKeyTermAttribute focusprev
        ctlDecode.VirtualKeyTerm = VirtualKeyTermEnum.FocusPREV
        Me.menuItem32.Checked = False
        Me.menuItem33.Checked = False
        Me.menuItem34.Checked = False
        Me.menuItem35.Checked = False
        Me.menuItem36.Checked = True
    End Sub

#End Region

    ' get, set
    Private Sub menuItem40_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem40.Click
        ' test LinearRange
        Do
            result = ShowGS(frmGetSet.Mode.mGet_Set, _
                frmGetSet.Type.Num, "ALD Linear Range")
            If result = GSResult.mGet Then
                getSet.tbValue.Value = ctlDecode.LinearRange
            End If
            If result = GSResult.mSet Then
                Try
                    ' A rejected range shows a message, and then 1 is written to both the control
                    ' and the dialog.
                    ctlDecode.LinearRange = Convert.ToInt32(getSet.tbValue.Value)
                Catch decodeEx As DecodeException
                    MessageBox.Show("Linear Range value is invalid. " _
                                & "Setting to 1", "Invalid!")
                    ctlDecode.LinearRange = 1
                    getSet.tbValue.Value = 1
                End Try
            End If
        Loop Until result = GSResult.Done
    End Sub

#Region "Symbologies"
    ''' <summary>
    ''' The two decode-mode items form a radio pair. Each sets the mode and checks only itself.
    ''' </summary>
    Private Sub menuItem41_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem41.Click
        ' test DecodeMode standard
        ctlDecode.DecodeMode = Honeywell.DataCollection.Decoding.DecodeMode.STANDARD
        Me.menuItem41.Checked = True
        Me.menuItem42.Checked = False
    End Sub

    Private Sub menuItem42_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem42.Click
        ' test DecodeMode LINEAR_Priority
        ctlDecode.DecodeMode = Honeywell.DataCollection.Decoding.DecodeMode.LINEAR_priority
        Me.menuItem41.Checked = False
        Me.menuItem42.Checked = True
    End Sub

    Private Sub menuItem44_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem44.Click
        ' The symbology form gets this form's control instance. It is shown modelessly, so each
        ' click opens another window.
        Dim frmSym As frmSymbology = New frmSymbology(ctlDecode)
        frmSym.Show()
        frmSym.BringToFront()
    End Sub

    Private Sub menuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem45.Click
        ' test EnableAimer
        menuItem45.Checked = Not (menuItem45.Checked)
        ' The aimer state is also reapplied from this check mark in every DecodeEvent.
        ctlDecode.EnableAimer(menuItem45.Checked)
    End Sub


#End Region

    Private Sub menuItem46_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem46.Click
        ' A new modeless setup form is created on each click. No control is passed to it.
        Dim setupForm As frmSetup = New frmSetup()
        setupForm.Show()
        setupForm.BringToFront()
    End Sub

    Private Sub btnIQ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIQ.CheckedChanged
        ' set up image control
        If btnIQ.Checked = True Then
            ' The image mode and the decode mode use different SizeMode values. Until the
            ' first switch, the designer's NORMAL stays in effect.
            ctlImage.SizeMode = Honeywell.DataCollection.Imaging.SizeModeEnum.AUTO_SIZE
        Else
            ctlImage.SizeMode = Honeywell.DataCollection.Imaging.SizeModeEnum.CENTER_IMAGE
        End If
    End Sub

    Private Sub btnDecoding_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDecoding.CheckedChanged
        ' Runs when the button is checked and when it is unchecked, and clears the image area to
        ' light blue both times.
        Me.ctlImage.ClearImage(System.Drawing.Color.LightBlue)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The control is connected here, when the form loads, which happens after the constructor
        ' has already read its properties into the menus.
        ctlDecode.Connect()
    End Sub
End Class
