Imports Honeywell.DataCollection.WinCE.Decoding
Imports Honeywell.DataCollection.WinCE.Imaging


Public Class frmGetSet

#Region " Windows Form Designer generated code "

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
  End Sub

#End Region

  ''' <summary>
  ''' Zero matches no flag, so both buttons stay disabled until the creator sets mMode before
  ''' showing the form.
  ''' </summary>
  Public mMode As Mode = 0
  Public tType As Type = 0

#Region " State Information "
  Public Enum Mode
    mGet = &H1
    mSet = &H2
    mGet_Set = mGet Or mSet
  End Enum

  Public Enum Type
    Text = &H1
    Bool = &H2
    Num = &H4
    Combo = &H8
    lst = Text Or Num
  End Enum


#End Region

#Region " Event Handlers "
  ''' <summary>
  ''' The caller reads No as get and Yes as set. Closing any other way leaves neither, so no
  ''' action follows.
  ''' </summary>
  Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
    'this just closes the form with an indication that the user wants to get a value.
    Me.DialogResult = Windows.Forms.DialogResult.No
    Me.Close()
  End Sub

  Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
    'this just closes the form with an indication that the user wants to set a value.
    Me.DialogResult = Windows.Forms.DialogResult.Yes
    Me.Close()
  End Sub

#End Region

 
#Region " Sync Dialog to Current Frame "
  '   ***************************************************
  '      Sub:         frmGetSet_GotFocus
  '      Args:        sender - parameter isn't used
  '                   e - parameter isn't used
  '
  '      Calls X/Y/Z: Nothing
  '      Desc:        Brings this dialog up to date with whatever frame we want to
  '                   get or set values for, each time it is shown.
  '   ***************************************************
  '
  Private Sub frmGetSet_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.VisibleChanged

    'the default is to set buttons as unavailable
    btnGet.Enabled = False
    btnSet.Enabled = False

    'if the mode of the frame allows setting and getting, do so. The flags value
    'on the form is set at the creation of the form based on which frame is active.
    'If you setup a new frame, then change the mode of the form at the time of form
    'creation. Be sure the form handles the mode correctly for the frame in setup.
    If (mMode And Mode.mGet) = Mode.mGet Then btnGet.Enabled = True
    If (mMode And Mode.mSet) = Mode.mSet Then btnSet.Enabled = True

    'set each visibility to false by default, so you only have to make visible
    'the correct data type.
    txtValue.Visible = False
    tbValue.Visible = False

    'this turns true those UI elements that you want to set. The ttype variable
    'is a field of the form that is set at creation. Additional UI elements
    'can be added to the form and bound if needed.
    If (tType And Type.Text) = Type.Text Then txtValue.Visible = True
    ' Bool and Combo have no control here, so those kinds show no input. Flags combining Text
    ' and Num show both.
    If (tType And Type.Num) = Type.Num Then tbValue.Visible = True

  End Sub
#End Region

  Private Sub Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
    ' This does not restore the designer's initial "--NONE--" text.
    txtValue.Text = ""
    ' Zero lies inside tbValue's designer range of -1 to 5000, so this is accepted; moving
    ' Minimum above zero would make the clear fail.
    tbValue.Value = 0
  End Sub
End Class
