''' <summary>
''' Keeps the user's default and current region and country in shared properties, loads and stores
''' the region in the user's "Rozpoznawcza" row, and fills combo boxes from region lists built from
''' the "Ferien" table. BundeslandCollection fills those lists, so it has to run before Landlesen or
''' either CboBoxFuellen. Until then every region maps to Deutschland, and the region boxes stay
''' empty. lesen or Speichern set the default region, and Landlesen then derives the country from
''' it. CboColor repeats a color dialog until it gets a light enough color. DatumRahmen places four
''' picture boxes as a frame around a grid cell, using a six-character position code kept in one
''' grid cell.
''' </summary>
Public Class Bundesland

    ''' <summary>
    ''' Every region from the current school year's Ferien rows, in row order, duplicates included.
    ''' Nothing in this class clears the three lists, so each BundeslandCollection call appends its
    ''' rows again.
    ''' </summary>
    Shared alstBundeslandCollection As New ArrayList
    ''' <summary>
    ''' Regions whose Land column equals "Österreich", compared case-insensitively; the Schweiz list
    ''' below is built the same way.
    ''' </summary>
    Shared alstAustriaBundeslandCollection As New ArrayList
    Shared alstSchweizBundeslandCollection As New ArrayList


    ''' <summary>
    ''' Returns True only when a row for the user exists and its Bundesland value passes
    ''' DataRowNotNull. Otherwise it falls back to Berlin/Deutschland and returns False. On success
    ''' the country properties are left as they were; Landlesen derives them.
    ''' </summary>
    Shared Function lesen() As Boolean

        ' Doubling single quotes keeps the Select filter a valid string literal, e.g. O'Neil
        ' becomes 'O''Neil'.
        Dim strbed As String = "Benutzer='" + Replace(Passwort.Benutzernamen, "'", "''") + "'"
        Dim dw As DataRow()

        dw = dsLehrerkalender.Tables("Rozpoznawcza").Select(strbed)
        If dw.Length = 0 Then
            NameAktuell = "Berlin"
            Grundeistellung = NameAktuell
            LandNameAktuell = "Deutschland"
            LandGrundeistellung = LandNameAktuell
            Return False
        Else
            ' Only the first matching row is read, even when several rows match.
            If DataRowNotNull(dw(0), "Bundesland", Nothing, Nothing, Nothing, Nothing) Then
                NameAktuell = CStr(dw(0).Item("Bundesland"))
                Grundeistellung = NameAktuell
                Return True
            Else
                NameAktuell = "Berlin"
                Grundeistellung = NameAktuell
                LandNameAktuell = "Deutschland"
                LandGrundeistellung = LandNameAktuell
                Return False
            End If
        End If

    End Function
    ''' <summary>
    ''' Maps NameAktuell to a country by list membership: Austria is checked first, then
    ''' Switzerland, and anything else counts as Deutschland. It sets both the current and the
    ''' default country.
    ''' </summary>
    Shared Function Landlesen() As Boolean

        ' IndexOf matches exactly and case-sensitively, unlike the ToLower comparison used to
        ' build the lists.
        If alstAustriaBundeslandCollection.IndexOf(NameAktuell) >= 0 Then
            LandNameAktuell = "Österreich"
            LandGrundeistellung = LandNameAktuell
        Else
            If alstSchweizBundeslandCollection.IndexOf(NameAktuell) >= 0 Then
                LandNameAktuell = "Schweiz"
                LandGrundeistellung = LandNameAktuell
            Else
                LandNameAktuell = "Deutschland"
                LandGrundeistellung = LandNameAktuell
            End If
        End If

    End Function
    ''' <summary>
    ''' Writes the region only when exactly one user row matches. With zero or several matching rows
    ''' it returns False and leaves NameAktuell unchanged.
    ''' </summary>
    Shared Function Speichern(ByVal strBundesland As String) As Boolean

        ' Comparing a String to Nothing is also true for "", and Or does not short-circuit, so
        ' IsBlank is called even for Nothing.
        If strBundesland = Nothing Or IsBlank(strBundesland) Then Return False

        Dim strbed As String = "Benutzer='" + Replace(Passwort.Benutzernamen, "'", "''") + "'"
        Dim dw As DataRow()

        dw = dsLehrerkalender.Tables("Rozpoznawcza").Select(strbed)
        If dw.Length = 1 Then
            NameAktuell = strBundesland
            Grundeistellung = NameAktuell
            dw(0).Item("Bundesland") = NameAktuell
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Selects the Ferien rows whose Jahr text equals the year in which the school year containing
    ''' datHeute begins. It returns the full list, or Nothing when no row matches, and in that case
    ''' the lists stay as they were.
    ''' </summary>
    Shared Function BundeslandCollection() As ArrayList

        Dim strSchuljahresPlanlesen As String = "Ferien"

        Dim datSchuljahrBegin As Date
        datSchuljahrBegin = Schuljahr.Begin(datHeute)

        Dim strZur_Bedingungfilter As String = "Jahr='" + CStr(datSchuljahrBegin.Year) + "'"
        Dim rowFerien() As DataRow = dsLehrerkalender.Tables(strSchuljahresPlanlesen).Select(strZur_Bedingungfilter)
        Dim I As Integer
        If rowFerien.Length = 0 Then
        Else
            For I = 0 To rowFerien.Length - 1
                ' Every row goes into the full list (below), whatever its country. Only Austria
                ' and Switzerland get lists of their own.
                If CStr(rowFerien(I).Item("Land")).ToLower = "Österreich".ToLower Then
                    alstAustriaBundeslandCollection.Add(rowFerien(I).Item("Bundesland"))
                End If
                If CStr(rowFerien(I).Item("Land")).ToLower = "Schweiz".ToLower Then
                    alstSchweizBundeslandCollection.Add(rowFerien(I).Item("Bundesland"))
                End If

                alstBundeslandCollection.Add(rowFerien(I).Item("Bundesland"))
            Next
            Return alstBundeslandCollection
        End If
    End Function
    ''' <summary>
    ''' Fills only an empty box; a box that already has items is left untouched. The name test for
    ''' "cbobundeslandgein" must come before "bundes" because the first name also contains the
    ''' second. Names containing neither get the three country names.
    ''' </summary>
    Shared Sub CboBoxFuellen(ByVal cboBox1 As ComboBox)
        ' Der ComboBox wird aufgefüllt
        Dim strBundesland As String
        Dim I As Integer
        If cboBox1.Items.Count > 0 Then
        ElseIf cboBox1.Name.ToLower.IndexOf("cbobundeslandgein") >= 0 Then

            For Each strBundesland In alstBundeslandCollection
                cboBox1.Items.Add(strBundesland)
            Next
        ElseIf cboBox1.Name.ToLower.IndexOf("bundes") >= 0 Then

            I = 0

            For Each strBundesland In alstBundeslandCollection
                ' German regions have no list of their own; a region counts as German when it is
                ' in neither the Austria nor the Switzerland list.
                If alstAustriaBundeslandCollection.IndexOf(strBundesland) < 0 And alstSchweizBundeslandCollection.IndexOf(strBundesland) < 0 Then
                    cboBox1.Items.Add(strBundesland)
                End If
            Next
        Else
            cboBox1.Items.Add("Deutschland")
            cboBox1.Items.Add("Österreich")
            cboBox1.Items.Add("Schweiz")
        End If
    End Sub
    ''' <summary>
    ''' Always clears cboBox1 first. A region box is then filtered by the country text in cboBox2,
    ''' case-insensitively. If that text matches none of the three countries, the box stays empty.
    ''' </summary>
    Shared Sub CboBoxFuellen(ByRef cboBox1 As ComboBox, ByVal cboBox2 As ComboBox, ByVal ToolBarButtonKalenderPushed As Boolean)
        ' Der ComboBox wird aufgefüllt
        cboBox1.Items.Clear()

        Dim strBundesland As String
        If cboBox1.Name.ToLower.IndexOf("cbobundeslandgein") >= 0 Then

            For Each strBundesland In alstBundeslandCollection
                cboBox1.Items.Add(strBundesland)
            Next
        ElseIf cboBox1.Name.ToLower.IndexOf("bundes") >= 0 Then

            For Each strBundesland In alstBundeslandCollection
                If cboBox2.Text.ToLower = "Schweiz".ToLower Then
                    If alstSchweizBundeslandCollection.IndexOf(strBundesland) >= 0 Then
                        cboBox1.Items.Add(strBundesland)
                    End If
                    ' The default text is set inside the loop, so it is applied only when at least
                    ' one region exists. It is set whether or not that name is among the added
                    ' items.
                    If ToolBarButtonKalenderPushed Then cboBox1.Text = "Zürich Mittelschule"
                ElseIf cboBox2.Text.ToLower = "Deutschland".ToLower Then
                    If alstAustriaBundeslandCollection.IndexOf(strBundesland) < 0 And alstSchweizBundeslandCollection.IndexOf(strBundesland) < 0 Then
                        cboBox1.Items.Add(strBundesland)
                    End If
                    If ToolBarButtonKalenderPushed Then cboBox1.Text = "Berlin"
                ElseIf cboBox2.Text.ToLower = "Österreich".ToLower Then
                    If alstAustriaBundeslandCollection.IndexOf(strBundesland) >= 0 Then
                        cboBox1.Items.Add(strBundesland)
                    End If
                    If ToolBarButtonKalenderPushed Then cboBox1.Text = "Wien"
                End If
            Next
        Else
            cboBox1.Items.Add("Deutschland")
            cboBox1.Items.Add("Österreich")
            cboBox1.Items.Add("Schweiz")
        End If
    End Sub
    ''' <summary>
    ''' Resets the current region to the default, undoing any NameChange.
    ''' </summary>
    Shared Sub BenutzerBundesland()
        NameAktuell = Grundeistellung
    End Sub
    ''' <summary>
    ''' Changes only the current region; the default and the country are not touched.
    ''' </summary>
    Shared Sub NameChange(ByVal NewName As String)
        NameAktuell = NewName
    End Sub
    ''' <summary>
    ''' The status bar shows the default region while the combo box shows the current one.
    ''' </summary>
    Shared Sub Aendern(ByVal StatusBarPanelRight As StatusBarPanel, ByVal cboBundesland As ComboBox)
        StatusBarPanelRight.Text = Grundeistellung
        cboBundesland.Text = NameAktuell
    End Sub
    ''' <summary>
    ''' Copies the current country into the combo box and picks a toolbar image per country. An
    ''' unknown country keeps the button's previous image.
    ''' </summary>
    Shared Sub icon(ByVal cboLand As ComboBox, ByVal ToolBarButtonKalender As ToolBarButton)
        cboLand.Text = Bundesland.LandNameAktuell
        If cboLand.Text = "Deutschland" Then
            ToolBarButtonKalender.ImageIndex = 10
        ElseIf cboLand.Text = "Österreich" Then
            ToolBarButtonKalender.ImageIndex = 16
        ElseIf cboLand.Text = "Schweiz" Then
            ToolBarButtonKalender.ImageIndex = 17
        End If
    End Sub

    ''' <summary>
    ''' Default region, set by lesen and Speichern; _BundeslandAktuell below holds the working
    ''' region that NameChange can move away from it.
    ''' </summary>
    Private Shared _BundeslandGrundeistellung As String
    Shared Property Grundeistellung() As String
        Get
            Return _BundeslandGrundeistellung
        End Get
        Set(ByVal Value As String)
            _BundeslandGrundeistellung = Value
        End Set
    End Property
    Private Shared _BundeslandAktuell As String
    Shared Property NameAktuell() As String
        Get
            Return _BundeslandAktuell
        End Get
        Set(ByVal Value As String)
            _BundeslandAktuell = Value
        End Set
    End Property
    Private Shared _LandAktuell As String
    Shared Property LandNameAktuell() As String
        Get
            Return _LandAktuell
        End Get
        Set(ByVal Value As String)
            _LandAktuell = Value
        End Set
    End Property
    Private Shared _LandGrundeistellung As String
    Shared Property LandGrundeistellung() As String
        'Für Die Grundeistellung von Land
        Get
            Return _LandGrundeistellung
        End Get
        Set(ByVal Value As String)
            _LandGrundeistellung = Value
        End Set
    End Property
End Class
Public Class CboColor

    ''' <summary>
    ''' Opens the dialog at the color from Stunden.Farbe.VonPlanHollen and repeats it until the
    ''' chosen color's brightness exceeds 0.499. The dialog result is ignored, so Cancel with a dark
    ''' color reopens the dialog, and each retry starts again from the initial color.
    ''' </summary>
    Overloads Shared Function Waehlen(ByVal flgrFlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal ColorDialogStunden As ColorDialog) As Color

        Dim clrFarbe As Color
        clrFarbe = Stunden.Farbe.VonPlanHollen(flgrFlexGrid)
        Dim TextFarbe As Color
        Do
            ColorDialogStunden.Color = clrFarbe
            ColorDialogStunden.ShowDialog()
            TextFarbe = ColorDialogStunden.Color
            ' GetBrightness runs from 0 to 1. The dialog's luminance scale runs from 0 to 240, so
            ' the 120 in the message is the same midpoint as this threshold.
            If TextFarbe.GetBrightness() <= 0.499 Then
                MessageBox.Show("Die gewählte Farbe ist zu dunkel, " & Environment.NewLine & Environment.NewLine & "bitte den Helligkeitswert ab 120 wählen," & Environment.NewLine & Environment.NewLine & " oder" & Environment.NewLine & Environment.NewLine & " eine andere Farbe wählen.", "PC-Lehrerkalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            TextFarbe = ColorDialogStunden.Color
        Loop Until TextFarbe.GetBrightness > 0.499

        Return ColorDialogStunden.Color

    End Function
End Class
Public Class DatumRahmen

    ''' <summary>
    ''' strHeute is the code from RowColPut: a column in the first three characters and a row in the
    ''' last three. For flgrJahresplan, "5    3" gives left 38+24*5=158 and top 34+24*3=106. The
    ''' right piece then sits at 158+24-2=180 and the bottom piece at 106+24-2=128.
    ''' </summary>
    Shared Sub Rahmen(ByRef imgLinks As PictureBox, ByRef imgOben As PictureBox, ByRef imgRechts As PictureBox, ByRef imgUnten As PictureBox, ByVal lblHeuteBack As Label, ByVal strHeute As String, Optional ByVal strForm As String = "flgrJahresplan")

        'strForm: flgrJahresplan oder 
        '         flgrEntReHierOriginal
        '         flgrDatumsauswahl

        imgLinks.Visible = False
        imgUnten.Visible = False
        imgOben.Visible = False
        imgRechts.Visible = False

        Dim intMonatslaengeStandard As Integer      'Spaltenziehung der Monat-Nummer
        Dim intMonatslaenge As Integer
        Dim intVerschiebungMonatlaenge As Integer
        Dim intZehnteltaegeszahlStandard As Integer
        Dim intZehnteltaegeszahl As Integer    'Tagesziehung der Tagesnummer

        Dim intVerschiebungTage As Integer

        ' A Nothing or empty code leaves all four pieces hidden and the label unchanged.
        If strHeute = Nothing Then
        Else
            If strForm = "flgrJahresplan" Then
                intVerschiebungMonatlaenge = 38
                intZehnteltaegeszahlStandard = 34
                intMonatslaengeStandard = 24
                intVerschiebungTage = 24
            Else
                intVerschiebungMonatlaenge = 38
                intZehnteltaegeszahlStandard = 19
                intMonatslaengeStandard = 105
                intVerschiebungTage = 17
            End If
            ' "0    0" means today was not located. The offsets then stay 0, so the hidden pieces
            ' move to the origin and the label turns red instead.
            If CInt(Left(strHeute, 3)) = 0 And CInt(Right(strHeute, 3)) = 0 Then
            Else
                intMonatslaenge = intVerschiebungMonatlaenge + intMonatslaengeStandard * CInt(Left(strHeute, 3))
                intZehnteltaegeszahl = intZehnteltaegeszahlStandard + intVerschiebungTage * CInt(Right(strHeute, 3))
            End If
            imgLinks.Left = intMonatslaenge
            imgOben.Left = intMonatslaenge
            imgRechts.Left = intMonatslaenge + intMonatslaengeStandard - 2
            imgUnten.Left = intMonatslaenge
            imgLinks.Top = intZehnteltaegeszahl
            imgOben.Top = intZehnteltaegeszahl
            imgRechts.Top = intZehnteltaegeszahl
            imgUnten.Top = intZehnteltaegeszahl + intVerschiebungTage - 2
            If CInt(Left(strHeute, 3)) = 0 And CInt(Right(strHeute, 3)) = 0 Then
                ' Comparing OLE values compares RGB only, so a named Red and an unnamed red with
                ' the same RGB count as equal.
                If ColorTranslator.ToOle(lblHeuteBack.BackColor).ToString <> ColorTranslator.ToOle(Color.Red).ToString Then
                    lblHeuteBack.Visible = True
                    lblHeuteBack.BackColor = System.Drawing.Color.Red
                End If
            Else
                imgLinks.Visible = True
                imgUnten.Visible = True
                imgOben.Visible = True
                imgRechts.Visible = True
                lblHeuteBack.BackColor = System.Drawing.Color.Blue
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the cell (intRowStandard, intColStandard) as storage; omitted optionals are 0, so that
    ''' cell is (0,0). A date equal to today writes its zero-based column and row. Any other date
    ''' writes "0    0", but only into an empty cell, so a stored position for today is not
    ''' overwritten.
    ''' </summary>
    Shared Sub RowColPut(ByVal flgrC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal datRowCalDate As Date, ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal intRowStandard As Integer = Nothing, Optional ByVal intColStandard As Integer = Nothing)

        Dim strRowCol As String
        Dim strCol As String
        Dim strRow As String

        ' Date equality includes the time of day, so a cell date with a different time does not
        ' count as today.
        If datRowCalDate = datHeute Then
            strCol = CStr(intCol - 1).PadRight(3, Convert.ToChar(" "))
            strRow = CStr(intRow - 1).PadLeft(3, Convert.ToChar(" "))
            strRowCol = CStr(intCol - 1).PadRight(3, Convert.ToChar(" ")) + CStr(intRow - 1).PadLeft(3, Convert.ToChar(" "))
            flgrC1FlexGrid.Item(intRowStandard, intColStandard) = strRowCol
        Else
            If CStr(flgrC1FlexGrid.Item(intRowStandard, intColStandard)) = Nothing Then
                strCol = CStr(0).PadRight(3, Convert.ToChar(" "))
                strRow = CStr(0).PadLeft(3, Convert.ToChar(" "))
                strRowCol = CStr(0).PadRight(3, Convert.ToChar(" ")) + CStr(0).PadLeft(3, Convert.ToChar(" "))
                flgrC1FlexGrid.Item(intRowStandard, intColStandard) = strRowCol
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the stored code that Rahmen expects as strHeute; an empty cell gives Nothing or "",
    ''' and Rahmen then shows no frame.
    ''' </summary>
    Shared Function RowColGet(ByVal flgrC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, Optional ByVal intRowStandard As Integer = Nothing, Optional ByVal intColStandard As Integer = Nothing) As String
        Dim strRowCol As String
        strRowCol = CStr(flgrC1FlexGrid.Item(intRowStandard, intColStandard))
        Return strRowCol
    End Function
    ''' <summary>
    ''' Day and month names follow the current culture; the extra spaces come from the pattern
    ''' itself.
    ''' </summary>
    Shared Sub RahmenHeute(ByVal lblHeute As Label)
        lblHeute.Text = datHeute.ToString("dddd ,    dd.  MMMM   yyyy")
    End Sub
    ''' <summary>
    ''' Uses the flgrJahresplan geometry of Rahmen, but finds the cell through MoveYX and subtracts
    ''' 1 from each position. With MoveColX 6 and MoveRowY 4 it gives left 158 and top 106. The left
    ''' piece stays hidden, and the top piece starts at the right edge.
    ''' </summary>
    Shared Sub ZickZack(ByRef imgLinks As PictureBox, ByRef imgOben As PictureBox, ByRef imgRechts As PictureBox, ByRef imgUnten As PictureBox, ByVal flgrC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid)

        imgLinks.Visible = False
        imgUnten.Visible = False
        imgOben.Visible = False
        imgRechts.Visible = False

        Dim intVerschiebungMonatlaenge As Integer
        Dim intMonatslaengeStandard As Integer          'Spaltenziehung der Monat-Nummer
        Dim intMonatslaenge As Integer
        Dim intVerschiebungTage As Integer
        Dim intZehnteltaegeszahlStandard As Integer
        Dim intZehnteltaegeszahl As Integer             'Tagesziehung der Tagesnummer

        intVerschiebungMonatlaenge = 38
        intZehnteltaegeszahlStandard = 34
        intMonatslaengeStandard = 24
        intVerschiebungTage = 24

        Dim MoveRowY As Integer
        Dim MoveColX As Integer

        '1. MoveYX
        MoveYX(flgrC1FlexGrid, Schuljahr.Halbjahr(datAktuellertag), MoveRowY, MoveColX)

        '2. Formel

        intMonatslaenge = intVerschiebungMonatlaenge + intMonatslaengeStandard * (MoveColX - 1)
        ' If MoveYX finds nothing, both positions stay 0, giving left 38-24=14 and top 34-24=10,
        ' and the pieces are still shown there.
        intZehnteltaegeszahl = intZehnteltaegeszahlStandard + intVerschiebungTage * (MoveRowY - 1)

        imgLinks.Left = intMonatslaenge
        imgOben.Left = intMonatslaenge + intMonatslaengeStandard - 2
        imgRechts.Left = intMonatslaenge + intMonatslaengeStandard - 2
        imgUnten.Left = intMonatslaenge
        imgLinks.Top = intZehnteltaegeszahl
        imgOben.Top = intZehnteltaegeszahl
        imgRechts.Top = intZehnteltaegeszahl
        imgUnten.Top = intZehnteltaegeszahl + intVerschiebungTage - 2

        imgLinks.Visible = False
        imgUnten.Visible = True
        imgOben.Visible = True
        imgRechts.Visible = True

    End Sub
    ''' <summary>
    ''' Takes the first row whose column 39 holds a date in the same month, ignoring the year. It
    ''' then finds the column whose value equals the day. If no column matches, MoveColX keeps the
    ''' caller's value.
    ''' </summary>
    Shared Sub MoveYX(ByVal flgrC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal RowCalDate As Date, ByRef MoveRowY As Integer, ByRef MoveColX As Integer)

        Dim X As Integer
        Dim I As Integer
        For I = 1 To (flgrC1FlexGrid.Rows.Count - 1)
            If CDate(flgrC1FlexGrid(I, 39)).Month = RowCalDate.Month Then
                MoveRowY = I
                For X = 1 To flgrC1FlexGrid.Cols.Count - 1
                    If CInt(flgrC1FlexGrid(I, X)) = RowCalDate.Day Then
                        MoveColX = X
                        ' This Exit For leaves only the column loop; the Exit For below ends the
                        ' row scan after the first month match.
                        Exit For
                    End If
                Next
                Exit For
            End If
        Next

    End Sub
End Class
