Partial Public Class frmAdoConnection
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'adoAdapterDarstellungschema
        '
        Me.adoAdapterDarstellungschema.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Darstellungschema", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Aufsichtfarbe", "Aufsichtfarbe"), New System.Data.Common.DataColumnMapping("Feiertagfarbe", "Feiertagfarbe"), New System.Data.Common.DataColumnMapping("Ferienfarbe", "Ferienfarbe"), New System.Data.Common.DataColumnMapping("FixedRightBackFarbe", "FixedRightBackFarbe"), New System.Data.Common.DataColumnMapping("FixedRightFarbe", "FixedRightFarbe"), New System.Data.Common.DataColumnMapping("FreieTageBackfarbe", "FreieTageBackfarbe"), New System.Data.Common.DataColumnMapping("JahresplanBackfarbe", "JahresplanBackfarbe"), New System.Data.Common.DataColumnMapping("KalenderBlattFarbe", "KalenderBlattFarbe"), New System.Data.Common.DataColumnMapping("Klassenfahrtfarbe", "Klassenfahrtfarbe"), New System.Data.Common.DataColumnMapping("Krankheitfarbe", "Krankheitfarbe"), New System.Data.Common.DataColumnMapping("SonntagFarbe", "SonntagFarbe"), New System.Data.Common.DataColumnMapping("SonntagFerienFarbe", "SonntagFerienFarbe"), New System.Data.Common.DataColumnMapping("SonntagFixedFarbe", "SonntagFixedFarbe"), New System.Data.Common.DataColumnMapping("SpaltenhintergrundFarbe", "SpaltenhintergrundFarbe"), New System.Data.Common.DataColumnMapping("Weiterbildungfarbe", "Weiterbildungfarbe"), New System.Data.Common.DataColumnMapping("ZweiteZeileHintergrundFarbe", "ZweiteZeileHintergrundFarbe")})})
        Me.adoAdapterDarstellungschema.UpdateCommand = Me.OleDbUpdateCommand7
        '
        'OleDbDeleteCommand7
        '
        Me.OleDbDeleteCommand7.CommandText = "DELETE FROM Darstellungschema WHERE (Krankheitfarbe = ?)"
        Me.OleDbDeleteCommand7.Connection = Me.OleDbConnection5
        Me.OleDbDeleteCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Krankheitfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Krankheitfarbe", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbConnection5
        '
        Me.OleDbConnection5.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password=""""" & _
        ";User ID=Admin;Data Source=F:\Visual Studio-Projekte\LehrerNotenKalender\bin\Dat" & _
        "en\Lanroto05.mdb;Mode=Share Deny None;Extended Properties="""";Jet OLEDB:System databa" & _
        "se="""";Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password="""";Jet OLEDB:Eng" & _
        "ine Type=5;Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial Bulk Ops=2;" & _
        "Jet OLEDB:Global Bulk Transactions=1;Jet OLEDB:New Database Password="""";Jet OLED" & _
        "B:Create System Database=False;Jet OLEDB:Encrypt Database=False;Jet OLEDB:Don't C" & _
        "opy Locale on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;Jet OL" & _
        "EDB:SFP=False"
        '
        'OleDbInsertCommand7
        '
        Me.OleDbInsertCommand7.CommandText = "INSERT INTO Darstellungschema(Aufsichtfarbe, Feiertagfarbe, Ferienfarbe, FixedRig" & _
        "htBackFarbe, FixedRightFarbe, FreieTageBackfarbe, JahresplanBackfarbe, KalenderBl" & _
        "attFarbe, Klassenfahrtfarbe, Krankheitfarbe, SonntagFarbe, SonntagFerienFarbe, So" & _
        "ntagFixedFarbe, SpaltenhintergrundFarbe, Weiterbildungfarbe, ZweiteZeileHintergru" & _
        "ndFarbe) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand7.Connection = Me.OleDbConnection5
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Aufsichtfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Aufsichtfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Feiertagfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Feiertagfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Ferienfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Ferienfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("FixedRightBackFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "FixedRightBackFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("FixedRightFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "FixedRightFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("FreieTageBackfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "FreieTageBackfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("JahresplanBackfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "JahresplanBackfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("KalenderBlattFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "KalenderBlattFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Klassenfahrtfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Klassenfahrtfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Krankheitfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Krankheitfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("SonntagFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "SonntagFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("SonntagFerienFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "SonntagFerienFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("SonntagFixedFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "SonntagFixedFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("SpaltenhintergrundFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "SpaltenhintergrundFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Weiterbildungfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Weiterbildungfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("ZweiteZeileHintergrundFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "ZweiteZeileHintergrundFarbe", System.Data.DataRowVersion.Current, Nothing))
        '
        'OleDbSelectCommand12
        '
        Me.OleDbSelectCommand12.CommandText = "SELECT Aufsichtfarbe, Feiertagfarbe, Ferienfarbe, FixedRightBackFarbe, FixedRight" & _
        "Farbe, FreieTageBackfarbe, JahresplanBackfarbe, KalenderBlattFarbe, Klassenfahrtf" & _
        "arbe, Krankheitfarbe, SonntagFarbe, SonntagFerienFarbe, SonntagFixedFarbe, Spalte" & _
        "nhintergrundFarbe, Weiterbildungfarbe, ZweiteZeileHintergrundFarbe FROM Darstell" & _
        "ungschema"
        Me.OleDbSelectCommand12.Connection = Me.OleDbConnection5
        '
        'OleDbUpdateCommand7
        '
        Me.OleDbUpdateCommand7.CommandText = "UPDATE Darstellungschema SET Aufsichtfarbe = ?, Feiertagfarbe = ?, Ferienfarbe = " & _
        "?, FixedRightBackFarbe = ?, FixedRightFarbe = ?, FreieTageBackfarbe = ?, Jahrespl" & _
        "anBackfarbe = ?, KalenderBlattFarbe = ?, Klassenfahrtfarbe = ?, Krankheitfarbe = " & _
        "?, SonntagFarbe = ?, SonntagFerienFarbe = ?, SonntagFixedFarbe = ?, Spaltenhinter" & _
        "grundFarbe = ?, Weiterbildungfarbe = ?, ZweiteZeileHintergrundFarbe = ? WHERE (Kr" & _
        "ankheitfarbe = ?)"
        Me.OleDbUpdateCommand7.Connection = Me.OleDbConnection5
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Aufsichtfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Aufsichtfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Feiertagfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Feiertagfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Ferienfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Ferienfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("FixedRightBackFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "FixedRightBackFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("FixedRightFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "FixedRightFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("FreieTageBackfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "FreieTageBackfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("JahresplanBackfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "JahresplanBackfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("KalenderBlattFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "KalenderBlattFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Klassenfahrtfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Klassenfahrtfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Krankheitfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Krankheitfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("SonntagFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "SonntagFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("SonntagFerienFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "SonntagFerienFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("SonntagFixedFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "SonntagFixedFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("SpaltenhintergrundFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "SpaltenhintergrundFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Weiterbildungfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Weiterbildungfarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("ZweiteZeileHintergrundFarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "ZweiteZeileHintergrundFarbe", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand7.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Krankheitfarbe", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Krankheitfarbe", System.Data.DataRowVersion.Original, Nothing))
        '
        'adoAdapterRaum
        '
        Me.adoAdapterRaum.DeleteCommand = Me.OleDbDeleteCommand11
        Me.adoAdapterRaum.InsertCommand = Me.OleDbInsertCommand12
        Me.adoAdapterRaum.SelectCommand = Me.OleDbSelectCommand7
        Me.adoAdapterRaum.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Raum", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("raum", "raum"), New System.Data.Common.DataColumnMapping("jahr", "jahr")})})
        Me.adoAdapterRaum.UpdateCommand = Me.OleDbUpdateCommand11
        '
        'OleDbDeleteCommand11
        '
        Me.OleDbDeleteCommand11.CommandText = "DELETE FROM Raum WHERE (jahr = ?) AND (raum = ?)"
        Me.OleDbDeleteCommand11.Connection = Me.OleDbConnection2
        Me.OleDbDeleteCommand11.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_jahr", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "jahr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand11.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_raum", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "raum", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand12
        '
        Me.OleDbInsertCommand12.CommandText = "INSERT INTO Raum(raum, jahr) VALUES (?, ?)"
        Me.OleDbInsertCommand12.Connection = Me.OleDbConnection2
        Me.OleDbInsertCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("raum", System.Data.OleDb.OleDbType.VarWChar, 15, "raum"))
        Me.OleDbInsertCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("jahr", System.Data.OleDb.OleDbType.VarWChar, 4, "jahr"))
        '
        'OleDbSelectCommand7
        '
        Me.OleDbSelectCommand7.CommandText = "SELECT raum, jahr FROM Raum"
        Me.OleDbSelectCommand7.Connection = Me.OleDbConnection2
        '
        'OleDbUpdateCommand11
        '
        Me.OleDbUpdateCommand11.CommandText = "UPDATE Raum SET raum = ?, jahr = ? WHERE (jahr = ?) AND (raum = ?)"
        Me.OleDbUpdateCommand11.Connection = Me.OleDbConnection2
        Me.OleDbUpdateCommand11.Parameters.Add(New System.Data.OleDb.OleDbParameter("raum", System.Data.OleDb.OleDbType.VarWChar, 15, "raum"))
        Me.OleDbUpdateCommand11.Parameters.Add(New System.Data.OleDb.OleDbParameter("jahr", System.Data.OleDb.OleDbType.VarWChar, 4, "jahr"))
        Me.OleDbUpdateCommand11.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_jahr", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "jahr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand11.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_raum", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "raum", System.Data.DataRowVersion.Original, Nothing))
        '
        'adoAdapterNotenDaten
        '
        Me.adoAdapterNotenDaten.DeleteCommand = Me.OleDbDeleteCommand13
        Me.adoAdapterNotenDaten.InsertCommand = Me.OleDbInsertCommand13
        Me.adoAdapterNotenDaten.SelectCommand = Me.OleDbSelectCommand13
        Me.adoAdapterNotenDaten.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "NotenDaten", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("schuelernummer", "schuelernummer"), New System.Data.Common.DataColumnMapping("NotenNr", "NotenNr"), New System.Data.Common.DataColumnMapping("Note", "Note"), New System.Data.Common.DataColumnMapping("Nachschreiber", "Nachschreiber"), New System.Data.Common.DataColumnMapping("letztesZeugnis", "letztesZeugnis"), New System.Data.Common.DataColumnMapping("Klasse", "Klasse"), New System.Data.Common.DataColumnMapping("Fach", "Fach"), New System.Data.Common.DataColumnMapping("Datum", "Datum"), New System.Data.Common.DataColumnMapping("Bemerkung", "Bemerkung"), New System.Data.Common.DataColumnMapping("Bezeichnung", "Bezeichnung"), New System.Data.Common.DataColumnMapping("Punkte", "Punkte")})})
        Me.adoAdapterNotenDaten.UpdateCommand = Me.OleDbUpdateCommand13
        '
        'OleDbDeleteCommand13
        '
        Me.OleDbDeleteCommand13.CommandText = "DELETE FROM NotenDaten WHERE (Datum = ?) AND (Fach = ?) AND (Klasse = ?) AND (Not" & _
        "enNr = ?) AND (schuelernummer = ?) AND (Bemerkung = ? OR ? IS NULL AND Bemerkung" & _
        " IS NULL) AND (Bezeichnung = ? OR ? IS NULL AND Bezeichnung IS NULL) AND (Nachsc" & _
        "hreiber = ?) AND ([Note] = ? OR ? IS NULL AND [Note] IS NULL) AND (Punkte = ? OR" & _
        " ? IS NULL AND Punkte IS NULL) AND (letztesZeugnis = ? OR ? IS NULL AND letztesZe" & _
        "ugnis IS NULL)"
        Me.OleDbDeleteCommand13.Connection = Me.OleDbConnection2
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fach", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fach", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Klasse", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Klasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NotenNr", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "NotenNr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_schuelernummer", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung1", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bezeichnung", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bezeichnung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bezeichnung1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bezeichnung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Nachschreiber", System.Data.OleDb.OleDbType.[Boolean], 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Nachschreiber", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Note", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Note", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Note1", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Note", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Punkte", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Punkte", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Punkte1", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Punkte", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_letztesZeugnis", System.Data.OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "letztesZeugnis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_letztesZeugnis1", System.Data.OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "letztesZeugnis", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand13
        '
        Me.OleDbInsertCommand13.CommandText = "INSERT INTO NotenDaten(schuelernummer, NotenNr, [Note], Nachschreiber, letztesZeug" & _
        "nis, Klasse, Fach, Datum, Bemerkung, Bezeichnung, Punkte) VALUES (?, ?, ?, ?, ?, " & _
        "?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand13.Connection = Me.OleDbConnection2
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("schuelernummer", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("NotenNr", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "NotenNr", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Note", System.Data.OleDb.OleDbType.VarWChar, 5, "Note"))
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Nachschreiber", System.Data.OleDb.OleDbType.[Boolean], 2, "Nachschreiber"))
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("letztesZeugnis", System.Data.OleDb.OleDbType.VarWChar, 3, "letztesZeugnis"))
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Klasse", System.Data.OleDb.OleDbType.VarWChar, 10, "Klasse"))
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fach", System.Data.OleDb.OleDbType.VarWChar, 15, "Fach"))
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Datum", System.Data.OleDb.OleDbType.DBDate, 0, "Datum"))
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung"))
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bezeichnung", System.Data.OleDb.OleDbType.VarWChar, 30, "Bezeichnung"))
        Me.OleDbInsertCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Punkte", System.Data.OleDb.OleDbType.VarWChar, 5, "Punkte"))
        '
        'OleDbSelectCommand13
        '
        Me.OleDbSelectCommand13.CommandText = "SELECT schuelernummer, NotenNr, [Note], Nachschreiber, letztesZeugnis, Klasse, Fa" & _
        "ch, Datum, Bemerkung, Bezeichnung, Punkte FROM NotenDaten"
        Me.OleDbSelectCommand13.Connection = Me.OleDbConnection2
        '
        'OleDbUpdateCommand13
        '
        Me.OleDbUpdateCommand13.CommandText = "UPDATE NotenDaten SET schuelernummer = ?, NotenNr = ?, [Note] = ?, Nachschreiber " & _
        "= ?, letztesZeugnis = ?, Klasse = ?, Fach = ?, Datum = ?, Bemerkung = ?, Bezeichn" & _
        "ung = ?, Punkte = ? WHERE (Datum = ?) AND (Fach = ?) AND (Klasse = ?) AND (NotenN" & _
        "r = ?) AND (schuelernummer = ?) AND (Bemerkung = ? OR ? IS NULL AND Bemerkung IS" & _
        " NULL) AND (Bezeichnung = ? OR ? IS NULL AND Bezeichnung IS NULL) AND (Nachschre" & _
        "iber = ?) AND ([Note] = ? OR ? IS NULL AND [Note] IS NULL) AND (Punkte = ? OR ? " & _
        "IS NULL AND Punkte IS NULL) AND (letztesZeugnis = ? OR ? IS NULL AND letztesZeugn" & _
        "is IS NULL)"
        Me.OleDbUpdateCommand13.Connection = Me.OleDbConnection2
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("schuelernummer", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("NotenNr", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "NotenNr", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Note", System.Data.OleDb.OleDbType.VarWChar, 5, "Note"))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Nachschreiber", System.Data.OleDb.OleDbType.[Boolean], 2, "Nachschreiber"))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("letztesZeugnis", System.Data.OleDb.OleDbType.VarWChar, 3, "letztesZeugnis"))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Klasse", System.Data.OleDb.OleDbType.VarWChar, 10, "Klasse"))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fach", System.Data.OleDb.OleDbType.VarWChar, 15, "Fach"))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Datum", System.Data.OleDb.OleDbType.DBDate, 0, "Datum"))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung"))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bezeichnung", System.Data.OleDb.OleDbType.VarWChar, 30, "Bezeichnung"))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Punkte", System.Data.OleDb.OleDbType.VarWChar, 5, "Punkte"))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fach", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fach", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Klasse", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Klasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NotenNr", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "NotenNr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_schuelernummer", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung1", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bezeichnung", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bezeichnung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bezeichnung1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bezeichnung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Nachschreiber", System.Data.OleDb.OleDbType.[Boolean], 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Nachschreiber", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Note", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Note", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Note1", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Note", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Punkte", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Punkte", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Punkte1", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Punkte", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_letztesZeugnis", System.Data.OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "letztesZeugnis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand13.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_letztesZeugnis1", System.Data.OleDb.OleDbType.VarWChar, 3, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "letztesZeugnis", System.Data.DataRowVersion.Original, Nothing))
        '
        'adoAdapterSchuelerDaten
        '
        Me.adoAdapterSchuelerDaten.DeleteCommand = Me.OleDbDeleteCommand4
        Me.adoAdapterSchuelerDaten.InsertCommand = Me.OleDbInsertCommand4
        Me.adoAdapterSchuelerDaten.SelectCommand = Me.OleDbSelectCommand4
        Me.adoAdapterSchuelerDaten.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "SchuelerDaten", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("AnredeErzBerech", "AnredeErzBerech"), New System.Data.Common.DataColumnMapping("AnredeErzBerech2", "AnredeErzBerech2"), New System.Data.Common.DataColumnMapping("e-mail", "e-mail"), New System.Data.Common.DataColumnMapping("Fax", "Fax"), New System.Data.Common.DataColumnMapping("geborenin", "geborenin"), New System.Data.Common.DataColumnMapping("Handy", "Handy"), New System.Data.Common.DataColumnMapping("m_w", "m_w"), New System.Data.Common.DataColumnMapping("PLZ", "PLZ"), New System.Data.Common.DataColumnMapping("PLZErzBerech", "PLZErzBerech"), New System.Data.Common.DataColumnMapping("PLZErzBerech2", "PLZErzBerech2"), New System.Data.Common.DataColumnMapping("schuelernummer", "schuelernummer"), New System.Data.Common.DataColumnMapping("Strasse", "Strasse"), New System.Data.Common.DataColumnMapping("StrasseErzBerech", "StrasseErzBerech"), New System.Data.Common.DataColumnMapping("StrasseErzBerech2", "StrasseErzBerech2"), New System.Data.Common.DataColumnMapping("Telefon", "Telefon"), New System.Data.Common.DataColumnMapping("TelefonErzBerech", "TelefonErzBerech"), New System.Data.Common.DataColumnMapping("TelefonErzBerech2", "TelefonErzBerech2"), New System.Data.Common.DataColumnMapping("VornameErzBerech", "VornameErzBerech"), New System.Data.Common.DataColumnMapping("VornameErzBerech2", "VornameErzBerech2"), New System.Data.Common.DataColumnMapping("Wohnort", "Wohnort"), New System.Data.Common.DataColumnMapping("WohnortErzBerech", "WohnortErzBerech"), New System.Data.Common.DataColumnMapping("WohnortErzBerech2", "WohnortErzBerech2"), New System.Data.Common.DataColumnMapping("Bemerkung", "Bemerkung")})})
        Me.adoAdapterSchuelerDaten.UpdateCommand = Me.OleDbUpdateCommand4
        '
        'OleDbDeleteCommand4
        '
        Me.OleDbDeleteCommand4.CommandText = "DELETE FROM SchuelerDaten WHERE (schuelernummer = ?) AND (AnredeErzBerech = ? OR " & _
        "? IS NULL AND AnredeErzBerech IS NULL) AND (AnredeErzBerech2 = ? OR ? IS NULL AN" & _
        "D AnredeErzBerech2 IS NULL) AND (Bemerkung = ? OR ? IS NULL AND Bemerkung IS NUL" & _
        "L) AND (Fax = ? OR ? IS NULL AND Fax IS NULL) AND (Handy = ? OR ? IS NULL AND Han" & _
        "dy IS NULL) AND (PLZ = ? OR ? IS NULL AND PLZ IS NULL) AND (PLZErzBerech = ? OR ?" & _
        " IS NULL AND PLZErzBerech IS NULL) AND (PLZErzBerech2 = ? OR ? IS NULL AND PLZErz" & _
        "Berech2 IS NULL) AND (Strasse = ? OR ? IS NULL AND Strasse IS NULL) AND (Strasse" & _
        "ErzBerech = ? OR ? IS NULL AND StrasseErzBerech IS NULL) AND (StrasseErzBerech2 =" & _
        " ? OR ? IS NULL AND StrasseErzBerech2 IS NULL) AND (Telefon = ? OR ? IS NULL AND " & _
        "Telefon IS NULL) AND (TelefonErzBerech = ? OR ? IS NULL AND TelefonErzBerech IS N" & _
        "ULL) AND (TelefonErzBerech2 = ? OR ? IS NULL AND TelefonErzBerech2 IS NULL) AND (" & _
        "VornameErzBerech = ? OR ? IS NULL AND VornameErzBerech IS NULL) AND (VornameErzBe" & _
        "rech2 = ? OR ? IS NULL AND VornameErzBerech2 IS NULL) AND (Wohnort = ? OR ? IS NU" & _
        "LL AND Wohnort IS NULL) AND (WohnortErzBerech = ? OR ? IS NULL AND WohnortErzBere" & _
        "ch IS NULL) AND (WohnortErzBerech2 = ? OR ? IS NULL AND WohnortErzBerech2 IS NULL" & _
        ") AND ([e-mail] = ? OR ? IS NULL AND [e-mail] IS NULL) AND (geborenin = ? OR ? IS" & _
        " NULL AND geborenin IS NULL) AND (m_w = ? OR ? IS NULL AND m_w IS NULL)"
        Me.OleDbDeleteCommand4.Connection = Me.OleDbConnection2
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_schuelernummer", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_AnredeErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "AnredeErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_AnredeErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "AnredeErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_AnredeErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "AnredeErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_AnredeErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "AnredeErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung1", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fax", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fax", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fax1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fax", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Handy", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Handy", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Handy1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Handy", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZ", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZ", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZ1", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZ", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZErzBerech", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Strasse", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Strasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Strasse1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Strasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_StrasseErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "StrasseErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_StrasseErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "StrasseErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_StrasseErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "StrasseErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_StrasseErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "StrasseErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Telefon", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Telefon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Telefon1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Telefon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TelefonErzBerech", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TelefonErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TelefonErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TelefonErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TelefonErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TelefonErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TelefonErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TelefonErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_VornameErzBerech", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "VornameErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_VornameErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "VornameErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_VornameErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "VornameErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_VornameErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "VornameErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Wohnort", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Wohnort", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Wohnort1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Wohnort", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_WohnortErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WohnortErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_WohnortErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WohnortErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_WohnortErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WohnortErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_WohnortErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WohnortErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_e-mail", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "e-mail", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_e-mail1", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "e-mail", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_geborenin", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "geborenin", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_geborenin1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "geborenin", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_m_w", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "m_w", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_m_w1", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "m_w", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand4
        '
        Me.OleDbInsertCommand4.CommandText = "INSERT INTO SchuelerDaten(AnredeErzBerech, AnredeErzBerech2, [e-mail], Fax, geboren" & _
        "in, Handy, m_w, PLZ, PLZErzBerech, PLZErzBerech2, schuelernummer, Strasse, Strass" & _
        "eErzBerech, StrasseErzBerech2, Telefon, TelefonErzBerech, TelefonErzBerech2, Vorna" & _
        "meErzBerech, VornameErzBerech2, Wohnort, WohnortErzBerech, WohnortErzBerech2, Bem" & _
        "erkung) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?," & _
        " ?)"
        Me.OleDbInsertCommand4.Connection = Me.OleDbConnection2
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("AnredeErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, "AnredeErzBerech"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("AnredeErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, "AnredeErzBerech2"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("e-mail", System.Data.OleDb.OleDbType.VarWChar, 0, "e-mail"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fax", System.Data.OleDb.OleDbType.VarWChar, 30, "Fax"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("geborenin", System.Data.OleDb.OleDbType.VarWChar, 50, "geborenin"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Handy", System.Data.OleDb.OleDbType.VarWChar, 20, "Handy"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("m_w", System.Data.OleDb.OleDbType.VarWChar, 1, "m_w"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("PLZ", System.Data.OleDb.OleDbType.VarWChar, 5, "PLZ"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("PLZErzBerech", System.Data.OleDb.OleDbType.VarWChar, 6, "PLZErzBerech"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("PLZErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 6, "PLZErzBerech2"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("schuelernummer", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Strasse", System.Data.OleDb.OleDbType.VarWChar, 30, "Strasse"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("StrasseErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, "StrasseErzBerech"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("StrasseErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, "StrasseErzBerech2"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Telefon", System.Data.OleDb.OleDbType.VarWChar, 20, "Telefon"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("TelefonErzBerech", System.Data.OleDb.OleDbType.VarWChar, 20, "TelefonErzBerech"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("TelefonErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 20, "TelefonErzBerech2"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("VornameErzBerech", System.Data.OleDb.OleDbType.VarWChar, 50, "VornameErzBerech"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("VornameErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 50, "VornameErzBerech2"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Wohnort", System.Data.OleDb.OleDbType.VarWChar, 30, "Wohnort"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("WohnortErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, "WohnortErzBerech"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("WohnortErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, "WohnortErzBerech2"))
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung"))
        '
        'OleDbSelectCommand4
        '
        Me.OleDbSelectCommand4.CommandText = "SELECT AnredeErzBerech, AnredeErzBerech2, [e-mail], Fax, geborenin, Handy, m_w, PL" & _
        "Z, PLZErzBerech, PLZErzBerech2, schuelernummer, Strasse, StrasseErzBerech, Strass" & _
        "eErzBerech2, Telefon, TelefonErzBerech, TelefonErzBerech2, VornameErzBerech, Vorn" & _
        "ameErzBerech2, Wohnort, WohnortErzBerech, WohnortErzBerech2, Bemerkung FROM Schue" & _
        "lerDaten"
        Me.OleDbSelectCommand4.Connection = Me.OleDbConnection2

    End Sub

End Class
