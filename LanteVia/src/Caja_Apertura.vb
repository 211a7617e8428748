Imports System.Data.Odbc

''' <summary>
''' Apertura de caja (Gestion / Apertura de Caja). El menu ya verifico el control de caja y que
''' RecuperoConf_Caja la diera CERRADA; aqui se pide el monto inicial y se da de alta la fila ABIERTA
''' de caja que leen RecuperoConf_Caja y el cierre.
''' </summary>
Public Class Caja_Apertura

    Private Sub Caja_Apertura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lfecha.Text = Format(Now, "dd/MM/yyyy HH:mm")
        lresp.Text = vclass_login.NombreUsuario
        lnegocio.Text = inicioCentral.sys_negocio
        tmonto.Text = "0"
    End Sub

    Private Sub Caja_Apertura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        If Not IsNumeric(tmonto.Text) Then
            MessageBox.Show("Ingrese un monto válido.", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            tmonto.Focus()
            Exit Sub
        End If

        ' Otra terminal pudo abrir la caja mientras esta ventana estaba abierta.
        RecuperoConf_Caja()
        If inicioCentral.caja_estado = "ABIERTA" Then
            MsgBox("La caja se encuentra abierta", MsgBoxStyle.Critical, "ATENCION")
            Me.Close()
            Exit Sub
        End If

        Dim cmd As New OdbcCommand("INSERT INTO caja (caja_estado, caja_fecha_apertura, caja_monto_apertura, caja_resp_apertura, caja_apertura_host, negocio, ent_id) VALUES ('ABIERTA', ?, ?, ?, ?, ?, ?)", CONN)
        cmd.Parameters.Add(New OdbcParameter("@fecha", Now))
        cmd.Parameters.Add(New OdbcParameter("@monto", CDbl(tmonto.Text)))
        cmd.Parameters.Add(New OdbcParameter("@resp", vclass_login.NombreUsuario))
        cmd.Parameters.Add(New OdbcParameter("@host", vclass_login.HostUsuario))
        cmd.Parameters.Add(New OdbcParameter("@negocio", inicioCentral.sys_negocio))
        cmd.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End Try

        CargoEventoLog("Apertura de Caja", "Apertura de Caja $ " & tmonto.Text & "  |  Negocio: " & inicioCentral.sys_negocio)

        ' Deja caja_estado en ABIERTA y habilita el cierre en el menu.
        RecuperoConf_Caja()

        MsgBox("La caja fue abierta exitosamente", MsgBoxStyle.Information, vsistema_nombre)
        Me.Close()
    End Sub

    Private Sub tmonto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tmonto.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            menuGuardar.PerformClick()
        End If
    End Sub
End Class
