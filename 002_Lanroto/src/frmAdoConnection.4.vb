Imports System.data.oledb
Imports System.ComponentModel
Partial Public Class frmAdoConnection
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form-Designer generierter Code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'OleDbDeleteCommand2
        '
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Osternbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Osternbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Osternbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Osternbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Osternvon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Osternvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Osternvon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Osternvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pfingstenbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pfingstenbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pfingstenbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pfingstenbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pfingstenvon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pfingstenvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pfingstenvon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pfingstenvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Sommerbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Sommerbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Sommerbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Sommerbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Sommervon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Sommervon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Sommervon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Sommervon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Weihnachtenbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Weihnachtenbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Weihnachtenbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Weihnachtenbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Weihnachtenvon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Weihnachtenvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Weihnachtenvon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Weihnachtenvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Winterbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Winterbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Winterbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Winterbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Wintervon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Wintervon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Wintervon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Wintervon", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbConnection3
        '
        Me.OleDbConnection3.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=F:\Visua" & _
        "l Studio-Projekte\LehrerNotenKalender\bin\Daten\Lanroto03.mdb;Mode=Share Deny None;Ex" & _
        "tended Properties="""";Jet OLEDB:System database="""";Jet OLEDB:Registry Path="""";Jet " & _
        "OLEDB:Database Password="""";Jet OLEDB:Engine Type=5;Jet OLEDB:Database Locking Mode" & _
        "=1;Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;Jet OL" & _
        "EDB:New Database Password="""";Jet OLEDB:Create System Database=False;Jet OLEDB:Encrypt" & _
        " Database=False;Jet OLEDB:Don't Copy Locale on Compact=False;Jet OLEDB:Compact Wi" & _
        "thout Replica Repair=False;Jet OLEDB:SFP=False"
        '
        'OleDbInsertCommand8
        '
        Me.OleDbInsertCommand8.CommandText = "INSERT INTO Ferien(Halbjahr, Herbstbis, Herbstvon, Himmelfahrtbis, Himmelfahrtvon" & _
        ", Jahr, Land, Osternbis, Osternvon, Pfingstenbis, Pfingstenvon, Sommerbis, Sommer" & _
        "von, Weihnachtenbis, Weihnachtenvon, Winterbis, Wintervon, Bundesland) VALUES (?," & _
        " ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand8.Connection = Me.OleDbConnection3
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Halbjahr", System.Data.OleDb.OleDbType.DBDate, 0, "Halbjahr"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Herbstbis", System.Data.OleDb.OleDbType.DBDate, 0, "Herbstbis"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Herbstvon", System.Data.OleDb.OleDbType.DBDate, 0, "Herbstvon"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Himmelfahrtbis", System.Data.OleDb.OleDbType.DBDate, 0, "Himmelfahrtbis"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Himmelfahrtvon", System.Data.OleDb.OleDbType.DBDate, 0, "Himmelfahrtvon"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Jahr", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "Jahr", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Land", System.Data.OleDb.OleDbType.VarWChar, 50, "Land"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Osternbis", System.Data.OleDb.OleDbType.DBDate, 0, "Osternbis"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Osternvon", System.Data.OleDb.OleDbType.DBDate, 0, "Osternvon"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Pfingstenbis", System.Data.OleDb.OleDbType.DBDate, 0, "Pfingstenbis"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Pfingstenvon", System.Data.OleDb.OleDbType.DBDate, 0, "Pfingstenvon"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Sommerbis", System.Data.OleDb.OleDbType.DBDate, 0, "Sommerbis"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Sommervon", System.Data.OleDb.OleDbType.DBDate, 0, "Sommervon"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Weihnachtenbis", System.Data.OleDb.OleDbType.DBDate, 0, "Weihnachtenbis"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Weihnachtenvon", System.Data.OleDb.OleDbType.DBDate, 0, "Weihnachtenvon"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Winterbis", System.Data.OleDb.OleDbType.DBDate, 0, "Winterbis"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Wintervon", System.Data.OleDb.OleDbType.DBDate, 0, "Wintervon"))
        Me.OleDbInsertCommand8.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bundesland", System.Data.OleDb.OleDbType.VarWChar, 30, "Bundesland"))
        '
        'OleDbSelectCommand8
        '
        Me.OleDbSelectCommand8.CommandText = "SELECT Halbjahr, Herbstbis, Herbstvon, Himmelfahrtbis, Himmelfahrtvon, Jahr, Lan" & _
        "d, Osternbis, Osternvon, Pfingstenbis, Pfingstenvon, Sommerbis, Sommervon, Weihn" & _
        "achtenbis, Weihnachtenvon, Winterbis, Wintervon, Bundesland FROM Ferien"
        Me.OleDbSelectCommand8.Connection = Me.OleDbConnection3
        '
        'OleDbUpdateCommand2
        '
        Me.OleDbUpdateCommand2.CommandText = "UPDATE Ferien SET Halbjahr = ?, Herbstbis = ?, Herbstvon = ?, Himmelfahrtbis = ?," & _
        " Himmelfahrtvon = ?, Jahr = ?, Land = ?, Osternbis = ?, Osternvon = ?, Pfingstenb" & _
        "is = ?, Pfingstenvon = ?, Sommerbis = ?, Sommervon = ?, Weihnachtenbis = ?, Weihn" & _
        "achtenvon = ?, Winterbis = ?, Wintervon = ?, Bundesland = ? WHERE (Bundesland = ?)" & _
        " AND (Jahr = ?) AND (Land = ?) AND (Halbjahr = ? OR ? IS NULL AND Halbjahr IS NUL" & _
        "L) AND (Herbstbis = ? OR ? IS NULL AND Herbstbis IS NULL) AND (Herbstvon = ? OR ?" & _
        " IS NULL AND Herbstvon IS NULL) AND (Himmelfahrtbis = ? OR ? IS NULL AND Himmelfa" & _
        "hrtbis IS NULL) AND (Himmelfahrtvon = ? OR ? IS NULL AND Himmelfahrtvon IS NULL) " & _
        "AND (Osternbis = ? OR ? IS NULL AND Osternbis IS NULL) AND (Osternvon = ? OR ? IS" & _
        " NULL AND Osternvon IS NULL) AND (Pfingstenbis = ? OR ? IS NULL AND Pfingstenbis " & _
        "IS NULL) AND (Pfingstenvon = ? OR ? IS NULL AND Pfingstenvon IS NULL) AND (Sommer" & _
        "bis = ? OR ? IS NULL AND Sommerbis IS NULL) AND (Sommervon = ? OR ? IS NULL AND S" & _
        "ommervon IS NULL) AND (Weihnachtenbis = ? OR ? IS NULL AND Weihnachtenbis IS NULL" & _
        ") AND (Weihnachtenvon = ? OR ? IS NULL AND Weihnachtenvon IS NULL) AND (Winterbis" & _
        " = ? OR ? IS NULL AND Winterbis IS NULL) AND (Wintervon = ? OR ? IS NULL AND Wint" & _
        "ervon IS NULL)"
        Me.OleDbUpdateCommand2.Connection = Me.OleDbConnection3
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Halbjahr", System.Data.OleDb.OleDbType.DBDate, 0, "Halbjahr"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Herbstbis", System.Data.OleDb.OleDbType.DBDate, 0, "Herbstbis"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Herbstvon", System.Data.OleDb.OleDbType.DBDate, 0, "Herbstvon"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Himmelfahrtbis", System.Data.OleDb.OleDbType.DBDate, 0, "Himmelfahrtbis"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Himmelfahrtvon", System.Data.OleDb.OleDbType.DBDate, 0, "Himmelfahrtvon"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Jahr", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "Jahr", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Land", System.Data.OleDb.OleDbType.VarWChar, 50, "Land"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Osternbis", System.Data.OleDb.OleDbType.DBDate, 0, "Osternbis"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Osternvon", System.Data.OleDb.OleDbType.DBDate, 0, "Osternvon"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Pfingstenbis", System.Data.OleDb.OleDbType.DBDate, 0, "Pfingstenbis"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Pfingstenvon", System.Data.OleDb.OleDbType.DBDate, 0, "Pfingstenvon"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Sommerbis", System.Data.OleDb.OleDbType.DBDate, 0, "Sommerbis"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Sommervon", System.Data.OleDb.OleDbType.DBDate, 0, "Sommervon"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Weihnachtenbis", System.Data.OleDb.OleDbType.DBDate, 0, "Weihnachtenbis"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Weihnachtenvon", System.Data.OleDb.OleDbType.DBDate, 0, "Weihnachtenvon"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Winterbis", System.Data.OleDb.OleDbType.DBDate, 0, "Winterbis"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Wintervon", System.Data.OleDb.OleDbType.DBDate, 0, "Wintervon"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bundesland", System.Data.OleDb.OleDbType.VarWChar, 30, "Bundesland"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bundesland", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bundesland", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Jahr", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "Jahr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Land", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Land", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Halbjahr", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Halbjahr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Halbjahr1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Halbjahr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Herbstbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Herbstbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Herbstbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Herbstbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Herbstvon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Herbstvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Herbstvon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Herbstvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Himmelfahrtbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Himmelfahrtbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Himmelfahrtbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Himmelfahrtbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Himmelfahrtvon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Himmelfahrtvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Himmelfahrtvon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Himmelfahrtvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Osternbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Osternbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Osternbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Osternbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Osternvon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Osternvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Osternvon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Osternvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pfingstenbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pfingstenbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pfingstenbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pfingstenbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pfingstenvon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pfingstenvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Pfingstenvon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Pfingstenvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Sommerbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Sommerbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Sommerbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Sommerbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Sommervon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Sommervon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Sommervon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Sommervon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Weihnachtenbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Weihnachtenbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Weihnachtenbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Weihnachtenbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Weihnachtenvon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Weihnachtenvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Weihnachtenvon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Weihnachtenvon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Winterbis", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Winterbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Winterbis1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Winterbis", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Wintervon", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Wintervon", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Wintervon1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Wintervon", System.Data.DataRowVersion.Original, Nothing))
        '
        'adoAdapterKlasse
        '
        Me.adoAdapterKlasse.DeleteCommand = Me.OleDbDeleteCommand6
        Me.adoAdapterKlasse.InsertCommand = Me.OleDbInsertCommand6
        Me.adoAdapterKlasse.SelectCommand = Me.OleDbSelectCommand6
        Me.adoAdapterKlasse.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Klasse", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("klasse", "klasse"), New System.Data.Common.DataColumnMapping("roberstufe", "roberstufe"), New System.Data.Common.DataColumnMapping("jahr", "jahr")})})
        Me.adoAdapterKlasse.UpdateCommand = Me.OleDbUpdateCommand6
        '
        'OleDbDeleteCommand6
        '
        Me.OleDbDeleteCommand6.CommandText = "DELETE FROM Klasse WHERE (jahr = ?) AND (klasse = ?) AND (roberstufe = ? OR ? IS " & _
        "NULL AND roberstufe IS NULL)"
        Me.OleDbDeleteCommand6.Connection = Me.OleDbConnection2
        Me.OleDbDeleteCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_jahr", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "jahr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_klasse", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "klasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_roberstufe", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "roberstufe", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_roberstufe1", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "roberstufe", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand6
        '
        Me.OleDbInsertCommand6.CommandText = "INSERT INTO Klasse(klasse, roberstufe, jahr) VALUES (?, ?, ?)"
        Me.OleDbInsertCommand6.Connection = Me.OleDbConnection2
        Me.OleDbInsertCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("klasse", System.Data.OleDb.OleDbType.VarWChar, 15, "klasse"))
        Me.OleDbInsertCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("roberstufe", System.Data.OleDb.OleDbType.VarWChar, 4, "roberstufe"))
        Me.OleDbInsertCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("jahr", System.Data.OleDb.OleDbType.VarWChar, 4, "jahr"))
        '
        'OleDbSelectCommand6
        '
        Me.OleDbSelectCommand6.CommandText = "SELECT klasse, roberstufe, jahr FROM Klasse"
        Me.OleDbSelectCommand6.Connection = Me.OleDbConnection2
        '
        'OleDbUpdateCommand6
        '
        Me.OleDbUpdateCommand6.CommandText = "UPDATE Klasse SET klasse = ?, roberstufe = ?, jahr = ? WHERE (jahr = ?) AND (klass" & _
        "e = ?) AND (roberstufe = ? OR ? IS NULL AND roberstufe IS NULL)"
        Me.OleDbUpdateCommand6.Connection = Me.OleDbConnection2
        Me.OleDbUpdateCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("klasse", System.Data.OleDb.OleDbType.VarWChar, 15, "klasse"))
        Me.OleDbUpdateCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("roberstufe", System.Data.OleDb.OleDbType.VarWChar, 4, "roberstufe"))
        Me.OleDbUpdateCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("jahr", System.Data.OleDb.OleDbType.VarWChar, 4, "jahr"))
        Me.OleDbUpdateCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_jahr", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "jahr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_klasse", System.Data.OleDb.OleDbType.VarWChar, 15, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "klasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_roberstufe", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "roberstufe", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand6.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_roberstufe1", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "roberstufe", System.Data.DataRowVersion.Original, Nothing))
        '
        'adoAdapterGrundeinstellungen
        '
        Me.adoAdapterGrundeinstellungen.DeleteCommand = Me.OleDbDeleteCommand12
        Me.adoAdapterGrundeinstellungen.InsertCommand = Me.OleDbInsertCommand2
        Me.adoAdapterGrundeinstellungen.SelectCommand = Me.OleDbSelectCommand1
        Me.adoAdapterGrundeinstellungen.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Grundeinstellungen", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Passwort", "Passwort"), New System.Data.Common.DataColumnMapping("Benutzer", "Benutzer"), New System.Data.Common.DataColumnMapping("Dateiname", "Dateiname")})})
        Me.adoAdapterGrundeinstellungen.UpdateCommand = Me.OleDbUpdateCommand12
        '
        'OleDbDeleteCommand12
        '
        Me.OleDbDeleteCommand12.CommandText = "DELETE FROM Grundeinstellungen WHERE (Benutzer = ?) AND (Dateiname = ? OR ? IS NU" & _
        "LL AND Dateiname IS NULL) AND (Passwort = ? OR ? IS NULL AND Passwort IS NULL)"
        Me.OleDbDeleteCommand12.Connection = Me.OleDbConnection6
        Me.OleDbDeleteCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Benutzer", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Benutzer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Dateiname", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Dateiname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Dateiname1", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Dateiname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Passwort", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Passwort", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Passwort1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Passwort", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbConnection6
        '
        Me.OleDbConnection6.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=F:\Visua" & _
        "l Studio-Projekte\LehrerNotenKalender\bin\Daten\Lanroto06.mdb;Mode=Share Deny None;Ex" & _
        "tended Properties="""";Jet OLEDB:System database="""";Jet OLEDB:Registry Path="""";Jet " & _
        "OLEDB:Database Password="""";Jet OLEDB:Engine Type=5;Jet OLEDB:Database Locking Mode" & _
        "=1;Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;Jet OL" & _
        "EDB:New Database Password="""";Jet OLEDB:Create System Database=False;Jet OLEDB:Encrypt" & _
        " Database=False;Jet OLEDB:Don't Copy Locale on Compact=False;Jet OLEDB:Compact Wi" & _
        "thout Replica Repair=False;Jet OLEDB:SFP=False"
        '
        'OleDbInsertCommand2
        '
        Me.OleDbInsertCommand2.CommandText = "INSERT INTO Grundeinstellungen(Passwort, Benutzer, Dateiname) VALUES (?, ?, ?)"
        Me.OleDbInsertCommand2.Connection = Me.OleDbConnection6
        Me.OleDbInsertCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Passwort", System.Data.OleDb.OleDbType.VarWChar, 10, "Passwort"))
        Me.OleDbInsertCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Benutzer", System.Data.OleDb.OleDbType.VarWChar, 30, "Benutzer"))
        Me.OleDbInsertCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Dateiname", System.Data.OleDb.OleDbType.VarWChar, 255, "Dateiname"))
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT Passwort, Benutzer, Dateiname FROM Grundeinstellungen"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection6
        '
        'OleDbUpdateCommand12
        '
        Me.OleDbUpdateCommand12.CommandText = "UPDATE Grundeinstellungen SET Passwort = ?, Benutzer = ?, Dateiname = ? WHERE (Be" & _
        "nutzer = ?) AND (Dateiname = ? OR ? IS NULL AND Dateiname IS NULL) AND (Passwort " & _
        "= ? OR ? IS NULL AND Passwort IS NULL)"
        Me.OleDbUpdateCommand12.Connection = Me.OleDbConnection6
        Me.OleDbUpdateCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Passwort", System.Data.OleDb.OleDbType.VarWChar, 10, "Passwort"))
        Me.OleDbUpdateCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Benutzer", System.Data.OleDb.OleDbType.VarWChar, 30, "Benutzer"))
        Me.OleDbUpdateCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Dateiname", System.Data.OleDb.OleDbType.VarWChar, 255, "Dateiname"))
        Me.OleDbUpdateCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Benutzer", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Benutzer", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Dateiname", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Dateiname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Dateiname1", System.Data.OleDb.OleDbType.VarWChar, 255, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Dateiname", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Passwort", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Passwort", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand12.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Passwort1", System.Data.OleDb.OleDbType.VarWChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Passwort", System.Data.DataRowVersion.Original, Nothing))
        '
        'adoAdapterBeurteilungen
        '
        Me.adoAdapterBeurteilungen.DeleteCommand = Me.OleDbDeleteCommand9
        Me.adoAdapterBeurteilungen.InsertCommand = Me.OleDbInsertCommand10
        Me.adoAdapterBeurteilungen.SelectCommand = Me.OleDbSelectCommand10
        Me.adoAdapterBeurteilungen.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Beurteilungen", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Datum", "Datum"), New System.Data.Common.DataColumnMapping("Fach", "Fach"), New System.Data.Common.DataColumnMapping("Gewichtung", "Gewichtung"), New System.Data.Common.DataColumnMapping("Klasse", "Klasse"), New System.Data.Common.DataColumnMapping("Kommentar", "Kommentar"), New System.Data.Common.DataColumnMapping("Kuerzel", "Kuerzel"), New System.Data.Common.DataColumnMapping("Notenart", "Notenart"), New System.Data.Common.DataColumnMapping("NotenNr", "NotenNr"), New System.Data.Common.DataColumnMapping("Korrekturmethode", "Korrekturmethode"), New System.Data.Common.DataColumnMapping("MaxPunkteFehler", "MaxPunkteFehler"), New System.Data.Common.DataColumnMapping("Notenschluessel", "Notenschluessel")})})
        Me.adoAdapterBeurteilungen.UpdateCommand = Me.OleDbUpdateCommand9
        '
        'OleDbDeleteCommand9
        '
        Me.OleDbDeleteCommand9.CommandText = "DELETE FROM Beurteilungen WHERE (Fach = ?) AND (Klasse = ?) AND (NotenNr = ?) AND" & _
        " (Datum = ? OR ? IS NULL AND Datum IS NULL) AND (Gewichtung = ? OR ? IS NULL AND" & _
        " Gewichtung IS NULL) AND (Kommentar = ? OR ? IS NULL AND Kommentar IS NULL) AND " & _
        "(Korrekturmethode = ? OR ? IS NULL AND Korrekturmethode IS NULL) AND (Kuerzel = ?" & _
        " OR ? IS NULL AND Kuerzel IS NULL) AND (MaxPunkteFehler = ? OR ? IS NULL AND MaxP" & _
        "unkteFehler IS NULL) AND (Notenart = ? OR ? IS NULL AND Notenart IS NULL) AND (No" & _
        "tenschluessel = ? OR ? IS NULL AND Notenschluessel IS NULL)"
        Me.OleDbDeleteCommand9.Connection = Me.OleDbConnection2
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fach", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fach", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Klasse", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Klasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NotenNr", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "NotenNr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Gewichtung", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(15, Byte), CType(0, Byte), "Gewichtung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Gewichtung1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(15, Byte), CType(0, Byte), "Gewichtung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Kommentar", System.Data.OleDb.OleDbType.VarWChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Kommentar", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Kommentar1", System.Data.OleDb.OleDbType.VarWChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Kommentar", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Korrekturmethode", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Korrekturmethode", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Korrekturmethode1", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Korrekturmethode", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Kuerzel", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Kuerzel", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Kuerzel1", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Kuerzel", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_MaxPunkteFehler", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "MaxPunkteFehler", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_MaxPunkteFehler1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "MaxPunkteFehler", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Notenart", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Notenart", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Notenart1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Notenart", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Notenschluessel", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Notenschluessel", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Notenschluessel1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Notenschluessel", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand10
        '
        Me.OleDbInsertCommand10.CommandText = "INSERT INTO Beurteilungen(Datum, Fach, Gewichtung, Klasse, Kommentar, Kuerzel, No" & _
        "tenart, NotenNr, Korrekturmethode, MaxPunkteFehler, Notenschluessel) VALUES (?, ?" & _
        ", ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand10.Connection = Me.OleDbConnection2
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Datum", System.Data.OleDb.OleDbType.DBDate, 0, "Datum"))
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fach", System.Data.OleDb.OleDbType.VarWChar, 20, "Fach"))
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Gewichtung", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(15, Byte), CType(0, Byte), "Gewichtung", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Klasse", System.Data.OleDb.OleDbType.VarWChar, 20, "Klasse"))
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Kommentar", System.Data.OleDb.OleDbType.VarWChar, 200, "Kommentar"))
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Kuerzel", System.Data.OleDb.OleDbType.VarWChar, 5, "Kuerzel"))
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Notenart", System.Data.OleDb.OleDbType.VarWChar, 30, "Notenart"))
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("NotenNr", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "NotenNr", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Korrekturmethode", System.Data.OleDb.OleDbType.VarWChar, 6, "Korrekturmethode"))
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("MaxPunkteFehler", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "MaxPunkteFehler", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Notenschluessel", System.Data.OleDb.OleDbType.VarWChar, 50, "Notenschluessel"))
        '
        'OleDbSelectCommand10
        '
        Me.OleDbSelectCommand10.CommandText = "SELECT Datum, Fach, Gewichtung, Klasse, Kommentar, Kuerzel, Notenart, NotenNr, Ko" & _
        "rrekturmethode, MaxPunkteFehler, Notenschluessel FROM Beurteilungen"
        Me.OleDbSelectCommand10.Connection = Me.OleDbConnection2
        '
        'OleDbUpdateCommand9
        '
        Me.OleDbUpdateCommand9.CommandText = "UPDATE Beurteilungen SET Datum = ?, Fach = ?, Gewichtung = ?, Klasse = ?, Komment" & _
        "ar = ?, Kuerzel = ?, Notenart = ?, NotenNr = ?, Korrekturmethode = ?, MaxPunkteFe" & _
        "hler = ?, Notenschluessel = ? WHERE (Fach = ?) AND (Klasse = ?) AND (NotenNr = ?)" & _
        " AND (Datum = ? OR ? IS NULL AND Datum IS NULL) AND (Gewichtung = ? OR ? IS NULL " & _
        "AND Gewichtung IS NULL) AND (Kommentar = ? OR ? IS NULL AND Kommentar IS NULL) AN" & _
        "D (Korrekturmethode = ? OR ? IS NULL AND Korrekturmethode IS NULL) AND (Kuerzel =" & _
        " ? OR ? IS NULL AND Kuerzel IS NULL) AND (MaxPunkteFehler = ? OR ? IS NULL AND Ma" & _
        "xPunkteFehler IS NULL) AND (Notenart = ? OR ? IS NULL AND Notenart IS NULL) AND (" & _
        "Notenschluessel = ? OR ? IS NULL AND Notenschluessel IS NULL)"
        Me.OleDbUpdateCommand9.Connection = Me.OleDbConnection2
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Datum", System.Data.OleDb.OleDbType.DBDate, 0, "Datum"))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Fach", System.Data.OleDb.OleDbType.VarWChar, 20, "Fach"))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Gewichtung", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(15, Byte), CType(0, Byte), "Gewichtung", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Klasse", System.Data.OleDb.OleDbType.VarWChar, 20, "Klasse"))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Kommentar", System.Data.OleDb.OleDbType.VarWChar, 200, "Kommentar"))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Kuerzel", System.Data.OleDb.OleDbType.VarWChar, 5, "Kuerzel"))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Notenart", System.Data.OleDb.OleDbType.VarWChar, 30, "Notenart"))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("NotenNr", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "NotenNr", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Korrekturmethode", System.Data.OleDb.OleDbType.VarWChar, 6, "Korrekturmethode"))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("MaxPunkteFehler", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "MaxPunkteFehler", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Notenschluessel", System.Data.OleDb.OleDbType.VarWChar, 50, "Notenschluessel"))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Fach", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Fach", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Klasse", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Klasse", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_NotenNr", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "NotenNr", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Datum1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Datum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Gewichtung", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(15, Byte), CType(0, Byte), "Gewichtung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Gewichtung1", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(15, Byte), CType(0, Byte), "Gewichtung", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Kommentar", System.Data.OleDb.OleDbType.VarWChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Kommentar", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Kommentar1", System.Data.OleDb.OleDbType.VarWChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Kommentar", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Korrekturmethode", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Korrekturmethode", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Korrekturmethode1", System.Data.OleDb.OleDbType.VarWChar, 6, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Korrekturmethode", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Kuerzel", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Kuerzel", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Kuerzel1", System.Data.OleDb.OleDbType.VarWChar, 5, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Kuerzel", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_MaxPunkteFehler", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "MaxPunkteFehler", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_MaxPunkteFehler1", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "MaxPunkteFehler", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Notenart", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Notenart", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Notenart1", System.Data.OleDb.OleDbType.VarWChar, 30, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Notenart", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Notenschluessel", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Notenschluessel", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand9.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Notenschluessel1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Notenschluessel", System.Data.DataRowVersion.Original, Nothing))
        '
        'adoAdapterAufsichtRaum
        '
        Me.adoAdapterAufsichtRaum.DeleteCommand = Me.OleDbDeleteCommand10
        Me.adoAdapterAufsichtRaum.InsertCommand = Me.OleDbInsertCommand11
        Me.adoAdapterAufsichtRaum.SelectCommand = Me.OleDbSelectCommand11
        Me.adoAdapterAufsichtRaum.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "AufsichtRaum", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("aufsichtraum", "aufsichtraum"), New System.Data.Common.DataColumnMapping("jahr", "jahr")})})
        Me.adoAdapterAufsichtRaum.UpdateCommand = Me.OleDbUpdateCommand10
        '
        'OleDbDeleteCommand10
        '
        Me.OleDbDeleteCommand10.CommandText = "DELETE FROM AufsichtRaum WHERE (aufsichtraum = ?) AND (jahr = ?)"
        Me.OleDbDeleteCommand10.Connection = Me.OleDbConnection2
        Me.OleDbDeleteCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_aufsichtraum", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "aufsichtraum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_jahr", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "jahr", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbInsertCommand11
        '
        Me.OleDbInsertCommand11.CommandText = "INSERT INTO AufsichtRaum(aufsichtraum, jahr) VALUES (?, ?)"
        Me.OleDbInsertCommand11.Connection = Me.OleDbConnection2
        Me.OleDbInsertCommand11.Parameters.Add(New System.Data.OleDb.OleDbParameter("aufsichtraum", System.Data.OleDb.OleDbType.VarWChar, 20, "aufsichtraum"))
        Me.OleDbInsertCommand11.Parameters.Add(New System.Data.OleDb.OleDbParameter("jahr", System.Data.OleDb.OleDbType.VarWChar, 4, "jahr"))
        '
        'OleDbSelectCommand11
        '
        Me.OleDbSelectCommand11.CommandText = "SELECT aufsichtraum, jahr FROM AufsichtRaum"
        Me.OleDbSelectCommand11.Connection = Me.OleDbConnection2
        '
        'OleDbUpdateCommand10
        '
        Me.OleDbUpdateCommand10.CommandText = "UPDATE AufsichtRaum SET aufsichtraum = ?, jahr = ? WHERE (aufsichtraum = ?) AND (" & _
        "jahr = ?)"
        Me.OleDbUpdateCommand10.Connection = Me.OleDbConnection2
        Me.OleDbUpdateCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("aufsichtraum", System.Data.OleDb.OleDbType.VarWChar, 20, "aufsichtraum"))
        Me.OleDbUpdateCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("jahr", System.Data.OleDb.OleDbType.VarWChar, 4, "jahr"))
        Me.OleDbUpdateCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_aufsichtraum", System.Data.OleDb.OleDbType.VarWChar, 20, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "aufsichtraum", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand10.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_jahr", System.Data.OleDb.OleDbType.VarWChar, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "jahr", System.Data.DataRowVersion.Original, Nothing))
        '
        'adoAdapterDarstellungschema
        '
        Me.adoAdapterDarstellungschema.DeleteCommand = Me.OleDbDeleteCommand7
        Me.adoAdapterDarstellungschema.InsertCommand = Me.OleDbInsertCommand7
        Me.adoAdapterDarstellungschema.SelectCommand = Me.OleDbSelectCommand12

    End Sub

#End Region

End Class
