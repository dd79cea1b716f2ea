<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDruckListe
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents C1PrintDocument1 As C1.C1PrintDocument.C1PrintDocument
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents grpZeitraum As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents labSpalten As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkEinzelschueler As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlleFaecher As System.Windows.Forms.CheckBox
    Friend WithEvents cmdVorschau As System.Windows.Forms.Button
    Friend WithEvents cmdDrucken As System.Windows.Forms.Button
    Friend WithEvents cmdSchliessen As System.Windows.Forms.Button
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1FlexGrid2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1FlexGrid3 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1FlexGrid4 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1FlexGrid5 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1FlexGrid6 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1FlexGrid7 As C1.Win.C1FlexGrid.C1FlexGrid
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.C1PrintDocument1 = New C1.C1PrintDocument.C1PrintDocument
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl
        Me.grpZeitraum = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.labSpalten = New System.Windows.Forms.Label
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.chkEinzelschueler = New System.Windows.Forms.CheckBox
        Me.chkAlleFaecher = New System.Windows.Forms.CheckBox
        Me.cmdVorschau = New System.Windows.Forms.Button
        Me.cmdDrucken = New System.Windows.Forms.Button
        Me.cmdSchliessen = New System.Windows.Forms.Button
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1FlexGrid2 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1FlexGrid3 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1FlexGrid4 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1FlexGrid5 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1FlexGrid6 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1FlexGrid7 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.grpZeitraum.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.AutoZoom = True
        Me.PrintPreviewControl1.Document = Me.C1PrintDocument1
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(232, 8)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(560, 552)
        Me.PrintPreviewControl1.TabIndex = 9
        '
        'grpZeitraum
        '
        Me.grpZeitraum.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton1, Me.RadioButton2, Me.RadioButton3, Me.RadioButton4, Me.RadioButton5})
        Me.grpZeitraum.Location = New System.Drawing.Point(8, 8)
        Me.grpZeitraum.Name = "grpZeitraum"
        Me.grpZeitraum.Size = New System.Drawing.Size(216, 144)
        Me.grpZeitraum.TabIndex = 0
        Me.grpZeitraum.TabStop = False
        Me.grpZeitraum.Text = "Zeitraum"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(12, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(192, 20)
        Me.RadioButton1.TabIndex = 0
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(12, 44)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(192, 20)
        Me.RadioButton2.TabIndex = 1
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(12, 68)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(192, 20)
        Me.RadioButton3.TabIndex = 2
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(12, 92)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(192, 20)
        Me.RadioButton4.TabIndex = 3
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(12, 116)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(192, 20)
        Me.RadioButton5.TabIndex = 4
        '
        'labSpalten
        '
        Me.labSpalten.Location = New System.Drawing.Point(8, 160)
        Me.labSpalten.Name = "labSpalten"
        Me.labSpalten.Size = New System.Drawing.Size(216, 16)
        Me.labSpalten.TabIndex = 1
        Me.labSpalten.Text = "Spalten:"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 178)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(216, 244)
        Me.CheckedListBox1.TabIndex = 2
        '
        'chkEinzelschueler
        '
        Me.chkEinzelschueler.Location = New System.Drawing.Point(8, 430)
        Me.chkEinzelschueler.Name = "chkEinzelschueler"
        Me.chkEinzelschueler.Size = New System.Drawing.Size(216, 20)
        Me.chkEinzelschueler.TabIndex = 3
        Me.chkEinzelschueler.Text = "Einzelschüler (je Schüler eine Seite)"
        '
        'chkAlleFaecher
        '
        Me.chkAlleFaecher.Location = New System.Drawing.Point(8, 452)
        Me.chkAlleFaecher.Name = "chkAlleFaecher"
        Me.chkAlleFaecher.Size = New System.Drawing.Size(216, 20)
        Me.chkAlleFaecher.TabIndex = 4
        Me.chkAlleFaecher.Text = "alle Fächer"
        '
        'cmdVorschau
        '
        Me.cmdVorschau.Location = New System.Drawing.Point(8, 480)
        Me.cmdVorschau.Name = "cmdVorschau"
        Me.cmdVorschau.Size = New System.Drawing.Size(104, 24)
        Me.cmdVorschau.TabIndex = 5
        Me.cmdVorschau.Text = "Vorschau"
        '
        'cmdDrucken
        '
        Me.cmdDrucken.Location = New System.Drawing.Point(120, 480)
        Me.cmdDrucken.Name = "cmdDrucken"
        Me.cmdDrucken.Size = New System.Drawing.Size(104, 24)
        Me.cmdDrucken.TabIndex = 6
        Me.cmdDrucken.Text = "Drucken..."
        '
        'cmdSchliessen
        '
        Me.cmdSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSchliessen.Location = New System.Drawing.Point(120, 536)
        Me.cmdSchliessen.Name = "cmdSchliessen"
        Me.cmdSchliessen.Size = New System.Drawing.Size(104, 24)
        Me.cmdSchliessen.TabIndex = 7
        Me.cmdSchliessen.Text = "Schließen"
        '
        'C1FlexGrid1 … C1FlexGrid7: unsichtbar, für die weiteren Fächer (alle Fächer)
        '
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Visible = False
        Me.C1FlexGrid2.Name = "C1FlexGrid2"
        Me.C1FlexGrid2.Visible = False
        Me.C1FlexGrid3.Name = "C1FlexGrid3"
        Me.C1FlexGrid3.Visible = False
        Me.C1FlexGrid4.Name = "C1FlexGrid4"
        Me.C1FlexGrid4.Visible = False
        Me.C1FlexGrid5.Name = "C1FlexGrid5"
        Me.C1FlexGrid5.Visible = False
        Me.C1FlexGrid6.Name = "C1FlexGrid6"
        Me.C1FlexGrid6.Visible = False
        Me.C1FlexGrid7.Name = "C1FlexGrid7"
        Me.C1FlexGrid7.Visible = False
        '
        'frmDruckListe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdSchliessen
        Me.ClientSize = New System.Drawing.Size(800, 568)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PrintPreviewControl1, Me.cmdSchliessen, Me.cmdDrucken, Me.cmdVorschau, Me.chkAlleFaecher, Me.chkEinzelschueler, Me.CheckedListBox1, Me.labSpalten, Me.grpZeitraum, Me.C1FlexGrid1, Me.C1FlexGrid2, Me.C1FlexGrid3, Me.C1FlexGrid4, Me.C1FlexGrid5, Me.C1FlexGrid6, Me.C1FlexGrid7})
        Me.MinimizeBox = False
        Me.Name = "frmDruckListe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LehreNotenKalender - Druckliste"
        Me.grpZeitraum.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
