Imports System.Data.Odbc

''' <summary>
''' Finds a rental saved by ALQUILER_V2 (factura of type ALQUILER) by its number, shows it, reprints
''' its delivery note (original or duplicate) and records the return of the rented products.
''' </summary>
Public Class ALQUILER_GESTION
    ''' <summary>fact_id of the rental shown; 0 while none is found, and the buttons do nothing then.</summary>
    Private vAlquiler_id As Double = 0

    ''' <summary>
    ''' Entry point used by ALQUILER_LIST. It writes the number into the text box and runs the same
    ''' search as the button, so the same validation and messages apply.
    ''' </summary>
    Public Sub SeleccionoAlquilerRemotamente(ByVal unNumero As Double)
        tnro.Text = unNumero.ToString
        BuscoAlquiler()
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        BuscoAlquiler()
    End Sub

    Private Sub tnro_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tnro.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            BuscoAlquiler()
        End If
    End Sub

    Private Sub BuscoAlquiler()
        ' All state is cleared first, so a failed search leaves no earlier rental's id that would
        ' let print or return act on it.
        vAlquiler_id = 0
        ldatos.Text = ""
        lest.Text = ""
        ltot.Text = ""
        grilla.DataSource = Nothing
        If Not IsNumeric(tnro.Text) Then
            MsgBox("Ingrese un Numero de Alquiler", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Only rentals of the logged entity match. The two ? are bound in order: the number, then
        ' ent_id.
        Dim cm As New OdbcCommand("SELECT * FROM view_ventas WHERE Numero = ? AND fact_tipo = 'ALQUILER' AND ent_id = ?", CONN)
        cm.Parameters.AddWithValue("?", tnro.Text)
        cm.Parameters.AddWithValue("?", vclass_login.ent_id)
        Dim rs As OdbcDataReader = cm.ExecuteReader
        ' Only the first matching row is read.
        If rs.Read Then
            ' The view's Numero is kept and later used as fact_id by the detail query, the
            ' reprints and the return updates.
            vAlquiler_id = rs("Numero")
            ldatos.Text = "Cliente: " & Convert.ToString(rs("cliente")) & vbNewLine &
                "Fecha: " & Convert.ToString(rs("Fecha")) & "   Talonario: " & Convert.ToString(rs("fact_talonario")) & vbNewLine &
                "Retiro: " & Format(rs("fecha_retiro"), "dd/MM/yyyy") & "   Devolucion: " & Format(rs("fecha_devolucion"), "dd/MM/yyyy") & vbNewLine &
                "Garantia $ " & Convert.ToString(rs("alq_garantia")) & "   Seña $ " & Convert.ToString(rs("alq_senia"))
            ' menuDevolucion_Click reads this label text, so the estado shown here gates the
            ' return.
            lest.Text = Convert.ToString(rs("fact_estado"))
            ltot.Text = "Total $ " & Convert.ToString(rs("Total"))
        End If
        ' The reader is closed before any other command runs.
        rs.Close()

        If vAlquiler_id = 0 Then
            MsgBox("El numero de alquiler ingresado no existe", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' The detail is filled through CONN_STRING, not the shared CONN. PTotal is computed per
        ' line; for example, 2 units at 150 give 300.
        Dim da As New OdbcDataAdapter("SELECT prod_id as Codigo, prod_desc as Descripcion, prod_cant as Cant, prod_preciou as PUnitario, (prod_cant*prod_preciou) as PTotal, serv_obs as Obs " &
                                      "FROM view_ventas_detalle WHERE numero = ?", CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("?", CStr(vAlquiler_id))
        Dim dt As New DataTable
        da.Fill(dt)
        grilla.DataSource = dt
        ' Column 1 is Descripcion, widened to 300 pixels.
        grilla.Columns(1).Width = 300
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        ' With no rental found the click does nothing.
        If vAlquiler_id = 0 Then Exit Sub
        Configuracion_IMPRESION.ImpresionREMITO_ALQUILER_v2(vAlquiler_id, "Imp", "", 0)
    End Sub

    Private Sub menuDuplicado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDuplicado.Click
        If vAlquiler_id = 0 Then Exit Sub
        Configuracion_IMPRESION.ImpresionREMITO_ALQUILER_DUPLICADO_v2(vAlquiler_id, "Imp", "", 0)
    End Sub

    ''' <summary>
    ''' The rented products become DISPONIBLE again (ALQUILER_V2 left them SEÑADO) and the rental
    ''' Finalizado, in one transaction, with a history row.
    ''' </summary>
    Private Sub menuDevolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDevolucion.Click
        If vAlquiler_id = 0 Then Exit Sub
        ' The check uses the state read by the last search, not a fresh read from the database.
        If lest.Text <> "Pendiente" Then
            MsgBox("El alquiler no esta pendiente de devolucion", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If MessageBox.Show("DEVOLUCION DE ALQUILER" & Chr(13) & "¿Confirma la devolucion de los productos alquilados?", vsistema_nombre,
                           MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' All three statements run in one transaction. If any fails, the rollback below means no
        ' product is freed without the rental also being marked Finalizado and logged.
        Dim trans As OdbcTransaction = CONN.BeginTransaction()
        Try
            ' Only products of the logged user's VPS_ID are reset; products of the rental in
            ' another deposit keep their state.
            Dim cm As New OdbcCommand("UPDATE productos SET prod_estado = 'DISPONIBLE' WHERE vps_id = ? AND prod_id IN (SELECT prod_id FROM factura_detalle WHERE fact_id = ?)", CONN, trans)
            cm.Parameters.AddWithValue("?", vclass_login.VPS_ID)
            cm.Parameters.AddWithValue("?", CStr(vAlquiler_id))
            cm.ExecuteNonQuery()

            cm = New OdbcCommand("UPDATE factura SET fact_estado = 'Finalizado' WHERE fact_id = ?", CONN, trans)
            cm.Parameters.AddWithValue("?", CStr(vAlquiler_id))
            cm.ExecuteNonQuery()

            ' The history row records who returned the rental, for which entity, with a fixed
            ' action text.
            cm = New OdbcCommand("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) VALUES (?, ?, 'Devolucion de Alquiler', ?)", CONN, trans)
            cm.Parameters.AddWithValue("?", CStr(vAlquiler_id))
            cm.Parameters.AddWithValue("?", vclass_login.NombreUsuario)
            cm.Parameters.AddWithValue("?", vclass_login.ent_id)
            cm.ExecuteNonQuery()
            trans.Commit()

            ' The label is updated after the commit, so a second click is refused by the Pendiente
            ' check without another search.
            lest.Text = "Finalizado"
            CargoEventoLog("Devolucion de Alquiler", "Alquiler Nro: " & vAlquiler_id.ToString)
            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            ' A failing rollback is swallowed so the handler itself never throws after the error
            ' message.
            Try
                trans.Rollback()
            Catch
            End Try
        End Try
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
