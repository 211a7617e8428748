Imports System.Data.Odbc
''' <summary>
''' Cambio de la clave propia del usuario conectado: pide la clave actual y dos veces la nueva.
''' </summary>
Public Class Usuarios_PASS

    ''' <summary>
    ''' The label shows the logged-in user's name, which is also the key for both queries below.
    ''' </summary>
    Private Sub Usuarios_PASS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lusuario.Text = "Usuario: " & vclass_login.NombreUsuario
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        ' The typed current password goes through the database's password() function and is
        ' compared with usu_clave. ExecuteScalar returns Nothing when no row matches.
        Dim cmd As New OdbcCommand("SELECT usu_id FROM usuarios WHERE usu_nombre = ? AND usu_clave = password(?)", class_ConexionODBC.CONN)
        cmd.Parameters.AddWithValue("usu_nombre", vclass_login.NombreUsuario)
        cmd.Parameters.AddWithValue("clave", tactual.Text)
        If cmd.ExecuteScalar() Is Nothing Then
            MsgBox("La clave actual es incorrecta", MsgBoxStyle.Critical, vsistema_nombre)
            tactual.Focus()
            Exit Sub
        End If
        ' The new password is checked only after the current one is accepted. It must be non-empty
        ' and equal to its repetition.
        If tnueva.Text = "" Or tnueva.Text <> trepite.Text Then
            MsgBox("La clave nueva no puede ser vacia y debe coincidir con su repeticion", MsgBoxStyle.Critical, vsistema_nombre)
            tnueva.Focus()
            Exit Sub
        End If

        ' The new password goes through the same password() function, so the check above accepts
        ' it next time.
        cmd = New OdbcCommand("UPDATE usuarios SET usu_clave = password(?) WHERE usu_nombre = ?", class_ConexionODBC.CONN)
        cmd.Parameters.AddWithValue("clave", tnueva.Text)
        cmd.Parameters.AddWithValue("usu_nombre", vclass_login.NombreUsuario)
        ' Only the update is guarded. On error nothing is logged and the form stays open.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End Try
        CargoEventoLog("Usuarios", "Cambio de clave del usuario " & vclass_login.NombreUsuario)
        MsgBox("Se actualizo la clave del usuario", MsgBoxStyle.Information, vsistema_nombre)
        Me.Close()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
