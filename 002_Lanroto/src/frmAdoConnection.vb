' Holds the data-access parts of a Windows Forms form as fields: several OleDb connections, data
' adapters, the select, insert, update and delete commands those adapters can use, and a typed
' data set. An adapter moves rows between a data set and the database. Fill runs its select
' command, and Update runs the insert, update or delete command for each changed row. The
' constructor calls InitializeComponent, and Dispose releases the form's component container
' before passing control to the base Form.
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAdoConnection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this partial class subscribe to a field's
    ''' events, and assigning a new object to the field moves those handlers to it. The numbers in
    ''' the command names do not show which adapter a command belongs to; that pairing lives in the
    ''' adapter's command properties.
    ''' </summary>
    Friend WithEvents OleDbInsertCommand6 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand6 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand16 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand16 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand16 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand16 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand6 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand14 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand5 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand14 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand14 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand14 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand5 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand5 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand5 As System.Data.OleDb.OleDbCommand
    ''' <summary>
    ''' An adapter needs a SelectCommand for Fill. Update needs a command for each row state it
    ''' meets (Added, Modified, Deleted) and throws InvalidOperationException when a changed row has
    ''' no matching command.
    ''' </summary>
    Friend WithEvents OleDbDataAdapterStunden1 As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' There are several separate connection objects. During Fill or Update, an adapter opens a
    ''' closed connection and closes it afterwards, but leaves an already open connection open, so
    ''' the caller must close one it opened itself.
    ''' </summary>
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbSelectCommand17 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand17 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand17 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand17 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDataAdapterStunden7 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand19 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand19 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand19 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand19 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection7 As System.Data.OleDb.OleDbConnection
    Friend WithEvents adoAdapterFreieTage As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents adoAdapterSchueler As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' The typed data set is Public, unlike most fields here, so code outside the assembly can also
    ''' read and change its tables through an instance of this form.
    ''' </summary>
    Public WithEvents adoDataSetLehrerkalender As Lanroto.adoLanroto
    Friend WithEvents adoAdapterFach As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' This adapter is Public, so outside callers can run its Fill and Update directly against the
    ''' shared data set.
    ''' </summary>
    Public WithEvents adoAdapterStunden As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents adoAdapterFerien As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents adoAdapterGrundeinstellungen As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents adoAdapterAufsichtRaum As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents adoAdapterKlasse As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents adoAdapterDarstellungschema As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand4 As System.Data.OleDb.OleDbCommand
    ''' <summary>
    ''' This adapter is also Public, so it can be reached outside the assembly like the Stunden
    ''' adapter and the data set.
    ''' </summary>
    Public WithEvents adoAdapterRaum As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents adoAdapterNotenDaten As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents adoAdapterSchuelerDaten As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents adoAdapterBeurteilungen As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbDataAdapterAnwesenheitsDaten As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbDataAdapterHalbjahr As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbDataAdapterRozpoznawcza As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand6 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection3 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbSelectCommand12 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand7 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand7 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand7 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection5 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand12 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand12 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection6 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbSelectCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection4 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbConnection2 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbSelectCommand7 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand12 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand10 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand10 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand10 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand13 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand13 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand13 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand13 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand15 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand15 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand10 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand15 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand15 As System.Data.OleDb.OleDbCommand

    ''' <summary>
    ''' A private counter that is 0 until some code in the class assigns it.
    ''' </summary>
    Private intTimerUmfrage As Integer

    ''' <summary>
    ''' The container that owns the components added to it, so Dispose can release them all with one
    ''' call. It stays Nothing when nothing is added, which is why Dispose checks it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Any extra setup belongs after InitializeComponent, so that it sees whatever that method
    ''' assigns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True for an explicit Dispose or Close. It is False when called from the
        ' finalizer, where other managed objects may already be finalized and must not be touched.
        If disposing Then
            ' The Nothing check keeps a form with no container from throwing
            ' NullReferenceException here.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs on both paths so the base Form always releases its own resources, including
        ' its window handle, after the components are gone.
        MyBase.Dispose(disposing)
    End Sub

End Class
