Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports Honeywell.DataCollection.WinCE.Decoding
Imports Honeywell.DataCollection.WinCE.Imaging
Imports Honeywell.DataCollection.Decoding
Imports Honeywell.DataCollection.Imaging


Public Class Form1

    ''' <summary>
    ''' Shared by capture and display so their sizes agree.
    ''' </summary>
    Private imgDesc As New IntellImgDesc(1, 2, 45, 120, 65, 4)


    Shared Sub Main()
        Application.Run(My.Forms.Form1)
    End Sub 'Main

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        imageControl1.SizeMode = Honeywell.DataCollection.Imaging.SizeModeEnum.AUTO_SIZE
    End Sub 'New

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown

        ' CaptureIQImage must be done in the KeyDown event handler. In the DecodeEvent handler, it is too late.
        If (e.KeyCode = decodeControl1.TriggerKey) Then
            Try
                decodeControl1.CaptureIQImage(imgDesc)
            Catch ex As DecodeException
                MessageBox.Show("Unable to capture image from this barcode using the specified parameters")
            End Try
        End If
    End Sub

    Private Sub decodeControl1_DecodeEvent(ByVal sender As Object, ByVal e As Honeywell.DataCollection.Decoding.DecodeBase.DecodeEventArgs) Handles decodeControl1.DecodeEvent

        ' Only a successful read longer than 11 characters is shown, minus its first 11; a
        ' 15-character message shows its last 4. Other reads leave text and image unchanged.
        If e.DecodeResults.rResult = Honeywell.DataCollection.Decoding.Result.Success AndAlso e.DecodeResults.pchMessage.Length > 11 Then
            Me.textBox1.Text = e.DecodeResults.pchMessage.Substring(11)
            ' The image data comes from the capture requested in KeyDown, so it is displayed with
            ' the same descriptor's width, height and resolution.
            imageControl1.DisplayImage(decodeControl1.IqImageData, imgDesc.width, imgDesc.height, imgDesc.resolution)
        End If

    End Sub


    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            imageControl1.Connect()
        Catch ex As ImageException
            MessageBox.Show(ex.Message, "Connect failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            ' The form cannot run without the imager. It closes once Load is over: a form closed
            ' inside its Load fails as its window is set up.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        imageControl1.Disconnect()
    End Sub

End Class 'Form1
