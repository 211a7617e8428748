Imports System.Data.Odbc
Imports System.IO

Partial Public Class Clientes_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reuses the NotStockCrit tray icon to show an information balloon for 10 seconds (10000 ms).
    ''' </summary>
    Private Sub NofiticacionReconexion()
        NotStockCrit.Icon = System.Drawing.SystemIcons.Information
        NotStockCrit.BalloonTipTitle = "Reconexion a Nube"
        NotStockCrit.BalloonTipText = "Se efectuo la reconexion a Nube "
        NotStockCrit.BalloonTipIcon = ToolTipIcon.Info
        NotStockCrit.Visible = True
        NotStockCrit.ShowBalloonTip(10000)
    End Sub

    ''' <summary>
    ''' True when another customer (clie_id other than unCliente, 0 for a new one) has this razon social.
    ''' </summary>
    Private Function VerificoRazonSocialDuplicada(ByVal unCliente As Double, ByVal unNombre As String) As Boolean
        ' The clie_id <> unCliente condition excludes the customer being edited, so saving a
        ' customer under its own name is not reported as a duplicate.
        Dim comm As New OdbcCommand("SELECT count(*) FROM clientes WHERE clie_nombres = ? AND clie_id <> ?", class_ConexionODBC.CONN)
        comm.Parameters.AddWithValue("@clie_nombres", unNombre)
        comm.Parameters.AddWithValue("@clie_id", unCliente)
        Return CInt(comm.ExecuteScalar()) > 0
    End Function

    ''' <summary>
    ''' A CUIT, with or without dashes, is 11 digits whose sum with the weights 5,4,3,2,7,6,5,4,3,2,1 is
    ''' a multiple of 11 (as the copies in VENTAS_ABM and CHEQUES_ABM check it).
    ''' </summary>
    Private Function mkf_validacuit(ByVal mk_p_nro As String) As Boolean
        ' Dashes are removed first, so the dashed and the bare forms are checked alike. The Like
        ' pattern then requires exactly 11 digits, which also guarantees each Substring below
        ' converts with CInt.
        mk_p_nro = mk_p_nro.Replace("-", "")
        If Not mk_p_nro Like "###########" Then Return False
        Dim pesos() As Integer = {5, 4, 3, 2, 7, 6, 5, 4, 3, 2, 1}
        Dim suma As Integer = 0
        For i As Integer = 0 To 10
            suma = suma + CInt(mk_p_nro.Substring(i, 1)) * pesos(i)
        Next
        ' Example: 11111111111 sums only the weights, 42, and 42 Mod 11 is 9, so it is rejected.
        Return suma Mod 11 = 0
    End Function

    Private Sub tcuit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcuit.LostFocus
        ' Only warns: the text stays as typed, and an empty field or another document type is not
        ' checked.
        If cdocTip.Text = "CUIT" And tcuit.Text <> "" And Not mkf_validacuit(tcuit.Text) Then
            MsgBox("El numero de Cuit ingresado no es válido" & vbNewLine & "Ingrese un numero de cuit valido", MsgBoxStyle.Critical, vsistema_nombre)
        End If
    End Sub

    Private Sub timpMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles timpMax.KeyPress
        ' A typed period becomes a comma, so the amount is always entered with a comma as decimal
        ' separator.
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub bAgregarLocalidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregarLocalidad.Click
        ' The default form instance is shown modally and then disposed. The combo is refilled
        ' afterwards so a locality added in the dialog appears in it.
        Localidades_ABM.ShowDialog()
        Localidades_ABM.Dispose()
        LlenoCombo_LOCALIDADES(cloc)
    End Sub

    Private Sub mrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mrefresh.Click
        ' Reloads the customer only for a numeric code, then runs the same handler a tab change
        ' runs.
        If IsNumeric(tcod.Text) Then RecuperoDatosCLIENTE(tcod.Text)
        Tab_TabIndexChanged(Tab, e)
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        If Not IsNumeric(tcod.Text) Then Exit Sub
        CrystalReport.Impresion_CLIENTE_ESTADO_DE_CTA_CTE(tcod.Text)
        CrystalReport.Show()
    End Sub

    Private Sub MenuPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPDF.Click
        If Not IsNumeric(tcod.Text) Then Exit Sub
        ' Nothing is written unless the user confirms the dialog. The suggested file name is
        ' Ficha_ followed by the customer code.
        Dim dialogo As New SaveFileDialog With {.Title = "Guardar Archivo PDF", .DefaultExt = "PDF", .Filter = "Archivos de (*.PDF)|*.PDF", .FileName = "Ficha_" & tcod.Text}
        If dialogo.ShowDialog() = DialogResult.OK Then Configuracion_IMPRESION.Impresion_CLIENTE_FICHA(tcod.Text, dialogo.FileName)
    End Sub

    '   -----------------   CONTACTOS TELEFONICOS    ------------------
    Private Sub ACTUALIZO_GRILLA_CONTACTO_TELEFONICO()
        ' Built from the connection string, so the adapter uses its own connection rather than
        ' CONN. Newest contacts come first, and id orders entries that share the same fecha.
        Dim da As New OdbcDataAdapter("SELECT id, fecha, responsable, detalle FROM clientes_contacto_tel WHERE clie_id = ? ORDER BY fecha DESC, id DESC", class_ConexionODBC.CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("@clie_id", tcod.Text)
        Dim dt As New DataTable
        da.Fill(dt)
        grilla_contacto.DataSource = dt
        lreg_3.Text = "Cantidad de Registros: " & grilla_contacto.RowCount.ToString
    End Sub

    Private Sub bContactoTelefonico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bContactoTelefonico.Click
        If Not IsNumeric(tcod.Text) Then Exit Sub
        Dim vdetalle As String = InputBox("Detalle del contacto telefonico con " & tnom.Text, vsistema_nombre)
        ' Cancel and a blank entry both end here without inserting.
        If vdetalle = "" Then Exit Sub
        ' The date comes from the database server through NOW(). On success the contacts tab is
        ' selected and reloaded.
        If ExecuteTransaction("INSERT INTO clientes_contacto_tel (clie_id, fecha, responsable, detalle) VALUES (?, NOW(), ?, ?)", tcod.Text, vclass_login.NombreUsuario, vdetalle) Then
            Tab.SelectedTab = tab_contacto_tel
            ACTUALIZO_GRILLA_CONTACTO_TELEFONICO()
        End If
    End Sub

    Private Sub grilla_contacto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla_contacto.KeyDown
        ' Only the Delete key acts, and only when rows exist. Column 0 of the current row is the
        ' contact id used in the DELETE.
        If e.KeyCode <> Keys.Delete Or grilla_contacto.RowCount = 0 Then Exit Sub
        ' The default button is No, so pressing Enter does not delete.
        If MessageBox.Show("¿Esta seguro que desea eliminar el contacto seleccionado?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        If ExecuteTransaction("DELETE FROM clientes_contacto_tel WHERE id = ?", grilla_contacto.Item(0, grilla_contacto.CurrentRow.Index).Value) Then ACTUALIZO_GRILLA_CONTACTO_TELEFONICO()
    End Sub

    '   -----------------   HISTORICO Y ULTIMAS COMPRAS    ------------------
    Private Sub ACTUALIZO_GRILLA_HISTORICO_COMPRAS()
        ' With IMPAGOS, only sales whose total exceeds what f_pagos_cliente reports as paid
        ' remain. A 1000 sale with 400 paid shows Pago 400 and Deuda 600 and stays; a fully paid
        ' sale drops out.
        Dim vfiltro As String = IIf(chist_comp.Text = "IMPAGOS", " AND Total - f_pagos_cliente(clie_id, Numero) > 0 ", "")
        Dim da As New OdbcDataAdapter("SELECT Numero as Remito, Fecha, fact_tipo as Tipo, FormaPago, fact_estado as Estado, Total, f_pagos_cliente(clie_id, Numero) as Pago, " &
                                      "Total - f_pagos_cliente(clie_id, Numero) as Deuda FROM view_ventas WHERE clie_id = ? " & vfiltro & " ORDER BY Fecha DESC, Numero DESC", class_ConexionODBC.CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("@clie_id", tcod.Text)
        Dim dt As New DataTable
        da.Fill(dt)
        grilla_hist_com.DataSource = dt
        lhist_com.Text = "Cantidad de Registros: " & grilla_hist_com.RowCount.ToString
    End Sub

    Private Sub chist_comp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chist_comp.SelectedIndexChanged
        ACTUALIZO_GRILLA_HISTORICO_COMPRAS()
    End Sub

    Private Sub ACTUALIZO_GRILLA_COMPRAS_PRODUCTOS()
        Dim da As New OdbcDataAdapter("SELECT Fecha, Numero as Remito, prod_id as Codigo, prod_desc as Producto, prod_cant as Cantidad, prod_preciou as Precio " &
                                      "FROM view_ventas_detalle WHERE clie_id = ? ORDER BY Fecha DESC, Numero DESC", class_ConexionODBC.CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("@clie_id", tcod.Text)
        Dim dt As New DataTable
        da.Fill(dt)
        grilla_compras.DataSource = dt
        lreg_4.Text = "Cantidad de Registros: " & grilla_compras.RowCount.ToString
    End Sub

    Private Sub MenuHistoricoCompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHistoricoCompra.Click
        If grilla_hist_com.Rows.Count = 0 Then Exit Sub
        Ventas_GESTION.Show()
        Ventas_GESTION.tipobus.Text = "INT"
        ' Column 0 is the Remito number, which is used to select that sale in the sales window.
        Ventas_GESTION.SeleccionoVentaRemotamente(grilla_hist_com.Item(0, grilla_hist_com.CurrentRow.Index).Value)
    End Sub

    Private Sub PagoParcialDeFacturaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagoParcialDeFacturaToolStripMenuItem.Click
        If grilla_hist_com.Rows.Count = 0 Then Exit Sub
        ' The grid is bound to a DataTable, so the row's bound item is a DataRowView read by
        ' column alias.
        Dim fila As DataRowView = grilla_hist_com.CurrentRow.DataBoundItem
        ' Sales with no remaining debt are refused; otherwise the current Deuda is passed on as
        ' the amount owed.
        If fila("Deuda") <= 0 Then
            MessageBox.Show("No existe deuda sobre la factura seleccionada.", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        PagoDeRemito(fila("Remito"), fila("Fecha"), fila("FormaPago"), fila("Deuda"))
    End Sub

    Private Sub EnviarACuentaCorrienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarACuentaCorrienteToolStripMenuItem.Click
        If grilla_hist_com.Rows.Count = 0 Then Exit Sub
        Dim vremito As Double = grilla_hist_com.Item(0, grilla_hist_com.CurrentRow.Index).Value
        ' A sale already present in cuenta_corriente under this fact_id is not sent again.
        If Existe_DatoEnTabla(vremito, "cuenta_corriente", "fact_id") Then
            MsgBox("La venta seleccionada ya se encuentra en la cuenta corriente", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' INSERT ... SELECT takes the amount from factura.fact_total at this moment. If no factura
        ' row has that id, no row is inserted.
        If ExecuteTransaction("INSERT INTO cuenta_corriente (operacion, monto, cliente_id, fact_id, fecha, negocio, ent_id) SELECT 'DEUDA', fact_total, ?, fact_id, NOW(), ?, ? FROM factura WHERE fact_id = ?",
                              tcod.Text, inicioCentral.sys_negocio, vclass_login.ent_id, vremito) Then
            CargoEventoLog(vlog, "Envio a Cuenta Corriente del Remito " & vremito.ToString & " | Cliente: " & tnom.Text)
            ACTUALIZO_GRILLA_HISTORICO_COMPRAS()
            ActualizoSaldo()
        End If
    End Sub

    '   -----------------   CUENTA CORRIENTE    ------------------
    Private Sub cmovim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmovim.SelectedIndexChanged
        ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
    End Sub

    ''' <summary>
    ''' Reads a cell of the current account-grid row by column index. Callers use 0 as the movement
    ''' id, 2 as the operation text, 3 as its amount and 5 as the linked remito. They check for rows
    ''' first, because CurrentRow is Nothing on an empty grid.
    ''' </summary>
    Private Function Movimiento(ByVal unaColumna As Integer) As Object
        Return grilla_ctacte.Item(unaColumna, grilla_ctacte.CurrentRow.Index).Value
    End Function

    ''' <summary>
    ''' The remito picked among the customer's remitos with debt, Nothing when none was picked.
    ''' </summary>
    Private Function AGREGO_REMITO() As DataRowView
        ' The dialog receives the customer's code and name. vRemito is read after the dialog
        ' closes but before Dispose, and callers use its Factura, Fecha, TipoFactura and Deuda
        ' fields.
        Dim ff As New Clientes_PAGO_CTA_CTE_DET
        ff.vClieID = tcod.Text
        ff.vCliente = tnom.Text
        ff.ShowDialog()
        AGREGO_REMITO = ff.vRemito
        ff.Dispose()
    End Function

    ''' <summary>
    ''' A payment of the customer for this remito, entered in the account payment form.
    ''' </summary>
    Private Sub PagoDeRemito(ByVal unRemito As Double, ByVal unaFecha As String, ByVal unTipo As String, ByVal unaDeuda As Double)
        ' The payment form is loaded with the remito data before it is shown modally.
        Clientes_PAGOS_V2.INGRESO_CON_REMITO_CLIENTE(tcod.Text, tnom.Text, unRemito, unaFecha, unTipo, unaDeuda)
        Clientes_PAGOS_V2.ShowDialog()
        Clientes_PAGOS_V2.Dispose()
        ' All three views are refreshed after the dialog closes, whether or not a payment was
        ' saved.
        ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
        ACTUALIZO_GRILLA_HISTORICO_COMPRAS()
        ActualizoSaldo()
    End Sub

    Private Sub GenerarPagoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerarPagoToolStripMenuItem.Click
        If Not IsNumeric(tcod.Text) Then Exit Sub
        Dim vremito As DataRowView = AGREGO_REMITO()
        If vremito IsNot Nothing Then PagoDeRemito(vremito("Factura"), vremito("Fecha"), vremito("TipoFactura"), vremito("Deuda"))
    End Sub

    Private Sub InicializarCuentaCorrienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InicializarCuentaCorrienteToolStripMenuItem.Click
        If Not IsNumeric(tcod.Text) Then Exit Sub
        ' The amount, date and delete flag are read from the dialog before it is disposed, and
        ' only then is a password requested. The user returned by the confirmation, not the
        ' logged-in one, is passed to the initialization and to the log.
        Dim ff As New Clientes_PAGO_MAN_FECHA
        ff.ShowDialog()
        Dim dato As Double = ff.RetornoCantidad
        Dim vfecha As Date = ff.fecha1.Value
        Dim vborro As Boolean = ff.cDeleteAnt.Checked
        ff.Dispose()

        Dim CONFIRMO As New Password_CONF
        CONFIRMO.ShowDialog()
        ' A wrong password stops here, before anything is written.
        If Not CONFIRMO.ConfirmacionCorrecta Then
            CONFIRMO.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim strUsuario As String = CONFIRMO.RecuperoUsuario
        CONFIRMO.Dispose()

        Call Clientes_Cta_Cte_MODULO.INICIALIZO_SALDO(dato, tcod.Text, 0, strUsuario, vfecha, vborro)
        CargoEventoLogQuery_c_Usuario("Cta Cte Cliente", "Inicializacion de Cuenta de Cliente, $ " & dato.ToString & "  |  Cliente: " & tnom.Text, "", strUsuario)
        ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
        ActualizoSaldo()
    End Sub

    Private Sub ImprimirReciboDePagoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirReciboDePagoToolStripMenuItem.Click
        If grilla_ctacte.Rows.Count = 0 Then Exit Sub
        ' Receipts are offered only for operations whose text starts with PAGO. Column 0, the
        ' movement id, is what the receipt report takes.
        If Strings.Left(Movimiento(2), 4) <> "PAGO" Then
            MsgBox("No se puede mostrar un recibo de pago de una operacion que no sea PAGO" & vbCrLf & "Verifique el tipo de operacion", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        CrystalReport.Impresion_RECIBO_PAGO(Movimiento(0))
        CrystalReport.Show()
        CrystalReport.Focus()
    End Sub

    Private Sub VerRemitoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerRemitoToolStripMenuItem.Click
        If grilla_ctacte.Rows.Count = 0 Then Exit Sub
        ' A remito value of 0 means the movement is not linked to a sale.
        If Movimiento(5) = 0 Then
            MsgBox("El movimiento seleccionado no tiene un remito asociado", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Configuracion_IMPRESION.ImpresionREMITO_v2(Movimiento(5), "Imp", "", inicioCentral.imp_rem_pre)
    End Sub

    ''' <summary>
    ''' The remito of the movement (or of the sale, from the purchase history) with the payments
    ''' assigned to it.
    ''' </summary>
    Private Sub VerRemitoConDetalleDePagosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerRemitoConDetalleDePagosToolStripMenuItem.Click, OtroToolStripMenuItem.Click
        ' One handler serves both menus: the history menu works on its own grid, the other on the
        ' account grid. Both grids must therefore have a Remito column.
        Dim grilla As DataGridView = IIf(sender Is OtroToolStripMenuItem, grilla_hist_com, grilla_ctacte)
        If grilla.Rows.Count = 0 Then Exit Sub
        Dim vremito As Double = grilla.CurrentRow.Cells("Remito").Value
        If vremito = 0 Then
            MsgBox("El movimiento seleccionado no tiene un remito asociado", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' The LEFT JOIN keeps the remito lines even when no payment is assigned; their payment
        ' columns are then empty.
        CrystalReport.AbroReporte_REMITO_CLIENTE_CON_DETALLE_PAGOS("SELECT v.*, r.ccid, r.operacion, r.fecha as fecha_pago, r.importe_abo FROM view_ventas_detalle v " &
                                                                  "LEFT JOIN view_clie_rem r ON r.fact_id = v.Numero WHERE v.Numero = " & vremito.ToString)
        CrystalReport.Show()
    End Sub

    Private Sub AsignarPagoRemitoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsignarPagoRemitoToolStripMenuItem.Click
        If grilla_ctacte.Rows.Count = 0 Then Exit Sub
        ' Only a PAGO that is not yet linked (remito 0) can be assigned.
        If Strings.Left(Movimiento(2), 4) <> "PAGO" Or Movimiento(5) <> 0 Then
            MsgBox("Error, solo es posible asignar un PAGO que no este asociado a un remito", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim vremito As DataRowView = AGREGO_REMITO()
        ' The linked amount is capped at the remito's debt: a payment of 1500 against a debt of
        ' 900 records 900 on the remito.
        If vremito IsNot Nothing Then AsignoRemito(vremito("Factura"), Math.Min(Movimiento(3), vremito("Deuda")), "Asignacion de Pago a Remito")
    End Sub

    Private Sub VincularNCARemitoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VincularNCARemitoToolStripMenuItem.Click
        If grilla_ctacte.Rows.Count = 0 Then Exit Sub
        ' Like with a trailing * matches any operation beginning with PAGO NOTA CREDITO. An
        ' existing link is not refused here, because AsignoRemito deletes it before adding the new
        ' one.
        If Not Movimiento(2) Like "PAGO NOTA CREDITO*" Then
            MsgBox("Error, solo es posible vincular un PAGO A NOTA DE CREDITO", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim vremito As DataRowView = AGREGO_REMITO()
        If vremito IsNot Nothing Then AsignoRemito(vremito("Factura"), Math.Min(Movimiento(3), vremito("Deuda")), "Vinculacion de NC a Remito")
    End Sub

    Private Sub DesAsociarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesAsociarToolStripMenuItem.Click
        If grilla_ctacte.Rows.Count = 0 Then Exit Sub
        If Strings.Left(Movimiento(2), 4) <> "PAGO" Then
            MsgBox("Error, solo es posible desasociar un PAGO", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If MessageBox.Show("DESASOCIAR PAGO DE REMITO" & vbCr & "¿Esta seguro de quitar el pago del remito " & Movimiento(5).ToString & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        ' Remito 0 makes AsignoRemito delete the link row and set fact_id to 0 without inserting a
        ' new link.
        AsignoRemito(0, 0, "Desasociacion de Pago")
    End Sub

    ''' <summary>
    ''' Links the selected movement to unRemito, or unlinks it with 0: its fact_id (the Remito column)
    ''' and its row of cuenta_corriente_clie_rem, the part of the remito it pays (f_pagos_cliente).
    ''' </summary>
    Private Sub AsignoRemito(ByVal unRemito As Double, ByVal unImporte As Double, ByVal unDetalle As String)
        ' The movement id is read before the transaction, and the grid is refreshed only at the
        ' end. Movimiento therefore still points at the same row when the log line is built.
        Dim vccid As Double = Movimiento(0)
        ' The three statements share one command and one transaction. Old link rows are removed
        ' first, so a reassignment never leaves two; then the movement's fact_id is set; then a
        ' new link is added only for a nonzero remito.
        Dim comm As New OdbcCommand("DELETE FROM cuenta_corriente_clie_rem WHERE ccid = ?", class_ConexionODBC.CONN)
        Dim trans As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction
        Try
            comm.Transaction = trans
            comm.Parameters.AddWithValue("@ccid", vccid)
            comm.ExecuteNonQuery()
            comm.CommandText = "UPDATE cuenta_corriente SET fact_id = ? WHERE id = ?"
            ' ODBC binds ? markers by position, so the previous statement's parameters are cleared
            ' before the next ones are added.
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("@fact_id", unRemito)
            comm.Parameters.AddWithValue("@id", vccid)
            comm.ExecuteNonQuery()
            If unRemito <> 0 Then
                comm.CommandText = "INSERT INTO cuenta_corriente_clie_rem (ccid, fact_id, importe_rem) VALUES (?, ?, ?)"
                comm.Parameters.Clear()
                comm.Parameters.AddWithValue("@ccid", vccid)
                comm.Parameters.AddWithValue("@fact_id", unRemito)
                comm.Parameters.AddWithValue("@importe_rem", unImporte)
                comm.ExecuteNonQuery()
            End If
            trans.Commit()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            ' The rollback has its own Try, so an error while rolling back cannot hide the message
            ' already shown.
            Try
                trans.Rollback()
            Catch
            End Try
            Exit Sub
        End Try
        MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
        ' comm.CommandText now holds the last statement run: the INSERT when linking, the UPDATE
        ' when unlinking.
        CargoEventoLogQuery(vlog, unDetalle & ": " & Movimiento(2) & " $" & Movimiento(3).ToString & " | Remito " & unRemito.ToString & " | Cliente: " & tnom.Text, comm.CommandText)
        ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
        ActualizoSaldo()
    End Sub

    Private Sub bExportMovCta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bExportMovCta.Click, bExportUltimasCompras.Click
        ' Shared by two buttons. ExportoGrilla receives the chosen grid and that grid's Name.
        Dim grilla As DataGridView = IIf(sender Is bExportMovCta, grilla_ctacte, grilla_compras)
        ExportoGrilla(grilla, grilla.Name)
    End Sub
End Class
