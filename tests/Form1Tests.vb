<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user would: the shown form, its real clicks, and the key stand-in in stubs/
''' on a port typed in the port box.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own form and port path; the
    ''' assembly attribute runs tests one at a time.
    ''' </summary>
    Private ReadOnly form As New Form1()
    ''' <summary>
    ''' A unique path in the temp folder, where key-standin.sh places the pseudo-terminal that the
    ''' form opens as its serial port.
    ''' </summary>
    Private ReadOnly porta As String = Path.Combine(Path.GetTempPath(), "usbkey-" & Guid.NewGuid().ToString("N"))
    Private chiave As Process

    Public Sub New()
        ' The form must be shown because Clicca treats every other open form as a message box.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        If chiave IsNot Nothing Then chiave.Kill() : chiave.WaitForExit()
        File.Delete(porta)
    End Sub

    ''' <summary>
    ''' The seven command buttons that Start enables and Stop disables; BtnStart itself is checked
    ''' separately.
    ''' </summary>
    Private Function Comandi() As Button()
        Return {form.Btn_invia, form.BtnStop, form.Btn_bootloader, form.Btn_leggi_num_riavvii, form.Btn_cambio_PW, form.Btn_azzera_num_riavvii, form.Btn_reset_password}
    End Function

    ''' <summary>Clicks the button, closing each message box it shows; returns how many it showed.</summary>
    Private Function Clicca(ByVal pulsante As Button) As Integer
        Dim messaggi As Integer = 0
        ' A WinForms timer ticks on the UI thread, so it still fires inside the modal loop of a
        ' message box opened by the click, and closing that box lets PerformClick return.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each finestra As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If finestra IsNot form Then messaggi += 1 : finestra.Close()
                                       Next
                                   End Sub
            timer.Start()
            ' The handler runs synchronously here; once it returns, Using disposes the timer so no
            ' later tick counts a box.
            pulsante.PerformClick()
        End Using
        Return messaggi
    End Function

    ''' <summary>Starts the key stand-in with 7 reboots, types its path and clicks Start.</summary>
    Private Sub AvviaChiave()
        ' Climbs four directory levels from the test output folder to reach the stubs folder.
        Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "key-standin.sh")
        chiave = Process.Start(New ProcessStartInfo("bash", script & " " & porta & " 7") With {.UseShellExecute = False})
        ' Polls for up to about 10 seconds until the script has created the link; if it never
        ' appears, the Start click below shows a box and the assert fails.
        For attesa As Integer = 1 To 100
            If File.Exists(porta) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        form.ComboBox_porte_seriali.Text = porta
        Assert.Equal(0, Clicca(form.BtnStart))
    End Sub

    ''' <summary>Mono never raises DataReceived: raises it from a worker thread, as the runtime would.</summary>
    Private Function Evento() As Task
        Dim onDataReceived As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        ' The non-public raiser gets Nothing as its event args and runs on a pool thread, off the
        ' UI thread.
        Return Task.Run(Sub() onDataReceived.Invoke(form.SerialPort1, New Object() {Nothing}))
    End Function

    ''' <summary>Raises DataReceived until the key's whole answer stands in Ricevuto.</summary>
    Private Function Risposta() As String
        ' Up to 50 rounds 100 ms apart, about five seconds in all.
        For attesa As Integer = 1 To 50
            Threading.Thread.Sleep(100)
            Dim lettura As Task = Evento()
            ' Pumping messages while the raise is pending lets the form's handler finish any work
            ' it needs from the UI thread.
            Do Until lettura.IsCompleted
                Application.DoEvents()
            Loop
            If form.TxtRicevuto.Text.EndsWith(vbLf) Then Exit For
        Next
        Return form.TxtRicevuto.Text.Trim()
    End Function

    Private Sub NienteInviato()
        Threading.Thread.Sleep(300)
        Assert.Equal(0, form.SerialPort1.BytesToRead)
    End Sub

    <Fact>
    Public Sub SiApreConLaPortaA115200_8N1()
        Assert.Equal("Key_USB_SW_protection", form.Text)
        Assert.Equal(115200, form.SerialPort1.BaudRate)
        Assert.Equal(Parity.None, form.SerialPort1.Parity)
        Assert.Equal(8, form.SerialPort1.DataBits)
        Assert.Equal(StopBits.One, form.SerialPort1.StopBits)
        Assert.Equal(Handshake.None, form.SerialPort1.Handshake)
        Assert.Equal(500, form.SerialPort1.ReadTimeout)
        Assert.Equal(500, form.SerialPort1.WriteTimeout)
        Assert.Equal(form.SerialPort1.PortName, form.ComboBox_porte_seriali.Text)
        Assert.All(Comandi(), Sub(pulsante) Assert.False(pulsante.Enabled))
    End Sub

    <Fact>
    Public Sub StartApreLaPortaScrittaEStopLaChiude()
        form.ComboBox_porte_seriali.Text = porta
        ' Nothing exists yet at the path, so opening fails with one message box and the buttons
        ' stay disabled.
        Assert.Equal(1, Clicca(form.BtnStart))
        Assert.All(Comandi(), Sub(pulsante) Assert.False(pulsante.Enabled))

        AvviaChiave()
        Assert.True(form.SerialPort1.IsOpen)
        Assert.Equal(porta, form.SerialPort1.PortName)
        Assert.All(Comandi(), Sub(pulsante) Assert.True(pulsante.Enabled))
        Assert.False(form.BtnStart.Enabled)

        ' On .NET, Close waits for the thread that raises DataReceived while the answer arrives.
        form.TxtSend.Text = "?000005"
        Clicca(form.Btn_invia)
        ' The sleep lets the answer arrive, so the raise runs against real data before Stop closes
        ' the port.
        Threading.Thread.Sleep(300)
        Assert.True(Evento().Wait(2000))
        Clicca(form.BtnStop)
        Assert.False(form.SerialPort1.IsOpen)
        Assert.All(Comandi(), Sub(pulsante) Assert.False(pulsante.Enabled))
        Assert.True(form.BtnStart.Enabled)
    End Sub

    <Fact>
    Public Sub SendMostraIlRisultatoAttesoELaRisposta()
        AvviaChiave()
        form.TxtSend.Text = "?000005"
        Assert.Equal(0, Clicca(form.Btn_invia))
        ' B631D5 is 11940309, and 11940309 Xor 5 = 11940304, which Mod 1000000 gives 940304; the
        ' label adds a leading space.
        Assert.Equal(" 940304", form.Lbl_atteso.Text)
        Assert.Equal("940304", Risposta())

        ' A hex letter in a query and a six-character frame each give one message box and send
        ' nothing.
        For Each frame As String In {"?12a456", "N12345"}
            form.TxtSend.Text = frame
            Assert.Equal(1, Clicca(form.Btn_invia))
            NienteInviato()
        Next
    End Sub

    <Fact>
    Public Sub LeggeEAzzeraIlNumeroDiRiavvii()
        AvviaChiave()
        Assert.Equal(0, Clicca(form.Btn_leggi_num_riavvii))
        Assert.Equal("7", Risposta())

        form.TxtSend.Text = "PB631D5"
        Clicca(form.Btn_invia)
        Assert.Equal("OK", Risposta())
        Assert.Equal(1, Clicca(form.Btn_azzera_num_riavvii))
        Assert.Equal("OK", Risposta())
        Clicca(form.Btn_leggi_num_riavvii)
        Assert.Equal("0", Risposta())
    End Sub

    <Fact>
    Public Sub CambiaERipristinaLaPassword()
        AvviaChiave()
        form.TxtSend.Text = "PB631D5"
        Clicca(form.Btn_invia)
        Assert.Equal("OK", Risposta())
        form.TxtCambio_PW.Text = "00001F"
        Assert.Equal(1, Clicca(form.Btn_cambio_PW))
        Assert.Equal("OK", Risposta())

        ' The expected value is computed from TxtPassword: 00001F is 31, and 31 Xor 5 = 26.
        form.TxtPassword.Text = "00001F"
        form.TxtSend.Text = "?000005"
        Clicca(form.Btn_invia)
        Assert.Equal(" 26", form.Lbl_atteso.Text)
        Assert.Equal("26", Risposta())

        Assert.Equal(0, Clicca(form.Btn_reset_password))
        Assert.Equal("OK", Risposta())
        form.TxtPassword.Text = "B631D5"
        form.TxtSend.Text = "?000005"
        Clicca(form.Btn_invia)
        Assert.Equal("940304", Risposta())

        form.TxtCambio_PW.Text = "12345"
        ' Five characters give two message boxes and nothing is sent.
        Assert.Equal(2, Clicca(form.Btn_cambio_PW))
        NienteInviato()
    End Sub

    <Fact>
    Public Sub BootloaderAvvisaSoltanto()
        AvviaChiave()
        Assert.Equal(1, Clicca(form.Btn_bootloader))
        NienteInviato()
    End Sub
End Class
