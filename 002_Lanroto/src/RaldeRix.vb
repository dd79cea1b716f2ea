''' <summary>
''' All members are Shared and the class keeps no fields, so no state carries over between calls.
''' </summary>
Public Class RaldeRix

    ''' <summary>
    ''' Only the characters are checked, not their order, so a minus sign may stand anywhere. An
    ''' empty string returns True. The argument must not be Nothing, because Length is read
    ''' directly.
    ''' </summary>
    Public Shared Function IsInteger(ByVal strInteger As String) As Boolean

        Dim strMoeglich As String
        Dim iLaufI As Integer

        strMoeglich = "-" & "0123456789"

        For iLaufI = 0 To strInteger.Length - 1
            If strMoeglich.IndexOf(strInteger.Chars(iLaufI)) = -1 Then Return False
        Next

        Return True

    End Function

    ''' <summary>
    ''' Testet ob die in ncpZahl eingegebene int32 Zahl eine Gerade ist.
    ''' Ist für inteten der erzewungenen VG und RG interessant.
    ''' </summary>
    ''' <returns>True, wenn Ganzzahlig teilbar, sonst False </returns>
    ''' <history>
    '''   20.03.2005 Neu erstellt
    ''' </history>
    Public Shared Function IsGerade(ByVal Zahl As Int32) As Boolean

        ' The 0.1 stops CInt from rounding a half upward. For 7: 3.5 - 0.1 = 3.4, CInt gives 3,
        ' and 7 > 6, so False. Without it, CInt(3.5) rounds to the even 4 and 7 would count as
        ' even. For 4: 1.9 becomes 2, and 4 > 4 is False, so True.
        If Zahl > 2 * CInt((Zahl / 2) - 0.1) Then
            Return False
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' Testen ob in der DataRowDaten, Datum und VG nicht NULL ist,
    ''' d.h. hat einen Inhalt.
    ''' </summary>
    ''' <param name="DataRowZeile">DataRow</param>
    ''' <param name="Feldname1">Maximal 5 Felder zu testen.</param>
    ''' <param name="Feldname2">VB kann das noch nicht mit ParamArray</param>
    ''' <returns>True wenn ALLE mit Inhalt</returns>
    ''' <history>
    ''' 21.09.2008 ArgumentNullException Feldname1 nicht eingegeben
    ''' </history>
    Public Shared Function DataRowNotNull(ByVal DataRowZeile As DataRow _
                                        , ByVal Feldname1 As String _
                                        , Optional ByVal Feldname2 As String = Nothing _
                                        , Optional ByVal Feldname3 As String = Nothing _
                                        , Optional ByVal Feldname4 As String = Nothing _
                                        , Optional ByVal Feldname5 As String = Nothing) As Boolean

        ''ArgumentNullException abfangen
        If Feldname1 = Nothing Then Return False

        ' An empty name equals Nothing in VB string comparison. Names are read left to right, the
        ' first empty one ends the list, and any later names are ignored. And does not
        ' short-circuit, so IsNull runs for every given name, and an unknown column name throws.
        If Not DataRowZeile.IsNull(Feldname1) And Feldname2 = Nothing Then
            Return True
        ElseIf Feldname2 = Nothing Then
            Return False
        End If
        If Not DataRowZeile.IsNull(Feldname1) And Not DataRowZeile.IsNull(Feldname2) And Feldname3 = Nothing Then
            Return True
        ElseIf Feldname3 = Nothing Then
            Return False
        End If
        If Not DataRowZeile.IsNull(Feldname1) And Not DataRowZeile.IsNull(Feldname2) And Not DataRowZeile.IsNull(Feldname3) And Feldname4 = Nothing Then
            Return True
        ElseIf Feldname4 = Nothing Then
            Return False
        End If
        If Not DataRowZeile.IsNull(Feldname1) And Not DataRowZeile.IsNull(Feldname2) And Not DataRowZeile.IsNull(Feldname3) And Not DataRowZeile.IsNull(Feldname4) And Feldname5 = Nothing Then
            Return True
        ElseIf Feldname5 = Nothing Then
            Return False
        End If
        If Not DataRowZeile.IsNull(Feldname1) And Not DataRowZeile.IsNull(Feldname2) And Not DataRowZeile.IsNull(Feldname3) And Not DataRowZeile.IsNull(Feldname4) And Not DataRowZeile.IsNull(Feldname5) Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Einen Text mit 'Environment.Newline' in einzelne Zeilentexte aufteilen.
    ''' </summary>
    ''' <param name="Text">Text mit 'Environment.Newline'</param>
    ''' <param name="alstEnvironmentNewLine">ArraiList gefüllt mit den einzelnen Zeilentexten</param>
    ''' <history>
    ''' 29.01.2008 Neu erstellt
    ''' </history>
    Public Shared Sub TextMitNewLineHollen(ByVal Text As String, ByRef alstEnvironmentNewLine As ArrayList)

        ' Lines are appended to the caller's list, which is not cleared here and must already
        ' exist.
        Dim dIntIndexOf1 As Integer = 0
        ' Holds the start index of each line break found, starting with slots 0 to 50 and grown
        ' when more breaks are found. Slot iLaufI - 1 is always the previous break.
        Dim dIntEnvironmentNewLine(50) As Integer
        Dim iLaufI As Integer = 0
        Dim intTextLength As Integer = 0
        Dim strNewText As String

        ' An empty string also equals Nothing, so the list stays unchanged for empty text.
        If Text = Nothing Then
            Exit Sub
        End If
        intTextLength = Text.Length
        If Text = Nothing Then
            Exit Sub
        End If

        ' Searching from index 2 means a break starting before index 2 is not found.
        dIntIndexOf1 = dIntIndexOf1 + 2
        If dIntIndexOf1 > Text.Length Then
            dIntIndexOf1 = Text.Length
        End If
        dIntIndexOf1 = Text.IndexOf(Environment.NewLine, dIntIndexOf1)

        dIntEnvironmentNewLine(iLaufI) = dIntIndexOf1
        If dIntIndexOf1 >= 0 Then
            dIntIndexOf1 = Text.IndexOf(Environment.NewLine, dIntIndexOf1)
        Else
            dIntIndexOf1 = Text.Length
        End If

        ' Mid is 1-based, so Mid(Text, 1, n) takes the n characters before the first break, or the
        ' whole text when no break was found.
        alstEnvironmentNewLine.Add(Mid(Text, 1, dIntIndexOf1))
        Do
            iLaufI = iLaufI + 1
            ' Steps over the line break (CR LF on Windows, LF on Mono). The clamp keeps
            ' the start index inside the text.
            dIntIndexOf1 = dIntIndexOf1 + Environment.NewLine.Length
            If dIntIndexOf1 > Text.Length Then
                dIntIndexOf1 = Text.Length
            End If

            dIntIndexOf1 = Text.IndexOf(Environment.NewLine, dIntIndexOf1)
            If dIntIndexOf1 <= 0 Then
                Exit Do
            Else
                If iLaufI > dIntEnvironmentNewLine.GetUpperBound(0) Then
                    ReDim Preserve dIntEnvironmentNewLine(iLaufI * 2)
                End If
                dIntEnvironmentNewLine(iLaufI) = dIntIndexOf1
                ' The start is the previous break + its length + 1 for Mid's 1-based index. The
                ' length is the gap minus the break characters. For "ab", CrLf, "cd", CrLf,
                ' "ef" the breaks are at 2 and 6, giving Mid(Text, 5, 2) = "cd".
                alstEnvironmentNewLine.Add(Mid(Text, dIntEnvironmentNewLine(iLaufI - 1) + Environment.NewLine.Length + 1, dIntEnvironmentNewLine(iLaufI) - dIntEnvironmentNewLine(iLaufI - 1) - Environment.NewLine.Length))
            End If

        Loop While dIntIndexOf1 > 0

        If dIntEnvironmentNewLine(0) >= 0 Then
            ' Takes the text after the last break. In the example, Mid(Text, 9) gives "ef".
            alstEnvironmentNewLine.Add(Mid(Text, dIntEnvironmentNewLine(iLaufI - 1) + Environment.NewLine.Length + 1))
        End If

        For Each strNewText In alstEnvironmentNewLine
        Next

    End Sub

    ''' <summary>
    ''' Das Maximum von zwei Decimalzahlen als Decimal zurückliefern.
    ''' </summary>
    ''' <param name="Arg1">Decimal</param>
    ''' <param name="Arg2">Decimal</param>
    ''' <returns>Das Maximum von zwei Decimalzahlen als Decimal</returns>
    ''' <history>
    ''' 14.01.2008 Neu erstellt
    ''' </history>
    Public Shared Function Max2Value(ByVal Arg1 As Decimal, ByVal Arg2 As Decimal) As Decimal

        If Arg1 > Arg2 Then
            Return Arg1
        ElseIf Arg2 > Arg1 Then
            Return Arg2
        ElseIf Arg1 = Arg2 Then
            Return Arg1
        End If

    End Function

    ''' <summary>
    ''' Testen ob in der Zeichen vom String leer sind
    ''' </summary>
    ''' <param name="strString">String</param>
    ''' <returns>False wenn nicht alles Zeichen </returns>
    ''' <history>
    ''' 23.07.2004
    ''' 18.04.2006 leerer String ist kein Blank, sonst TInput.isblank
    ''' 04.02.2008 Ev auch mit Abbruchzeichen darstellen
    ''' </history>
    Public Shared Function IsBlank(ByVal strString As String) As Boolean


        ' Nothing and the empty string both return False. Only the space character counts as
        ' blank; tabs and line breaks do not.
        If strString = Nothing Then
            Return False
        End If

        If strString.Length < 1 Then
            Return False
        End If

        For iLaufI As Integer = 0 To strString.Length - 1

            If strString.Chars(iLaufI) <> " " Then Return False

        Next

        Return True

    End Function

    ''' <summary>
    ''' Ersten Buchsatben eines Strings groß schreiben
    ''' </summary>
    ''' <param name="strToBeginUpper">Eingabestring</param>
    ''' <returns>Ausgabestring</returns>
    ''' <history>
    '''   18.05.2005
    ''' </history>
    Public Shared Function ToBeginUpper(ByVal strToBeginUpper As String) As String

        Dim dStr As String
        ' The text needs at least one character, since Substring(0, 1) is read directly. ToUpper
        ' uses the current culture.
        dStr = strToBeginUpper.Substring(0, 1).ToUpper() + strToBeginUpper.Remove(0, 1)
        Return dStr

    End Function

    '''<summary>Wenn im Combobox kein Text eingegeben wurde, Text auf den aktuellen Stand zurücksetzen, sonst so belassen.</summary>
    ''' <history>
    ''' 25.10.2006 erstellt
    ''' </history>
    Public Shared Sub cboTextUnchanged(ByVal cboUnchanged As ComboBox, ByVal TextAktuell As String)

        Dim intI As Integer

        ' Empty or space-only text is first reset to TextAktuell.
        If cboUnchanged.Text = Nothing Or IsBlank(cboUnchanged.Text) Then cboUnchanged.Text = TextAktuell


        ' The text is kept only when it equals an item exactly. Any other typed text is replaced
        ' by TextAktuell.
        For intI = 0 To cboUnchanged.Items.Count - 1

            If CStr(cboUnchanged.Items(intI)) = cboUnchanged.Text Then

                Exit Sub

            End If

        Next intI

        cboUnchanged.Text = TextAktuell

        Exit Sub

    End Sub

    ''' <summary>Hexadezimalen Wert in Long umwandeln</summary>
    ''' <param name="strHex">Übergabeparameter String</param>
    ''' <returns>Rückgabewert</returns>
    ''' <history>
    ''' 27.06.2006 Erstellt
    ''' 25.01.2008 0xF000001F F000001F ergibt immer 3'758'096'383, code positiv aufbauen
    ''' </history>
    Public Shared Function HexWertToLong(ByVal strHex As String) As Long

        Dim iLaufI As Integer
        Dim lngExponent As Long
        Dim lngDezimal As Long
        Dim intExponent As Integer
        Dim strHexMoeglich As String

        strHexMoeglich = "0123456789" & _
                         "ABCDEF"

        intExponent = 0

        ' -1 marks every rejected input: Nothing or empty, more than eight characters, eight
        ' characters starting and ending with F, or any character outside 0-9 and uppercase A-F.
        ' Lowercase letters are rejected.
        If strHex = Nothing Then Return -1
        If strHex.Length > 8 Then Return -1
        If strHex.Length = 8 Then
            ''Negativeinteger
            If strHex.Chars(0) = "F" And strHex.Chars(7) = "F" Then
                Return -1
            End If
        End If

        For iLaufI = (strHex.Length - 1) To 0 Step -1

            ' The length limit keeps the exponent at 7 or below, and 16^7 = 268,435,456 still fits
            ' CInt.
            lngExponent = CInt(16 ^ intExponent)

            If strHexMoeglich.IndexOf(strHex.Chars(iLaufI)) < 0 Then
                Return -1
            End If

            ' A character's position in strHexMoeglich is its digit value. The sum is built in
            ' Long, so it never turns negative. "1F" gives 15*1 + 1*16 = 31.
            lngDezimal = lngDezimal + strHexMoeglich.IndexOf(strHex.Chars(iLaufI)) * lngExponent

            intExponent = intExponent + 1
        Next

        Return lngDezimal

    End Function

    ''' <summary>ASCII Code in Text umwandeln, erster Ocet von lngAscii steht im Text zuerst.</summary>
    ''' <param name="strAscii">Eingabestrin für Zeichenumwandlung</param>
    ''' <returns>Ausgabestrin der Zeichenumwandlung</returns>
    ''' <history>
    ''' 27.06.2006 Erstellt
    ''' 24.01.2008 Allgemein gehalten
    ''' </history>
    Public Shared Function asciiLongToChar(ByVal strAscii As String) As String

        Dim chrChar As Char
        Dim intZaehler As Integer
        Dim strAsciiCode As String
        Dim strText As String

        If strAscii = Nothing Then Return Nothing

        ' Reads decimal codes two digits at a time, so each code must have exactly two digits.
        ' "6566" gives "AB". A trailing odd digit is dropped.
        For Each chrChar In strAscii

            'Funktion
            intZaehler = intZaehler + 1
            strAsciiCode = strAsciiCode & chrChar
            If intZaehler = 2 Then
                strText = strText & ChrW(CInt(strAsciiCode))
                intZaehler = 0
                strAsciiCode = Nothing
            End If
        Next
        Return strText

    End Function

    ''' <summary>
    ''' String in Ascii Code umwandeln, erster Ocet von lngAscii steht im Text zuerst.
    ''' Character auf Ascii Code
    ''' </summary>
    ''' <param name="strChar">Eingabestrin für Zeichenumwandlung</param>
    ''' <returns>Ausgabestrin der Zeichenumwandlung</returns>
    ''' <history>
    ''' 27.06.2006 Erstellt
    ''' 24.01.2008 Allgemein gehalten
    ''' </history>
    Public Shared Function StringToAscii(ByVal strChar As String) As String

        Dim chrChar As Char
        Dim intAsciiCode As Integer
        Dim strText As String

        If strChar = Nothing Then Return Nothing

        ' Codes are joined without separators, so "AB" gives "6566". Only two-digit codes can be
        ' split again by asciiLongToChar.
        For Each chrChar In strChar
            'Funktion
            intAsciiCode = AscW(chrChar)
            strText = strText & intAsciiCode
        Next

        Return strText

    End Function

    Public Shared Function StringToAsciiP(ByVal strChar As String, ByVal intPlus As Int32) As String

        Dim chrChar As Char
        Dim intAsciiCode As Int32
        Dim strText As String

        If strChar = Nothing Then Return Nothing

        ' A shift outside 1 to 7 is replaced by 3.
        If intPlus > 7 Or intPlus < 1 Then
            intPlus = 3
        End If

        For Each chrChar In strChar

            intAsciiCode = AscW(chrChar) + intPlus
            ' 58 follows the code of "9", which is 57. Codes pushed past it wrap back by 10 into
            ' the digit range. With intPlus 3, "7" (55) becomes 58 and then 48, "1" (49) becomes
            ' 52, and "F" (70) becomes 73. Digits and A-F therefore keep two-digit codes.
            If intAsciiCode >= 58 And intAsciiCode <= (58 + intPlus - 1) Then
                intAsciiCode = intAsciiCode - 10
            End If

            strText = strText & intAsciiCode

        Next

        Return strText

    End Function

    ''' <summary>ASCII Code in Text umwandeln, erster Ocet von strAscii steht im Text zuerst.
    ''' </summary>
    ''' <param name="strAscii">Eingabestrin für Zeichenumwandlung</param>
    ''' <returns>Ausgabestrin der Zeichenumwandlung</returns>
    ''' <history>
    ''' 27.06.2006 Erstellt
    ''' 24.01.2008 Allgemein gehalten
    ''' </history>
    Public Shared Function asciiLongToCharM(ByVal strAscii As String, ByVal intPlus As Int32) As String

        Dim chrChar As Char
        Dim intZaehler As Integer
        Dim intAsciiCode As Integer
        Dim strAsciiCode As String
        Dim strText As String

        If strAscii = Nothing Then Return Nothing

        For Each chrChar In strAscii

            'Funktion
            intZaehler = intZaehler + 1
            strAsciiCode = strAsciiCode & chrChar
            If intZaehler = 2 Then

                intAsciiCode = CInt(strAsciiCode)
                ' Reverses StringToAsciiP. Codes from 48 to 48 + intPlus - 1 are wrapped digits
                ' and get +10 before the shift is removed. With intPlus 3, 48 becomes 58 and then
                ' "7". intPlus is not clamped here, so it must be the value the encoder actually
                ' used.
                If intAsciiCode >= 48 And intAsciiCode <= (48 + intPlus - 1) Then
                    intAsciiCode = intAsciiCode + 10
                End If
                strText = strText & ChrW(intAsciiCode - intPlus)
                intZaehler = 0
                strAsciiCode = Nothing

            End If
        Next
        Return strText

    End Function

    ''' <summary>
    ''' 20.04.2006 Erstellt
    ''' 24.01.2008 HexWertToLong ist schuld!
    ''' </summary>
    ''' <remarks>Aus HexWertToLong entnommen</remarks>
    Public Shared Function IntegerInCode(ByVal HardwareVersionZahl As String, ByVal intPlus As Integer) As String

        Dim strHex As String
        Dim strState As String
        Dim strCode As String

        ' Only the last seven digits are used. 9,999,999 is 98967F, so a non-negative number gives
        ' at most six hex characters.
        If RaldeRix.IsInteger(HardwareVersionZahl) Then
            If HardwareVersionZahl.Length > 7 Then
                HardwareVersionZahl = HardwareVersionZahl.Remove(0, HardwareVersionZahl.Length - 7)
            End If
            strHex = Hex(HardwareVersionZahl)

        Else
            ' End stops the whole application at once.
            If ExternMessage.Extern.SystemID = False Then End
        End If

        ' Left-pads the hex text with zeros to six characters. With intPlus 3, "255" becomes FF,
        ' then 0000FF, then codes 51 51 51 51 73 73, which gives "3333II".
        For iZaehlI As Integer = strHex.Length To 5

            strHex = "0" & strHex

        Next

        strState = StringToAsciiP(strHex, intPlus)
        strCode = asciiLongToChar(strState)

        Return strCode

    End Function

    ''' <summary>
    ''' 24.04.2006 Erstellt
    ''' 24.01.2008 0xF000001F F000001F ergibt immer 3'758'096'383,Wer vertut sich denn da!
    ''' </summary>
    Public Shared Function CodeInInterger(ByVal strAsciiToChar As String, ByVal intPlus As Integer) As Long

        Dim lngInterger As Long
        Dim lngAsciiToChar As String

        ' Reverses IntegerInCode with the same intPlus. "3333II" gives 515151517373, then
        ' "0000FF", then 255. Text that does not decode to uppercase hex gives -1.
        lngAsciiToChar = StringToAscii(strAsciiToChar)
        strAsciiToChar = asciiLongToCharM(lngAsciiToChar, intPlus)

        lngInterger = HexWertToLong(strAsciiToChar)
        Return lngInterger

    End Function


    Public Shared Function CharOutCode(ByVal HardwareVersionZahl As String) As String

        Dim i As Integer
        Dim strCharMoeglich As String

        strCharMoeglich = "0123456789"

        If HardwareVersionZahl = Nothing Then Return Nothing

        ' Digits are collected from the last character backward, so their order is reversed:
        ' "a1b2" gives "21". Input that passes IsInteger is returned unchanged.
        If RaldeRix.IsInteger(HardwareVersionZahl) = False Then
            For i = HardwareVersionZahl.Length - 1 To 0 Step -1
                If strCharMoeglich.IndexOf(HardwareVersionZahl.Chars(i)) >= 0 Then
                    CharOutCode = CharOutCode & HardwareVersionZahl.Chars(i)
                End If
            Next
        Else
            CharOutCode = HardwareVersionZahl
        End If
        Return CharOutCode

    End Function

#Region " Datumformate austauschen "


    ''' <summary>
    ''' Mit Punkt trennen WWjjtt -> WW.jj.tt
    ''' </summary>
    ''' <param name="KundenNrDatum">Eingabedatum</param>
    ''' <returns>mit Punkten getrennte Datum</returns>
    ''' <history>
    ''' 10.07.2006 Erstellt
    ''' 02.05.2006 Abgeändert für strftime
    ''' </history>
    Public Shared Function PunktDatumIn(ByVal KundenNrDatum As String, ByVal intPunkt As Integer) As String

        ' intPunkt first serves as the decoding shift and later as the insert position. A negative
        ' result means the code could not be read.
        KundenNrDatum = CodeInInterger(KundenNrDatum, intPunkt)

        ''if lngdate <0 sorory
        If CInt(KundenNrDatum) < 0 Then Return Nothing

        ' Dots go before the last four and the last two digits, so a dropped leading zero is
        ' tolerated. "100706" gives "10.07.06", and "10706" gives "1.07.06".
        intPunkt = KundenNrDatum.Length - 4

        While intPunkt <= 5
            KundenNrDatum = KundenNrDatum.Insert(intPunkt, ".")
            intPunkt = intPunkt + 3
        End While

        Return KundenNrDatum

    End Function

    ''' <summary>WW.jj.tt -> WWjjtt</summary>
    ''' <param name="KundenNrDatum">Datum mit Punkt.</param>
    ''' <returns>Datum ohne Punkte.</returns>
    ''' <history>
    ''' 29.05.2006 Erstellt
    ''' 03.07.2006 unterschiedliche Länge abfangen
    ''' </history>
    Public Shared Function PunktDatumOut(ByVal KundenNrDatum As String) As String

        ' CDate uses the current culture and throws on text that is not a date. The ddMMyy format
        ' keeps leading zeros, so 01.07.2006 gives "010706".
        PunktDatumOut = CDate(KundenNrDatum).ToString("ddMMyy")
        PunktDatumOut = PunktDatumOut.Replace(".", "")

        Return PunktDatumOut

    End Function

#End Region

    ''' <summary>
    ''' Anhängen eines Textes in ein Textfile
    ''' </summary>
    ''' <param name="txtDatei">Textfild wd geöffnet</param>
    ''' <history>
    ''' 18.05.2005
    ''' </history>
    Public Shared Function LanrotoOpen(ByVal strTextInDatei As String, ByVal txtDatei As String) As Boolean

        Dim iFile As IO.StreamWriter

        ' Appends one UTF-8 line and creates the file if it does not exist. The file is opened for
        ' this single write only.
        iFile = New IO.StreamWriter(txtDatei, True, System.Text.Encoding.UTF8)
        iFile.WriteLine(strTextInDatei)

        iFile.Close()
        Return True

    End Function

    ''' <summary>
    ''' Convert von Boolean in Integer
    ''' </summary>
    ''' <param name="boolBool">Boolean</param>
    ''' <returns>Integer</returns>
    ''' <history>
    ''' 02.09.2006 SelectedIndex 
    ''' 31.12.2007 Aus Compilerschaltern entfernt
    ''' </history>
    Public Shared Function BoolToInteger(ByVal boolBool As Boolean) As Integer

        ' True gives 1, unlike CInt(True), which is -1 in VB.
        If boolBool Then
            BoolToInteger = 1
        Else
            BoolToInteger = 0
        End If

    End Function

    ''' <summary>Automatisches Drucken von C1FlexGrid auf Konole</summary>
    ''' <param name="FlexGridDruckListe">c1FlexGrid</param>
    ''' <history>
    ''' 31.12.2007 Aus Compilerschaltern entfernt
    ''' </history>
    Public Shared Sub c1FlexGridDrucken(ByVal FlexGridDruckListe As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim intL As Integer
        Dim intC As Integer
        Dim Drucken As String

        intL = 0
        intC = 0
        Drucken = " "

        ' Writes every row and column, including fixed ones. Each cell is followed by a space.
        For intL = 0 To FlexGridDruckListe.Rows.Count - 1

            intC = 0
            Drucken = " "

            For intC = 0 To FlexGridDruckListe.Cols.Count - 1

                Drucken = Drucken & CStr(FlexGridDruckListe.Item(intL, intC)) & " "

            Next

            Console.WriteLine(Drucken)

        Next

    End Sub

End Class
