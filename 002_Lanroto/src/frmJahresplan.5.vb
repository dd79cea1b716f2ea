Imports System.Drawing.Printing
Imports System.Xml.XPath
Imports Stundenplan.ClsDataClass
Imports LehrerNotenKalender
Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form


End Class
