Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs the program's forms as a user would: each test on a thread of its own, from the fresh
''' install state, with its message boxes and file dialogs answered in turn.
''' </summary>
Module Ui

    Public ReadOnly AppFolder As String = Path.GetDirectoryName(GetType(frmOpen).Assembly.Location)
    Public ReadOnly AppTypeFile As String = Path.Combine(AppFolder, "AppType.scad")
    Public Const DateFile As String = "/AppDD.scad.tbts"

    Sub OnUi(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim ui As New Thread(Sub()
                                 Try
                                     body()
                                 Catch ex As Exception
                                     failure = ExceptionDispatchInfo.Capture(ex)
                                 End Try
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                     f.Dispose()
                                 Next
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>The shipped AppType.scad and no date file, as a fresh install has them.</summary>
    Sub Fresh()
        File.Copy(Path.Combine(AppFolder, "..", "..", "..", "..", "src", "AppType.scad"), AppTypeFile, True)
        File.Delete(DateFile)
    End Sub

    ''' <summary>Starts the program from a fresh install, through its demo check.</summary>
    Function Start() As frmOpen
        Fresh()
        Dim main As New frmOpen
        main.Show()
        Return main
    End Function

    Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Double = 10)
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do Until done() OrElse DateTime.Now > deadline
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Assert.True(done(), "timed out")
    End Sub

    Function Field(ByVal owner As Object, ByVal name As String) As Object
        Return owner.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    Function Find(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is T, {DirectCast(c, T)}, Find(Of T)(c)))
    End Function

    Private answering As System.Windows.Forms.Timer

    ''' <summary>
    ''' Answers the dialogs that open from now on, in order: a button's text for a message box, a
    ''' path for a file dialog. Returns what they showed: the message, or "file" for a file dialog.
    ''' </summary>
    Function Answer(ByVal ParamArray answers() As String) As List(Of String)
        Dim seen As New List(Of String)
        Dim queue As New Queue(Of String)(answers)
        Dim handled As New HashSet(Of Form)
        If answering IsNot Nothing Then answering.Dispose()
        answering = New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
        AddHandler answering.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    Dim kind As String = f.GetType().Name
                    If Not f.Visible OrElse handled.Contains(f) OrElse (kind <> "MessageBoxForm" AndAlso kind <> "DialogForm") Then Continue For
                    handled.Add(f)
                    Dim reply As String = If(queue.Count > 0, queue.Dequeue(), "OK")
                    If kind = "MessageBoxForm" Then
                        seen.Add(CStr(Field(f, "msgbox_text")))
                        Dim buttons = Find(Of Button)(f).ToList()
                        Dim pick = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = reply), buttons.Last())
                        pick.PerformClick()
                    Else
                        seen.Add("file")
                        Find(Of ComboBox)(f).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = reply
                        DirectCast(f.AcceptButton, Button).PerformClick()
                    End If
                Next
            End Sub
        Return seen
    End Function

    ''' <summary>Does act once ready holds, from the message loop of a dialog that is open.</summary>
    Sub Later(ByVal ready As Func(Of Boolean), ByVal act As Action)
        Dim watch As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
        AddHandler watch.Tick,
            Sub()
                If Not ready() Then Return
                watch.Dispose()
                act()
            End Sub
    End Sub

    ''' <summary>A click on a picture, as the user's tap, and the messages that follow it.</summary>
    Sub Tap(ByVal target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>A path in the tests' own folder, holding a copy of the sample match when asked.</summary>
    Function Temp(ByVal name As String, Optional ByVal withMatch As Boolean = False) As String
        Dim folder = Path.Combine(Path.GetTempPath(), "tabletennis-tests")
        Directory.CreateDirectory(folder)
        Dim file = Path.Combine(folder, name)
        IO.File.Delete(file)
        If withMatch Then IO.File.Copy(Path.Combine(AppFolder, "match.tbts"), file)
        Return file
    End Function

    Function OpenMatch(ByVal main As frmOpen, ByVal file As String) As frmMatch
        Dim seen = Answer(file, "OK")
        main.mnuOpenMatch.PerformClick()
        Assert.Equal({"file", "Power: Standby Off"}, seen)
        Return DirectCast(Field(main, "frmMatch"), frmMatch)
    End Function

End Module

''' <summary>Keeps the machine's own demo date file while the tests replace it.</summary>
Public Class DemoDate
    Implements IDisposable

    Private ReadOnly kept As Byte() = If(File.Exists(DateFile), File.ReadAllBytes(DateFile), Nothing)

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(DateFile)
        If kept IsNot Nothing Then File.WriteAllBytes(DateFile, kept)
    End Sub

End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of DemoDate)
End Class
