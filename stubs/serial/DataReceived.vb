' Stand-in for SerialPort.DataReceived under Mono, which declares the event but never raises it.
' Compiled into the program by src/MaxiCOM.vbproj. Only on Mono, the form's Load starts a background
' thread that calls the form's own Receiver whenever COMPort is open and has bytes to read, as the
' event would; it keeps going when the port is closed under it, and ends with the form.
Partial Class DRATANO_SetUp_Utility

    Private Sub MonoDataReceivedStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim Poller As New System.Threading.Thread(AddressOf MonoDataReceivedPoll)
        Poller.IsBackground = True
        Poller.Start()
    End Sub

    Private Sub MonoDataReceivedPoll()
        Do Until IsDisposed
            Try
                If COMPort.IsOpen AndAlso COMPort.BytesToRead > 0 Then
                    Receiver(COMPort, Nothing)
                End If
            Catch ex As Exception
                ' The port was closed, or the form disposed, while the bytes were read.
            End Try
            System.Threading.Thread.Sleep(5)
        Loop
    End Sub

End Class
