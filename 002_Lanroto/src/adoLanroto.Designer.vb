Option Strict Off
Option Explicit On

Partial Public Class adoLanroto
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Stunden7Row
        Inherits Global.System.Data.DataRow
        
        Private tableStunden7 As Stunden7DataTable
        
        Public Sub SetBemerkung4Null()
            Me(Me.tableStunden7.Bemerkung4Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.Diagnostics.DebuggerStepThrough()>  _
    Public Class Stunden7RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As Stunden7Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As Stunden7Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As Stunden7Row
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub AnwesenheitsDatenRowChangeEventHandler(ByVal sender As Object, ByVal e As AnwesenheitsDatenRowChangeEvent)
    
    Public Delegate Sub AufsichtRaumRowChangeEventHandler(ByVal sender As Object, ByVal e As AufsichtRaumRowChangeEvent)
    
    Public Delegate Sub BeurteilungenRowChangeEventHandler(ByVal sender As Object, ByVal e As BeurteilungenRowChangeEvent)
    
    Public Delegate Sub DarstellungschemaRowChangeEventHandler(ByVal sender As Object, ByVal e As DarstellungschemaRowChangeEvent)
    
    Public Delegate Sub FachRowChangeEventHandler(ByVal sender As Object, ByVal e As FachRowChangeEvent)
    
    Public Delegate Sub FerienRowChangeEventHandler(ByVal sender As Object, ByVal e As FerienRowChangeEvent)
    
    Public Delegate Sub FreieTageRowChangeEventHandler(ByVal sender As Object, ByVal e As FreieTageRowChangeEvent)
    
    Public Delegate Sub GrundeinstellungenRowChangeEventHandler(ByVal sender As Object, ByVal e As GrundeinstellungenRowChangeEvent)
    
    Public Delegate Sub HalbjahrRowChangeEventHandler(ByVal sender As Object, ByVal e As HalbjahrRowChangeEvent)
    
    Public Delegate Sub KlasseRowChangeEventHandler(ByVal sender As Object, ByVal e As KlasseRowChangeEvent)
    
    Public Delegate Sub NotenDatenRowChangeEventHandler(ByVal sender As Object, ByVal e As NotenDatenRowChangeEvent)
    
    Public Delegate Sub RaumRowChangeEventHandler(ByVal sender As Object, ByVal e As RaumRowChangeEvent)
    
    Public Delegate Sub RozpoznawczaRowChangeEventHandler(ByVal sender As Object, ByVal e As RozpoznawczaRowChangeEvent)
    
    Public Delegate Sub SchuelerDatenRowChangeEventHandler(ByVal sender As Object, ByVal e As SchuelerDatenRowChangeEvent)
    
    Public Delegate Sub SchuelerRowChangeEventHandler(ByVal sender As Object, ByVal e As SchuelerRowChangeEvent)
    
    Public Delegate Sub Stunden1RowChangeEventHandler(ByVal sender As Object, ByVal e As Stunden1RowChangeEvent)
    
    Public Delegate Sub Stunden2RowChangeEventHandler(ByVal sender As Object, ByVal e As Stunden2RowChangeEvent)
    
    Public Delegate Sub Stunden7RowChangeEventHandler(ByVal sender As Object, ByVal e As Stunden7RowChangeEvent)
    
    Public Delegate Sub StundenRowChangeEventHandler(ByVal sender As Object, ByVal e As StundenRowChangeEvent)
End Class
