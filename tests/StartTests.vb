Imports MaxiCOM

Public Class StartTests

    <Fact>
    Public Sub TheEntryPointOpensTheMainFormWithItsListsFilled()
        Dim Program As New Threading.Thread(
            Sub()
                Try
                    GetType(DRATANO_SetUp_Utility).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                Catch ex As Exception
                End Try
            End Sub)
        Program.IsBackground = True
        Program.SetApartmentState(Threading.ApartmentState.STA)
        Program.Start()

        Dim Main As Form = Nothing
        Dim Deadline = Date.Now.AddSeconds(20)
        Do While Main Is Nothing AndAlso Date.Now < Deadline AndAlso Program.IsAlive
            Threading.Thread.Sleep(50)
            Main = Application.OpenForms.OfType(Of DRATANO_SetUp_Utility)().FirstOrDefault()
        Loop
        Assert.NotNull(Main)

        Main.Invoke(Sub()
                        Assert.True(Main.Visible)
                        Assert.Equal("DZS310 MODBUS TESTER V1.2", Main.Text.Trim())
                        Dim Items = Function(Name As String) DirectCast(Main.Controls(Name), ComboBox).Items.Cast(Of Object)().Select(Function(Item) CStr(Item)).ToArray()
                        Dim Addresses = Enumerable.Range(1, 255).Select(Function(Address) CStr(Address)).ToArray()
                        Assert.Equal(Addresses, Items("SLAVE_ADD"))
                        Assert.Equal(Addresses, Items("SLAVE_ADD_NEW"))
                        Assert.Equal({"300", "1200", "2400", "4800", "9600", "19200", "38400", "57600", "76800", "115200"}, Items("baudios_select"))
                        Assert.Equal({"8E1", "8N1", "8O1"}, Items("ComboBox4"))
                        Assert.Equal({"3LN", "2LL"}, Items("WIRING_NEW"))
                        Main.Dispose()
                    End Sub)
        Assert.True(Program.Join(10000))
    End Sub

End Class
