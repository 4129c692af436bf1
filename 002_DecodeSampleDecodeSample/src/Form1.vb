' Runs a form that starts a barcode scan on any key press and shows each decoded message in a text
' box, with two check boxes that show or hide the decode control and the text box.
Imports Honeywell.DataCollection.Decoding

Public Class Form1

    Public Shared Sub Main()
        Application.Run(My.Forms.Form1)
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub decodeControl1_DecodeEvent(ByVal sender As Object, ByVal e As DecodeBase.DecodeEventArgs) Handles decodeControl1.DecodeEvent
        ' While checkBox2 is unchecked, decoded messages are dropped and the text box keeps its
        ' last text.
        If checkBox2.Checked Then
            textBox1.Text = e.DecodeResults.pchMessage
        End If
    End Sub

    Private Sub checkBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkBox1.CheckStateChanged
        DecodeControl1.Visible = CheckBox1.Checked
    End Sub

    Private Sub checkBox2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkBox2.CheckStateChanged
        TextBox1.Visible = CheckBox2.Checked
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Every key triggers a scan, whatever key was pressed.
        DecodeControl1.ScanBarcode()
    End Sub
End Class
