<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: La procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TxtSend = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtRicevuto = New System.Windows.Forms.TextBox()
        Me.Btn_invia = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnStart = New System.Windows.Forms.Button()
        Me.BtnStop = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_porte_seriali = New System.Windows.Forms.ComboBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lbl_atteso = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.Btn_bootloader = New System.Windows.Forms.Button()
        Me.Btn_leggi_num_riavvii = New System.Windows.Forms.Button()
        Me.Btn_azzera_num_riavvii = New System.Windows.Forms.Button()
        Me.Btn_cambio_PW = New System.Windows.Forms.Button()
        Me.TxtCambio_PW = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Btn_reset_password = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtSend
        '
        Me.TxtSend.Location = New System.Drawing.Point(64, 21)
        Me.TxtSend.Name = "TxtSend"
        Me.TxtSend.Size = New System.Drawing.Size(117, 20)
        Me.TxtSend.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Da inviare:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Ricevuto:"
        '
        'TxtRicevuto
        '
        Me.TxtRicevuto.Location = New System.Drawing.Point(65, 17)
        Me.TxtRicevuto.Name = "TxtRicevuto"
        Me.TxtRicevuto.Size = New System.Drawing.Size(306, 20)
        Me.TxtRicevuto.TabIndex = 7
        '
        'Btn_invia
        '
        Me.Btn_invia.Enabled = False
        Me.Btn_invia.Location = New System.Drawing.Point(198, 19)
        Me.Btn_invia.Name = "Btn_invia"
        Me.Btn_invia.Size = New System.Drawing.Size(75, 23)
        Me.Btn_invia.TabIndex = 8
        Me.Btn_invia.Text = "Send"
        Me.Btn_invia.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Btn_invia)
        Me.GroupBox1.Controls.Add(Me.TxtSend)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(279, 48)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Invio"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TxtRicevuto)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 58)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(377, 45)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ricezione"
        '
        'BtnStart
        '
        Me.BtnStart.Location = New System.Drawing.Point(6, 66)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(70, 23)
        Me.BtnStart.TabIndex = 22
        Me.BtnStart.Text = "Start"
        Me.BtnStart.UseVisualStyleBackColor = True
        '
        'BtnStop
        '
        Me.BtnStop.Enabled = False
        Me.BtnStop.Location = New System.Drawing.Point(82, 66)
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(70, 23)
        Me.BtnStop.TabIndex = 23
        Me.BtnStop.Text = "Stop"
        Me.BtnStop.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboBox_porte_seriali)
        Me.GroupBox3.Controls.Add(Me.BtnStop)
        Me.GroupBox3.Controls.Add(Me.BtnStart)
        Me.GroupBox3.Location = New System.Drawing.Point(584, 9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(161, 110)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Configurazione seriale virtuale"
        '
        'ComboBox_porte_seriali
        '
        Me.ComboBox_porte_seriali.FormattingEnabled = True
        Me.ComboBox_porte_seriali.Location = New System.Drawing.Point(17, 31)
        Me.ComboBox_porte_seriali.Name = "ComboBox_porte_seriali"
        Me.ComboBox_porte_seriali.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_porte_seriali.TabIndex = 24
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel4.Location = New System.Drawing.Point(615, 161)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(141, 13)
        Me.LinkLabel4.TabIndex = 41
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "http://www.boardshop.example"
        '
        'SerialPort1
        '
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(404, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Risultato atteso:"
        '
        'Lbl_atteso
        '
        Me.Lbl_atteso.AutoSize = True
        Me.Lbl_atteso.Location = New System.Drawing.Point(484, 78)
        Me.Lbl_atteso.Name = "Lbl_atteso"
        Me.Lbl_atteso.Size = New System.Drawing.Size(37, 13)
        Me.Lbl_atteso.TabIndex = 43
        Me.Lbl_atteso.Text = "xxxxxx"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(404, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Password (esadecimale)"
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(407, 39)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.Size = New System.Drawing.Size(64, 20)
        Me.TxtPassword.TabIndex = 45
        Me.TxtPassword.Text = "B631D5"
        '
        'Btn_bootloader
        '
        Me.Btn_bootloader.Enabled = False
        Me.Btn_bootloader.Location = New System.Drawing.Point(534, 148)
        Me.Btn_bootloader.Name = "Btn_bootloader"
        Me.Btn_bootloader.Size = New System.Drawing.Size(75, 23)
        Me.Btn_bootloader.TabIndex = 46
        Me.Btn_bootloader.Text = "Bootloader"
        Me.Btn_bootloader.UseVisualStyleBackColor = True
        '
        'Btn_leggi_num_riavvii
        '
        Me.Btn_leggi_num_riavvii.Enabled = False
        Me.Btn_leggi_num_riavvii.Location = New System.Drawing.Point(12, 148)
        Me.Btn_leggi_num_riavvii.Name = "Btn_leggi_num_riavvii"
        Me.Btn_leggi_num_riavvii.Size = New System.Drawing.Size(99, 23)
        Me.Btn_leggi_num_riavvii.TabIndex = 47
        Me.Btn_leggi_num_riavvii.Text = "Leggi num Riavvii"
        Me.Btn_leggi_num_riavvii.UseVisualStyleBackColor = True
        '
        'Btn_azzera_num_riavvii
        '
        Me.Btn_azzera_num_riavvii.Enabled = False
        Me.Btn_azzera_num_riavvii.Location = New System.Drawing.Point(117, 148)
        Me.Btn_azzera_num_riavvii.Name = "Btn_azzera_num_riavvii"
        Me.Btn_azzera_num_riavvii.Size = New System.Drawing.Size(108, 23)
        Me.Btn_azzera_num_riavvii.TabIndex = 48
        Me.Btn_azzera_num_riavvii.Text = "Azzera num Riavvii"
        Me.Btn_azzera_num_riavvii.UseVisualStyleBackColor = True
        '
        'Btn_cambio_PW
        '
        Me.Btn_cambio_PW.Enabled = False
        Me.Btn_cambio_PW.Location = New System.Drawing.Point(296, 149)
        Me.Btn_cambio_PW.Name = "Btn_cambio_PW"
        Me.Btn_cambio_PW.Size = New System.Drawing.Size(108, 23)
        Me.Btn_cambio_PW.TabIndex = 49
        Me.Btn_cambio_PW.Text = "Cambio Password"
        Me.Btn_cambio_PW.UseVisualStyleBackColor = True
        '
        'TxtCambio_PW
        '
        Me.TxtCambio_PW.Location = New System.Drawing.Point(237, 151)
        Me.TxtCambio_PW.Name = "TxtCambio_PW"
        Me.TxtCambio_PW.Size = New System.Drawing.Size(53, 20)
        Me.TxtCambio_PW.TabIndex = 50
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(234, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Cambio password"
        '
        'Btn_reset_password
        '
        Me.Btn_reset_password.Enabled = False
        Me.Btn_reset_password.Location = New System.Drawing.Point(417, 148)
        Me.Btn_reset_password.Name = "Btn_reset_password"
        Me.Btn_reset_password.Size = New System.Drawing.Size(93, 23)
        Me.Btn_reset_password.TabIndex = 52
        Me.Btn_reset_password.Text = "Reset password"
        Me.Btn_reset_password.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(231, 118)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(290, 57)
        Me.GroupBox4.TabIndex = 53
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Gestione Password"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(759, 183)
        Me.Controls.Add(Me.Btn_reset_password)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtCambio_PW)
        Me.Controls.Add(Me.Btn_cambio_PW)
        Me.Controls.Add(Me.Btn_azzera_num_riavvii)
        Me.Controls.Add(Me.Btn_leggi_num_riavvii)
        Me.Controls.Add(Me.Btn_bootloader)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Lbl_atteso)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Key_USB_SW_protection"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtSend As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtRicevuto As System.Windows.Forms.TextBox
    Friend WithEvents Btn_invia As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnStart As System.Windows.Forms.Button
    Friend WithEvents BtnStop As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents ComboBox_porte_seriali As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_atteso As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Btn_bootloader As System.Windows.Forms.Button
    Friend WithEvents Btn_leggi_num_riavvii As System.Windows.Forms.Button
    Friend WithEvents Btn_azzera_num_riavvii As System.Windows.Forms.Button
    Friend WithEvents Btn_cambio_PW As System.Windows.Forms.Button
    Friend WithEvents TxtCambio_PW As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Btn_reset_password As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
End Class
