Partial Class frmGetSet
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    MyBase.Dispose(disposing)
  End Sub

  ' NOTE: The following procedure is required by the Windows Form Designer
  ' It can be modified using the Windows Form Designer.  
  ' Do not modify it using the code editor.
  Public txtValue As System.Windows.Forms.TextBox
  Public tbValue As System.Windows.Forms.NumericUpDown
  Private WithEvents btnClear As System.Windows.Forms.Button
  Public WithEvents btnSet As System.Windows.Forms.Button
  Public WithEvents btnGet As System.Windows.Forms.Button
  Private mainMenu1 As System.Windows.Forms.MainMenu

  Private Sub InitializeComponent()
    Me.txtValue = New System.Windows.Forms.TextBox
    Me.btnSet = New System.Windows.Forms.Button
    Me.btnGet = New System.Windows.Forms.Button
    Me.btnClear = New System.Windows.Forms.Button
    Me.tbValue = New System.Windows.Forms.NumericUpDown
    Me.mainMenu1 = New System.Windows.Forms.MainMenu
    Me.SuspendLayout()
    '
    'txtValue
    '
    Me.txtValue.Location = New System.Drawing.Point(8, 88)
    Me.txtValue.Multiline = True
    Me.txtValue.Name = "txtValue"
    Me.txtValue.Size = New System.Drawing.Size(192, 64)
    Me.txtValue.TabIndex = 4
    Me.txtValue.Text = "--NONE--"
    Me.txtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'btnSet
    '
    Me.btnSet.Location = New System.Drawing.Point(16, 8)
    Me.btnSet.Name = "btnSet"
    Me.btnSet.Size = New System.Drawing.Size(80, 32)
    Me.btnSet.TabIndex = 3
    Me.btnSet.Text = "Set Value"
    '
    'btnGet
    '
    Me.btnGet.Location = New System.Drawing.Point(112, 8)
    Me.btnGet.Name = "btnGet"
    Me.btnGet.Size = New System.Drawing.Size(80, 32)
    Me.btnGet.TabIndex = 2
    Me.btnGet.Text = "Get Value"
    '
    'btnClear
    '
    Me.btnClear.Location = New System.Drawing.Point(112, 48)
    Me.btnClear.Name = "btnClear"
    Me.btnClear.Size = New System.Drawing.Size(80, 32)
    Me.btnClear.TabIndex = 1
    Me.btnClear.Text = "Clear"
    '
    'tbValue
    '
    Me.tbValue.Location = New System.Drawing.Point(16, 56)
    Me.tbValue.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
    Me.tbValue.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
    Me.tbValue.Name = "tbValue"
    Me.tbValue.Size = New System.Drawing.Size(80, 26)
    Me.tbValue.TabIndex = 0
    '
    'frmGetSet
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
    Me.ClientSize = New System.Drawing.Size(210, 192)
    Me.Controls.Add(Me.tbValue)
    Me.Controls.Add(Me.btnClear)
    Me.Controls.Add(Me.btnGet)
    Me.Controls.Add(Me.btnSet)
    Me.Controls.Add(Me.txtValue)
    Me.Menu = Me.mainMenu1
    Me.Name = "frmGetSet"
    Me.Text = "Get/Set Dialog"
    Me.ResumeLayout(False)

  End Sub

End Class
