Partial Class Form1
    Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer = Nothing

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private textBox1 As System.Windows.Forms.TextBox
    Private WithEvents checkBox1 As System.Windows.Forms.CheckBox
    Private WithEvents checkBox2 As System.Windows.Forms.CheckBox
    Private WithEvents decodeControl1 As Honeywell.DataCollection.WinCE.Decoding.DecodeControl

    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.checkBox1 = New System.Windows.Forms.CheckBox()
        Me.checkBox2 = New System.Windows.Forms.CheckBox()
        Me.decodeControl1 = New Honeywell.DataCollection.WinCE.Decoding.DecodeControl()
        Me.SuspendLayout()
        ' 
        ' textBox1
        ' 
        Me.textBox1.Location = New System.Drawing.Point(4, 183)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(233, 68)
        Me.textBox1.TabIndex = 1
        Me.textBox1.Text = "This TextBox receives Barcode Data"
        ' 
        ' checkBox1
        ' 
        Me.checkBox1.Checked = True
        Me.checkBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBox1.Location = New System.Drawing.Point(9, 106)
        Me.checkBox1.Name = "checkBox1"
        Me.checkBox1.Size = New System.Drawing.Size(157, 30)
        Me.checkBox1.TabIndex = 2
        Me.checkBox1.Text = "Show Decode Control"
        ' 
        ' checkBox2
        ' 
        Me.checkBox2.Checked = True
        Me.checkBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBox2.Location = New System.Drawing.Point(9, 142)
        Me.checkBox2.Name = "checkBox2"
        Me.checkBox2.Size = New System.Drawing.Size(116, 20)
        Me.checkBox2.TabIndex = 3
        Me.checkBox2.Text = "Show TextBox"
        ' 
        ' decodeControl1
        ' 
        Me.decodeControl1.AimerTimeout = 0
        Me.decodeControl1.AimIDDisplay = False
        Me.decodeControl1.AudioMode = Honeywell.DataCollection.Decoding.AudioDevice.Beeper
        Me.decodeControl1.AutoLEDs = True
        Me.decodeControl1.AutoScan = False
        Me.decodeControl1.AutoSounds = True
        Me.decodeControl1.CodeIDDisplay = False
        Me.decodeControl1.ContinuousScan = False
        Me.decodeControl1.DecodeAttemptLimit = -1
        Me.decodeControl1.DecodeMode = Honeywell.DataCollection.Decoding.DecodeMode.Standard
        Me.decodeControl1.LightsMode = Honeywell.DataCollection.Decoding.ScanLightsMode.Decode
        Me.decodeControl1.LinearRange = -1
        Me.decodeControl1.Location = New System.Drawing.Point(3, 28)
        Me.decodeControl1.ModifierDisplay = False
        Me.decodeControl1.Multiline = True
        Me.decodeControl1.Name = "decodeControl1"
        Me.decodeControl1.PrintWeight = -1
        Me.decodeControl1.ScanTimeout = 5000
        Me.decodeControl1.SearchTimeLimit = -1
        Me.decodeControl1.Size = New System.Drawing.Size(233, 78)
        Me.decodeControl1.TabIndex = 4
        Me.decodeControl1.TabStop = False
        Me.decodeControl1.Text = "decodeControl1"
        Me.decodeControl1.TraceMode = False
        Me.decodeControl1.TriggerKey = Honeywell.DataCollection.WinCE.Decoding.TriggerKeyEnum.Y_KEY_F9
        Me.decodeControl1.VideoReverse = False
        Me.decodeControl1.VirtualKeyMode = False
        Me.decodeControl1.VirtualKeyTerm = Honeywell.DataCollection.Decoding.VirtualKeyTermEnum.NONE
        ' 
        ' Form1
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0F, 96.0F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.decodeControl1)
        Me.Controls.Add(Me.checkBox2)
        Me.Controls.Add(Me.checkBox1)
        Me.Controls.Add(Me.textBox1)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Simple Decode Sample"
        Me.ResumeLayout(False)
    End Sub

End Class
