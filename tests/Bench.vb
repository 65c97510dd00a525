<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A meter stand-in behind socat on a /dev/ttyUSB link of its own, and a DRATANO_SetUp_Utility
''' shown on a UI thread of its own, as the program shows its main form. Controls are found by name
''' and used on the UI thread; dialogs are answered from the test's thread while they are open.
''' </summary>
Public NotInheritable Class Bench
    Implements IDisposable

    Private Shared LastPort As Integer = 40
    Public ReadOnly Port As String = "/dev/ttyUSB" & Threading.Interlocked.Increment(LastPort)
    Public Form As DRATANO_SetUp_Utility
    Private ReadOnly Meter As Process
    Private ReadOnly Log As New Text.StringBuilder

    ''' <summary>Meter is the stand-in's command line (address, then REGISTER=VALUE pairs); Nothing
    ''' starts no meter.</summary>
    Public Sub New(ByVal Meter As String)
        If Meter IsNot Nothing Then
            Dim MeterExe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Meter.exe")
            Dim Start As New ProcessStartInfo("socat", $"pty,raw,echo=0,link={Port} ""EXEC:mono {MeterExe} {Meter}""") With {
                .UseShellExecute = False, .RedirectStandardError = True}
            Me.Meter = Process.Start(Start)
            AddHandler Me.Meter.ErrorDataReceived, Sub(sender, e)
                                                       SyncLock Log
                                                           Log.AppendLine(e.Data)
                                                       End SyncLock
                                                   End Sub
            Me.Meter.BeginErrorReadLine()
            WaitUntil(Function() MeterLog.Contains("register 8193 ="))
        End If

        Dim Shown As New Threading.ManualResetEvent(False)
        Dim UiThread As New Threading.Thread(
            Sub()
                Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
                Form = New DRATANO_SetUp_Utility()
                AddHandler Form.Shown, Sub() Shown.Set()
                Application.Run(Form)
            End Sub)
        UiThread.IsBackground = True
        UiThread.SetApartmentState(Threading.ApartmentState.STA)
        UiThread.Start()
        Assert.True(Shown.WaitOne(20000), "the form was not shown")
    End Sub

    Public ReadOnly Property MeterLog As String
        Get
            SyncLock Log
                Return Log.ToString()
            End SyncLock
        End Get
    End Property

    Public Function Control(Of T As Control)(ByVal Name As String) As T
        Return DirectCast(Form.Controls.Find(Name, True).Single(), T)
    End Function

    Public Function Text(ByVal Name As String) As String
        Return Read(Function() Control(Of Control)(Name).Text)
    End Function

    ''' <summary>Reads Value on the UI thread; a dialog left open or a stuck handler fails.</summary>
    Public Function Read(Of T)(ByVal Value As Func(Of T)) As T
        Dim Pending = Form.BeginInvoke(Value)
        Assert.True(Pending.AsyncWaitHandle.WaitOne(20000), "the form did not answer")
        Return DirectCast(Form.EndInvoke(Pending), T)
    End Function

    Public Sub Act(ByVal Action As Action)
        Read(Function()
                 Action()
                 Return True
             End Function)
    End Sub

    Public Sub Click(ByVal Name As String)
        Act(Sub() Control(Of Button)(Name).PerformClick())
    End Sub

    Public Sub Choose(ByVal Name As String, ByVal Item As Object)
        Act(Choosing(Name, Item))
    End Sub

    Public Function Choosing(ByVal Name As String, ByVal Item As Object) As Action
        Return Sub()
                   Dim Box = Control(Of ComboBox)(Name)
                   Box.SelectedIndex = Box.Items.Cast(Of Object)().Select(Function(Listed) CStr(Listed)).ToList().IndexOf(CStr(Item))
               End Sub
    End Function

    Public Sub TypeText(ByVal Name As String, ByVal Value As String)
        Act(Sub() Control(Of Control)(Name).Text = Value)
    End Sub

    ''' <summary>The form's serial port, a private member that the form keeps to itself.</summary>
    Public ReadOnly Property COMPort As IO.Ports.SerialPort
        Get
            Return DirectCast(GetType(DRATANO_SetUp_Utility).GetField("_COMPort", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), IO.Ports.SerialPort)
        End Get
    End Property

    ''' <summary>Starts Action on the UI thread, waits for the dialog it opens, lets Answer use it,
    ''' then waits until Action ends.</summary>
    Public Sub Answer(ByVal Action As Action, ByVal Answer As Action(Of Form))
        Dim Pending = Form.BeginInvoke(Action)
        Dim Dialog As Form = Nothing
        WaitUntil(Function()
                      Dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(Open) Open.Modal)
                      Return Dialog IsNot Nothing
                  End Function)
        Act(Sub() Answer(Dialog))
        Assert.True(Pending.AsyncWaitHandle.WaitOne(20000), "the dialog did not close")
        Form.EndInvoke(Pending)
    End Sub

    ''' <summary>Clicks the dialog's button whose text, without its access key, is Caption.</summary>
    Public Shared Sub Press(ByVal Dialog As Form, ByVal Caption As String)
        Descendants(Dialog).OfType(Of Button)().First(Function(Item) Item.Text.Replace("&", "") = Caption).PerformClick()
    End Sub

    Public Shared Function Descendants(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(Child) {Child}.Concat(Descendants(Child)))
    End Function

    Public Shared Sub WaitUntil(ByVal Condition As Func(Of Boolean))
        Dim Deadline = Date.Now.AddSeconds(10)
        Do Until Condition()
            Assert.True(Date.Now < Deadline, "timed out waiting")
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not Form.IsDisposed Then Act(Sub() Form.Dispose())
        Finally
            If Meter IsNot Nothing AndAlso Not Meter.HasExited Then Meter.Kill()
            IO.File.Delete(Port)
        End Try
    End Sub

End Class
