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

End Class
