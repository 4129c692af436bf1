Imports System.Linq
Imports FullDecodeTest_CF2.FullDecodeTest_CF2
Imports Honeywell.DataCollection.Decoding
Imports Honeywell.DataCollection.WinCE.Decoding
Imports Honeywell.DataCollection.WinCE.Imaging
Imports Xunit

''' <summary>003 Full Decoding Test, through Form1 as its Sub Main starts it.</summary>
Public Class FullDecodeTestTests
    ''' <summary>
    ''' This key code is posted as the scanner trigger. Clicking menuItem29 sets the decoder's
    ''' TriggerKey to the same value in the choices test below.
    ''' </summary>
    Private Const ScanKey As Keys = CType(193, Keys)

    ''' <summary>
    ''' Looks up a menu item field by its name, reading it from the form on each call.
    ''' </summary>
    Private Shared Function Item(form As Form, name As String) As MenuItem
        Return [Get](Of MenuItem)(form, name)
    End Function

    ''' <summary>Those of the menu items named that are marked.</summary>
    Private Shared Function Marked(form As Form, ParamArray names As String()) As String()
        ' Keeps the names in the order they are given. The expected arrays in the asserts must
        ' therefore list the names in that same order.
        Return names.Where(Function(name) Item(form, name).Checked).ToArray()
    End Function

    Private Shared Function Decoder(form As Form) As DecodeControl
        ' Reads the ctlDecode field fresh on each call instead of keeping a reference.
        Return [Get](Of DecodeControl)(form, "ctlDecode")
    End Function

    <Fact>
    Public Sub AtStartThePropertiesMarksFollowTheControl()
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    ' At start the audio mode is 3 and both audio items are marked. The choices
                    ' test below shows that menuItem27 toggles 1 and menuItem28 toggles 2 within
                    ' this value.
                    Assert.Equal(3, CInt(Decoder(form).AudioMode))
                    Assert.Equal({"menuItem27", "menuItem28"}, Marked(form, "menuItem27", "menuItem28"))
                    Assert.Equal({"menuItem29"}, Marked(form, "menuItem29", "menuItem30", "menuItem31"))
                    Assert.Equal({"menuItem32"}, Marked(form, "menuItem32", "menuItem33", "menuItem34", "menuItem35", "menuItem36"))
                    Assert.Equal({"menuItem41"}, Marked(form, "menuItem41", "menuItem42"))
                    ' Among the toggle items, only the two items that are on at start carry a
                    ' mark.
                    Assert.Equal({"menuItem18", "menuItem19"}, Marked(form, "menuItem18", "menuItem19", "menuItem21", "menuItem23", "menuItem25"))
                End Sub)
    End Sub

    <Fact>
    Public Sub InDecodingModeTheHeldTriggerKeyScans()
        Labels("FIRST", "SECOND")
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim text As TextBox = [Get](Of TextBox)(form, "textBox1")
                    ' Letter A is not the trigger in this program, so the text box keeps its
                    ' initial text "textBox1".
                    Press(form, Keys.A)
                    Assert.Equal("textBox1", text.Text)
                    ' Only the key-down message (0x100) is posted, so the trigger is held while
                    ' the label is read.
                    Post(form, &H100, ScanKey)
                    Assert.Equal("FIRST", text.Text)
                    Assert.Equal("FIRST", Decoder(form).Text)
                    ' The key-up message (0x101) releases the trigger, after which
                    ' TriggerKeyIsDown reports false.
                    Post(form, &H101, ScanKey)
                    Assert.False(Decoder(form).TriggerKeyIsDown())
                End Sub)
    End Sub

    <Fact>
    Public Sub InIQModeTheTriggerKeyCapturesAndTheImageShows()
        ' Frame and Labels set environment variables, so they must run before RunMain starts the
        ' program.
        Frame()
        Labels("IQ LABEL")
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim imager As ImageControl = [Get](Of ImageControl)(form, "ctlImage")
                    ' Choosing IQ mode leaves the image control 235 by 88 and light blue, as
                    ' checked at its centre pixel.
                    [Get](Of RadioButton)(form, "btnIQ").Checked = True
                    Assert.Equal(New Size(235, 88), imager.Size)
                    Using seen As New Bitmap(imager.Width, imager.Height)
                        imager.DrawToBitmap(seen, New Rectangle(Point.Empty, imager.Size))
                        Assert.Equal(Color.LightBlue.ToArgb(), seen.GetPixel(imager.Width \ 2, imager.Height \ 2).ToArgb())
                    End Using
                    ' In IQ mode the trigger still decodes the label into the text box and
                    ' captures an IQ image of 120 by 65.
                    Press(form, ScanKey)
                    Assert.Equal("IQ LABEL", [Get](Of TextBox)(form, "textBox1").Text)
                    Assert.Equal(New Size(120, 65), Shown(imager).Size)

                    ' Only one label was given, so the second press has nothing to read.
                    ' NextMessage is armed before that press so its timer can answer the failure
                    ' box while the press is being handled.
                    Dim failure As String() = NextMessage()
                    Press(form, ScanKey)
                    Assert.Equal("Unable to capture image from this barcode using the specified parameters", failure(0))
                    [Get](Of RadioButton)(form, "btnDecoding").Checked = True
                    ' Switching back to decoding mode paints the imager light blue again, as seen
                    ' at pixel (0, 0).
                    Assert.Equal(Color.LightBlue.ToArgb(), Shown(imager).GetPixel(0, 0).ToArgb())
                End Sub)
    End Sub

    <Fact>
    Public Sub ParamsGetItemsShowTheirValueInTheDialog()
        Labels("ONE")
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    ' A scan runs first so that the values read below, including the last decode
                    ' time, follow a decode.
                    Press(form, ScanKey)
                    Dim items As String() = {"menuItem4", "menuItem5", "menuItem8", "menuItem9", "menuItem10", "menuItem11"}
                    ' Each item pairs by index with a value read from the same decoder. The six
                    ' values are the decoder revision, API revision, last decode time, engine
                    ' type, the NoDecode error message and the maximum message characters.
                    Dim expected As String() = {Decoder(form).GetDecoderRevision(), Decoder(form).GetAPIRevision(),
                        Decoder(form).GetLastDecodeTime().ToString(), Decoder(form).GetEngineType(),
                        Decoder(form).GetErrorMessage(Result.NoDecode), Decoder(form).GetMaxMessageChars().ToString()}
                    For i As Integer = 0 To items.Length - 1
                        ' canSet starts as True, so the final assert proves that the dialog itself
                        ' disabled Set.
                        Dim opened As String = Nothing, shown As String = Nothing, numberShown As Boolean, canSet As Boolean = True
                        ' Clicking Get ends the first showing of the dialog, and the dialog is
                        ' then shown again holding the value that was read. The second answer
                        ' inspects that value and closes the dialog.
                        Answer(Sub(dialog)
                                   opened = CType(dialog, frmGetSet).txtValue.Text
                                   ' The number box carries a result code. Only the expected text
                                   ' for menuItem10 depends on it, being the message for NoDecode.
                                   CType(dialog, frmGetSet).tbValue.Value = CInt(Result.NoDecode)
                                   CType(dialog, frmGetSet).btnGet.PerformClick()
                               End Sub,
                               Sub(dialog)
                                   shown = CType(dialog, frmGetSet).txtValue.Text
                                   numberShown = CType(dialog, frmGetSet).tbValue.Visible
                                   canSet = CType(dialog, frmGetSet).btnSet.Enabled
                                   dialog.Close()
                               End Sub)
                        Click(form, items(i))
                        ' Each item opens a new session: the last item's value, closed with the close box, is gone.
                        Assert.Equal(If(i = 0, "--NONE--", ""), opened)
                        Assert.Equal(expected(i), shown)
                        ' Only Error Msg reads a number, the result code.
                        Assert.Equal(items(i) = "menuItem10", numberShown)
                        Assert.False(canSet)
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub GetSetItemsWriteTheDialogsNumberAndReadItBack()
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    ' Items and decoder properties pair by index.
                    Dim items As String() = {"menuItem6", "menuItem12", "menuItem13", "menuItem40", "menuItem15", "menuItem22"}
                    Dim properties As String() = {"DecodeAttemptLimit", "PrintWeight", "SearchTimeLimit", "LinearRange", "AimerTimeout", "ScanTimeout"}
                    For i As Integer = 0 To items.Length - 1
                        Dim readBack As Decimal
                        ' There are three showings: Set with 3, Get after zeroing the box, then a
                        ' read-back. Zeroing the box before Get makes sure the 3 read back comes
                        ' from the decoder and not from the leftover box value.
                        Answer(Sub(dialog)
                                   CType(dialog, frmGetSet).tbValue.Value = 3
                                   CType(dialog, frmGetSet).btnSet.PerformClick()
                               End Sub,
                               Sub(dialog)
                                   CType(dialog, frmGetSet).tbValue.Value = 0
                                   CType(dialog, frmGetSet).btnGet.PerformClick()
                               End Sub,
                               Sub(dialog)
                                   readBack = CType(dialog, frmGetSet).tbValue.Value
                                   dialog.Close()
                               End Sub)
                        Click(form, items(i))
                        ' CallByName reads the paired property by its name from the decoder.
                        Assert.Equal(3, CInt(CallByName(Decoder(form), properties(i), CallType.Get)))
                        Assert.Equal(3D, readBack)
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub AnInvalidPrintWeightOrLinearRangeFallsBack()
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim items As String() = {"menuItem12", "menuItem40"}
                    ' A value of 9 is rejected for both items. PrintWeight falls back to 4 and
                    ' LinearRange falls back to 1, each after a message box.
                    Dim fallBack As Integer() = {4, 1}
                    Dim messages As String() = {"Print Weight value is invalid. Setting to 4", "Linear Range value is invalid. Setting to 1"}
                    For i As Integer = 0 To 1
                        Dim shown As String = Nothing
                        Dim inDialog As Decimal
                        ' The answers run in order: the dialog sets 9, the message box is read and
                        ' closed, and the dialog shown again holds the fallback value.
                        Answer(Sub(dialog)
                                   CType(dialog, frmGetSet).tbValue.Value = 9
                                   CType(dialog, frmGetSet).btnSet.PerformClick()
                               End Sub,
                               Sub(box)
                                   shown = Message(box)
                                   box.Close()
                               End Sub,
                               Sub(dialog)
                                   inDialog = CType(dialog, frmGetSet).tbValue.Value
                                   dialog.Close()
                               End Sub)
                        Click(form, items(i))
                        Assert.Equal(messages(i), shown)
                        Assert.Equal(fallBack(i), inDialog)
                    Next
                    ' Both fallbacks stay in the decoder after their dialogs close.
                    Assert.Equal(4, Decoder(form).PrintWeight)
                    Assert.Equal(1, Decoder(form).LinearRange)
                End Sub)
    End Sub

    <Fact>
    Public Sub TogglesFlipTheDecoderAndTheirMarkAndThePopupsRereadThem()
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim items As String() = {"menuItem14", "menuItem18", "menuItem19", "menuItem21", "menuItem23", "menuItem25"}
                    Dim properties As String() = {"VideoReverse", "AutoLEDs", "AutoSounds", "ContinuousScan", "TraceMode", "VirtualKeyMode"}
                    For i As Integer = 0 To items.Length - 1
                        ' Each property is read before the click, checked as flipped in both the
                        ' decoder and the mark, and then restored. Restoring it lets the popup
                        ' checks below start from the original state.
                        Dim before As Boolean = CBool(CallByName(Decoder(form), properties(i), CallType.Get))
                        Click(form, items(i))
                        Assert.Equal(Not before, CBool(CallByName(Decoder(form), properties(i), CallType.Get)))
                        Assert.Equal(Not before, Item(form, items(i)).Checked)
                        CallByName(Decoder(form), properties(i), CallType.Let, before)
                    Next
                    ' The popup rereads the toggles from the decoder. After the restore, only
                    ' menuItem18 and menuItem19 are marked.
                    Open(Item(form, "menuItem2"))
                    Assert.Equal({"menuItem18", "menuItem19"}, Marked(form, "menuItem18", "menuItem19", "menuItem21", "menuItem23", "menuItem25"))

                    Dim centering As Boolean, window As New Rect
                    Open(Item(form, "menuItem1"))
                    ' VideoReverse was restored to off by the loop, so the popup clears
                    ' menuItem14's mark.
                    Assert.False(Item(form, "menuItem14").Checked)
                    Dim wasCentering As Boolean = Item(form, "menuItem7").Checked
                    Click(form, "menuItem7")
                    ' Centering is read from the RAM setup. The window rectangle is kept so it can
                    ' be written back unchanged.
                    Decoder(form).GetDecodeCenteringWindow(SetupType.RAM, centering, window)
                    Assert.Equal(Not wasCentering, centering)
                    Assert.Equal(centering, Item(form, "menuItem7").Checked)
                    ' Centering is restored and VideoReverse is set directly on the decoder, not
                    ' through the menu. This proves the next popup rereads both values.
                    Decoder(form).SetupDecodeCenteringWindow(SetupType.RAM, wasCentering, window)
                    Decoder(form).VideoReverse = True
                    Open(Item(form, "menuItem1"))
                    Assert.Equal(wasCentering, Item(form, "menuItem7").Checked)
                    Assert.True(Item(form, "menuItem14").Checked)

                    Dim aimer As Boolean = Item(form, "menuItem45").Checked
                    ' For menuItem45, only its mark is checked to flip; no decoder property is
                    ' asserted.
                    Click(form, "menuItem45")
                    Assert.Equal(Not aimer, Item(form, "menuItem45").Checked)
                End Sub)
    End Sub

    <Fact>
    Public Sub ChoicesSetTheDecoderAndLeaveOneMark()
        Labels("ENTERED")
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    ' The audio mode starts at 3. menuItem27 clears 1 to give 2, menuItem28 clears
                    ' 2 to give 0, and clicking both again sets both bits back to 3.
                    Click(form, "menuItem27")
                    Assert.Equal(2, CInt(Decoder(form).AudioMode))
                    Click(form, "menuItem28")
                    Assert.Equal(0, CInt(Decoder(form).AudioMode))
                    Click(form, "menuItem27")
                    Click(form, "menuItem28")
                    Assert.Equal(3, CInt(Decoder(form).AudioMode))
                    Assert.Equal({"menuItem27", "menuItem28"}, Marked(form, "menuItem27", "menuItem28"))

                    Dim triggers As String() = {"menuItem29", "menuItem30", "menuItem31"}
                    Dim codes As Integer() = {193, 13, 0}
                    ' The trigger items set key codes 193, 13 and 0. They are visited in the order
                    ' 1, 2, 0 so that each click moves the single mark away from another item.
                    For Each i As Integer In {1, 2, 0}
                        Click(form, triggers(i))
                        Assert.Equal(codes(i), CInt(Decoder(form).TriggerKey))
                        Assert.Equal({triggers(i)}, Marked(form, triggers))
                    Next
                    Click(form, "menuItem30")
                    ' With menuItem30 chosen, the trigger code is 13, which equals Keys.Enter, so
                    ' pressing Enter scans.
                    Press(form, Keys.Enter)
                    Assert.Equal("ENTERED", [Get](Of TextBox)(form, "textBox1").Text)

                    Dim terms As String() = {"menuItem32", "menuItem33", "menuItem34", "menuItem35", "menuItem36"}
                    Dim termValues As VirtualKeyTermEnum() = {VirtualKeyTermEnum.NONE, VirtualKeyTermEnum.TAB, VirtualKeyTermEnum.ENTER, VirtualKeyTermEnum.FocusNEXT, VirtualKeyTermEnum.FocusPREV}
                    ' The terminators are visited from last to first, so each click must move the
                    ' one mark.
                    For Each i As Integer In {4, 3, 2, 1, 0}
                        Click(form, terms(i))
                        Assert.Equal(termValues(i), Decoder(form).VirtualKeyTerm)
                        Assert.Equal({terms(i)}, Marked(form, terms))
                    Next

                    ' The two decode mode items act as a pair: each click sets DecodeMode and
                    ' leaves only its own mark.
                    Click(form, "menuItem42")
                    Assert.Equal(DecodeMode.LINEAR_priority, Decoder(form).DecodeMode)
                    Assert.Equal({"menuItem42"}, Marked(form, "menuItem41", "menuItem42"))
                    Click(form, "menuItem41")
                    Assert.Equal(DecodeMode.STANDARD, Decoder(form).DecodeMode)
                    Assert.Equal({"menuItem41"}, Marked(form, "menuItem41", "menuItem42"))
                End Sub)
    End Sub

    <Fact>
    Public Sub TheGetSetDialogsButtonsCloseItWithNoAndYesAndClearEmptiesIt()
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim results As New List(Of DialogResult)
                    Dim cleared As String = Nothing, clearedValue As Decimal = -1
                    ' Clear empties the text and zeroes the number. Get ends its showing with No
                    ' and Set ends its showing with Yes. The third showing is closed directly.
                    Answer(Sub(dialog)
                               Dim getSet As frmGetSet = CType(dialog, frmGetSet)
                               getSet.txtValue.Text = "some text"
                               getSet.tbValue.Value = 5
                               Click(getSet, "btnClear")
                               cleared = getSet.txtValue.Text
                               clearedValue = getSet.tbValue.Value
                               getSet.btnGet.PerformClick()
                               results.Add(getSet.DialogResult)
                           End Sub,
                           Sub(dialog)
                               CType(dialog, frmGetSet).btnSet.PerformClick()
                               results.Add(dialog.DialogResult)
                           End Sub,
                           Sub(dialog) dialog.Close())
                    Click(form, "menuItem6")
                    Assert.Equal("", cleared)
                    Assert.Equal(0D, clearedValue)
                    Assert.Equal({DialogResult.No, DialogResult.Yes}, results.ToArray())
                End Sub)
    End Sub
End Class
