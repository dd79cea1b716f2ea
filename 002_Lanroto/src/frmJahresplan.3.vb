Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Partial Public Class frmJahresplan
	Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

#End Region

End Class
