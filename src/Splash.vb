' Shows a maximized splash screen while the board loads; the first timer tick disables the timer
' and closes the form, so the splash appears only once.
Partial Public Class Splash

	Public Sub New()
		MyBase.New()

		'Aufruf für den Windows-Form-Designer erforderlich.
		InitializeComponent()

	End Sub

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WindowState = FormWindowState.Maximized
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()

    End Sub
End Class
