Partial Public Class frmAdoConnection
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        '
        'OleDbUpdateCommand4
        '
        Me.OleDbUpdateCommand4.CommandText = "UPDATE SchuelerDaten SET AnredeErzBerech = ?, AnredeErzBerech2 = ?, [e-mail] = ?," & _
        " Fax = ?, geborenin = ?, Handy = ?, m_w = ?, PLZ = ?, PLZErzBerech = ?, PLZErzBe" & _
        "rech2 = ?, schuelernummer = ?, Strasse = ?, StrasseErzBerech = ?, StrasseErzBere" & _
        "ch2 = ?, Telefon = ?, TelefonErzBerech = ?, TelefonErzBerech2 = ?, VornameErzBer" & _
        "ech = ?, VornameErzBerech2 = ?, Wohnort = ?, WohnortErzBerech = ?, WohnortErzBer" & _
        "ech2 = ?, Bemerkung = ? WHERE (schuelernummer = ?) AND (AnredeErzBerech = ? OR " & _
        "? IS NULL AND AnredeErzBerech IS NULL) AND (AnredeErzBerech2 = ? OR ? IS NULL AN" & _
        "D AnredeErzBerech2 IS NULL) AND (Bemerkung = ? OR ? IS NULL AND Bemerkung IS NUL" & _
        "L) AND (Fax = ? OR ? IS NULL AND Fax IS NULL) AND (Handy = ? OR ? IS NULL AND Ha" & _
        "ndy IS NULL) AND (PLZ = ? OR ? IS NULL AND PLZ IS NULL) AND (PLZErzBerech = ? OR" & _
        " ? IS NULL AND PLZErzBerech IS NULL) AND (PLZErzBerech2 = ? OR ? IS NULL AND PLZ" & _
        "ErzBerech2 IS NULL) AND (Strasse = ? OR ? IS NULL AND Strasse IS NULL) AND (Stra" & _
        "sseErzBerech = ? OR ? IS NULL AND StrasseErzBerech IS NULL) AND (StrasseErzBerec" & _
        "h2 = ? OR ? IS NULL AND StrasseErzBerech2 IS NULL) AND (Telefon = ? OR ? IS NULL" & _
        " AND Telefon IS NULL) AND (TelefonErzBerech = ? OR ? IS NULL AND TelefonErzBerec" & _
        "h IS NULL) AND (TelefonErzBerech2 = ? OR ? IS NULL AND TelefonErzBerech2 IS NULL" & _
        ") AND (VornameErzBerech = ? OR ? IS NULL AND VornameErzBerech IS NULL) AND (Vorn" & _
        "ameErzBerech2 = ? OR ? IS NULL AND VornameErzBerech2 IS NULL) AND (Wohnort = ? O" & _
        "R ? IS NULL AND Wohnort IS NULL) AND (WohnortErzBerech = ? OR ? IS NULL AND Wohn" & _
        "ortErzBerech IS NULL) AND (WohnortErzBerech2 = ? OR ? IS NULL AND WohnortErzBere" & _
        "ch2 IS NULL) AND ([e-mail] = ? OR ? IS NULL AND [e-mail] IS NULL) AND (geborenin" & _
        " = ? OR ? IS NULL AND geborenin IS NULL) AND (m_w = ? OR ? IS NULL AND m_w IS NU" & _
        "LL)"
        Me.OleDbUpdateCommand4.Connection = Me.OleDbConnection2
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("AnredeErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, "AnredeErzBerech"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("AnredeErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, "AnredeErzBerech2"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("e-mail", System.Data.OleDb.OleDbType.VarWChar, 0, "e-mail"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fax", System.Data.OleDb.OleDbType.VarWChar, 30, "Fax"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("geborenin", System.Data.OleDb.OleDbType.VarWChar, 50, "geborenin"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Handy", System.Data.OleDb.OleDbType.VarWChar, 20, "Handy"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("m_w", System.Data.OleDb.OleDbType.VarWChar, 1, "m_w"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("PLZ", System.Data.OleDb.OleDbType.VarWChar, 5, "PLZ"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("PLZErzBerech", System.Data.OleDb.OleDbType.VarWChar, 6, "PLZErzBerech"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("PLZErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 6, "PLZErzBerech2"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("schuelernummer", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Strasse", System.Data.OleDb.OleDbType.VarWChar, 30, "Strasse"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("StrasseErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, "StrasseErzBerech"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("StrasseErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, "StrasseErzBerech2"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Telefon", System.Data.OleDb.OleDbType.VarWChar, 20, "Telefon"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("TelefonErzBerech", System.Data.OleDb.OleDbType.VarWChar, 20, "TelefonErzBerech"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("TelefonErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 20, "TelefonErzBerech2"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("VornameErzBerech", System.Data.OleDb.OleDbType.VarWChar, 50, "VornameErzBerech"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("VornameErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 50, "VornameErzBerech2"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Wohnort", System.Data.OleDb.OleDbType.VarWChar, 30, "Wohnort"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("WohnortErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, "WohnortErzBerech"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("WohnortErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, "WohnortErzBerech2"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung"))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_schuelernummer", System.Data.OleDb.OleDbType.[Integer], 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_AnredeErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "AnredeErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_AnredeErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "AnredeErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_AnredeErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "AnredeErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_AnredeErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "AnredeErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung1", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fax", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fax", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fax1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fax", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Handy", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Handy", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Handy1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Handy", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZ", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZ", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZ1", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZ", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZErzBerech", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PLZErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PLZErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Strasse", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Strasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Strasse1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Strasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_StrasseErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "StrasseErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_StrasseErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "StrasseErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_StrasseErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "StrasseErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_StrasseErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "StrasseErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Telefon", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Telefon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Telefon1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Telefon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TelefonErzBerech", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TelefonErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TelefonErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TelefonErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TelefonErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TelefonErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_TelefonErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TelefonErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_VornameErzBerech", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "VornameErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_VornameErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "VornameErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_VornameErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "VornameErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_VornameErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "VornameErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Wohnort", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Wohnort", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Wohnort1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Wohnort", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_WohnortErzBerech", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WohnortErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_WohnortErzBerech1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WohnortErzBerech", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_WohnortErzBerech2", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WohnortErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_WohnortErzBerech21", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "WohnortErzBerech2", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_e-mail", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "e-mail", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_e-mail1", System.Data.OleDb.OleDbType.VarWChar, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "e-mail", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_geborenin", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "geborenin", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_geborenin1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "geborenin", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_m_w", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "m_w", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_m_w1", System.Data.OleDb.OleDbType.VarWChar, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "m_w", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbDataAdapterAnwesenheitsDaten
        '
        Me.OleDbDataAdapterAnwesenheitsDaten.DeleteCommand = Me.OleDbDeleteCommand14
        Me.OleDbDataAdapterAnwesenheitsDaten.InsertCommand = Me.OleDbInsertCommand14
        Me.OleDbDataAdapterAnwesenheitsDaten.SelectCommand = Me.OleDbSelectCommand14
        Me.OleDbDataAdapterAnwesenheitsDaten.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "AnwesenheitsDaten", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Bemerkung", "Bemerkung"), New System.Data.Common.DataColumnMapping("Datum", "Datum"), New System.Data.Common.DataColumnMapping("Entschuldigt", "Entschuldigt"), New System.Data.Common.DataColumnMapping("Fach", "Fach"), New System.Data.Common.DataColumnMapping("Fehlt", "Fehlt"), New System.Data.Common.DataColumnMapping("FehltBis", "FehltBis"), New System.Data.Common.DataColumnMapping("FehltVon", "FehltVon"), New System.Data.Common.DataColumnMapping("Klasse", "Klasse"), New System.Data.Common.DataColumnMapping("schuelernummer", "schuelernummer"), New System.Data.Common.DataColumnMapping("Stunde", "Stunde")})})
        Me.OleDbDataAdapterAnwesenheitsDaten.UpdateCommand = Me.OleDbUpdateCommand14
        '
        'OleDbDeleteCommand14
        '
        Me.OleDbDeleteCommand14.CommandText = "DELETE FROM AnwesenheitsDaten WHERE (Datum = ?) AND (Stunde = ?) AND (schuelernu" & _
        "mmer = ?) AND (Bemerkung = ? OR ? IS NULL AND Bemerkung IS NULL) AND (Entschuldi" & _
        "gt = ?) AND (Fach = ? OR ? IS NULL AND Fach IS NULL) AND (Fehlt = ?) AND (FehltB" & _
        "is = ? OR ? IS NULL AND FehltBis IS NULL) AND (FehltVon = ? OR ? IS NULL AND Feh" & _
        "ltVon IS NULL) AND (Klasse = ? OR ? IS NULL AND Klasse IS NULL)"
        Me.OleDbDeleteCommand14.Connection = Me.OleDbConnection2
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_schuelernummer", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung1", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Entschuldigt", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Entschuldigt", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fach", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fach", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fach1", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fach", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fehlt", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fehlt", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FehltBis", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FehltBis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FehltBis1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FehltBis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FehltVon", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FehltVon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FehltVon1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FehltVon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Klasse", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Klasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Klasse1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Klasse", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand14
        '
        Me.OleDbInsertCommand14.CommandText = "INSERT INTO AnwesenheitsDaten(Bemerkung, Datum, Entschuldigt, Fach, Fehlt, FehltB" & _
        "is, FehltVon, Klasse, schuelernummer, Stunde) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
        "?)"
        Me.OleDbInsertCommand14.Connection = Me.OleDbConnection2
        Me.OleDbInsertCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung"))
        Me.OleDbInsertCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Datum", System.Data.OleDb.OleDbType.DBDate, 0, "Datum"))
        Me.OleDbInsertCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Entschuldigt", System.Data.OleDb.OleDbType.Boolean, 2, "Entschuldigt"))
        Me.OleDbInsertCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fach", System.Data.OleDb.OleDbType.VarWChar, 15, "Fach"))
        Me.OleDbInsertCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fehlt", System.Data.OleDb.OleDbType.Boolean, 2, "Fehlt"))
        Me.OleDbInsertCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("FehltBis", System.Data.OleDb.OleDbType.VarWChar, 10, "FehltBis"))
        Me.OleDbInsertCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("FehltVon", System.Data.OleDb.OleDbType.VarWChar, 10, "FehltVon"))
        Me.OleDbInsertCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Klasse", System.Data.OleDb.OleDbType.VarWChar, 10, "Klasse"))
        Me.OleDbInsertCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("schuelernummer", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Current, Nothing))
        '
        'OleDbSelectCommand14
        '
        Me.OleDbSelectCommand14.CommandText = "SELECT Bemerkung, Datum, Entschuldigt, Fach, Fehlt, FehltBis, FehltVon, Klasse, s" & _
        "chuelernummer, Stunde FROM AnwesenheitsDaten"
        Me.OleDbSelectCommand14.Connection = Me.OleDbConnection2
        '
        'OleDbUpdateCommand14
        '
        Me.OleDbUpdateCommand14.CommandText = "UPDATE AnwesenheitsDaten SET Bemerkung = ?, Datum = ?, Entschuldigt = ?, Fach = ?" & _
        ", Fehlt = ?, FehltBis = ?, FehltVon = ?, Klasse = ?, schuelernummer = ?, Stunde " & _
        "= ? WHERE (Datum = ?) AND (Stunde = ?) AND (schuelernummer = ?) AND (Bemerkung " & _
        "= ? OR ? IS NULL AND Bemerkung IS NULL) AND (Entschuldigt = ?) AND (Fach = ? OR " & _
        "? IS NULL AND Fach IS NULL) AND (Fehlt = ?) AND (FehltBis = ? OR ? IS NULL AND F" & _
        "ehltBis IS NULL) AND (FehltVon = ? OR ? IS NULL AND FehltVon IS NULL) AND (Klass" & _
        "e = ? OR ? IS NULL AND Klasse IS NULL)"
        Me.OleDbUpdateCommand14.Connection = Me.OleDbConnection2
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung"))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Datum", System.Data.OleDb.OleDbType.DBDate, 0, "Datum"))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Entschuldigt", System.Data.OleDb.OleDbType.Boolean, 2, "Entschuldigt"))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fach", System.Data.OleDb.OleDbType.VarWChar, 15, "Fach"))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fehlt", System.Data.OleDb.OleDbType.Boolean, 2, "Fehlt"))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("FehltBis", System.Data.OleDb.OleDbType.VarWChar, 10, "FehltBis"))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("FehltVon", System.Data.OleDb.OleDbType.VarWChar, 10, "FehltVon"))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Klasse", System.Data.OleDb.OleDbType.VarWChar, 10, "Klasse"))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("schuelernummer", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_schuelernummer", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "schuelernummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bemerkung1", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bemerkung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Entschuldigt", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Entschuldigt", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fach", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fach", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fach1", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fach", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fehlt", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fehlt", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FehltBis", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FehltBis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FehltBis1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FehltBis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FehltVon", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FehltVon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_FehltVon1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "FehltVon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Klasse", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Klasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand14.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Klasse1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Klasse", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbDataAdapterHalbjahr
        '
        Me.OleDbDataAdapterHalbjahr.DeleteCommand = Me.OleDbDeleteCommand15
        Me.OleDbDataAdapterHalbjahr.InsertCommand = Me.OleDbInsertCommand15
        Me.OleDbDataAdapterHalbjahr.SelectCommand = Me.OleDbSelectCommand15
        Me.OleDbDataAdapterHalbjahr.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Halbjahr", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("datum", "datum"), New System.Data.Common.DataColumnMapping("jahr", "jahr")})})
        Me.OleDbDataAdapterHalbjahr.UpdateCommand = Me.OleDbUpdateCommand15
        '
        'OleDbDeleteCommand15
        '
        Me.OleDbDeleteCommand15.CommandText = "DELETE FROM Halbjahr WHERE (datum = ?) AND (jahr = ?)"
        Me.OleDbDeleteCommand15.Connection = Me.OleDbConnection2
        Me.OleDbDeleteCommand15.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand15.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_jahr", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "jahr", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand15
        '
        Me.OleDbInsertCommand15.CommandText = "INSERT INTO Halbjahr(datum, jahr) VALUES (?, ?)"
        Me.OleDbInsertCommand15.Connection = Me.OleDbConnection2
        Me.OleDbInsertCommand15.Parameters.Add(New System.Data.OleDb.OleDbParameter("datum", System.Data.OleDb.OleDbType.DBDate, 0, "datum"))
        Me.OleDbInsertCommand15.Parameters.Add(New System.Data.OleDb.OleDbParameter("jahr", System.Data.OleDb.OleDbType.VarWChar, 4, "jahr"))
        '
        'OleDbSelectCommand15
        '
        Me.OleDbSelectCommand15.CommandText = "SELECT datum, jahr FROM Halbjahr"
        Me.OleDbSelectCommand15.Connection = Me.OleDbConnection2
        '
        'OleDbUpdateCommand15
        '
        Me.OleDbUpdateCommand15.CommandText = "UPDATE Halbjahr SET datum = ?, jahr = ? WHERE (datum = ?) AND (jahr = ?)"
        Me.OleDbUpdateCommand15.Connection = Me.OleDbConnection2
        Me.OleDbUpdateCommand15.Parameters.Add(New System.Data.OleDb.OleDbParameter("datum", System.Data.OleDb.OleDbType.DBDate, 0, "datum"))
        Me.OleDbUpdateCommand15.Parameters.Add(New System.Data.OleDb.OleDbParameter("jahr", System.Data.OleDb.OleDbType.VarWChar, 4, "jahr"))
        Me.OleDbUpdateCommand15.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand15.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_jahr", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "jahr", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbDataAdapterRozpoznawcza
        '
        Me.OleDbDataAdapterRozpoznawcza.DeleteCommand = Me.OleDbDeleteCommand16
        Me.OleDbDataAdapterRozpoznawcza.InsertCommand = Me.OleDbInsertCommand16
        Me.OleDbDataAdapterRozpoznawcza.SelectCommand = Me.OleDbSelectCommand16
        Me.OleDbDataAdapterRozpoznawcza.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Rozpoznawcza", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Anrede", "Anrede"), New System.Data.Common.DataColumnMapping("Benutzer", "Benutzer"), New System.Data.Common.DataColumnMapping("Besitzeremailadresse", "Besitzeremailadresse"), New System.Data.Common.DataColumnMapping("Besitzergeburtstag", "Besitzergeburtstag"), New System.Data.Common.DataColumnMapping("Besitzername", "Besitzername"), New System.Data.Common.DataColumnMapping("Besitzervorname", "Besitzervorname"), New System.Data.Common.DataColumnMapping("Bundesland", "Bundesland"), New System.Data.Common.DataColumnMapping("Dateiname", "Dateiname"), New System.Data.Common.DataColumnMapping("Gebdatanzeigen", "Gebdatanzeigen"), New System.Data.Common.DataColumnMapping("KundenNummer", "KundenNummer"), New System.Data.Common.DataColumnMapping("letztesreorg", "letztesreorg"), New System.Data.Common.DataColumnMapping("mitSamstag", "mitSamstag"), New System.Data.Common.DataColumnMapping("Nachschreibenanzeigen", "Nachschreibenanzeigen"), New System.Data.Common.DataColumnMapping("noteunter4", "noteunter4"), New System.Data.Common.DataColumnMapping("Passwort", "Passwort"), New System.Data.Common.DataColumnMapping("PHN", "PHN"), New System.Data.Common.DataColumnMapping("RegistrierNummer", "RegistrierNummer")})})
        Me.OleDbDataAdapterRozpoznawcza.UpdateCommand = Me.OleDbUpdateCommand16
        '
        'OleDbDeleteCommand16
        '
        Me.OleDbDeleteCommand16.CommandText = "DELETE FROM Rozpoznawcza WHERE (Benutzer = ?) AND (Bundesland = ?) AND (Anrede =" & _
        " ? OR ? IS NULL AND Anrede IS NULL) AND (Besitzeremailadresse = ? OR ? IS NULL A" & _
        "ND Besitzeremailadresse IS NULL) AND (Besitzergeburtstag = ? OR ? IS NULL AND Be" & _
        "sitzergeburtstag IS NULL) AND (Besitzername = ? OR ? IS NULL AND Besitzername IS" & _
        " NULL) AND (Besitzervorname = ? OR ? IS NULL AND Besitzervorname IS NULL) AND (Da" & _
        "teiname = ? OR ? IS NULL AND Dateiname IS NULL) AND (Gebdatanzeigen = ?) AND (Kun" & _
        "denNummer = ? OR ? IS NULL AND KundenNummer IS NULL) AND (Nachschreibenanzeigen " & _
        "= ?) AND (PHN = ? OR ? IS NULL AND PHN IS NULL) AND (Passwort = ? OR ? IS NULL A" & _
        "ND Passwort IS NULL) AND (RegistrierNummer = ? OR ? IS NULL AND RegistrierNummer" & _
        " IS NULL) AND (letztesreorg = ? OR ? IS NULL AND letztesreorg IS NULL) AND (mitSa" & _
        "mstag = ?) AND (noteunter4 = ?)"
        Me.OleDbDeleteCommand16.Connection = Me.OleDbConnection2
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Benutzer", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Benutzer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bundesland", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bundesland", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Anrede", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Anrede", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Anrede1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Anrede", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzeremailadresse", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzeremailadresse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzeremailadresse1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzeremailadresse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzergeburtstag", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzergeburtstag", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzergeburtstag1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzergeburtstag", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzername", System.Data.OleDb.OleDbType.VarWChar, 60, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzername", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzername1", System.Data.OleDb.OleDbType.VarWChar, 60, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzername", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzervorname", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzervorname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzervorname1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzervorname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Dateiname", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Dateiname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Dateiname1", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Dateiname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Gebdatanzeigen", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Gebdatanzeigen", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_KundenNummer", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "KundenNummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_KundenNummer1", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "KundenNummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Nachschreibenanzeigen", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Nachschreibenanzeigen", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PHN", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PHN", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PHN1", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PHN", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Passwort", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Passwort", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Passwort1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Passwort", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_RegistrierNummer", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "RegistrierNummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_RegistrierNummer1", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "RegistrierNummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_letztesreorg", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "letztesreorg", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_letztesreorg1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "letztesreorg", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_mitSamstag", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "mitSamstag", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_noteunter4", System.Data.OleDb.OleDbType.[Single], 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(0, Byte), "noteunter4", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand16
        '
        Me.OleDbInsertCommand16.CommandText = "INSERT INTO Rozpoznawcza(Anrede, Benutzer, Besitzeremailadresse, Besitzergeburtsta" & _
        "g, Besitzername, Besitzervorname, Bundesland, Dateiname, Gebdatanzeigen, KundenN" & _
        "ummer, letztesreorg, mitSamstag, Nachschreibenanzeigen, noteunter4, Passwort, PH" & _
        "N, RegistrierNummer) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand16.Connection = Me.OleDbConnection2
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Anrede", System.Data.OleDb.OleDbType.VarWChar, 10, "Anrede"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Benutzer", System.Data.OleDb.OleDbType.VarWChar, 30, "Benutzer"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Besitzeremailadresse", System.Data.OleDb.OleDbType.VarWChar, 30, "Besitzeremailadresse"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Besitzergeburtstag", System.Data.OleDb.OleDbType.DBDate, 0, "Besitzergeburtstag"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Besitzername", System.Data.OleDb.OleDbType.VarWChar, 60, "Besitzername"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Besitzervorname", System.Data.OleDb.OleDbType.VarWChar, 30, "Besitzervorname"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bundesland", System.Data.OleDb.OleDbType.VarWChar, 30, "Bundesland"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Dateiname", System.Data.OleDb.OleDbType.VarWChar, 255, "Dateiname"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Gebdatanzeigen", System.Data.OleDb.OleDbType.Boolean, 2, "Gebdatanzeigen"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("KundenNummer", System.Data.OleDb.OleDbType.VarWChar, 34, "KundenNummer"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("letztesreorg", System.Data.OleDb.OleDbType.DBDate, 0, "letztesreorg"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("mitSamstag", System.Data.OleDb.OleDbType.Boolean, 2, "mitSamstag"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Nachschreibenanzeigen", System.Data.OleDb.OleDbType.Boolean, 2, "Nachschreibenanzeigen"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("noteunter4", System.Data.OleDb.OleDbType.[Single], 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(0, Byte), "noteunter4", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Passwort", System.Data.OleDb.OleDbType.VarWChar, 10, "Passwort"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("PHN", System.Data.OleDb.OleDbType.VarWChar, 34, "PHN"))
        Me.OleDbInsertCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("RegistrierNummer", System.Data.OleDb.OleDbType.VarWChar, 34, "RegistrierNummer"))
        '
        'OleDbSelectCommand16
        '
        Me.OleDbSelectCommand16.CommandText = "SELECT Anrede, Benutzer, Besitzeremailadresse, Besitzergeburtstag, Besitzername, " & _
        "Besitzervorname, Bundesland, Dateiname, Gebdatanzeigen, KundenNummer, letztesreo" & _
        "rg, mitSamstag, Nachschreibenanzeigen, noteunter4, Passwort, PHN, RegistrierNumm" & _
        "er FROM Rozpoznawcza"
        Me.OleDbSelectCommand16.Connection = Me.OleDbConnection2
        '
        'OleDbUpdateCommand16
        '
        Me.OleDbUpdateCommand16.CommandText = "UPDATE Rozpoznawcza SET Anrede = ?, Benutzer = ?, Besitzeremailadresse = ?, Besit" & _
        "zergeburtstag = ?, Besitzername = ?, Besitzervorname = ?, Bundesland = ?, Dateina" & _
        "me = ?, Gebdatanzeigen = ?, KundenNummer = ?, letztesreorg = ?, mitSamstag = ?, N" & _
        "achschreibenanzeigen = ?, noteunter4 = ?, Passwort = ?, PHN = ?, RegistrierNummer" & _
        " = ? WHERE (Benutzer = ?) AND (Bundesland = ?) AND (Anrede = ? OR ? IS NULL AND A" & _
        "nrede IS NULL) AND (Besitzeremailadresse = ? OR ? IS NULL AND Besitzeremailadresse" & _
        " IS NULL) AND (Besitzergeburtstag = ? OR ? IS NULL AND Besitzergeburtstag IS NULL" & _
        ") AND (Besitzername = ? OR ? IS NULL AND Besitzername IS NULL) AND (Besitzervorn" & _
        "ame = ? OR ? IS NULL AND Besitzervorname IS NULL) AND (Dateiname = ? OR ? IS NULL" & _
        " AND Dateiname IS NULL) AND (Gebdatanzeigen = ?) AND (KundenNummer = ? OR ? IS NU" & _
        "LL AND KundenNummer IS NULL) AND (Nachschreibenanzeigen = ?) AND (PHN = ? OR ? IS" & _
        " NULL AND PHN IS NULL) AND (Passwort = ? OR ? IS NULL AND Passwort IS NULL) AND (" & _
        "RegistrierNummer = ? OR ? IS NULL AND RegistrierNummer IS NULL) AND (letztesreorg" & _
        " = ? OR ? IS NULL AND letztesreorg IS NULL) AND (mitSamstag = ?) AND (noteunter4" & _
        " = ?)"
        Me.OleDbUpdateCommand16.Connection = Me.OleDbConnection2
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Anrede", System.Data.OleDb.OleDbType.VarWChar, 10, "Anrede"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Benutzer", System.Data.OleDb.OleDbType.VarWChar, 30, "Benutzer"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Besitzeremailadresse", System.Data.OleDb.OleDbType.VarWChar, 30, "Besitzeremailadresse"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Besitzergeburtstag", System.Data.OleDb.OleDbType.DBDate, 0, "Besitzergeburtstag"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Besitzername", System.Data.OleDb.OleDbType.VarWChar, 60, "Besitzername"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Besitzervorname", System.Data.OleDb.OleDbType.VarWChar, 30, "Besitzervorname"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bundesland", System.Data.OleDb.OleDbType.VarWChar, 30, "Bundesland"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Dateiname", System.Data.OleDb.OleDbType.VarWChar, 255, "Dateiname"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Gebdatanzeigen", System.Data.OleDb.OleDbType.Boolean, 2, "Gebdatanzeigen"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("KundenNummer", System.Data.OleDb.OleDbType.VarWChar, 34, "KundenNummer"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("letztesreorg", System.Data.OleDb.OleDbType.DBDate, 0, "letztesreorg"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("mitSamstag", System.Data.OleDb.OleDbType.Boolean, 2, "mitSamstag"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Nachschreibenanzeigen", System.Data.OleDb.OleDbType.Boolean, 2, "Nachschreibenanzeigen"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("noteunter4", System.Data.OleDb.OleDbType.[Single], 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(0, Byte), "noteunter4", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Passwort", System.Data.OleDb.OleDbType.VarWChar, 10, "Passwort"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("PHN", System.Data.OleDb.OleDbType.VarWChar, 34, "PHN"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("RegistrierNummer", System.Data.OleDb.OleDbType.VarWChar, 34, "RegistrierNummer"))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Benutzer", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Benutzer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bundesland", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bundesland", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Anrede", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Anrede", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Anrede1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Anrede", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzeremailadresse", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzeremailadresse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzeremailadresse1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzeremailadresse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzergeburtstag", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzergeburtstag", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzergeburtstag1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzergeburtstag", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzername", System.Data.OleDb.OleDbType.VarWChar, 60, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzername", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzername1", System.Data.OleDb.OleDbType.VarWChar, 60, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzername", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzervorname", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzervorname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Besitzervorname1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Besitzervorname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Dateiname", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Dateiname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Dateiname1", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Dateiname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Gebdatanzeigen", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Gebdatanzeigen", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_KundenNummer", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "KundenNummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_KundenNummer1", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "KundenNummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Nachschreibenanzeigen", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Nachschreibenanzeigen", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PHN", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PHN", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_PHN1", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "PHN", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Passwort", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Passwort", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Passwort1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Passwort", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_RegistrierNummer", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "RegistrierNummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_RegistrierNummer1", System.Data.OleDb.OleDbType.VarWChar, 34, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "RegistrierNummer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_letztesreorg", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "letztesreorg", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_letztesreorg1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "letztesreorg", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_mitSamstag", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "mitSamstag", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand16.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_noteunter4", System.Data.OleDb.OleDbType.[Single], 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(0, Byte), "noteunter4", System.Data.DataRowVersion.Original, Nothing))

    End Sub

#End Region

End Class
