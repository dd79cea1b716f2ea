Imports C1.Win.C1FlexGrid

Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form

#Region "Vom Windows Form Designer generierter Code"

#End Region

End Class
