Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports Honeywell.DataCollection.WinCE.Decoding
Imports Honeywell.DataCollection.WinCE.Imaging

Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer = Nothing

    Private mainMenu1 As MainMenu
    Private WithEvents decodeControl1 As DecodeControl
    Private imageControl1 As ImageControl
    Private textBox1 As TextBox
    Private label1 As Label
    Private label2 As Label
    Private label3 As Label

    ' Clean up any resources being used.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not (components) Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub 'Dispose

    Private Sub InitializeComponent()

        Me.mainMenu1 = New MainMenu()
        Me.decodeControl1 = New DecodeControl()
        Me.imageControl1 = New ImageControl()
        Me.textBox1 = New TextBox()
        Me.label1 = New Label()
        Me.label2 = New Label()
        Me.label3 = New Label()
        Me.SuspendLayout()

        '
        'decodeControl1
        '
        Me.decodeControl1.AimerTimeout = 0
        Me.decodeControl1.AimIDDisplay = False
        Me.decodeControl1.AutoLEDs = True
        Me.decodeControl1.AutoScan = False
        Me.decodeControl1.AutoSounds = True
        Me.decodeControl1.CodeIDDisplay = False
        Me.decodeControl1.ContinuousScan = False
        Me.decodeControl1.DecodeAttemptLimit = -1
        Me.decodeControl1.LinearRange = -1
        Me.decodeControl1.Location = New System.Drawing.Point(3, 20)
        Me.decodeControl1.ModifierDisplay = False
        Me.decodeControl1.Multiline = True
        Me.decodeControl1.Name = "decodeControl1"
        Me.decodeControl1.PrintWeight = -1
        Me.decodeControl1.ScanTimeout = 5000
        Me.decodeControl1.SearchTimeLimit = -1
        Me.decodeControl1.Size = New System.Drawing.Size(234, 27)
        Me.decodeControl1.TabIndex = 0
        Me.decodeControl1.TabStop = False
        Me.decodeControl1.Text = "decodeControl1"
        Me.decodeControl1.TraceMode = False
        Me.decodeControl1.VideoReverse = False
        Me.decodeControl1.VirtualKeyMode = False

        '
        ' imageControl1
        '
        Me.imageControl1.BorderWidth = CType(1, UInteger)
        Me.imageControl1.ConfigFilePath = "/Honeywell/ImagingProfiles.exm"
        Me.imageControl1.Location = New System.Drawing.Point(4, 157)
        Me.imageControl1.Name = "imageControl1"
        Me.imageControl1.Profile = "Signature (GS)"
        Me.imageControl1.Size = New System.Drawing.Size(233, 105)
        Me.imageControl1.TabIndex = 1
        Me.imageControl1.Text = "imageControl1"
        Me.imageControl1.TraceMode = False
        Me.imageControl1.ZoomValue = 21.458333333333332

        '
        ' textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(4, 74)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(233, 60)
        Me.textBox1.TabIndex = 2
        Me.textBox1.Text = "textBox1"

        '
        ' label1
        '
        Me.label1.Font = New Font("Tahoma", 9.0F, FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(4, 3)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(92, 14)
        Me.label1.Text = "Barcode:"

        '
        'label2
        '
        Me.label2.Font = New Font("Tahoma", 9.0F, FontStyle.Bold)
        Me.label2.Location = New System.Drawing.Point(2, 56)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(62, 15)
        Me.label2.Text = "Address:"

        '
        'label3
        '
        Me.label3.Font = New Font("Tahoma", 9.0F, FontStyle.Bold)
        Me.label3.Location = New System.Drawing.Point(4, 138)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(60, 16)
        Me.label3.Text = "Image:"

        '
        ' form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0F, 96.0F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.imageControl1)
        Me.Controls.Add(Me.decodeControl1)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Auto Signature Lift Sample"
        Me.ResumeLayout(False)
    End Sub

#End Region ' Windows Form Designer generated code

End Class
