' Stand-in for DavidVidmar.Windows.Forms.LinkTextBox (third-party control, not served):
' a TextBox that shows its text as a link and opens it on Ctrl+click or double-click.
Namespace Global.DavidVidmar.Windows.Forms

    Public Enum LinkTypes
        Url
        Email
        File
    End Enum

    Public Class LinkTextBox
        Inherits System.Windows.Forms.TextBox

        Private mLinkType As LinkTypes = LinkTypes.Url

        Public Sub New()
            Me.ForeColor = System.Drawing.Color.Blue
            Me.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Underline)
        End Sub

        Public Property LinkType() As LinkTypes
            Get
                Return mLinkType
            End Get
            Set(ByVal value As LinkTypes)
                mLinkType = value
            End Set
        End Property

        ' The address the text stands for, as the link type reads it.
        Public ReadOnly Property Link() As String
            Get
                Dim s As String = Me.Text.Trim()
                If s = "" Then Return ""
                Select Case mLinkType
                    Case LinkTypes.Email
                        If Not s.StartsWith("mailto:", StringComparison.OrdinalIgnoreCase) Then s = "mailto:" & s
                    Case LinkTypes.Url
                        If s.IndexOf("://") < 0 AndAlso Not System.IO.File.Exists(s) AndAlso Not System.IO.Directory.Exists(s) Then s = "http://" & s
                End Select
                Return s
            End Get
        End Property

        Public Sub OpenLink()
            Dim s As String = Link
            If s = "" Then Return
            Try
                If System.Environment.OSVersion.Platform = PlatformID.Unix Then
                    System.Diagnostics.Process.Start("xdg-open", """" & s & """")
                Else
                    System.Diagnostics.Process.Start(s)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Link")
            End Try
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso (Control.ModifierKeys And Keys.Control) = Keys.Control Then OpenLink()
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
            MyBase.OnDoubleClick(e)
            OpenLink()
        End Sub

    End Class

End Namespace
