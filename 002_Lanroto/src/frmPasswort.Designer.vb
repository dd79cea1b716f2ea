Option Strict Off
Option Explicit On 
Partial Class frmPasswort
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

    Friend WithEvents txtPasswort As System.Windows.Forms.TextBox
    Friend WithEvents lblBenutzer As System.Windows.Forms.Label
    Friend WithEvents txtBenutzer As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblPasswort As System.Windows.Forms.Label
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents cmdHilfe As System.Windows.Forms.Button

    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPasswort))
        Me.lblPasswort = New System.Windows.Forms.Label
        Me.txtPasswort = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.cmdHilfe = New System.Windows.Forms.Button
        Me.lblBenutzer = New System.Windows.Forms.Label
        Me.txtBenutzer = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblPasswort
        '
        Me.lblPasswort.Location = New System.Drawing.Point(8, 62)
        Me.lblPasswort.Name = "lblPasswort"
        Me.lblPasswort.Size = New System.Drawing.Size(60, 16)
        Me.lblPasswort.TabIndex = 29
        Me.lblPasswort.Text = "Kennwort :"
        '
        'txtPasswort
        '
        Me.txtPasswort.BackColor = System.Drawing.SystemColors.Window
        Me.txtPasswort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPasswort.Location = New System.Drawing.Point(72, 62)
        Me.txtPasswort.MaxLength = 64
        Me.txtPasswort.Name = "txtPasswort"
        Me.txtPasswort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswort.Size = New System.Drawing.Size(176, 20)
        Me.txtPasswort.TabIndex = 1
        Me.txtPasswort.Text = ""
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(43, 105)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(123, 105)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.TabIndex = 32
        Me.cmdAbbrechen.Text = "Abbrechen"
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Location = New System.Drawing.Point(203, 105)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.TabIndex = 33
        Me.cmdHilfe.Text = "Hilfe"
        '
        'lblBenutzer
        '
        Me.lblBenutzer.Location = New System.Drawing.Point(8, 32)
        Me.lblBenutzer.Name = "lblBenutzer"
        Me.lblBenutzer.Size = New System.Drawing.Size(60, 16)
        Me.lblBenutzer.TabIndex = 35
        Me.lblBenutzer.Text = "Benutzer :"
        '
        'txtBenutzer
        '
        Me.txtBenutzer.BackColor = System.Drawing.SystemColors.Window
        Me.txtBenutzer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBenutzer.HideSelection = False
        Me.txtBenutzer.Location = New System.Drawing.Point(72, 32)
        Me.txtBenutzer.MaxLength = 64
        Me.txtBenutzer.Name = "txtBenutzer"
        Me.txtBenutzer.Size = New System.Drawing.Size(176, 20)
        Me.txtBenutzer.TabIndex = 0
        Me.txtBenutzer.Text = ""
        '
        'frmPasswort
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(321, 153)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblBenutzer, Me.txtBenutzer, Me.cmdHilfe, Me.cmdAbbrechen, Me.lblPasswort, Me.txtPasswort, Me.cmdOK})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPasswort"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "LehrerNotenKalender  -  Anmeldung"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
