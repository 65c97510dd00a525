''' <summary>
''' Runs the program's own entry point on a background STA thread, as a process start would, and
''' takes Application.Idle with a form open as the sign that the main form is ready. It then reads
''' the title and the combo-box lists through Invoke on that thread. Finally it disposes the form
''' there, so the entry point can return and the thread ends within Join's 10 seconds.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TheEntryPointOpensTheMainFormWithItsListsFilled()
        ' The program's thread is idle with a form open only once that form is built, loaded and shown.
        Dim Shown As New Threading.ManualResetEvent(False)
        Dim Program As New Threading.Thread(
            Sub()
                AddHandler Application.Idle, Sub() If Application.OpenForms.Count > 0 Then Shown.Set()
                Try
                    GetType(DRATANO_SetUp_Utility).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                Catch ex As Exception
                End Try
            End Sub)
        Program.IsBackground = True
        Program.SetApartmentState(Threading.ApartmentState.STA)
        Program.Start()
        Assert.True(Shown.WaitOne(20000), "no form was shown")

        Dim Main = Application.OpenForms.OfType(Of DRATANO_SetUp_Utility)().Single()
        Try
            ' Items are read on the form's thread and compared as strings, so the lists' own item
            ' types do not matter.
            Dim Items = Function(Name As String) DirectCast(Main.Invoke(Function() DirectCast(Main.Controls(Name), ComboBox).Items.Cast(Of Object)().Select(Function(Item) CStr(Item)).ToArray()), String())
            Dim Addresses = Enumerable.Range(1, 255).Select(Function(Address) CStr(Address)).ToArray()
            Assert.True(Main.Visible)
            Assert.Equal("DZS310 MODBUS TESTER V1.2", Main.Text.Trim())
            Assert.Equal(Addresses, Items("SLAVE_ADD"))
            Assert.Equal(Addresses, Items("SLAVE_ADD_NEW"))
            Assert.Equal({"300", "1200", "2400", "4800", "9600", "19200", "38400", "57600", "76800", "115200"}, Items("baudios_select"))
            Assert.Equal({"8E1", "8N1", "8O1"}, Items("line_format_select"))
            Assert.Equal({"3LN", "2LL"}, Items("WIRING_NEW"))
        Finally
            Main.Invoke(Sub() Main.Dispose())
        End Try
        Assert.True(Program.Join(10000))
    End Sub

End Class
