Imports System.Data.OleDb

Partial Public Class frmAdoConnection
    Inherits System.Windows.Forms.Form

    'Builds the adapters for the lesson links (Stunden1 in Lanroto01) and the lesson notes
    '(Stunden7 in Lanroto07); DBAccess.ConnectionUser sets their connection strings.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        '
        'OleDbDataAdapterStunden1
        '
        Me.OleDbDataAdapterStunden1.DeleteCommand = Me.OleDbDeleteCommand17
        Me.OleDbDataAdapterStunden1.InsertCommand = Me.OleDbInsertCommand17
        Me.OleDbDataAdapterStunden1.SelectCommand = Me.OleDbSelectCommand17
        Me.OleDbDataAdapterStunden1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Stunden1", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Datum", "Datum"), New System.Data.Common.DataColumnMapping("Stunde", "Stunde"), New System.Data.Common.DataColumnMapping("HyperLink4", "HyperLink4")})})
        Me.OleDbDataAdapterStunden1.UpdateCommand = Me.OleDbUpdateCommand17
        '
        'OleDbDeleteCommand17
        '
        Me.OleDbDeleteCommand17.CommandText = "DELETE FROM Stunden1 WHERE (Datum = ?) AND (Stunde = ?)"
        Me.OleDbDeleteCommand17.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand17.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand17.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand17
        '
        Me.OleDbInsertCommand17.CommandText = "INSERT INTO Stunden1(Datum, Stunde, HyperLink4) VALUES (?, ?, ?)"
        Me.OleDbInsertCommand17.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand17.Parameters.Add(New System.Data.OleDb.OleDbParameter("Datum", System.Data.OleDb.OleDbType.DBDate, 0, "Datum"))
        Me.OleDbInsertCommand17.Parameters.Add(New System.Data.OleDb.OleDbParameter("Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand17.Parameters.Add(New System.Data.OleDb.OleDbParameter("HyperLink4", System.Data.OleDb.OleDbType.VarWChar, 255, "HyperLink4"))
        '
        'OleDbSelectCommand17
        '
        Me.OleDbSelectCommand17.CommandText = "SELECT Datum, Stunde, HyperLink4 FROM Stunden1"
        Me.OleDbSelectCommand17.Connection = Me.OleDbConnection1
        '
        'OleDbUpdateCommand17
        '
        Me.OleDbUpdateCommand17.CommandText = "UPDATE Stunden1 SET Datum = ?, Stunde = ?, HyperLink4 = ? WHERE (Datum = ?) AND (Stunde = ?)"
        Me.OleDbUpdateCommand17.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand17.Parameters.Add(New System.Data.OleDb.OleDbParameter("Datum", System.Data.OleDb.OleDbType.DBDate, 0, "Datum"))
        Me.OleDbUpdateCommand17.Parameters.Add(New System.Data.OleDb.OleDbParameter("Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand17.Parameters.Add(New System.Data.OleDb.OleDbParameter("HyperLink4", System.Data.OleDb.OleDbType.VarWChar, 255, "HyperLink4"))
        Me.OleDbUpdateCommand17.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand17.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbDataAdapterStunden7
        '
        Me.OleDbDataAdapterStunden7.DeleteCommand = Me.OleDbDeleteCommand19
        Me.OleDbDataAdapterStunden7.InsertCommand = Me.OleDbInsertCommand19
        Me.OleDbDataAdapterStunden7.SelectCommand = Me.OleDbSelectCommand19
        Me.OleDbDataAdapterStunden7.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Stunden7", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Datum", "Datum"), New System.Data.Common.DataColumnMapping("Stunde", "Stunde"), New System.Data.Common.DataColumnMapping("Vorhaben1", "Vorhaben1"), New System.Data.Common.DataColumnMapping("Vorhaben2", "Vorhaben2"), New System.Data.Common.DataColumnMapping("Vorhaben3", "Vorhaben3"), New System.Data.Common.DataColumnMapping("Vorhaben4", "Vorhaben4"), New System.Data.Common.DataColumnMapping("Durchgefuehrt1", "Durchgefuehrt1"), New System.Data.Common.DataColumnMapping("Durchgefuehrt2", "Durchgefuehrt2"), New System.Data.Common.DataColumnMapping("Durchgefuehrt3", "Durchgefuehrt3"), New System.Data.Common.DataColumnMapping("Durchgefuehrt4", "Durchgefuehrt4"), New System.Data.Common.DataColumnMapping("Plan1", "Plan1"), New System.Data.Common.DataColumnMapping("Plan2", "Plan2"), New System.Data.Common.DataColumnMapping("Plan3", "Plan3"), New System.Data.Common.DataColumnMapping("Plan4", "Plan4"), New System.Data.Common.DataColumnMapping("Bemerkung1", "Bemerkung1"), New System.Data.Common.DataColumnMapping("Bemerkung2", "Bemerkung2"), New System.Data.Common.DataColumnMapping("Bemerkung3", "Bemerkung3"), New System.Data.Common.DataColumnMapping("Bemerkung4", "Bemerkung4")})})
        Me.OleDbDataAdapterStunden7.UpdateCommand = Me.OleDbUpdateCommand19
        '
        'OleDbDeleteCommand19
        '
        Me.OleDbDeleteCommand19.CommandText = "DELETE FROM Stunden7 WHERE (Datum = ?) AND (Stunde = ?)"
        Me.OleDbDeleteCommand19.Connection = Me.OleDbConnection7
        Me.OleDbDeleteCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand19
        '
        Me.OleDbInsertCommand19.CommandText = "INSERT INTO Stunden7(Datum, Stunde, Vorhaben1, Vorhaben2, Vorhaben3, Vorhaben4, Durchgefuehrt1, Durchgefuehrt2, Durchgefuehrt3, Durchgefuehrt4, Plan1, Plan2, Plan3, Plan4, Bemerkung1, Bemerkung2, Bemerkung3, Bemerkung4) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand19.Connection = Me.OleDbConnection7
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Datum", System.Data.OleDb.OleDbType.DBDate, 0, "Datum"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Vorhaben1", System.Data.OleDb.OleDbType.VarWChar, 255, "Vorhaben1"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Vorhaben2", System.Data.OleDb.OleDbType.VarWChar, 255, "Vorhaben2"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Vorhaben3", System.Data.OleDb.OleDbType.VarWChar, 255, "Vorhaben3"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Vorhaben4", System.Data.OleDb.OleDbType.VarWChar, 255, "Vorhaben4"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Durchgefuehrt1", System.Data.OleDb.OleDbType.VarWChar, 255, "Durchgefuehrt1"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Durchgefuehrt2", System.Data.OleDb.OleDbType.VarWChar, 255, "Durchgefuehrt2"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Durchgefuehrt3", System.Data.OleDb.OleDbType.VarWChar, 255, "Durchgefuehrt3"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Durchgefuehrt4", System.Data.OleDb.OleDbType.VarWChar, 255, "Durchgefuehrt4"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Plan1", System.Data.OleDb.OleDbType.VarWChar, 255, "Plan1"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Plan2", System.Data.OleDb.OleDbType.VarWChar, 255, "Plan2"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Plan3", System.Data.OleDb.OleDbType.VarWChar, 255, "Plan3"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Plan4", System.Data.OleDb.OleDbType.VarWChar, 255, "Plan4"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung1", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung1"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung2", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung2"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung3", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung3"))
        Me.OleDbInsertCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung4", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung4"))
        '
        'OleDbSelectCommand19
        '
        Me.OleDbSelectCommand19.CommandText = "SELECT Datum, Stunde, Vorhaben1, Vorhaben2, Vorhaben3, Vorhaben4, Durchgefuehrt1, Durchgefuehrt2, Durchgefuehrt3, Durchgefuehrt4, Plan1, Plan2, Plan3, Plan4, Bemerkung1, Bemerkung2, Bemerkung3, Bemerkung4 FROM Stunden7"
        Me.OleDbSelectCommand19.Connection = Me.OleDbConnection7
        '
        'OleDbUpdateCommand19
        '
        Me.OleDbUpdateCommand19.CommandText = "UPDATE Stunden7 SET Datum = ?, Stunde = ?, Vorhaben1 = ?, Vorhaben2 = ?, Vorhaben3 = ?, Vorhaben4 = ?, Durchgefuehrt1 = ?, Durchgefuehrt2 = ?, Durchgefuehrt3 = ?, Durchgefuehrt4 = ?, Plan1 = ?, Plan2 = ?, Plan3 = ?, Plan4 = ?, Bemerkung1 = ?, Bemerkung2 = ?, Bemerkung3 = ?, Bemerkung4 = ? WHERE (Datum = ?) AND (Stunde = ?)"
        Me.OleDbUpdateCommand19.Connection = Me.OleDbConnection7
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Datum", System.Data.OleDb.OleDbType.DBDate, 0, "Datum"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Vorhaben1", System.Data.OleDb.OleDbType.VarWChar, 255, "Vorhaben1"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Vorhaben2", System.Data.OleDb.OleDbType.VarWChar, 255, "Vorhaben2"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Vorhaben3", System.Data.OleDb.OleDbType.VarWChar, 255, "Vorhaben3"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Vorhaben4", System.Data.OleDb.OleDbType.VarWChar, 255, "Vorhaben4"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Durchgefuehrt1", System.Data.OleDb.OleDbType.VarWChar, 255, "Durchgefuehrt1"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Durchgefuehrt2", System.Data.OleDb.OleDbType.VarWChar, 255, "Durchgefuehrt2"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Durchgefuehrt3", System.Data.OleDb.OleDbType.VarWChar, 255, "Durchgefuehrt3"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Durchgefuehrt4", System.Data.OleDb.OleDbType.VarWChar, 255, "Durchgefuehrt4"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Plan1", System.Data.OleDb.OleDbType.VarWChar, 255, "Plan1"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Plan2", System.Data.OleDb.OleDbType.VarWChar, 255, "Plan2"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Plan3", System.Data.OleDb.OleDbType.VarWChar, 255, "Plan3"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Plan4", System.Data.OleDb.OleDbType.VarWChar, 255, "Plan4"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung1", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung1"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung2", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung2"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung3", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung3"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bemerkung4", System.Data.OleDb.OleDbType.VarWChar, 255, "Bemerkung4"))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand19.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Stunde", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "Stunde", System.Data.DataRowVersion.Original, Nothing))
    End Sub

End Class
