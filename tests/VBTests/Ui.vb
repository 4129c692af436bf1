Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Honeywell.DataCollection.Imaging
Imports Honeywell.DataCollection.WinCE.Imaging
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the programs' windows from a test, on the test's thread.</summary>
Public Module Ui
    Private Const Any As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Runs a program's Sub Main. Once its window is up, a timer runs the test on it and then
    ''' closes it; a test's failure is thrown when Sub Main has returned.
    ''' </summary>
    Public Sub RunMain(main As Action, test As Action(Of Form))
        Dim failure As Exception = Nothing
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   timer.Dispose()
                                   Dim form As Form = Application.OpenForms(0)
                                   Try
                                       test(form)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   For Each open As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToArray()
                                       open.Close()
                                   Next
                               End Sub
        timer.Start()
        main()
        timer.Dispose()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Handles the window messages waiting, for at least the time given.</summary>
    Public Sub Pump(Optional milliseconds As Integer = 0)
        Dim finish As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While DateTime.Now < finish
    End Sub

    ''' <summary>A field of a form, or the property that a WithEvents field stands behind.</summary>
    Public Function [Get](Of T)(owner As Object, name As String) As T
        Dim field As FieldInfo = owner.GetType().GetField(name, Any)
        If field IsNot Nothing Then Return CType(field.GetValue(owner), T)
        Return CType(owner.GetType().GetProperty(name, Any).GetValue(owner), T)
    End Function

    Public Sub Click(owner As Object, item As String)
        Dim clicked As Object = [Get](Of Object)(owner, item)
        CallByName(clicked, "PerformClick", CallType.Method)
    End Sub

    ''' <summary>Clicks a check box, as a user does.</summary>
    Public Sub Toggle(box As CheckBox)
        GetType(CheckBox).GetMethod("OnClick", Any).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Raises a menu's Popup, as opening it does.</summary>
    Public Sub Open(menu As MenuItem)
        GetType(MenuItem).GetMethod("OnPopup", Any).Invoke(menu, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Posts a key's messages to the window, as the keyboard does, and handles them.</summary>
    Public Sub Press(window As Control, key As Keys, Optional release As Boolean = True)
        Post(window, &H100, key)
        If release Then Post(window, &H101, key)
    End Sub

    Public Sub Post(window As Control, message As Integer, key As Keys)
        Dim xplat As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim postMessage As MethodInfo = xplat.GetMethods(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).
            First(Function(m) m.Name = "PostMessage" AndAlso m.GetParameters().Length = 4)
        Dim msg As Object = [Enum].ToObject(postMessage.GetParameters()(1).ParameterType, message)
        postMessage.Invoke(Nothing, New Object() {window.Handle, msg, New IntPtr(CInt(key)), IntPtr.Zero})
        Pump()
    End Sub

    ''' <summary>
    ''' Answers the modal windows shown from now on, in turn, from a timer on this thread. Each
    ''' answer must close its window.
    ''' </summary>
    Public Sub Answer(ParamArray answers As Action(Of Form)())
        Dim waiting As New Queue(Of Action(Of Form))(answers)
        Dim answered As New HashSet(Of Form)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   Dim shown As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f))
                                   If shown Is Nothing Then Return
                                   ' A dialog shown again is answered again once it has been hidden.
                                   answered.Add(shown)
                                   Dim hidden As EventHandler = Nothing
                                   hidden = Sub()
                                                answered.Remove(shown)
                                                RemoveHandler shown.VisibleChanged, hidden
                                            End Sub
                                   AddHandler shown.VisibleChanged, hidden
                                   Dim answerNow As Action(Of Form) = waiting.Dequeue()
                                   If waiting.Count = 0 Then timer.Dispose()
                                   answerNow(shown)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>The text of a message box.</summary>
    Public Function Message(box As Form) As String
        Return [Get](Of String)(box, "msgbox_text")
    End Function

    ''' <summary>Closes the next message box shown; the array then holds its text and caption.</summary>
    Public Function NextMessage() As String()
        Dim seen(1) As String
        Answer(Sub(box)
                   seen(0) = Message(box)
                   seen(1) = box.Text
                   box.Close()
               End Sub)
        Return seen
    End Function

    ''' <summary>Puts the labels in front of the scanner.</summary>
    Public Sub Labels(ParamArray lines As String())
        Dim file As String = Path.GetTempFileName()
        System.IO.File.WriteAllLines(file, lines)
        Environment.SetEnvironmentVariable("SCANNER_LABELS", file)
    End Sub

    ''' <summary>Puts a picture in front of the imager: the grey at (x, y) is (3x + y) mod 256.</summary>
    Public Sub Frame()
        Dim file As String = Path.GetTempFileName() & ".png"
        Using picture As New Bitmap(320, 240)
            For y As Integer = 0 To 239
                For x As Integer = 0 To 319
                    Dim grey As Integer = (3 * x + y) Mod 256
                    picture.SetPixel(x, y, Color.FromArgb(grey, grey, grey))
                Next
            Next
            picture.Save(file, System.Drawing.Imaging.ImageFormat.Png)
        End Using
        Environment.SetEnvironmentVariable("IMAGER_FRAME", file)
    End Sub

    ''' <summary>The picture an imager control shows.</summary>
    Public Function Shown(control As ImageControl) As Bitmap
        Dim file As String = Path.GetTempFileName()
        control.SaveFile(file, SaveFormat.PNG, 0)
        Return New Bitmap(New MemoryStream(System.IO.File.ReadAllBytes(file)))
    End Function
End Module
