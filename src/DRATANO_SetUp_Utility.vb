''' <summary>
''' Drives a Modbus RTU serial link from a Windows form to read and set a slave device's registers.
''' It reads a 31-register block and decodes it into three-phase V, I, P and F groups, and reads or
''' writes single CT, PT, wiring and address registers. Each button handler builds an eight-byte
''' request in the shared modbus_frame, appends the CRC that crc_calc leaves in crc_L and crc_H, and
''' writes it to COMPort; for reads, it then sleeps 250 ms on the UI thread. Meanwhile Receiver, on
''' the port's event thread, copies the reply into REG_RX and a hex text copy into RXArray, then has
''' Display echo that text on the UI thread. A read handler treats a non-zero REG_RX(0) after the
''' wait as a reply and decodes big-endian register pairs from REG_RX(3) onward.
''' </summary>
Public Class DRATANO_SetUp_Utility

    ''' <summary>
    ''' Hex text of the latest burst, three characters per received byte (high digit, low digit,
    ''' space), built by Receiver and finished and shown by Display.
    ''' </summary>
    Private RXArray(512) As Char
    ''' <summary>
    ''' Next free index in RXArray; reset by Receiver for each burst and advanced by Display for the
    ''' line ending.
    ''' </summary>
    Private RXCnt As Integer
    ''' <summary>
    ''' Next free index in REG_RX for the current burst.
    ''' </summary>
    Private RXFrameCnt As Integer
    ''' <summary>
    ''' Raw bytes of the last reply. For function 3 the address is at 0, the function at 1, the byte
    ''' count at 2, and register data is big-endian from 3. Read handlers clear index 0 before
    ''' sending, so it doubles as the reply flag.
    ''' </summary>
    Private REG_RX(128) As Byte
    Private RQST_REG As Byte
    Dim Integer1_Enable As Boolean
    Dim Integer2_Enable As Boolean
    Dim Integer3_Enable As Boolean
    Dim Integer4_Enable As Boolean
    Dim Integer5_Enable As Boolean
    Dim Integer6_Enable As Boolean
    Dim Integer7_Enable As Boolean
    Dim Integer8_Enable As Boolean
    Dim Integer1 As Integer
    Dim Integer2 As Integer
    Dim Integer3 As Integer
    Dim Integer4 As Integer
    Dim Integer5 As Integer
    Dim Integer6 As Integer
    Dim Integer7 As Integer
    Dim Integer8 As Integer
    ''' <summary>
    ''' Raw register words decoded by RD_DZS310_Click before they are scaled into the matching
    ''' Decimal fields below.
    ''' </summary>
    Dim V1 As UInt32
    Dim V2 As UInt32
    Dim V3 As UInt32
    Dim I1 As UInt32
    Dim I2 As UInt32
    Dim I3 As UInt32
    Dim P1 As UInt32
    Dim P2 As UInt32
    Dim P3 As UInt32
    Dim F1 As Integer
    Dim F2 As Integer
    Dim F3 As Integer
    Dim CT As Integer
    Dim PT As Integer
    Dim WIRING As Integer
    Dim V1d As Decimal
    Dim V2d As Decimal
    Dim V3d As Decimal
    Dim I1d As Decimal
    Dim I2d As Decimal
    Dim I3d As Decimal
    Dim P1d As Decimal
    Dim P2d As Decimal
    Dim P3d As Decimal
    Dim F1d As Decimal
    Dim F2d As Decimal
    Dim F3d As Decimal
    Dim TEST As Integer
    Dim TESTd As Decimal
    ''' <summary>
    ''' Address placed in byte 0 of every request. It starts at 1 and changes through SLAVE_ADD or
    ''' through a hit in Buscar_add_Click.
    ''' </summary>
    Dim add_slave As Byte
    ''' <summary>
    ''' Value that Write_ADD_Click sends as the new address; it is set from SLAVE_ADD_NEW.
    ''' </summary>
    Dim add_slave_new As Byte
    Dim F6_add_slave As Byte
    ''' <summary>
    ''' Byte counter shared by MaxiTesterLoad and RD_DZS310_Click; Buscar_add_Click declares its own
    ''' local ii instead.
    ''' </summary>
    Dim ii As Byte
    Dim modbus_function As Byte
    Dim sel_baudios As Integer
    Dim add_init As Integer
    Dim add_step As Integer
    Dim reg_init As Integer
    Dim reg_nmr As Integer
    ''' <summary>
    ''' Outgoing request buffer shared by all senders. Its layout is address, function, two-byte
    ''' register, two-byte count or value, then CRC low and CRC high, eight bytes in all.
    ''' </summary>
    Dim modbus_frame(32) As Byte
    ''' <summary>
    ''' CRC bytes left by crc_calc for the caller to place at the end of the frame.
    ''' </summary>
    Dim crc_H As Byte
    Dim crc_L As Byte
    Dim modbus_single_wr_function As Byte
    ''' <summary>
    ''' WithEvents lets Receiver attach to DataReceived through Handles.
    ''' </summary>
    Private WithEvents COMPort As New IO.Ports.SerialPort


    ''' <summary>
    ''' Runs on the SerialPort's event thread, not the UI thread. Each burst restarts both counters,
    ''' so REG_RX and RXArray hold only the bytes read since BytesToRead last fell to zero.
    ''' Me.Invoke blocks this thread until Display has run on the UI thread, which cannot happen
    ''' while a button handler sleeps. Because REG_RX is stored before the Invoke, the bytes are
    ''' already in place when that handler wakes.
    ''' </summary>
    Private Sub Receiver(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles COMPort.DataReceived

        Dim Rx As Byte
        Do            'loop while data is available
            RXCnt = 0
            RXFrameCnt = 0
            Do                              'loop while more data within frame
                Rx = COMPort.ReadByte       'Read the next byte
                REG_RX(RXFrameCnt) = Rx
                RXFrameCnt = RXFrameCnt + 1
                ' Hex of the masked value has two digits unless it is zero, and assigning it to a
                ' Char keeps only the first, which is the high digit: &H3C gives "30", stored as
                ' '3'.
                RXArray(RXCnt) = Hex(Rx And &HF0)
                RXCnt = RXCnt + 1
                RXArray(RXCnt) = Hex(Rx And &HF)
                RXCnt = RXCnt + 1
                RXArray(RXCnt) = " "
                RXCnt = RXCnt + 1
            Loop While COMPort.BytesToRead

            'Use .invoke to marshal the call onto the correct GUI thread
            Me.Invoke(New MethodInvoker(AddressOf Display))
        Loop While COMPort.BytesToRead

    End Sub

    ''' <summary>
    ''' Adds CR, LF and a second LF to the hex text so that each burst ends with a blank line, then
    ''' appends it to Received.
    ''' </summary>
    Private Sub Display()  'This sub allows the .invoke to use a non-shared method
        RXArray(RXCnt) = vbCr
        RXCnt = RXCnt + 1
        RXArray(RXCnt) = vbLf
        RXCnt = RXCnt + 1

        RXArray(RXCnt) = vbLf
        RXCnt = RXCnt + 1

        Received.AppendText(New String(RXArray, 0, RXCnt))

    End Sub

    ''' <summary>
    ''' Reopens COMPort under the newly chosen name. PortName cannot be changed on an open
    ''' SerialPort, hence the close, pause and reopen.
    ''' </summary>
    Private Sub PortSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles COMPortsBox.SelectedIndexChanged

        If COMPort.IsOpen Then          'in case a port is already open
            COMPort.RtsEnable = False   'release the port
            COMPort.DtrEnable = False
            ClosePort()
            Application.DoEvents()
            System.Threading.Thread.Sleep(200)  'allow time for the port to be released
        End If

        ' Line settings are reset to 9600 8N1 here whatever baudios_select and line_format_select
        ' show; those apply again only when their selection changes.
        COMPort.PortName = COMPortsBox.Text
        COMPort.BaudRate = 9600
        COMPort.Parity = IO.Ports.Parity.None
        COMPort.StopBits = IO.Ports.StopBits.One
        COMPort.WriteTimeout = 2000
        Try
            ' An open failure, such as a port held by another program, is shown and leaves the
            ' port closed, so each sender then stops at its IsOpen check.
            COMPort.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If COMPort.IsOpen Then
            ' RTS and DTR are raised only after a successful open and are lowered again before the
            ' next close above.
            COMPort.RtsEnable = True
            COMPort.DtrEnable = True
        End If

    End Sub

    ''' <summary>
    ''' Fills the selection lists once at form load. Nothing is selected here, so add_slave and
    ''' add_slave_new keep the value 1 set at the end.
    ''' </summary>
    Private Sub MaxiTesterLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'List all available ports in the COMPortBox
        For Each sp As String In My.Computer.Ports.SerialPortNames
            COMPortsBox.Items.Add(sp)
        Next
        COMPortsBox.Sorted = True

        ii = 1
        ' ii is a Byte, so the loop stops at 254 and 255 is added on its own; counting on to 256
        ' would overflow the Byte.
        Do
            SLAVE_ADD.Items.Add(ii)
            ii = ii + 1
        Loop Until ii > 254

        SLAVE_ADD.Items.Add(255)


        ii = 1
        Do
            SLAVE_ADD_NEW.Items.Add(ii)
            ii = ii + 1
        Loop Until ii > 254

        SLAVE_ADD_NEW.Items.Add(255)

        WIRING_NEW.Items.Add("3LN")
        WIRING_NEW.Items.Add("2LL")

        ' These strings must match the ones tested in line_format_select_SelectedIndexChanged.
        line_format_select.Items.Add("8E1")
        line_format_select.Items.Add("8N1")
        line_format_select.Items.Add("8O1")

        ' The items are boxed Integers, which baudios_select_SelectedIndexChanged reads back with
        ' CInt.
        baudios_select.Items.Add(300)
        baudios_select.Items.Add(1200)
        baudios_select.Items.Add(2400)
        baudios_select.Items.Add(4800)
        baudios_select.Items.Add(9600)
        baudios_select.Items.Add(19200)
        baudios_select.Items.Add(38400)
        baudios_select.Items.Add(57600)
        baudios_select.Items.Add(76800)
        baudios_select.Items.Add(115200)

        add_slave = 1
        add_slave_new = 1
        ' Starting value that ShowTestVoltages steps up.
        TESTd = 0.1D
    End Sub

    ''' <summary>
    ''' Guarded, so it can be called whether or not a port is open.
    ''' </summary>
    Private Sub ClosePort()
        If COMPort.IsOpen Then
            COMPort.Close()
        End If
    End Sub

    Private Sub MaxiTesterClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Answering No cancels the close and leaves the port open.
        If MessageBox.Show("Do you really want to close the window", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            e.Cancel = True
        Else
            'close the ports using another thread because this thread
            'is to be terminated.
            Dim PortCloseThread As New System.Threading.Thread(AddressOf ClosePort)
            PortCloseThread.Start()
        End If
    End Sub

    Private Sub ClearReceivedText(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        Received.Text = ""
    End Sub

    ''' <summary>
    ''' Holds the line in break for about one 11-bit character time plus 10 ms. At 9600 baud, 11000
    ''' / 9600 is about 1.15 ms, so the sleep is about 11 ms; at 300 baud it is about 47 ms.
    ''' </summary>
    Private Sub SendBreak(ByVal sender As Object, ByVal e As System.EventArgs)
        If COMPort.IsOpen Then
            COMPort.BreakState = True
            System.Threading.Thread.Sleep((11000 / COMPort.BaudRate) + 10)
            COMPort.BreakState = False
        Else
            MsgBox("No COM Port Selected")
        End If
    End Sub

    Private Sub SaveText(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim SaveTextFileDialog As New SaveFileDialog()
        SaveTextFileDialog.Filter = "Text Files (*.txt)|*.txt"
        SaveTextFileDialog.Title = "Save Received As"
        ' And evaluates both sides. FileName is an empty string, not Nothing, when the dialog is
        ' cancelled, so the length test runs without error.
        If SaveTextFileDialog.ShowDialog = DialogResult.OK And SaveTextFileDialog.FileName.Length > 0 Then
            ' False overwrites an existing file rather than appending to it.
            My.Computer.FileSystem.WriteAllText(SaveTextFileDialog.FileName, Received.Text, False)
        End If
    End Sub

    Private Sub Received_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Received.TextChanged

    End Sub

    Private Sub Transmitted_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub ComPortLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComPortLabel.Click

    End Sub

    Private Sub ReceivedLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceivedLabel.Click

    End Sub

    Private Sub ADD_FW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Computes the Modbus RTU CRC-16 over modbus_frame(0) to modbus_frame(largo) inclusive, so
    ''' largo is the last index, not a length; callers pass 5 for a six-byte body. It starts at
    ''' &amp;HFFFF. For each byte it XORs the byte into the low end, then shifts right eight times,
    ''' XORing &amp;HA001 whenever a 1 bit falls out. The result goes to crc_H and crc_L, and the
    ''' return value is always True.
    ''' </summary>
    Function crc_calc(ByVal largo As Byte) As Boolean

        Dim frame_index As Byte
        Dim jj As Byte
        Dim current_carry As Boolean

        Dim crc_value As UInteger
        crc_value = 65535
        For frame_index = 0 To largo
            ' First step for address 1: &HFFFF Xor 1 = &HFFFE. Bit 0 is clear, so it shifts to
            ' &H7FFF. The next bit 0 is set, so the shift gives &H3FFF and the XOR gives &H9FFE.
            crc_value = crc_value Xor modbus_frame(frame_index)
            For jj = 0 To 7
                current_carry = (crc_value And &H1) <> 0
                crc_value = crc_value >> 1
                If (current_carry) Then
                    crc_value = crc_value Xor &HA001  ' (* 0xA001 = reverse 0x8005 */
                End If
            Next
        Next
        ' Modbus sends the CRC low byte first, which is why callers put crc_L at index 6 and crc_H
        ' at 7.
        crc_H = (crc_value >> 8) And 255
        crc_L = (crc_value And 255)
        crc_calc = True

    End Function


    Private Sub RD_FUNCT_SEL(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub SLAVE_ADDRESS(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SLAVE_ADD.SelectedIndexChanged

        ' CByte accepts the boxed Integer items 1 to 255 from the list.
        add_slave = CByte(SLAVE_ADD.SelectedItem)

    End Sub


    Private Sub baudios_select_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles baudios_select.SelectedIndexChanged

        ' Takes effect on the port as it stands, open or closed.
        COMPort.BaudRate = CInt(baudios_select.SelectedItem)

    End Sub

    Private Sub MODBUS_SEND_WRITE(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ADD_FW As Integer
        Dim DATA_WR As Integer

        modbus_frame(0) = F6_add_slave
        modbus_frame(1) = 6
        modbus_frame(2) = ADD_FW >> 8
        modbus_frame(3) = ADD_FW And 255
        modbus_frame(4) = DATA_WR >> 8
        modbus_frame(5) = DATA_WR And 255

        crc_calc(5)
        modbus_frame(6) = crc_L
        modbus_frame(7) = crc_H


        COMPort.Write(modbus_frame, 0, 8)

    End Sub
    Private Sub Label6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label_Slave_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Slave_Add.Click

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub F5_Register_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub F5_SLAVE_ADD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Sets parity only. Every choice keeps one stop bit, and unmatched text falls back to no
    ''' parity; data bits stay at the SerialPort default of eight.
    ''' </summary>
    Private Sub line_format_select_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles line_format_select.SelectedIndexChanged

        Dim wrk_str As String

        wrk_str = line_format_select.SelectedItem
        If wrk_str = "8E1" Then
            COMPort.Parity = IO.Ports.Parity.Even
            COMPort.StopBits = IO.Ports.StopBits.One
        ElseIf wrk_str = "8N1" Then
            COMPort.Parity = IO.Ports.Parity.None
            COMPort.StopBits = IO.Ports.StopBits.One
        ElseIf wrk_str = "8O1" Then
            COMPort.Parity = IO.Ports.Parity.Odd
            COMPort.StopBits = IO.Ports.StopBits.One
        Else
            COMPort.Parity = IO.Ports.Parity.None
            COMPort.StopBits = IO.Ports.StopBits.One
        End If

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged_3(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Int0___TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reads one holding register, 8198 (&amp;H2006), with function 3 and shows it as four digits.
    ''' </summary>
    Private Sub Read_CT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Read_CT.Click
        If Not COMPort.IsOpen Then
            MsgBox("No COM Port Selected")
            Exit Sub
        End If


        ' Cleared first, so REG_RX(0) = 0 means that no reply came within the wait.
        REG_RX(0) = 0

        ' 8198 splits into the frame bytes &H20 and &H06, and a count of 1 splits into &H00 and
        ' &H01.
        reg_init = 8198
        reg_nmr = 1
        modbus_frame(0) = add_slave
        modbus_frame(1) = 3
        modbus_frame(2) = reg_init >> 8
        modbus_frame(3) = reg_init And 255
        modbus_frame(4) = reg_nmr >> 8
        modbus_frame(5) = reg_nmr And 255

        crc_calc(5)
        modbus_frame(6) = crc_L
        modbus_frame(7) = crc_H


        COMPort.Write(modbus_frame, 0, 8)
        ' The reply arrives through Receiver while this UI thread sleeps, so it must be complete
        ' within 250 ms.
        System.Threading.Thread.Sleep(250)

        ' REG_RX(0) holds the replying address, so non-zero means a reply was stored.
        If (REG_RX(0) = 0) Then
            Received.AppendText("DZS310 NO ACK" & vbLf)
        Else
            ' A one-register reply carries its value in byte 3 (high) and byte 4 (low): &H01 and
            ' &H2C give 256 + 44 = 300, shown as "0300".
            CT = ((REG_RX(3) And &HFFFF) << 8) + REG_RX(4)
            CT_rd.Text = Format(CT, "0000")

        End If

    End Sub

    ''' <summary>
    ''' Sends function 6 to write CT_Value into register 8198 without waiting; any reply from the
    ''' device only reaches the Received log through Receiver.
    ''' </summary>
    Private Sub Write_CT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Write_CT.Click
        If Not COMPort.IsOpen Then
            MsgBox("No COM Port Selected")
            Exit Sub
        End If
        Dim reg_loc As Integer
        Dim data_w As Integer

        reg_loc = 8198
        ' Only 0 to 65535 fits the frame's two value bytes; other text, such as the initial
        ' "----", is refused.
        If Not UShort.TryParse(CT_Value.Text, data_w) Then
            MsgBox("CT value must be a number from 0 to 65535")
            Exit Sub
        End If
        modbus_frame(0) = add_slave
        modbus_frame(1) = 6
        modbus_frame(2) = reg_loc >> 8
        modbus_frame(3) = reg_loc And 255
        ' A value of 300 goes out as &H01 and then &H2C.
        modbus_frame(4) = data_w >> 8
        modbus_frame(5) = data_w And 255

        crc_calc(5)
        modbus_frame(6) = crc_L
        modbus_frame(7) = crc_H


        COMPort.Write(modbus_frame, 0, 8)

    End Sub


    ''' <summary>
    ''' Writes add_slave_new into register 8193 of the device at add_slave. add_slave itself is not
    ''' changed here, so later requests keep the old address until SLAVE_ADD changes or
    ''' Buscar_add_Click finds the device again.
    ''' </summary>
    Private Sub Write_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Write_ADD.Click
        If Not COMPort.IsOpen Then
            MsgBox("No COM Port Selected")
            Exit Sub
        End If
        Dim reg_loc As Integer
        Dim data_w As Integer

        reg_loc = 8193
        data_w = add_slave_new
        modbus_frame(0) = add_slave
        modbus_frame(1) = 6
        modbus_frame(2) = reg_loc >> 8
        modbus_frame(3) = reg_loc And 255
        modbus_frame(4) = data_w >> 8
        modbus_frame(5) = data_w And 255

        crc_calc(5)
        modbus_frame(6) = crc_L
        modbus_frame(7) = crc_H


        COMPort.Write(modbus_frame, 0, 8)

    End Sub

    Private Sub CT_Value_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CT_Value.TextChanged

    End Sub

    Private Sub VL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VL1.Click

    End Sub

    Private Sub CT_rd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CT_rd.Click

    End Sub

    ''' <summary>
    ''' Fills the three voltage labels with a rising dummy value: starting from 0.1, the first call
    ''' gives 2.23, shown as "002.2".
    ''' </summary>
    Private Sub ShowTestVoltages(ByVal sender As System.Object, ByVal e As System.EventArgs)

        TESTd = TESTd + 2.13
        VL1.Text = Format(TESTd, "000.0")
        VL2.Text = Format(TESTd, "000.0")
        VL3.Text = Format(TESTd, "000.0")

    End Sub

    ''' <summary>
    ''' Reads 31 registers from 4096 (&amp;H1000) in one function-3 request and decodes four groups
    ''' of three from the reply.
    ''' </summary>
    Private Sub RD_DZS310_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RD_DZS310.Click
        If Not COMPort.IsOpen Then
            MsgBox("No COM Port Selected")
            Exit Sub
        End If

        ' The whole buffer is cleared, not just index 0, so a reply shorter than expected leaves
        ' zeros rather than stale bytes in the decoded positions.
        For ii = 0 To 127
            REG_RX(ii) = 0
        Next

        RQST_REG = 1
        reg_init = 4096
        reg_nmr = 31
        modbus_frame(0) = add_slave
        modbus_frame(1) = 3
        modbus_frame(2) = reg_init >> 8
        modbus_frame(3) = reg_init And 255
        modbus_frame(4) = reg_nmr >> 8
        modbus_frame(5) = reg_nmr And 255

        crc_calc(5)
        modbus_frame(6) = crc_L
        modbus_frame(7) = crc_H


        COMPort.Write(modbus_frame, 0, 8)
        System.Threading.Thread.Sleep(250)

        If (REG_RX(0) = 0) Then
            Received.AppendText("DZS310 NO ACK" & vbLf)
        Else

            V1 = ((REG_RX(3) And &HFFFF) << 8) + REG_RX(4)
            V2 = ((REG_RX(5) And &HFFFF) << 8) + REG_RX(6)
            V3 = ((REG_RX(7) And &HFFFF) << 8) + REG_RX(8)

            I1 = ((REG_RX(21) And &HFFFF) << 8) + REG_RX(22)
            I2 = ((REG_RX(23) And &HFFFF) << 8) + REG_RX(24)
            I3 = ((REG_RX(25) And &HFFFF) << 8) + REG_RX(26)

            P1 = ((REG_RX(31) And &HFFFF) << 8) + REG_RX(32)
            P2 = ((REG_RX(33) And &HFFFF) << 8) + REG_RX(34)
            P3 = ((REG_RX(35) And &HFFFF) << 8) + REG_RX(36)

            F1 = ((REG_RX(55) And &HFFFF) << 8) + REG_RX(56)
            F2 = ((REG_RX(57) And &HFFFF) << 8) + REG_RX(58)
            F3 = ((REG_RX(59) And &HFFFF) << 8) + REG_RX(60)

            ' Dividing a UInt32 with / yields a Double, which is stored as Decimal: raw 23012
            ' becomes 230.12, and FormatNumber shows it with one decimal as 230.1.
            V1d = V1 / 100
            V2d = V2 / 100
            V3d = V3 / 100

            I1d = I1 / 10
            I2d = I2 / 10
            I3d = I3 / 10

            P1d = P1 / 10
            P2d = P2 / 10
            P3d = P3 / 10

            ' F values are shown as read, with one decimal place, so 50 appears as 50.0.
            F1d = F1
            F2d = F2
            F3d = F3

            VL1.Text = FormatNumber(V1d, 1)
            VL2.Text = FormatNumber(V2d, 1)
            VL3.Text = FormatNumber(V3d, 1)

            IL1.Text = FormatNumber(I1d, 1)
            IL2.Text = FormatNumber(I2d, 1)
            IL3.Text = FormatNumber(I3d, 1)

            PW1.Text = FormatNumber(P1d, 1)
            PW2.Text = FormatNumber(P2d, 1)
            PW3.Text = FormatNumber(P3d, 1)

            FP1.Text = FormatNumber(F1d, 1)
            FP2.Text = FormatNumber(F2d, 1)
            FP3.Text = FormatNumber(F3d, 1)

        End If


    End Sub

    Private Sub SLAVE_ADD_NEW_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SLAVE_ADD_NEW.SelectedIndexChanged

        add_slave_new = CByte(SLAVE_ADD_NEW.SelectedItem)

    End Sub

    ''' <summary>
    ''' Probes addresses 1 to 255 in turn with the same one-register read of 8198. It logs NACK for
    ''' each silent address and stops at the first that answers, which becomes add_slave. Each probe
    ''' waits 250 ms on the UI thread, so a full scan with no reply blocks the form for about 64
    ''' seconds.
    ''' </summary>
    Private Sub Buscar_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buscar_add.Click
        If Not COMPort.IsOpen Then
            MsgBox("No COM Port Selected")
            Exit Sub
        End If

        Dim ii As Byte

        ' The local Byte runs from 0 to 254 and the address is ii + 1, so address 255 is reached
        ' without the counter itself exceeding a Byte.
        For ii = 0 To 254

            REG_RX(0) = 0

            reg_init = 8198
            reg_nmr = 1
            modbus_frame(0) = ii + 1
            modbus_frame(1) = 3
            modbus_frame(2) = reg_init >> 8
            modbus_frame(3) = reg_init And 255
            modbus_frame(4) = reg_nmr >> 8
            modbus_frame(5) = reg_nmr And 255

            crc_calc(5)
            modbus_frame(6) = crc_L
            modbus_frame(7) = crc_H


            COMPort.Write(modbus_frame, 0, 8)
            System.Threading.Thread.Sleep(250)

            If (REG_RX(0) = 0) Then
                Received.AppendText("ADD:" & Format(ii + 1, "000") & " NACK" & vbLf)

            Else

                ' The reply's hex text follows this prefix once Display runs after the handler
                ' returns.
                Received.AppendText("ADD:" & Format(ii + 1, "000") & "  ACK: ")
                ' The selection shown in SLAVE_ADD is not updated to match.
                add_slave = ii + 1

                Exit For

            End If


        Next
    End Sub


    Private Sub PW1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PW1.Click

    End Sub

    ''' <summary>
    ''' Same read as Read_CT_Click, but at register 8197 (&amp;H2005), with the result shown in
    ''' PT_rd.
    ''' </summary>
    Private Sub Read_PT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Read_PT.Click
        If Not COMPort.IsOpen Then
            MsgBox("No COM Port Selected")
            Exit Sub
        End If

        REG_RX(0) = 0
        reg_init = 8197
        reg_nmr = 1
        modbus_frame(0) = add_slave
        modbus_frame(1) = 3
        modbus_frame(2) = reg_init >> 8
        modbus_frame(3) = reg_init And 255
        modbus_frame(4) = reg_nmr >> 8
        modbus_frame(5) = reg_nmr And 255

        crc_calc(5)
        modbus_frame(6) = crc_L
        modbus_frame(7) = crc_H


        COMPort.Write(modbus_frame, 0, 8)
        System.Threading.Thread.Sleep(250)

        If (REG_RX(0) = 0) Then
            Received.AppendText("DZS310 NO ACK" & vbLf)
        Else
            PT = ((REG_RX(3) And &HFFFF) << 8) + REG_RX(4)
            PT_rd.Text = Format(PT, "0000")

        End If
    End Sub


    Private Sub PT_rd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PT_rd.Click

    End Sub

    ''' <summary>
    ''' Same write path as Write_CT_Click, for register 8197 and the text in PT_Value.
    ''' </summary>
    Private Sub Write_PT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Write_PT.Click
        If Not COMPort.IsOpen Then
            MsgBox("No COM Port Selected")
            Exit Sub
        End If
        Dim reg_loc As Integer
        Dim data_w As Integer

        reg_loc = 8197
        If Not UShort.TryParse(PT_Value.Text, data_w) Then
            MsgBox("PT value must be a number from 0 to 65535")
            Exit Sub
        End If
        modbus_frame(0) = add_slave
        modbus_frame(1) = 6
        modbus_frame(2) = reg_loc >> 8
        modbus_frame(3) = reg_loc And 255
        modbus_frame(4) = data_w >> 8
        modbus_frame(5) = data_w And 255

        crc_calc(5)
        modbus_frame(6) = crc_L
        modbus_frame(7) = crc_H


        COMPort.Write(modbus_frame, 0, 8)

    End Sub

    Private Sub PT_Value_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PT_Value.TextChanged

    End Sub

    ''' <summary>
    ''' Reads register 8196 (&amp;H2004); a value of 0 shows as 3LN and 1 as 2LL.
    ''' </summary>
    Private Sub Read_Wiring_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Read_Wiring.Click
        If Not COMPort.IsOpen Then
            MsgBox("No COM Port Selected")
            Exit Sub
        End If

        REG_RX(0) = 0
        reg_init = 8196
        reg_nmr = 1
        modbus_frame(0) = add_slave
        modbus_frame(1) = 3
        modbus_frame(2) = reg_init >> 8
        modbus_frame(3) = reg_init And 255
        modbus_frame(4) = reg_nmr >> 8
        modbus_frame(5) = reg_nmr And 255

        crc_calc(5)
        modbus_frame(6) = crc_L
        modbus_frame(7) = crc_H


        COMPort.Write(modbus_frame, 0, 8)
        System.Threading.Thread.Sleep(250)

        If (REG_RX(0) = 0) Then
            Received.AppendText("DZS310 NO ACK" & vbLf)
        Else
            WIRING = ((REG_RX(3) And &HFFFF) << 8) + REG_RX(4)
            Select Case WIRING
                Case 0
                    WIRING_rd.Text = "3LN"
                Case 1
                    WIRING_rd.Text = "2LL"
                ' Any other value leaves WIRING_rd showing its previous text.
                Case Else
            End Select

        End If
    End Sub

    Private Sub WIRING_rd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIRING_rd.Click

    End Sub

    ''' <summary>
    ''' Writes the wiring choice to register 8196 with function 6, without waiting for a reply.
    ''' </summary>
    Private Sub WR_Wiring_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WR_Wiring.Click
        If Not COMPort.IsOpen Then
            MsgBox("No COM Port Selected")
            Exit Sub
        End If
        Dim reg_loc As Integer
        Dim data_w As Integer


        reg_loc = 8196
        ' data_w starts at 0, so any text other than "2LL", including an empty selection, sends 0.
        If WIRING_NEW.Text = "3FN" Then
            data_w = 0
        ElseIf WIRING_NEW.Text = "2LL" Then
            data_w = 1
        End If

        modbus_frame(0) = add_slave
        modbus_frame(1) = 6
        modbus_frame(2) = reg_loc >> 8
        modbus_frame(3) = reg_loc And 255
        modbus_frame(4) = data_w >> 8
        modbus_frame(5) = data_w And 255

        crc_calc(5)
        modbus_frame(6) = crc_L
        modbus_frame(7) = crc_H

        COMPort.Write(modbus_frame, 0, 8)

    End Sub

    Private Sub WIRING_NEW_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIRING_NEW.SelectedIndexChanged

    End Sub


End Class
