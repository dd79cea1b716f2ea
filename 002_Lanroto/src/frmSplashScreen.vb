Public Class frmSplashScreen
  Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub frmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TimerSplalshScreenHide.Interval = 9000
        ' One millisecond makes the password form appear on the first tick after loading.
        Me.TimerPasswort.Interval = 1
        Lanroto.InitializeLanroto.Component()
        Me.lblCopyright.Text = "© Copyright " & strProgrammJahr
        Me.lblProgVersion.Text = "Version " & strVersion
    End Sub

    Private Sub TimerSplalshScreenHide_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerSplalshScreenHide.Tick
        TimerSplalshScreenHide.Enabled = False
        Me.Hide()
    End Sub

    Private Sub TimerPasswort_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPasswort.Tick
        Dim objFrmPasswort As New Windows.Forms.Form

        ' Disabling before showing makes this tick fire only once, so only one password form
        ' opens.
        TimerPasswort.Enabled = False
        objFrmPasswort = New Lanroto.frmPasswort
        objFrmPasswort.Show()
    End Sub
End Class
