Option Strict Off
Option Explicit On 
Partial Class frmProgInfo
	Inherits System.Windows.Forms.Form

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOKInfo As System.Windows.Forms.Button
    Friend WithEvents lblPHN As System.Windows.Forms.Label
    Friend WithEvents txtPHN As System.Windows.Forms.TextBox
    Friend WithEvents lblKundennr As System.Windows.Forms.Label
    Friend WithEvents lblKundenNrErstellt As System.Windows.Forms.Label
    Friend WithEvents lblLanrotoSoftware As System.Windows.Forms.Label
    Friend WithEvents PictureBoxLanroto As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblAchtung As System.Windows.Forms.Label
    Friend WithEvents cmdPHNerstellen As System.Windows.Forms.Button
    Friend WithEvents lblBesitzer As System.Windows.Forms.Label
    Friend WithEvents lblBesitzerName As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblLizenz As System.Windows.Forms.Label

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.PictureBoxLanroto = New System.Windows.Forms.PictureBox
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.lblLanrotoSoftware = New System.Windows.Forms.Label
		Me.lblCopyright = New System.Windows.Forms.Label
		Me.lblLizenz = New System.Windows.Forms.Label
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.lblBesitzerName = New System.Windows.Forms.Label
		Me.lblBesitzer = New System.Windows.Forms.Label
		Me.lblKundennr = New System.Windows.Forms.Label
		Me.lblKundenNrErstellt = New System.Windows.Forms.Label
		Me.cmdPHNerstellen = New System.Windows.Forms.Button
		Me.lblPHN = New System.Windows.Forms.Label
		Me.txtPHN = New System.Windows.Forms.TextBox
		Me.lblAchtung = New System.Windows.Forms.Label
		Me.cmdOKInfo = New System.Windows.Forms.Button
		Me.GroupBox1.SuspendLayout()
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
		Me.lblLanrotoSoftware.Size = New System.Drawing.Size(448, 16)
		Me.lblLanrotoSoftware.TabIndex = 3
		Me.lblLanrotoSoftware.Text = "LanrotoSoftware"
		'
		'lblCopyright
		'
		Me.lblCopyright.Location = New System.Drawing.Point(88, 34)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.Size = New System.Drawing.Size(448, 16)
		Me.lblCopyright.TabIndex = 4
		Me.lblCopyright.Text = ""
		'
		'lblLizenz
		'
		Me.lblLizenz.Location = New System.Drawing.Point(8, 76)
		Me.lblLizenz.Name = "lblLizenz"
		Me.lblLizenz.Size = New System.Drawing.Size(216, 16)
		Me.lblLizenz.TabIndex = 5
		Me.lblLizenz.Text = "Dieses Produkt wurde  lizenziert für :"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.lblBesitzerName)
		Me.GroupBox1.Controls.Add(Me.lblBesitzer)
		Me.GroupBox1.Controls.Add(Me.lblKundennr)
		Me.GroupBox1.Controls.Add(Me.lblKundenNrErstellt)
		Me.GroupBox1.Controls.Add(Me.cmdPHNerstellen)
		Me.GroupBox1.Controls.Add(Me.lblPHN)
		Me.GroupBox1.Controls.Add(Me.txtPHN)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 100)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(528, 100)
		Me.GroupBox1.TabIndex = 6
		Me.GroupBox1.TabStop = False
		'
		'lblBesitzerName
		'
		Me.lblBesitzerName.Location = New System.Drawing.Point(8, 16)
		Me.lblBesitzerName.Name = "lblBesitzerName"
		Me.lblBesitzerName.Size = New System.Drawing.Size(96, 16)
		Me.lblBesitzerName.TabIndex = 7
		Me.lblBesitzerName.Text = "Name :"
		'
		'lblBesitzer
		'
		Me.lblBesitzer.Location = New System.Drawing.Point(104, 16)
		Me.lblBesitzer.Name = "lblBesitzer"
		Me.lblBesitzer.Size = New System.Drawing.Size(320, 16)
		Me.lblBesitzer.TabIndex = 8
		Me.lblBesitzer.Text = ""
		'
		'lblKundennr
		'
		Me.lblKundennr.Location = New System.Drawing.Point(8, 40)
		Me.lblKundennr.Name = "lblKundennr"
		Me.lblKundennr.Size = New System.Drawing.Size(96, 16)
		Me.lblKundennr.TabIndex = 9
		Me.lblKundennr.Text = "Kundennummer :"
		'
		'lblKundenNrErstellt
		'
		Me.lblKundenNrErstellt.Location = New System.Drawing.Point(104, 40)
		Me.lblKundenNrErstellt.Name = "lblKundenNrErstellt"
		Me.lblKundenNrErstellt.Size = New System.Drawing.Size(320, 16)
		Me.lblKundenNrErstellt.TabIndex = 10
		Me.lblKundenNrErstellt.Text = ""
		'
		'cmdPHNerstellen
		'
		Me.cmdPHNerstellen.Location = New System.Drawing.Point(430, 36)
		Me.cmdPHNerstellen.Name = "cmdPHNerstellen"
		Me.cmdPHNerstellen.Size = New System.Drawing.Size(82, 23)
		Me.cmdPHNerstellen.TabIndex = 11
		Me.cmdPHNerstellen.Text = "PHN erstellen"
		'
		'lblPHN
		'
		Me.lblPHN.Location = New System.Drawing.Point(8, 72)
		Me.lblPHN.Name = "lblPHN"
		Me.lblPHN.Size = New System.Drawing.Size(196, 16)
		Me.lblPHN.TabIndex = 12
		Me.lblPHN.Text = "Programmhardwarenummer (PHN):"
		'
		'txtPHN
		'
		Me.txtPHN.Location = New System.Drawing.Point(210, 70)
		Me.txtPHN.Name = "txtPHN"
		Me.txtPHN.Size = New System.Drawing.Size(308, 20)
		Me.txtPHN.TabIndex = 13
		Me.txtPHN.Text = ""
		'
		'lblAchtung
		'
		Me.lblAchtung.Location = New System.Drawing.Point(8, 208)
		Me.lblAchtung.Name = "lblAchtung"
		Me.lblAchtung.Size = New System.Drawing.Size(528, 56)
		Me.lblAchtung.TabIndex = 14
		Me.lblAchtung.Text = ""
		'
		'cmdOKInfo
		'
		Me.cmdOKInfo.Location = New System.Drawing.Point(461, 272)
		Me.cmdOKInfo.Name = "cmdOKInfo"
		Me.cmdOKInfo.Size = New System.Drawing.Size(75, 23)
		Me.cmdOKInfo.TabIndex = 15
		Me.cmdOKInfo.Text = "OK"
		'
		'frmProgInfo
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(544, 304)
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.PictureBoxLanroto)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.lblLanrotoSoftware)
		Me.Controls.Add(Me.lblCopyright)
		Me.Controls.Add(Me.lblLizenz)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.lblAchtung)
		Me.Controls.Add(Me.cmdOKInfo)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmProgInfo"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Info"
		Me.GroupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
