''' <summary>One test for each job of the form, against a meter stand-in on the form's own port.</summary>
Public Class JobTests

    Private Shared Sub Open(ByVal Bench As Bench)
        Bench.Choose("COMPortsBox", Bench.Port)
    End Sub

    ''' <summary>
    ''' Polls the monitor text on the UI thread every 20 ms and fails after 10 seconds. A reply can
    ''' reach the monitor after the click that sent its request has already returned.
    ''' </summary>
    Private Shared Sub WaitForMonitor(ByVal Bench As Bench, ByVal Shown As String)
        Bench.WaitUntil(Function() Bench.Text("Received").Contains(Shown))
    End Sub

    Private Shared Sub WaitForLog(ByVal Bench As Bench, ByVal Line As String)
        Bench.WaitUntil(Function() Bench.MeterLog.Contains(Line))
    End Sub

    ''' <summary>Starts Action and returns the text of the message box it shows, after OK.</summary>
    Private Shared Function MessageOf(ByVal Bench As Bench, ByVal Action As Action) As String
        Dim Message As String = Nothing
        Bench.Answer(Action, Sub(Dialog)
                                 ' The dialog's text is read from its non-public field msgbox_text
                                 ' by reflection, since the test has no other handle on the
                                 ' message.
                                 Message = CStr(Dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialog))
                                 ' Pressing OK closes the dialog, which lets Answer's wait for the
                                 ' action to end succeed.
                                 Bench.Press(Dialog, "OK")
                             End Sub)
        Return Message
    End Function

    <Fact>
    Public Sub ComPortOpensTheChosenPortAndShowsWhyAPortCannotOpen()
        Const Unplugged = "/dev/ttyUSB39"
        ' A symlink to a missing target makes a port name that exists but cannot open. The -sf
        ' flags replace any link left by an earlier run.
        Process.Start("ln", "-sf /nonexistent " & Unplugged).WaitForExit()
        Try
            Using Bench As New Bench("1")
                ' With no port chosen, each of these nine buttons must refuse with the same
                ' message.
                For Each Name In {"Read_CT", "Write_CT", "Write_ADD", "RD_DZS310", "Buscar_add", "Read_PT", "Write_PT", "Read_Wiring", "WR_Wiring"}
                    Assert.Equal("No COM Port Selected", MessageOf(Bench, Sub() Bench.Control(Of Button)(Name).PerformClick()))
                Next
                ' Choosing the dangling link surfaces the system's open error in a message box and
                ' leaves the port closed.
                Assert.Equal("No such file or directory", MessageOf(Bench, Bench.Choosing("COMPortsBox", Unplugged)))
                Assert.False(Bench.COMPort.IsOpen)

                Open(Bench)
                Assert.True(Bench.COMPort.IsOpen)
                Assert.Equal(Bench.Port, Bench.COMPort.PortName)
            End Using
        Finally
            IO.File.Delete(Unplugged)
        End Try
    End Sub

    <Fact>
    Public Sub BaudRateSetsThePortsSpeed()
        Using Bench As New Bench("1")
            Open(Bench)
            ' Choosing compares items by their CStr form, so the Integer 19200 matches the listed
            ' "19200".
            Bench.Choose("baudios_select", 19200)
            ' stty reads the speed the device itself was given through the link, not just the
            ' SerialPort property.
            Dim Stty = Process.Start(New ProcessStartInfo("stty", "-F " & Bench.Port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Assert.Contains("speed 19200 baud", Stty.StandardOutput.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub LineFormatSetsTheOpenPortsParity()
        Using Bench As New Bench("1")
            Open(Bench)
            Bench.Choose("line_format_select", "8E1")
            Assert.Equal(IO.Ports.Parity.Even, Bench.COMPort.Parity)
            Bench.Choose("line_format_select", "8O1")
            Assert.Equal(IO.Ports.Parity.Odd, Bench.COMPort.Parity)
            Bench.Choose("line_format_select", "8N1")
            Assert.Equal(IO.Ports.Parity.None, Bench.COMPort.Parity)
            ' Changing parity three times must not close the port that was already open.
            Assert.True(Bench.COMPort.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub MonitorShowsEachReplyInHexOnALineOfItsOwn()
        Using Bench As New Bench("1 8198=400")
            Open(Bench)
            Bench.Click("Read_CT")
            ' The monitor ends each reply with CR LF and then LF, so two LFs in a row mark a
            ' complete line.
            WaitForMonitor(Bench, vbLf & vbLf)
            Assert.Equal("01 03 02 01 90 B9 B8 " & vbCrLf & vbLf, Bench.Text("Received"))
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheMonitor()
        ' Nothing starts no meter; the monitor is filled by typing instead.
        Using Bench As New Bench(Nothing)
            Bench.TypeText("Received", "01 03 02 01 90 B9 B8")
            Bench.Click("ClearButton")
            Assert.Equal("", Bench.Text("Received"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheMonitorToTheChosenFile()
        Dim Saved = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Try
            Using Bench As New Bench(Nothing)
                Bench.TypeText("Received", "01 03 02 01 90 B9 B8")
                Bench.Answer(Sub() Bench.Control(Of Button)("SaveButton").PerformClick(),
                             Sub(Dialog)
                                 Assert.Equal("Save Received As", Dialog.Text)
                                 ' Only an exact ComboBox in DropDown style is taken, which skips
                                 ' derived boxes and drop-down lists in the save dialog.
                                 Bench.Descendants(Dialog).OfType(Of ComboBox)().First(Function(Box) Box.GetType() Is GetType(ComboBox) AndAlso Box.DropDownStyle = ComboBoxStyle.DropDown).Text = Saved
                                 Bench.Press(Dialog, "Save")
                             End Sub)
            End Using
            ' The file is read after the form is gone and must hold exactly the monitor text, with
            ' no added line end.
            Assert.Equal("01 03 02 01 90 B9 B8", IO.File.ReadAllText(Saved))
        Finally
            IO.File.Delete(Saved)
        End Try
    End Sub

    <Fact>
    Public Sub AddressSendsRequestsToTheChosenAddress()
        Using Bench As New Bench("7 8198=400")
            Open(Bench)
            Bench.Choose("SLAVE_ADD", 7)
            Bench.Click("Read_CT")
            ' The request is 07 03 20 06 00 01: address 7, function 3, register 2006 hex (8198),
            ' one register.
            Assert.Contains("request 07 03 20 06 00 01", Bench.MeterLog)
            ' No wait precedes this check, so the test expects Read_CT's handler to have shown the
            ' reply before the click returns. The form shows 400 in decimal padded to four digits.
            Assert.Equal("0400", Bench.Text("CT_rd"))
        End Using
    End Sub

    <Fact>
    Public Sub FindAddListsTheSilentAddressesAndAdoptsTheFirstThatAnswers()
        Using Bench As New Bench("3 8197=1234")
            Open(Bench)
            Bench.Click("Buscar_add")
            WaitForMonitor(Bench, "ADD:001 NACK" & vbLf & "ADD:002 NACK" & vbLf & "ADD:003  ACK: 03 03 02")
            ' SLAVE_ADD is left unchanged, so reading PT 1234 shows the search adopted address 3.
            Bench.Click("Read_PT")
            Assert.Equal("1234", Bench.Text("PT_rd"))
        End Using
    End Sub

    <Fact>
    Public Sub WriteAddressMovesTheMeterToTheNewAddress()
        Using Bench As New Bench("1 8198=400")
            Open(Bench)
            Bench.Choose("SLAVE_ADD_NEW", 9)
            Bench.Click("Write_ADD")
            WaitForLog(Bench, "register 8193 = 9")
            WaitForMonitor(Bench, "01 06 20 01 00 09")
            Bench.Choose("SLAVE_ADD", 9)
            Bench.Click("Read_CT")
            Assert.Equal("0400", Bench.Text("CT_rd"))
        End Using
    End Sub

    <Fact>
    Public Sub ReadCtShowsTheMetersCtOrNoAckWhenNothingAnswers()
        Using Bench As New Bench("1 8198=400")
            Open(Bench)
            Bench.Choose("SLAVE_ADD", 2)
            Bench.Click("Read_CT")
            ' An unanswered request leaves exactly one NO ACK line in the monitor and CT_rd empty.
            Assert.Equal("DZS310 NO ACK" & vbLf, Bench.Text("Received"))
            Assert.Equal("", Bench.Text("CT_rd"))

            Bench.Choose("SLAVE_ADD", 1)
            Bench.Click("Read_CT")
            Assert.Equal("0400", Bench.Text("CT_rd"))

            ' A failing read after a good one appends NO ACK at the end of the monitor.
            Bench.Choose("SLAVE_ADD", 2)
            Bench.Click("Read_CT")
            Assert.EndsWith("DZS310 NO ACK" & vbLf, Bench.Text("Received"))
        End Using
    End Sub

    <Fact>
    Public Sub WriteCtSetsTheMetersCt()
        Using Bench As New Bench("1")
            Open(Bench)
            ' CT_Value starts empty, which fails the 0 to 65535 check before anything is sent.
            Assert.Equal("CT value must be a number from 0 to 65535", MessageOf(Bench, Sub() Bench.Control(Of Button)("Write_CT").PerformClick()))
            Bench.TypeText("CT_Value", "400")
            Bench.Click("Write_CT")
            WaitForLog(Bench, "register 8198 = 400")
            ' 2006 hex is register 8198 and 0190 hex is 400.
            WaitForMonitor(Bench, "01 06 20 06 01 90")
            Bench.Click("Read_CT")
            Assert.Equal("0400", Bench.Text("CT_rd"))
        End Using
    End Sub

    <Fact>
    Public Sub ReadPtShowsTheMetersPt()
        Using Bench As New Bench("1 8197=1234")
            Open(Bench)
            Bench.Click("Read_PT")
            Assert.Equal("1234", Bench.Text("PT_rd"))

            Bench.Choose("SLAVE_ADD", 2)
            Bench.Click("Read_PT")
            Assert.EndsWith("DZS310 NO ACK" & vbLf, Bench.Text("Received"))
        End Using
    End Sub

    <Fact>
    Public Sub WritePtSetsTheMetersPt()
        Using Bench As New Bench("1")
            Open(Bench)
            Bench.TypeText("PT_Value", "70000")
            ' 70000 exceeds a 16-bit register, so it is rejected by the message alone.
            Assert.Equal("PT value must be a number from 0 to 65535", MessageOf(Bench, Sub() Bench.Control(Of Button)("Write_PT").PerformClick()))
            Bench.TypeText("PT_Value", "1234")
            Bench.Click("Write_PT")
            WaitForLog(Bench, "register 8197 = 1234")
        End Using
    End Sub

    <Fact>
    Public Sub ReadWiringShowsTheMetersWiring()
        ' Wiring value 1 reads as 2LL; 0 would read as 3LN.
        Using Bench As New Bench("1 8196=1")
            Open(Bench)
            Bench.Click("Read_Wiring")
            Assert.Equal("2LL", Bench.Text("WIRING_rd"))

            Bench.Choose("SLAVE_ADD", 2)
            Bench.Click("Read_Wiring")
            Assert.EndsWith("DZS310 NO ACK" & vbLf, Bench.Text("Received"))
        End Using
    End Sub

    <Fact>
    Public Sub ReadWiringLeavesTheShownTextForAnUnknownWiring()
        Using Bench As New Bench("1 8196=5")
            Open(Bench)
            Bench.Click("Read_Wiring")
            WaitForMonitor(Bench, "01 03 02 00 05")
            ' Value 5 reaches the monitor, but WIRING_rd keeps its previous, empty text.
            Assert.Equal("", Bench.Text("WIRING_rd"))
        End Using
    End Sub

    <Fact>
    Public Sub WriteWiringSetsTheMetersWiring()
        ' Starting from 5 makes each of the two writes a visible change in the log, writing 1 for
        ' 2LL and then 0 for 3LN.
        Using Bench As New Bench("1 8196=5")
            Open(Bench)
            Bench.Choose("WIRING_NEW", "2LL")
            Bench.Click("WR_Wiring")
            WaitForLog(Bench, "register 8196 = 1")
            Bench.Choose("WIRING_NEW", "3LN")
            Bench.Click("WR_Wiring")
            WaitForLog(Bench, "register 8196 = 0")
        End Using
    End Sub

    <Fact>
    Public Sub ReadDzs310ShowsTheMeasurementsAsTheFormScalesThem()
        Using Bench As New Bench("1 4096=23012 4097=23160 4098=22980 4105=1234 4106=2345 4107=3456 " &
                                 "4110=1234 4111=2500 4112=65535 4122=300 4123=999 4124=256")
            Open(Bench)
            Bench.Click("RD_DZS310")
            Dim Shown = {"VL1", "VL2", "VL3", "IL1", "IL2", "IL3", "PW1", "PW2", "PW3", "FP1", "FP2", "FP3"}.Select(Function(Name) Bench.Text(Name))
            ' Voltages are divided by 100 (23012 gives 230.1) and currents and powers by 10 (2500
            ' gives 250.0). Power factors are shown unscaled (300 gives 300.0). With the UI
            ' thread's invariant culture, 65535 shows as 6,553.5, read unsigned.
            Assert.Equal({"230.1", "231.6", "229.8", "123.4", "234.5", "345.6", "123.4", "250.0", "6,553.5", "300.0", "999.0", "256.0"}, Shown)
            ' One read of 1F hex (31) registers from 1000 hex (4096) covers registers 4096 to
            ' 4126.
            Assert.Contains("request 01 03 10 00 00 1F", Bench.MeterLog)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingAsksFirstAndNoKeepsTheWindow()
        Using Bench As New Bench(Nothing)
            ' Closing asks for confirmation; No must leave the form shown.
            Bench.Answer(Sub() Bench.Form.Close(), Sub(Dialog) Bench.Press(Dialog, "No"))
            Assert.True(Bench.Read(Function() Bench.Form.Visible))
            ' Yes must dispose the form, so Bench's Dispose then has no form left to close.
            Bench.Answer(Sub() Bench.Form.Close(), Sub(Dialog) Bench.Press(Dialog, "Yes"))
            Assert.True(Bench.Form.IsDisposed)
        End Using
    End Sub

End Class
