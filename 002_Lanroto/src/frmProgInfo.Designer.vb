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
End Class
