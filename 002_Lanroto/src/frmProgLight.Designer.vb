<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgLight
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblKundenNrErstellt As System.Windows.Forms.Label
    Friend WithEvents lblKundennr As System.Windows.Forms.Label
    Friend WithEvents txtPHN As System.Windows.Forms.TextBox
    Friend WithEvents lblPHN As System.Windows.Forms.Label
    Friend WithEvents cmdOKLightVersion As System.Windows.Forms.Button
    Friend WithEvents txtProgrammregistrierungID As System.Windows.Forms.TextBox
    Friend WithEvents lblProgrammregistrierungID As System.Windows.Forms.Label
    Friend WithEvents lblLanrotoSoftware As System.Windows.Forms.Label
    Friend WithEvents lblPrduktLizenz As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cmdPHNerstellen As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechenLightVersion As System.Windows.Forms.Button
    Friend WithEvents lblBesitzer As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxLanroto As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProgLight))
		Me.lblLanrotoSoftware = New System.Windows.Forms.Label
		Me.lblPrduktLizenz = New System.Windows.Forms.Label
		Me.cmdOKLightVersion = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.lblBesitzer = New System.Windows.Forms.Label
		Me.lblKundenNrErstellt = New System.Windows.Forms.Label
		Me.lblKundennr = New System.Windows.Forms.Label
		Me.lblName = New System.Windows.Forms.Label
		Me.txtPHN = New System.Windows.Forms.TextBox
		Me.lblPHN = New System.Windows.Forms.Label
		Me.cmdPHNerstellen = New System.Windows.Forms.Button
		Me.txtProgrammregistrierungID = New System.Windows.Forms.TextBox
		Me.lblProgrammregistrierungID = New System.Windows.Forms.Label
		Me.cmdAbbrechenLightVersion = New System.Windows.Forms.Button
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.PictureBoxLanroto = New System.Windows.Forms.PictureBox
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblLanrotoSoftware
		'
		Me.lblLanrotoSoftware.Location = New System.Drawing.Point(88, 10)
		Me.lblLanrotoSoftware.Name = "lblLanrotoSoftware"
		Me.lblLanrotoSoftware.Size = New System.Drawing.Size(430, 16)
		Me.lblLanrotoSoftware.TabIndex = 10
		Me.lblLanrotoSoftware.Text = "LanrotoSoftware     LerhrerNotenKalender    2.0 "
		'
		'lblPrduktLizenz
		'
		Me.lblPrduktLizenz.Location = New System.Drawing.Point(8, 76)
		Me.lblPrduktLizenz.Name = "lblPrduktLizenz"
		Me.lblPrduktLizenz.Size = New System.Drawing.Size(216, 16)
		Me.lblPrduktLizenz.TabIndex = 9
		Me.lblPrduktLizenz.Text = "Dieses Produkt ist lizenziert für :"
		'
		'cmdOKLightVersion
		'
		Me.cmdOKLightVersion.Location = New System.Drawing.Point(342, 258)
		Me.cmdOKLightVersion.Name = "cmdOKLightVersion"
		Me.cmdOKLightVersion.TabIndex = 8
		Me.cmdOKLightVersion.Text = "OK"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.lblBesitzer)
		Me.GroupBox1.Controls.Add(Me.lblKundenNrErstellt)
		Me.GroupBox1.Controls.Add(Me.lblKundennr)
		Me.GroupBox1.Controls.Add(Me.lblName)
		Me.GroupBox1.Controls.Add(Me.txtPHN)
		Me.GroupBox1.Controls.Add(Me.lblPHN)
		Me.GroupBox1.Controls.Add(Me.cmdPHNerstellen)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 100)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(528, 96)
		Me.GroupBox1.TabIndex = 7
		Me.GroupBox1.TabStop = False
		'
		'lblBesitzer
		'
		Me.lblBesitzer.Location = New System.Drawing.Point(72, 16)
		Me.lblBesitzer.Name = "lblBesitzer"
		Me.lblBesitzer.Size = New System.Drawing.Size(136, 16)
		Me.lblBesitzer.TabIndex = 11
		Me.lblBesitzer.Text = "30 Tage Testversion"
		'
		'lblKundenNrErstellt
		'
		Me.lblKundenNrErstellt.BackColor = System.Drawing.SystemColors.Control
		Me.lblKundenNrErstellt.Location = New System.Drawing.Point(104, 40)
		Me.lblKundenNrErstellt.Name = "lblKundenNrErstellt"
		Me.lblKundenNrErstellt.Size = New System.Drawing.Size(136, 16)
		Me.lblKundenNrErstellt.TabIndex = 10
		Me.lblKundenNrErstellt.Text = "30 Tage Testversion"
		'
		'lblKundennr
		'
		Me.lblKundennr.Location = New System.Drawing.Point(8, 40)
		Me.lblKundennr.Name = "lblKundennr"
		Me.lblKundennr.Size = New System.Drawing.Size(96, 16)
		Me.lblKundennr.TabIndex = 9
		Me.lblKundennr.Text = "Kundennummer :"
		'
		'lblName
		'
		Me.lblName.Location = New System.Drawing.Point(8, 16)
		Me.lblName.Name = "lblName"
		Me.lblName.Size = New System.Drawing.Size(56, 16)
		Me.lblName.TabIndex = 8
		Me.lblName.Text = "Name :"
		'
		'txtPHN
		'
		Me.txtPHN.Location = New System.Drawing.Point(210, 72)
		Me.txtPHN.Name = "txtPHN"
		Me.txtPHN.Size = New System.Drawing.Size(308, 20)
		Me.txtPHN.TabIndex = 1
		Me.txtPHN.Text = "30 Tage Testversion"
		'
		'lblPHN
		'
		Me.lblPHN.Location = New System.Drawing.Point(4, 72)
		Me.lblPHN.Name = "lblPHN"
		Me.lblPHN.Size = New System.Drawing.Size(183, 16)
		Me.lblPHN.TabIndex = 0
		Me.lblPHN.Text = "Programmhardwarenummer (PHN):"
		'
		'cmdPHNerstellen
		'
		Me.cmdPHNerstellen.Location = New System.Drawing.Point(430, 32)
		Me.cmdPHNerstellen.Name = "cmdPHNerstellen"
		Me.cmdPHNerstellen.Size = New System.Drawing.Size(82, 23)
		Me.cmdPHNerstellen.TabIndex = 7
		Me.cmdPHNerstellen.Text = "PHN erstellen"
		'
		'txtProgrammregistrierungID
		'
		Me.txtProgrammregistrierungID.Location = New System.Drawing.Point(218, 220)
		Me.txtProgrammregistrierungID.Name = "txtProgrammregistrierungID"
		Me.txtProgrammregistrierungID.Size = New System.Drawing.Size(308, 20)
		Me.txtProgrammregistrierungID.TabIndex = 13
		Me.txtProgrammregistrierungID.Text = "30 Tage Testversion"
		'
		'lblProgrammregistrierungID
		'
		Me.lblProgrammregistrierungID.Location = New System.Drawing.Point(12, 220)
		Me.lblProgrammregistrierungID.Name = "lblProgrammregistrierungID"
		Me.lblProgrammregistrierungID.Size = New System.Drawing.Size(204, 16)
		Me.lblProgrammregistrierungID.TabIndex = 12
		Me.lblProgrammregistrierungID.Text = "Programmaktivierungsschlüssel (PAS):"
		'
		'cmdAbbrechenLightVersion
		'
		Me.cmdAbbrechenLightVersion.Location = New System.Drawing.Point(447, 258)
		Me.cmdAbbrechenLightVersion.Name = "cmdAbbrechenLightVersion"
		Me.cmdAbbrechenLightVersion.TabIndex = 14
		Me.cmdAbbrechenLightVersion.Text = "Abbrechen"
		'
		'PictureBox2
		'
		Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
		Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
		Me.PictureBox2.Location = New System.Drawing.Point(16, 48)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(52, 12)
		Me.PictureBox2.TabIndex = 29
		Me.PictureBox2.TabStop = False
		'
		'PictureBoxLanroto
		'
		Me.PictureBoxLanroto.BackgroundImage = CType(resources.GetObject("PictureBoxLanroto.BackgroundImage"), System.Drawing.Image)
		Me.PictureBoxLanroto.Image = CType(resources.GetObject("PictureBoxLanroto.Image"), System.Drawing.Image)
		Me.PictureBoxLanroto.Location = New System.Drawing.Point(24, 16)
		Me.PictureBoxLanroto.Name = "PictureBoxLanroto"
		Me.PictureBoxLanroto.Size = New System.Drawing.Size(34, 29)
		Me.PictureBoxLanroto.TabIndex = 27
		Me.PictureBoxLanroto.TabStop = False
		'
		'PictureBox1
		'
		Me.PictureBox1.BackColor = System.Drawing.Color.Green
		Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(72, 60)
		Me.PictureBox1.TabIndex = 28
		Me.PictureBox1.TabStop = False
		'
		'frmProgLight
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(544, 286)
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.PictureBoxLanroto)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.cmdAbbrechenLightVersion)
		Me.Controls.Add(Me.txtProgrammregistrierungID)
		Me.Controls.Add(Me.lblProgrammregistrierungID)
		Me.Controls.Add(Me.lblLanrotoSoftware)
		Me.Controls.Add(Me.lblPrduktLizenz)
		Me.Controls.Add(Me.cmdOKLightVersion)
		Me.Controls.Add(Me.GroupBox1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(552, 320)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(552, 320)
		Me.Name = "frmProgLight"
		Me.Text = "Light Version"
		Me.GroupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
