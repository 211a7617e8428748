Imports System.Data.Odbc

''' <summary>
''' Ingreso o retiro de dinero de la caja abierta (Gestion / Alta de Movimiento de Caja, VENTAS_ABM y
''' RESTO_ABM). Los ingresos van a caja_ingresos y los retiros a caja_retiros; view_movim_caja los
''' lee como 'Ingresos' y 'Retiros' (este ultimo con el monto en negativo).
''' </summary>
Public Class Ventas_MOVIM_CAJA

    ''' <summary>
    ''' The label shows only when the form was opened. The stored date is taken from Now at save
    ''' time, so it can be later than what the label shows.
    ''' </summary>
    Private Sub Ventas_MOVIM_CAJA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ctipo.SelectedIndex = 0
        ccaja.Text = "SI"
        lfecha.Text = Format(Now, "dd/MM/yyyy HH:mm")
    End Sub

    Private Sub Ventas_MOVIM_CAJA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim vsql As String

        ' OrElse short-circuits, so CDbl never runs on text that IsNumeric rejected. Zero and
        ' negatives are refused: "0" and "-5" fail, "12.50" passes. Both calls follow the current
        ' culture's number format.
        If Not IsNumeric(tmonto.Text) OrElse CDbl(tmonto.Text) <= 0 Then
            MessageBox.Show("Ingrese un monto válido.", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            tmonto.Focus()
            Exit Sub
        End If
        ' Trim makes a description made only of spaces count as empty.
        If Trim(tdescrip.Text) = "" Then
            MsgBox("Ingrese la descripcion del movimiento", MsgBoxStyle.Critical, "ATENCION")
            tdescrip.Focus()
            Exit Sub
        End If

        ' Any tipo other than exactly "Ingreso" is saved as a retiro. The amount is stored
        ' positive in either table.
        If ctipo.Text = "Ingreso" Then
            vsql = "INSERT INTO caja_ingresos (ing_descrip, ing_monto, ing_fecha, caja, usuario, negocio, ent_id) VALUES (?, ?, ?, ?, ?, ?, ?)"
        Else
            vsql = "INSERT INTO caja_retiros (ret_descrip, ret_monto, ret_fecha, caja, usuario, negocio, ent_id) VALUES (?, ?, ?, ?, ?, ?, ?)"
        End If
        ' Both INSERTs list their columns in the same order, so one parameter list, added in
        ' placeholder order, serves either statement.
        Dim cmd As New OdbcCommand(vsql, CONN)
        cmd.Parameters.Add(New OdbcParameter("@descrip", tdescrip.Text))
        cmd.Parameters.Add(New OdbcParameter("@monto", CDbl(tmonto.Text)))
        cmd.Parameters.Add(New OdbcParameter("@fecha", Now))
        cmd.Parameters.Add(New OdbcParameter("@caja", ccaja.Text))
        cmd.Parameters.Add(New OdbcParameter("@usuario", vclass_login.NombreUsuario))
        cmd.Parameters.Add(New OdbcParameter("@negocio", inicioCentral.sys_negocio))
        cmd.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        ' On failure the form stays open with its entries, so the user can retry. The log entry
        ' and the success message are skipped.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End Try

        ' Logged only after the insert succeeded. It records the amount as typed, not as converted
        ' by CDbl.
        CargoEventoLog("Movimiento de Caja", ctipo.Text & " de Caja $ " & tmonto.Text & "  |  Descripcion: " & tdescrip.Text & "  |  Caja: " & ccaja.Text)

        MsgBox("La operacion fue guardada exitosamente", MsgBoxStyle.Information, vsistema_nombre)
        Me.Close()
    End Sub
End Class
