''' <summary>
''' Supplies fixed names for four lists as read-only shared properties, so callers share one
''' spelling; each getter returns a constant, and Schuelerliste returns the umlaut form
''' "Schülerliste".
''' </summary>
Public Class Name
    Public Shared ReadOnly Property Stundenliste() As String
        Get
            Return "Stundenliste"
        End Get
    End Property
    Public Shared ReadOnly Property Anwesenheitsliste() As String
        Get
            Return "Anwesenheitsliste"
        End Get
    End Property
    Public Shared ReadOnly Property Schuelerliste() As String
        Get
            Return "Schülerliste"
        End Get
    End Property
    Public Shared ReadOnly Property Notenliste() As String
        Get
            Return "Notenliste"
        End Get
    End Property
End Class
