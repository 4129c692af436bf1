Imports System.Linq
Imports FullDecodeTest_CF2.FullDecodeTest_CF2
Imports Honeywell.DataCollection.Decoding
Imports Honeywell.DataCollection.WinCE.Decoding
Imports Xunit

''' <summary>003's Symbologies menu: Select and Setup, as Form1 opens them.</summary>
Public Class SymbologyTests
    ''' <summary>
    ''' The form is returned while it is still open, so the click showed it without blocking. The
    ''' last open form of the type is the one just shown.
    ''' </summary>
    Private Shared Function Opened(Of T As Form)(form As Form, item As String) As T
        Click(form, item)
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    Private Shared Function Checked(symbologies As frmSymbology) As Boolean()
        ' Row order matters: row i is compared against the symbology with id i.
        Return symbologies.listView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Checked).ToArray()
    End Function

    <Fact>
    Public Sub SelectShowsTheEnabledSymbologiesAndClosingEnablesTheChecked()
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim decoder As DecodeControl = [Get](Of DecodeControl)(form, "ctlDecode")
                    ' This reads ids 0 to 47 from the decoder on each call, so it always reflects
                    ' the latest state.
                    Dim enabled As Func(Of Boolean()) = Function() Enumerable.Range(0, 48).Select(Function(i) decoder.IsSymbologyEnabled(CType(i, SymID))).ToArray()
                    Dim symbologies As frmSymbology = Opened(Of frmSymbology)(form, "menuItem44")
                    ' On opening, the list rows mirror which symbologies the decoder has enabled.
                    Assert.Equal(enabled(), Checked(symbologies))

                    Click(symbologies, "btnSelect")
                    ' Select and Clear change both the rows and the decoder at once, before the
                    ' window closes.
                    Assert.All(Checked(symbologies), Sub(c) Assert.True(c))
                    Assert.All(enabled(), Sub(c) Assert.True(c))
                    Click(symbologies, "btnClear")
                    Assert.All(Checked(symbologies), Sub(c) Assert.False(c))
                    Assert.All(enabled(), Sub(c) Assert.False(c))
                    Click(symbologies, "btnDefault")
                    ' Each default comes from a fresh SymbologyConfig for that id, tested for its
                    ' Enable flag.
                    Dim defaults As Boolean() = Enumerable.Range(0, 48).Select(Function(i) (New SymbologyConfig(CType(i, SymID)).flags And SymbologyFlags.Enable) <> 0).ToArray()
                    Assert.Equal(defaults, Checked(symbologies))
                    ' The defaults mix true and false, so Default cannot pass by matching the
                    ' all-selected or all-cleared results.
                    Assert.Contains(True, defaults)
                    Assert.Contains(False, defaults)

                    ' Flipping row 0 makes the chosen set differ from the defaults, so the check
                    ' proves that closing writes the rows back.
                    symbologies.listView1.Items(0).Checked = Not defaults(0)
                    Dim chosen As Boolean() = Checked(symbologies)
                    symbologies.Close()
                    Assert.Equal(chosen, enabled())
                    symbologies = Opened(Of frmSymbology)(form, "menuItem44")
                    ' Reopening the window shows the set that closing stored.
                    Assert.Equal(chosen, Checked(symbologies))
                End Sub)
    End Sub

    <Fact>
    Public Sub SetupShowsStoresAndRestoresASymbologysConfiguration()
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim setup As frmSetup = Opened(Of frmSetup)(form, "menuItem46")
                    ' This opens the menu's popup and then picks Code 39 from it, as the window's
                    ' caption confirms.
                    Open([Get](Of MenuItem)(setup, "menuItem1"))
                    Click(setup, "menuItem16")
                    Assert.Equal("Code 39", setup.Text)
                    Dim controls As String() = {"chkEnabled", "udMinLength", "udMaxLength", "chkStart", "chkCCOn", "chkXmitCC", "chkReturnCC",
                        "chkFullAscii", "chkAppend", "chkCompOn", "chkXmitNumSys", "chkAddReq", "chkAddSep", "chkAdd2Dgt", "chkAdd5Dgt"}
                    ' For Code 39, eight of the fifteen controls are enabled.
                    Assert.Equal({"chkEnabled", "udMinLength", "udMaxLength", "chkStart", "chkCCOn", "chkXmitCC", "chkFullAscii", "chkAppend"},
                                 controls.Where(Function(c) [Get](Of Control)(setup, c).Enabled).ToArray())

                    Click(setup, "btnDefault")
                    Dim defaults As New SymbologyConfig(SymID.Code39)
                    Assert.Equal(defaults.minLength, setup.udMinLength.Value)
                    Assert.Equal(defaults.maxLength, setup.udMaxLength.Value)
                    Assert.True(setup.chkEnabled.Checked)

                    setup.chkEnabled.Checked = False
                    setup.udMinLength.Value = 5
                    setup.udMaxLength.Value = 20
                    setup.chkFullAscii.Checked = True
                    ' The values are stored by Set and wiped by Clear (maximum length 0, boxes
                    ' off). Get then reloads them, so the asserts show the values came from the
                    ' decoder.
                    Click(setup, "btnSet")
                    Click(setup, "btnClear")
                    Assert.Equal(0D, setup.udMaxLength.Value)
                    Assert.False(setup.chkFullAscii.Checked)
                    Click(setup, "btnGet")
                    Assert.False(setup.chkEnabled.Checked)
                    Assert.Equal({5D, 20D}, {setup.udMinLength.Value, setup.udMaxLength.Value})
                    Assert.True(setup.chkFullAscii.Checked)
                    Assert.False(setup.chkAppend.Checked)

                    ' Select sees the change; closing it keeps Code 39 disabled.
                    Dim symbologies As frmSymbology = Opened(Of frmSymbology)(form, "menuItem44")
                    ' The row index equals the SymID value.
                    Assert.False(symbologies.listView1.Items(CInt(SymID.Code39)).Checked)
                    symbologies.Close()

                    ' This is armed before Set. A minimum length of 30 is rejected with
                    ' InvalidParameter as the caption, and a later Get still shows the stored 5.
                    Dim rejected As String() = NextMessage()
                    setup.udMinLength.Value = 30
                    Click(setup, "btnSet")
                    Assert.Equal(Result.InvalidParameter.ToString(), rejected(1))
                    Click(setup, "btnGet")
                    Assert.Equal(5D, setup.udMinLength.Value)

                    Click(setup, "btnDefault")
                    ' Default restores a minimum length of 1 and the config's own maximum length,
                    ' and turns Enabled back on.
                    Assert.Equal({1D, CDec(defaults.maxLength)}, {setup.udMinLength.Value, setup.udMaxLength.Value})
                    Assert.True(setup.chkEnabled.Checked)
                    Assert.False(setup.chkFullAscii.Checked)

                    ' Code 11's ReturnCC box is stored in the CCOn bit, and read back from it.
                    Open([Get](Of MenuItem)(setup, "menuItem1"))
                    ' This selects Code 11 from the same popup.
                    Click(setup, "menuItem12")
                    setup.chkReturnCC.Checked = True
                    Click(setup, "btnSet")
                    Click(setup, "btnClear")
                    Click(setup, "btnGet")
                    Assert.True(setup.chkReturnCC.Checked)
                End Sub)
    End Sub

    <Fact>
    Public Sub SetupOcrStoresTheFontTemplateGroupsAndCheckCharacters()
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim setup As frmSetup = Opened(Of frmSetup)(form, "menuItem46")
                    Open([Get](Of MenuItem)(setup, "menuItem3"))
                    ' This opens the menu's popup and picks the OCR entry, whose fields sit in
                    ' panel1.
                    Click(setup, "menuItem45")
                    Assert.True([Get](Of Panel)(setup, "panel1").Visible)
                    Dim fields As String() = {"txtTemplate", "txtGroupG", "txtGroupH", "txtCheck"}
                    Dim values As String() = {"dddddddd", "0123456789", "ABCDEF", "10"}
                    [Get](Of ComboBox)(setup, "cbFont").SelectedIndex = 2
                    For i As Integer = 0 To 3
                        [Get](Of TextBox)(setup, fields(i)).Text = values(i)
                    Next
                    Click(setup, "btnSet")
                    Click(setup, "btnClear")
                    ' Clear resets the font choice to index 5; Get brings back the stored index 2
                    ' and all four text fields.
                    Assert.Equal(5, [Get](Of ComboBox)(setup, "cbFont").SelectedIndex)
                    Click(setup, "btnGet")
                    Assert.Equal(2, [Get](Of ComboBox)(setup, "cbFont").SelectedIndex)
                    Assert.Equal(values, fields.Select(Function(f) [Get](Of TextBox)(setup, f).Text).ToArray())

                    Dim rejected As String() = NextMessage()
                    Click(setup, "btnClear")
                    Click(setup, "btnSet")
                    ' Set with the fields cleared is rejected. The box text is the DecodeException
                    ' message for InvalidParameter, and the caption is the result's name.
                    Assert.Equal({New DecodeException(Result.InvalidParameter).Message, Result.InvalidParameter.ToString()}, rejected)
                End Sub)
    End Sub
End Class
