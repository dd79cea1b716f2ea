' Holds the form's constructor, disposal and private state fields; the constructor builds the
' controls through InitializeComponent, and Dispose releases the component container before the
' base form.
Option Strict Off
Option Explicit On

Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form

    Private intFlgrFocusSpalte As Integer = 0
    Private intFlgrFocusZeile As Integer = 0
    ''' <summary>
    ''' Each Pushed flag starts False when the form is created.
    ''' </summary>
    Private ToolBarButton1HalbesjahrPushed As Boolean = False
    Private ToolBarButton2HalbesjahrPushed As Boolean = False
    Private ToolBarButtonZeugnisPushed As Boolean = False
    Private ToolBarButtonNotenPushed As Boolean = False
    Private ToolBarButtonSchuelerPushed As Boolean = False
    Private ToolBarButtonFerienPushed As Boolean = False
    Private ToolBarButtonStundeninhaltePushed As Boolean = False
    Private intStart As Integer = 0

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, which is the explicit Dispose call
        ' rather than finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
