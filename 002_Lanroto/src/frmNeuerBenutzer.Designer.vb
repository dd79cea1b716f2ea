<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNeuerBenutzer
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBoxLanroto As System.Windows.Forms.PictureBox
    Friend WithEvents lblLanrotoSoftware As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblAnmeldeIfno As System.Windows.Forms.Label
    Friend WithEvents lblKennwort As System.Windows.Forms.Label
    Friend WithEvents lblBenutzername As System.Windows.Forms.Label
    Friend WithEvents lblKennwortBestätigen As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblStern1 As System.Windows.Forms.Label
    Friend WithEvents lblStern3 As System.Windows.Forms.Label
    Friend WithEvents lblStern4 As System.Windows.Forms.Label
    Friend WithEvents lblStern2 As System.Windows.Forms.Label
    Friend WithEvents txtPasswortBis As System.Windows.Forms.TextBox
    Friend WithEvents txtPasswortNeu As System.Windows.Forms.TextBox
    Friend WithEvents cmdOKNeuerBenutzer As System.Windows.Forms.Button
    Friend WithEvents GroupBoxNeuerBenutzer As System.Windows.Forms.GroupBox
    Friend WithEvents txtBenutzer As System.Windows.Forms.TextBox
    Friend WithEvents txtBesitzer As System.Windows.Forms.TextBox
    Friend WithEvents lblAchtung As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBoxLanroto = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblLanrotoSoftware = New System.Windows.Forms.Label
        Me.lblAnmeldeIfno = New System.Windows.Forms.Label
        Me.GroupBoxNeuerBenutzer = New System.Windows.Forms.GroupBox
        Me.lblBenutzername = New System.Windows.Forms.Label
        Me.txtBenutzer = New System.Windows.Forms.TextBox
        Me.lblStern1 = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.txtBesitzer = New System.Windows.Forms.TextBox
        Me.lblStern2 = New System.Windows.Forms.Label
        Me.lblKennwort = New System.Windows.Forms.Label
        Me.txtPasswortNeu = New System.Windows.Forms.TextBox
        Me.lblStern3 = New System.Windows.Forms.Label
        Me.lblKennwortBestätigen = New System.Windows.Forms.Label
        Me.txtPasswortBis = New System.Windows.Forms.TextBox
        Me.lblStern4 = New System.Windows.Forms.Label
        Me.lblAchtung = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdOKNeuerBenutzer = New System.Windows.Forms.Button
        Me.GroupBoxNeuerBenutzer.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Green
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 60)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBoxLanroto
        '
        Me.PictureBoxLanroto.Location = New System.Drawing.Point(24, 16)
        Me.PictureBoxLanroto.Name = "PictureBoxLanroto"
        Me.PictureBoxLanroto.Size = New System.Drawing.Size(34, 29)
        Me.PictureBoxLanroto.TabIndex = 1
        Me.PictureBoxLanroto.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Location = New System.Drawing.Point(16, 48)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(52, 12)
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'lblLanrotoSoftware
        '
        Me.lblLanrotoSoftware.Location = New System.Drawing.Point(88, 10)
        Me.lblLanrotoSoftware.Name = "lblLanrotoSoftware"
        Me.lblLanrotoSoftware.Size = New System.Drawing.Size(544, 16)
        Me.lblLanrotoSoftware.TabIndex = 3
        Me.lblLanrotoSoftware.Text = "LanrotoSoftware"
        '
        'lblAnmeldeIfno
        '
        Me.lblAnmeldeIfno.Location = New System.Drawing.Point(8, 76)
        Me.lblAnmeldeIfno.Name = "lblAnmeldeIfno"
        Me.lblAnmeldeIfno.Size = New System.Drawing.Size(624, 108)
        Me.lblAnmeldeIfno.TabIndex = 4
        Me.lblAnmeldeIfno.Text = ""
        '
        'GroupBoxNeuerBenutzer
        '
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.lblBenutzername)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.txtBenutzer)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.lblStern1)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.lblName)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.txtBesitzer)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.lblStern2)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.lblKennwort)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.txtPasswortNeu)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.lblStern3)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.lblKennwortBestätigen)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.txtPasswortBis)
        Me.GroupBoxNeuerBenutzer.Controls.Add(Me.lblStern4)
        Me.GroupBoxNeuerBenutzer.Location = New System.Drawing.Point(8, 188)
        Me.GroupBoxNeuerBenutzer.Name = "GroupBoxNeuerBenutzer"
        Me.GroupBoxNeuerBenutzer.Size = New System.Drawing.Size(624, 128)
        Me.GroupBoxNeuerBenutzer.TabIndex = 5
        Me.GroupBoxNeuerBenutzer.TabStop = False
        Me.GroupBoxNeuerBenutzer.Text = "Neuer Benutzer"
        '
        'lblBenutzername
        '
        Me.lblBenutzername.Location = New System.Drawing.Point(8, 24)
        Me.lblBenutzername.Name = "lblBenutzername"
        Me.lblBenutzername.Size = New System.Drawing.Size(150, 16)
        Me.lblBenutzername.TabIndex = 6
        Me.lblBenutzername.Text = "Benutzername :"
        '
        'txtBenutzer
        '
        Me.txtBenutzer.MaxLength = 64
        Me.txtBenutzer.Location = New System.Drawing.Point(168, 22)
        Me.txtBenutzer.Name = "txtBenutzer"
        Me.txtBenutzer.Size = New System.Drawing.Size(240, 20)
        Me.txtBenutzer.TabIndex = 7
        Me.txtBenutzer.Text = ""
        '
        'lblStern1
        '
        Me.lblStern1.ForeColor = System.Drawing.Color.Red
        Me.lblStern1.Location = New System.Drawing.Point(412, 24)
        Me.lblStern1.Name = "lblStern1"
        Me.lblStern1.Size = New System.Drawing.Size(12, 16)
        Me.lblStern1.TabIndex = 8
        Me.lblStern1.Text = "*"
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(8, 50)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(150, 16)
        Me.lblName.TabIndex = 9
        Me.lblName.Text = "Besitzer :"
        '
        'txtBesitzer
        '
        Me.txtBesitzer.MaxLength = 64
        Me.txtBesitzer.Location = New System.Drawing.Point(168, 48)
        Me.txtBesitzer.Name = "txtBesitzer"
        Me.txtBesitzer.Size = New System.Drawing.Size(240, 20)
        Me.txtBesitzer.TabIndex = 10
        Me.txtBesitzer.Text = ""
        '
        'lblStern2
        '
        Me.lblStern2.ForeColor = System.Drawing.Color.Red
        Me.lblStern2.Location = New System.Drawing.Point(412, 50)
        Me.lblStern2.Name = "lblStern2"
        Me.lblStern2.Size = New System.Drawing.Size(12, 16)
        Me.lblStern2.TabIndex = 11
        Me.lblStern2.Text = "*"
        '
        'lblKennwort
        '
        Me.lblKennwort.Location = New System.Drawing.Point(8, 76)
        Me.lblKennwort.Name = "lblKennwort"
        Me.lblKennwort.Size = New System.Drawing.Size(150, 16)
        Me.lblKennwort.TabIndex = 12
        Me.lblKennwort.Text = "Kennwort :"
        '
        'txtPasswortNeu
        '
        Me.txtPasswortNeu.MaxLength = 64
        Me.txtPasswortNeu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswortNeu.Location = New System.Drawing.Point(168, 74)
        Me.txtPasswortNeu.Name = "txtPasswortNeu"
        Me.txtPasswortNeu.Size = New System.Drawing.Size(240, 20)
        Me.txtPasswortNeu.TabIndex = 13
        Me.txtPasswortNeu.Text = ""
        '
        'lblStern3
        '
        Me.lblStern3.ForeColor = System.Drawing.Color.Red
        Me.lblStern3.Location = New System.Drawing.Point(412, 76)
        Me.lblStern3.Name = "lblStern3"
        Me.lblStern3.Size = New System.Drawing.Size(12, 16)
        Me.lblStern3.TabIndex = 14
        Me.lblStern3.Text = "*"
        '
        'lblKennwortBestätigen
        '
        Me.lblKennwortBestätigen.Location = New System.Drawing.Point(8, 102)
        Me.lblKennwortBestätigen.Name = "lblKennwortBestätigen"
        Me.lblKennwortBestätigen.Size = New System.Drawing.Size(150, 16)
        Me.lblKennwortBestätigen.TabIndex = 15
        Me.lblKennwortBestätigen.Text = "Kennwort bestätigen :"
        '
        'txtPasswortBis
        '
        Me.txtPasswortBis.MaxLength = 64
        Me.txtPasswortBis.Enabled = False
        Me.txtPasswortBis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswortBis.Location = New System.Drawing.Point(168, 100)
        Me.txtPasswortBis.Name = "txtPasswortBis"
        Me.txtPasswortBis.Size = New System.Drawing.Size(240, 20)
        Me.txtPasswortBis.TabIndex = 16
        Me.txtPasswortBis.Text = ""
        '
        'lblStern4
        '
        Me.lblStern4.ForeColor = System.Drawing.Color.Red
        Me.lblStern4.Location = New System.Drawing.Point(412, 102)
        Me.lblStern4.Name = "lblStern4"
        Me.lblStern4.Size = New System.Drawing.Size(12, 16)
        Me.lblStern4.TabIndex = 17
        Me.lblStern4.Text = "*"
        '
        'lblAchtung
        '
        Me.lblAchtung.Location = New System.Drawing.Point(8, 324)
        Me.lblAchtung.Name = "lblAchtung"
        Me.lblAchtung.Size = New System.Drawing.Size(624, 56)
        Me.lblAchtung.TabIndex = 18
        Me.lblAchtung.Text = ""
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(8, 392)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "* Pflichtfelder"
        '
        'cmdOKNeuerBenutzer
        '
        Me.cmdOKNeuerBenutzer.Location = New System.Drawing.Point(557, 388)
        Me.cmdOKNeuerBenutzer.Name = "cmdOKNeuerBenutzer"
        Me.cmdOKNeuerBenutzer.Size = New System.Drawing.Size(75, 23)
        Me.cmdOKNeuerBenutzer.TabIndex = 20
        Me.cmdOKNeuerBenutzer.Text = "OK"
        '
        'frmNeuerBenutzer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBoxLanroto)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblLanrotoSoftware)
        Me.Controls.Add(Me.lblAnmeldeIfno)
        Me.Controls.Add(Me.GroupBoxNeuerBenutzer)
        Me.Controls.Add(Me.lblAchtung)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdOKNeuerBenutzer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNeuerBenutzer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Neuer Benutzer"
        Me.GroupBoxNeuerBenutzer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
