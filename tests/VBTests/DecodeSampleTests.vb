Imports DecodeSample.DecodeSample
Imports Honeywell.DataCollection.WinCE.Decoding
Imports Xunit

''' <summary>002 Simple Decode Sample, through Form1 as its Sub Main starts it.</summary>
Public Class DecodeSampleTests
    ''' <summary>
    ''' Each scan takes the next label in the order that Labels lists them. A press on the form
    ''' reads FIRST, a key typed into the text box reads SECOND, and the press after the text box is
    ''' hidden reads THIRD.
    ''' </summary>
    <Fact>
    Public Sub AnyKeyScansAndTheTextBoxShowsTheLabelUnlessItIsHidden()
        Labels("FIRST", "SECOND", "THIRD")
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim text As TextBox = [Get](Of TextBox)(form, "textBox1")
                    Dim decoder As DecodeControl = [Get](Of DecodeControl)(form, "decodeControl1")
                    ' A plain letter key pressed on the form starts a read. The label then lands
                    ' in both the text box and the decoder's own Text.
                    Press(form, Keys.A)
                    Assert.Equal("FIRST", text.Text)
                    Assert.Equal("FIRST", decoder.Text)
                    ' A key typed into the text box: its character comes before the read completes.
                    text.Focus()
                    Press(text, Keys.X)
                    Assert.Equal("SECOND", text.Text)

                    ' Hiding the text box does not stop scanning. The decoder still reads THIRD,
                    ' but the hidden text box keeps SECOND.
                    Toggle([Get](Of CheckBox)(form, "checkBox2"))
                    Assert.False(text.Visible)
                    Press(form, Keys.A)
                    Assert.Equal("THIRD", decoder.Text)
                    Assert.Equal("SECOND", text.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub TheCheckBoxesHideAndShowTheirControls()
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim decoder As DecodeControl = [Get](Of DecodeControl)(form, "decodeControl1")
                    Dim text As TextBox = [Get](Of TextBox)(form, "textBox1")
                    Dim showDecoder As CheckBox = [Get](Of CheckBox)(form, "checkBox1")
                    Dim showText As CheckBox = [Get](Of CheckBox)(form, "checkBox2")
                    ' Each toggle flips the visibility of its own control. Toggling both boxes
                    ' twice puts both controls back to visible, so one click hides and the next
                    ' click shows.
                    Toggle(showDecoder)
                    Toggle(showText)
                    Assert.False(decoder.Visible)
                    Assert.False(text.Visible)
                    Toggle(showDecoder)
                    Toggle(showText)
                    Assert.True(decoder.Visible)
                    Assert.True(text.Visible)
                End Sub)
    End Sub
End Class
