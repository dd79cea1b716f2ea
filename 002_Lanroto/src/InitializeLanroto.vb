''' <summary>
''' Holds two shared, process-wide settings behind plain properties. The version label stays Nothing
''' until Component sets it to "Freeware Version". The Boolean flag starts False and changes only
''' when a caller assigns it.
''' </summary>
Public Class InitializeLanroto
    Private Shared _Freeware As String
    Private Shared _boolyyyTrzydziesciDni As Boolean
    Public Shared Sub Component()
        Freeware = "Freeware Version"
    End Sub

    Public Shared Property Freeware() As String
        Get
            Return _Freeware
        End Get
        Set(Value As String)
            _Freeware = Value
        End Set
    End Property

    Public Shared Property boolyyyTrzydziesciDni() As Boolean
        Get
            Return _boolyyyTrzydziesciDni
        End Get
        Set(Value As Boolean)
            _boolyyyTrzydziesciDni = Value
        End Set
    End Property

End Class
