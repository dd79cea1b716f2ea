Partial Class frmSplashScreen
  Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents lblProgLaden As System.Windows.Forms.Label
    Friend WithEvents TimerSplalshScreenHide As System.Windows.Forms.Timer
    Friend WithEvents lblProgVersion As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblFrimaName As System.Windows.Forms.Label
    Friend WithEvents PictureBox_LANROTO As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents TimerPasswort As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSplashScreen))
        Me.PictureBox_LANROTO = New System.Windows.Forms.PictureBox
        Me.lblProgVersion = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblFrimaName = New System.Windows.Forms.Label
        Me.lblProgLaden = New System.Windows.Forms.Label
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox
        Me.TimerSplalshScreenHide = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPasswort = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox_LANROTO
        '
        Me.PictureBox_LANROTO.BackColor = System.Drawing.SystemColors.Info
        Me.PictureBox_LANROTO.Image = CType(resources.GetObject("PictureBox_LANROTO.Image"), System.Drawing.Image)
        Me.PictureBox_LANROTO.Location = New System.Drawing.Point(18, 16)
        Me.PictureBox_LANROTO.Name = "PictureBox_LANROTO"
        Me.PictureBox_LANROTO.Size = New System.Drawing.Size(526, 344)
        Me.PictureBox_LANROTO.TabIndex = 3
        Me.PictureBox_LANROTO.TabStop = False
        '
        'lblProgVersion
        '
        Me.lblProgVersion.BackColor = System.Drawing.SystemColors.Window
        Me.lblProgVersion.ForeColor = System.Drawing.Color.Green
        Me.lblProgVersion.Location = New System.Drawing.Point(473, 250)
        Me.lblProgVersion.Name = "lblProgVersion"
        Me.lblProgVersion.Size = New System.Drawing.Size(70, 13)
        Me.lblProgVersion.TabIndex = 4
        Me.lblProgVersion.Text = "Version 1.01"
        '
        'lblCopyright
        '
        Me.lblCopyright.BackColor = System.Drawing.SystemColors.Window
        Me.lblCopyright.ForeColor = System.Drawing.Color.Green
        Me.lblCopyright.Location = New System.Drawing.Point(455, 282)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(92, 16)
        Me.lblCopyright.TabIndex = 5
        Me.lblCopyright.Text = "© Copyright 2004"
        '
        'lblFrimaName
        '
        Me.lblFrimaName.BackColor = System.Drawing.SystemColors.Window
        Me.lblFrimaName.ForeColor = System.Drawing.Color.Green
        Me.lblFrimaName.Location = New System.Drawing.Point(470, 310)
        Me.lblFrimaName.Name = "lblFrimaName"
        Me.lblFrimaName.Size = New System.Drawing.Size(67, 13)
        Me.lblFrimaName.TabIndex = 6
        Me.lblFrimaName.Text = " Software"
        '
        'lblProgLaden
        '
        Me.lblProgLaden.Location = New System.Drawing.Point(250, 380)
        Me.lblProgLaden.Name = "lblProgLaden"
        Me.lblProgLaden.Size = New System.Drawing.Size(300, 23)
        Me.lblProgLaden.TabIndex = 7
        Me.lblProgLaden.Text = "Programm wird geladen. Bitte warten ......"
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox_Icon.Image = CType(resources.GetObject("PictureBox_Icon.Image"), System.Drawing.Image)
        Me.PictureBox_Icon.Location = New System.Drawing.Point(440, 302)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox_Icon.TabIndex = 8
        Me.PictureBox_Icon.TabStop = False
        '
        'TimerSplalshScreenHide
        '
        Me.TimerSplalshScreenHide.Enabled = True
        Me.TimerSplalshScreenHide.Interval = 10
        '
        'TimerPasswort
        '
        Me.TimerPasswort.Enabled = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Green
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(40, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 52)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(496, 52)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(444, 336)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "www . beispiel - software . example"
        '
        'frmSplashScreen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(562, 394)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox_Icon)
        Me.Controls.Add(Me.lblProgLaden)
        Me.Controls.Add(Me.lblFrimaName)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblProgVersion)
        Me.Controls.Add(Me.PictureBox_LANROTO)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
