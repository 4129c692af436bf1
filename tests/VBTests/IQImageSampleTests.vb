Imports IQImageSample.IQImageSample
Imports Honeywell.DataCollection.WinCE.Imaging
Imports Xunit

''' <summary>001 Auto Signature Lift Sample, through Form1 as its Sub Main starts it.</summary>
Public Class IQImageSampleTests
    ''' <summary>
    ''' This is the same trigger key code that the full decoding test uses.
    ''' </summary>
    Private Const ScanKey As Keys = CType(193, Keys)

    <Fact>
    Public Sub LoadConnectsTheImagerAndClosingDisconnectsIt()
        ' The imager needs the frame set before Main starts. The imager variable sits outside the
        ' test so it can still be checked after the windows have closed.
        Frame()
        Dim imager As ImageControl = Nothing
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    imager = [Get](Of ImageControl)(form, "imageControl1")
                    Assert.True(imager.Connected)
                End Sub)
        ' The window has closed and Main has returned by this point, so the imager is
        ' disconnected.
        Assert.False(imager.Connected)
    End Sub

    <Fact>
    Public Sub WithNoFrameConnectFailedIsShownAndTheWindowCloses()
        ' A missing frame file makes the connection fail. The program closes its own window, so
        ' Main runs without RunMain. The second entry of the message array is the caption.
        Environment.SetEnvironmentVariable("IMAGER_FRAME", "/nonexistent/frame.png")
        Dim shown As String() = NextMessage()
        Form1.Main()
        Assert.Equal("Connect failed", shown(1))
    End Sub

    <Fact>
    Public Sub TheScanKeyShowsTheTextAfterThe11thCharacterAndTheIQImage()
        Frame()
        ' The first 11 characters of the first label are dropped, leaving the text asserted below.
        ' The second label is exactly 11 characters long.
        Labels("SHIP0000001742 Evergreen Terrace", "SHIP0000001")
        RunMain(AddressOf Form1.Main,
                Sub(form)
                    Dim text As TextBox = [Get](Of TextBox)(form, "textBox1")
                    Dim imager As ImageControl = [Get](Of ImageControl)(form, "imageControl1")
                    Press(form, ScanKey)
                    Assert.Equal("742 Evergreen Terrace", text.Text)
                    Dim iq As Bitmap = Shown(imager)
                    Assert.Equal(New Size(120, 65), iq.Size)
                    ' The descriptor's region starts at (2, 45) of the imager's frame.
                    Assert.Equal((3 * 2 + 45) Mod 256, iq.GetPixel(0, 0).R)
                    ' The corner pixel (119, 64) maps to (2 + 119, 45 + 64) = (121, 109) in the
                    ' frame, giving (363 + 109) mod 256 = 216.
                    Assert.Equal((3 * 121 + 109) Mod 256, iq.GetPixel(119, 64).R)

                    ' A label of 11 characters, then no label: the text and the image stay.
                    imager.ClearImage(Color.White)
                    Press(form, ScanKey)
                    ' This is armed after the 11-character scan and before the press that finds no
                    ' label left.
                    Dim failure As String() = NextMessage()
                    Press(form, ScanKey)
                    Assert.Equal("Unable to capture image from this barcode using the specified parameters", failure(0))
                    Assert.Equal("742 Evergreen Terrace", text.Text)
                    ' The image was cleared to white before these scans and is still white, so
                    ' neither scan drew a new image.
                    Assert.Equal(Color.White.ToArgb(), Shown(imager).GetPixel(5, 5).ToArgb())
                End Sub)
    End Sub
End Class
