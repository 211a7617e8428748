' Handles closing and keyboard shortcuts for the product form. Closing asks for confirmation while
' vedicion_data marks unsaved edits. F1, F2, F3 and F5 open the search form or call Guardar, Nuevo
' and EnvioEtiquetas. Typed characters are rewritten so that Enter moves focus and Escape closes
' the form.
Imports System.Data.Odbc
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Data.SqlClient

Partial Public Class Productos_ABM
    Inherits System.Windows.Forms.Form

    Private Sub Productos_ABM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If vedicion_data Then
            Dim siono As MsgBoxResult
            ' Button2 makes No the default answer, so pressing Enter on the prompt keeps the form
            ' open.
            siono = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & Chr(13) & " ¿Esta seguro que desea salir?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If siono = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        Else
            e.Cancel = False
        End If
    End Sub


    Private Sub Productos_ABM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Productos_BUS.Show()
            Productos_BUS.Focus()
        End If
        If e.KeyCode = Keys.F2 Then
            Call Guardar()
        End If
        If e.KeyCode = Keys.F3 Then
            Call Nuevo()
        End If
        If e.KeyCode = Keys.F5 Then
            Call EnvioEtiquetas()
        End If

    End Sub

    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Apostrophes are swapped for an acute accent before the control receives them, so typed
        ' text never contains Chr(39).
        If e.KeyChar = Chr(39) Then
            e.KeyChar = "´"
        End If
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            ' Close raises FormClosing above, so Escape still prompts when edits are unsaved.
            Me.Close()
        End If

    End Sub


End Class
