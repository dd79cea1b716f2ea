Option Explicit On 

Partial Class frmTagesInfo
#Region "Vom Windows Form-Designer generierter Code "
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

    Friend WithEvents labGeburtstage As System.Windows.Forms.Label
    Friend WithEvents labNachschreiber As System.Windows.Forms.Label
    Friend WithEvents labGruss As System.Windows.Forms.Label
    Friend WithEvents flgrNachschreiber As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents labNachschreiberZahl As System.Windows.Forms.Label
    Friend WithEvents flgrGeburtstag As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents labGeburtstagZahl As System.Windows.Forms.Label
    Friend WithEvents chkTagesInfo As System.Windows.Forms.CheckBox
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTagesInfo))
        Me.labGruss = New System.Windows.Forms.Label
        Me.butOK = New System.Windows.Forms.Button
        Me.labGeburtstage = New System.Windows.Forms.Label
        Me.labNachschreiber = New System.Windows.Forms.Label
        Me.chkTagesInfo = New System.Windows.Forms.CheckBox
        Me.flgrNachschreiber = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.labNachschreiberZahl = New System.Windows.Forms.Label
        Me.flgrGeburtstag = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.labGeburtstagZahl = New System.Windows.Forms.Label
        CType(Me.flgrNachschreiber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flgrGeburtstag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labGruss
        '
        Me.labGruss.Location = New System.Drawing.Point(16, 16)
        Me.labGruss.Name = "labGruss"
        Me.labGruss.Size = New System.Drawing.Size(448, 16)
        Me.labGruss.TabIndex = 6
        Me.labGruss.Text = "Gruss"
        '
        'butOK
        '
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butOK.Location = New System.Drawing.Point(480, 168)
        Me.butOK.Name = "butOK"
        Me.butOK.TabIndex = 4
        Me.butOK.Text = "OK"
        '
        'labGeburtstage
        '
        Me.labGeburtstage.Location = New System.Drawing.Point(15, 56)
        Me.labGeburtstage.Name = "labGeburtstage"
        Me.labGeburtstage.TabIndex = 9
        Me.labGeburtstage.Text = "Geburtstage:"
        '
        'labNachschreiber
        '
        Me.labNachschreiber.Location = New System.Drawing.Point(300, 56)
        Me.labNachschreiber.Name = "labNachschreiber"
        Me.labNachschreiber.Size = New System.Drawing.Size(80, 16)
        Me.labNachschreiber.TabIndex = 10
        Me.labNachschreiber.Text = "Nachschreiber:"
        '
        'chkTagesInfo
        '
        Me.chkTagesInfo.Location = New System.Drawing.Point(16, 168)
        Me.chkTagesInfo.Name = "chkTagesInfo"
        Me.chkTagesInfo.Size = New System.Drawing.Size(232, 16)
        Me.chkTagesInfo.TabIndex = 12
        Me.chkTagesInfo.Text = "nur bei ertem Start des Tages anzeigen"
        '
        'flgrNachschreiber
        '
        Me.flgrNachschreiber.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.flgrNachschreiber.BackColor = System.Drawing.SystemColors.Window
        Me.flgrNachschreiber.Cols = New C1.Win.C1FlexGrid.ColumnCollection(6, 0, 0, 15, 77, 80, "0{Width:77;AllowSorting:False;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:63;AllowSorting:False;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:41;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Width:41;AllowSorting:False;AllowEditing:False;DataType:System.String;TextAlign:LeftCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{Width:20;DataType:System.Boolean;ImageAlign:CenterCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "5{Visible:False;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.flgrNachschreiber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flgrNachschreiber.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.flgrNachschreiber.Location = New System.Drawing.Point(300, 80)
        Me.flgrNachschreiber.Name = "flgrNachschreiber"
        Me.flgrNachschreiber.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.flgrNachschreiber.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flgrNachschreiber.Size = New System.Drawing.Size(260, 68)
        Me.flgrNachschreiber.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Border:Flat,1,Window,Horizontal;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{Bac" & _
        "kColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.flgrNachschreiber.TabIndex = 13
        '
        'labNachschreiberZahl
        '
        Me.labNachschreiberZahl.Location = New System.Drawing.Point(373, 56)
        Me.labNachschreiberZahl.Name = "labNachschreiberZahl"
        Me.labNachschreiberZahl.Size = New System.Drawing.Size(24, 16)
        Me.labNachschreiberZahl.TabIndex = 15
        Me.labNachschreiberZahl.Text = "(0)"
        '
        'flgrGeburtstag
        '
        Me.flgrGeburtstag.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.flgrGeburtstag.BackColor = System.Drawing.SystemColors.Window
        Me.flgrGeburtstag.Cols = New C1.Win.C1FlexGrid.ColumnCollection(4, 0, 0, 15, 77, 80, "0{Width:77;AllowSorting:False;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:63;AllowSorting:False;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:41;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Width:60;AllowSorting:False;AllowEditing:False;DataType:System.String;TextAlign:LeftCenter;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.flgrGeburtstag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flgrGeburtstag.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.flgrGeburtstag.Location = New System.Drawing.Point(10, 80)
        Me.flgrGeburtstag.Name = "flgrGeburtstag"
        Me.flgrGeburtstag.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.flgrGeburtstag.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flgrGeburtstag.Size = New System.Drawing.Size(260, 68)
        Me.flgrGeburtstag.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Border:Flat,1,Window,Horizontal;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{Bac" & _
        "kColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.flgrGeburtstag.TabIndex = 16
        '
        'labGeburtstagZahl
        '
        Me.labGeburtstagZahl.Location = New System.Drawing.Point(77, 56)
        Me.labGeburtstagZahl.Name = "labGeburtstagZahl"
        Me.labGeburtstagZahl.Size = New System.Drawing.Size(24, 16)
        Me.labGeburtstagZahl.TabIndex = 17
        Me.labGeburtstagZahl.Text = "(0)"
        '
        'frmTagesInfo
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.butOK
        Me.ClientSize = New System.Drawing.Size(572, 201)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.labGeburtstagZahl, Me.flgrGeburtstag, Me.labNachschreiberZahl, Me.flgrNachschreiber, Me.chkTagesInfo, Me.labNachschreiber, Me.labGeburtstage, Me.labGruss, Me.butOK})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTagesInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LehreNotenKalender - Tages-Info"
        CType(Me.flgrNachschreiber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flgrGeburtstag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
