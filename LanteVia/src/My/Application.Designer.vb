Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
            ' Windows Forms shows an error in an event handler in its exception dialog and lets the user
            ' go on; Mono ends the program unless a handler is set, so the same dialog is shown here.
            AddHandler Global.System.Windows.Forms.Application.ThreadException, AddressOf ErrorNoControlado
        End Sub

        Private Sub ErrorNoControlado(ByVal sender As Object, ByVal e As Global.System.Threading.ThreadExceptionEventArgs)
            Using dialogo As New Global.System.Windows.Forms.ThreadExceptionDialog(e.Exception)
                If dialogo.ShowDialog() = Global.System.Windows.Forms.DialogResult.Abort Then Global.System.Windows.Forms.Application.Exit()
            End Using
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.LanteVia.inicioCentral
        End Sub
    End Class
End Namespace
