' Fills two grids through TagesInfo when the form loads and shows the counts it returns in
' brackets. It keeps the flgrNachschreiber count current while the user edits, and on OK writes
' that grid back through TagesInfo before closing.
Option Explicit On 

Public Class frmTagesInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Running count shown in labNachschreiberZahl, seeded from NachschreiberLesen and moved by one
    ''' on each edit.
    ''' </summary>
    Private intNachschreiberZahl As Integer

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub


    Private Sub frmTagesInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = strProgrammName & " / Tages-Info"
        TagesInfo.Initialisierung(flgrGeburtstag, flgrNachschreiber)

        labGruss.Text = Nothing
        chkTagesInfo.Visible = False

        intNachschreiberZahl = TagesInfo.NachschreiberLesen(flgrNachschreiber)
        labNachschreiberZahl.Text = "(" & CStr(intNachschreiberZahl) & ")"

        labGeburtstagZahl.Text = "(" & CStr(TagesInfo.Geburtstage(flgrGeburtstag)) & ")"

    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        ' The write must come before Dispose, because the grid is released together with the form.
        Call TagesInfo.NachschreiberSchreiben(flgrNachschreiber)

        Me.Hide()
        Me.Dispose()
    End Sub

    Private Sub flgrNachschreiber_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flgrNachschreiber.AfterEdit
        ' Column 4 is read as a Boolean: a true cell adds one and a false cell subtracts one, so a
        ' count of 3 becomes 4 after a cell is set true.
        If flgrNachschreiber(flgrNachschreiber.Row, 4) Then
            intNachschreiberZahl = intNachschreiberZahl + 1
        Else
            intNachschreiberZahl = intNachschreiberZahl - 1
        End If
        labNachschreiberZahl.Text = "(" & CStr(intNachschreiberZahl) & ")"
    End Sub
End Class
