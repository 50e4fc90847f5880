' A serial terminal for a board that sends fixed 7-character command frames: a command letter
' followed by six characters. Loading the form lists the serial ports and sets the line to 115200
' 8-N-1 with no handshake. Start and Stop open and close the port and switch the command buttons
' on and off together. Each send clears the receive box, and replies come back on a worker thread
' that hands them to SetText. For a manual command, the window also shows an expected value worked
' out from the six digits and a 6-digit hex password.
Option Explicit On
Option Strict On
Imports System.IO.Ports
Public Class Form1
    Private scansione_ingressi As Integer = 1


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The link covers characters 0 to 27 of the label text, and its LinkData holds the
            ' target that the click handler opens.
            LinkLabel4.Links.Add(0, 28, "http://www.boardshop.example")
            Dim porta As String = "COM1"
            ' Reusing porta as the loop variable leaves it holding the last port listed, so that
            ' port is preselected; with no ports it stays "COM1".
            For Each porta In SerialPort.GetPortNames()
                ComboBox_porte_seriali.Items.Add(porta)
            Next porta
            ComboBox_porte_seriali.Text = porta
            SerialPort1.PortName = porta
            SerialPort1.BaudRate = 115200
            SerialPort1.Parity = IO.Ports.Parity.None
            SerialPort1.DataBits = 8
            SerialPort1.StopBits = IO.Ports.StopBits.One
            SerialPort1.Handshake = IO.Ports.Handshake.None
            SerialPort1.ReadTimeout = 500
            SerialPort1.WriteTimeout = 500
        Catch ex As Exception
            MessageBox.Show("Impossibile eseguire il programma, verificare l'installazione del Framework sul PC, contattare support@boardshop.example")
        End Try

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' LinkData is passed to the shell, which opens it with the default handler.
        System.Diagnostics.Process.Start(CStr(e.Link.LinkData))
    End Sub

    ''' <summary>
    ''' Turns one hex digit, in either case, into 0 to 15; any other text, including an empty
    ''' string, leaves valore at its default of 0.
    ''' </summary>
    Private Function ToHex(ByVal stringa As String) As Integer
        Dim valore As Integer

        If stringa = "0" Then valore = 0
        If stringa = "1" Then valore = 1
        If stringa = "2" Then valore = 2
        If stringa = "3" Then valore = 3
        If stringa = "4" Then valore = 4
        If stringa = "5" Then valore = 5
        If stringa = "6" Then valore = 6
        If stringa = "7" Then valore = 7
        If stringa = "8" Then valore = 8
        If stringa = "9" Then valore = 9
        If stringa.ToUpper = "A" Then valore = 10
        If stringa.ToUpper = "B" Then valore = 11
        If stringa.ToUpper = "C" Then valore = 12
        If stringa.ToUpper = "D" Then valore = 13
        If stringa.ToUpper = "E" Then valore = 14
        If stringa.ToUpper = "F" Then valore = 15
        Return valore
    End Function

    Private Sub Btn_invia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_invia.Click
        ' Under On Error Resume Next a statement that throws is skipped and the next one runs, for
        ' example Substring on a password shorter than 6 characters.
        On Error Resume Next
        If Len(TxtSend.Text) = 7 Then
            Dim stringa As String = Microsoft.VisualBasic.Right$(TxtSend.Text, 6)
            ' The frame is rejected only when the command is '?' and its tail is not numeric;
            ' frames with other command letters go through the Else branch.
            If Not IsNumeric(stringa) And TxtSend.Text.Substring(0, 1) = "?" Then
                MessageBox.Show("Occorre inviare un numero compreso tra 000000 e 999999")
                Exit Sub
            Else
                Lbl_atteso.Text = Str((CLng(stringa) Xor 11940309) Mod 1000000)

                If Len(TxtPassword.Text) <> 6 Then MessageBox.Show("Occorre inserire una password di 6 caratteri esadecimali, ad esempio B631D5 ")
                ' The six password digits are weighted 16^5 down to 16^0 to make a 24-bit value,
                ' so "00001F" gives 1*16 + 15 = 31.
                Dim valore As Integer = ToHex(TxtPassword.Text.Substring(0, 1)) * 1048576
                valore = ToHex(TxtPassword.Text.Substring(1, 1)) * 65536 + valore
                valore = ToHex(TxtPassword.Text.Substring(2, 1)) * 4096 + valore
                valore = ToHex(TxtPassword.Text.Substring(3, 1)) * 256 + valore
                valore = ToHex(TxtPassword.Text.Substring(4, 1)) * 16 + valore
                valore = ToHex(TxtPassword.Text.Substring(5, 1)) + valore

                ' The expected reply is (number Xor key) Mod 1000000. For "?123456" with key 31,
                ' the low five bits of 123456 are zero, so the result is 123487. Str adds a
                ' leading space for non-negative values.
                Lbl_atteso.Text = Str((CLng(stringa) Xor valore) Mod 1000000)

                If SerialPort1.IsOpen Then
                    TxtRicevuto.Clear()
                    SerialPort1.Write(TxtSend.Text)
                Else
                    MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")
                End If
                Exit Sub
            End If
        End If
        MessageBox.Show("Occorre inviare 7 caratteri, il primo carattere è il comando, ad esempio ?123456 ")
    End Sub

    Private Sub BtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStart.Click
        ' DoEvents lets queued UI messages, such as pending SetText appends, run before and after
        ' an open port is closed.
        If SerialPort1.IsOpen Then
            Application.DoEvents()
            SerialPort1.Close()
            Application.DoEvents()
        End If

        Try
            ' The combo text may be a listed port or one typed by hand; Open fails for an invalid
            ' name, which the Catch reports.
            SerialPort1.PortName = ComboBox_porte_seriali.Text
            SerialPort1.Open()
            ' The command buttons are enabled only after Open succeeds, and BtnStop disables the
            ' same set again, so they stay usable only while the port is open.
            Btn_invia.Enabled = True
            BtnStop.Enabled = True
            Btn_bootloader.Enabled = True
            Btn_leggi_num_riavvii.Enabled = True
            Btn_cambio_PW.Enabled = True
            Btn_azzera_num_riavvii.Enabled = True
            Btn_reset_password.Enabled = True
            BtnStart.Enabled = False
        Catch ex As Exception
            MessageBox.Show("Impossibile aprire porta seriale " & ex.ToString)
        End Try
    End Sub

    Private Sub BtnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStop.Click
        On Error Resume Next
        Btn_invia.Enabled = False
        BtnStop.Enabled = False
        Btn_bootloader.Enabled = False
        Btn_leggi_num_riavvii.Enabled = False
        Btn_cambio_PW.Enabled = False
        Btn_azzera_num_riavvii.Enabled = False
        Btn_reset_password.Enabled = False
        BtnStart.Enabled = True

        SerialPort1.Close()
    End Sub

    ''' <summary>
    ''' Data arrives on a worker thread, and ReadExisting returns only what is buffered, so a reply
    ''' may come in pieces: each piece is added to the text, which is cleared when a frame is sent.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' Exceptions from the read are discarded here, so they never reach the port's worker
        ' thread.
        Try
            SetText(SerialPort1.ReadExisting())
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetText(ByVal [text] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.TxtRicevuto.InvokeRequired Then
            ' Marshals the call onto the UI thread, because controls must only be touched from the
            ' thread that created them; it does not wait, as Close on the UI thread waits for this one.
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.BeginInvoke(d, New Object() {[text]})
        Else
            TxtRicevuto.AppendText([text])
        End If
    End Sub
    ''' <summary>
    ''' Its signature matches SetText, so BeginInvoke can call SetText again on the UI thread.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal [text] As String)


    Private Sub Btn_bootloader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_bootloader.Click
        ' Only shows a warning; no frame is sent.
        MessageBox.Show("Attenzione, inviando i caratteri >abcdef la scheda va in bootloader ed e' possibile aggiornare il firmware della scheda. Si consiglia di NON eseguire questo comando")
    End Sub

    Private Sub Btn_leggi_num_riavvii_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_leggi_num_riavvii.Click
        If SerialPort1.IsOpen Then
            ' Fixed frames use the same 7-character layout as manual sends, with "abcdef" filling
            ' the six data positions.
            TxtSend.Text = "Nabcdef"
            TxtRicevuto.Clear()
            SerialPort1.Write(TxtSend.Text)
        End If
    End Sub

    Private Sub Btn_azzera_num_riavvii_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_azzera_num_riavvii.Click
        If SerialPort1.IsOpen Then
            ' The warning is shown and then the frame is sent anyway, because the board has to be
            ' authenticated beforehand with a P frame.
            MessageBox.Show("Attenzione, questo comando funziona solo se, preventivamente, e' stato inviato il comando di autenticazione con la password che è Pxxxxxx dove xxxxxx e' la password scelta")
            TxtSend.Text = "Labcdef"
            TxtRicevuto.Clear()
            SerialPort1.Write(TxtSend.Text)
        End If
    End Sub

    Private Sub Btn_cambio_PW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_cambio_PW.Click
        If SerialPort1.IsOpen Then
            MessageBox.Show("Attenzione, questo comando funziona solo se, preventivamente, e' stato inviato il comando di autenticazione con la password che è Pxxxxxx dove xxxxxx e' la password scelta")
            ' Only the length is checked, not whether the characters are hex, and the frame sent
            ' is 'h' followed by the six characters.
            If Len(TxtCambio_PW.Text) = 6 Then
                TxtRicevuto.Clear()
                SerialPort1.Write("h" & TxtCambio_PW.Text)
            Else
                MessageBox.Show("Occorre inserire una password di 6 caratteri esadecimali, ad esempio B631D5 ")
            End If
        End If
    End Sub

    Private Sub Btn_reset_password_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_reset_password.Click
        If SerialPort1.IsOpen Then
            ' Sent without any authentication warning, unlike the clear and change-password
            ' commands.
            TxtSend.Text = "Zabcdef"
            TxtRicevuto.Clear()
            SerialPort1.Write(TxtSend.Text)
        End If
    End Sub
End Class
