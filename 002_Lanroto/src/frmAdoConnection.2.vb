Imports DavidVidmar.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmAdoConnection
    Inherits System.Windows.Forms.Form

End Class
