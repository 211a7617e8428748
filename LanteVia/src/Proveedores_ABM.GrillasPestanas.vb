Imports System.Data.Odbc

Partial Public Class Proveedores_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks the record as having unsaved changes, which FormClosing and menuNuevo_Click check.
    ''' </summary>
    Private Sub tdia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdia.TextChanged
        vedicion_data = True
    End Sub

    Private Sub tdir_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdir.TextChanged
        vedicion_data = True
    End Sub

    Private Sub ttel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ttel.TextChanged
        vedicion_data = True
    End Sub

    Private Sub tmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmail.TextChanged
        vedicion_data = True
    End Sub

    Private Sub tobs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tobs.TextChanged
        vedicion_data = True
    End Sub


    ''' <summary>
    ''' Fills the associated-products grid from view_proveedores_listas. It filters by the current
    ''' supplier, the user's VPS_ID and a description containing the search text; an empty search
    ''' becomes "%%", which matches every non-null description. ODBC binds ? placeholders by
    ''' position, so the parameters must be added in the same order as the ? marks, and their names
    ''' are ignored. The adapter is built from CONN_STRING, so Fill works on its own connection
    ''' rather than the shared CONN.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_PRODUCTOS_ASOCIADOS_A_PROVEEDOR()

        Try
            Dim YSQL As String
            YSQL = "SELECT prod_id as Codigo, prod_descrip as Producto, precio as Precio, primario as Prim ,fecha_actualizacion as FechaActualizacion FROM view_proveedores_listas WHERE prov_id = ? AND vps_id = ?  AND prod_descrip like ? order by prod_descrip"
            Dim da As System.Data.Odbc.OdbcDataAdapter = New System.Data.Odbc.OdbcDataAdapter(YSQL, CONN_STRING)
            da.SelectCommand.Parameters.AddWithValue("@prov_id", tcod.Text)
            da.SelectCommand.Parameters.AddWithValue("@vps_id", vclass_login.VPS_ID)
            da.SelectCommand.Parameters.AddWithValue("@prod_descrip", "%" & tbus_prod_aso.Text & "%")

            Dim dt As DataTable = New DataTable
            da.Fill(dt)
            grilla_productos_asociados.DataSource = dt

            ' Columns are sized by position, which assumes the SELECT order Codigo, Producto,
            ' Precio, Prim, FechaActualizacion. Reordering the query means updating these indexes.
            grilla_productos_asociados.Columns(0).Width = 110

            grilla_productos_asociados.Columns(1).Width = 284

            grilla_productos_asociados.Columns(2).Width = 60
            grilla_productos_asociados.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_productos_asociados.Columns(3).Width = 38
            grilla_productos_asociados.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            grilla_productos_asociados.Columns(4).Width = 144

            lcant.Text = "Cantidad de Productos: " & grilla_productos_asociados.Rows.Count.ToString
            ' The profit figure is looked up by the business name in traz, not by the supplier
            ' code.
            lProvGanancia.Text = "Ganancia $ " & RECUPERO_GANANCIA_PROVEEDOR(traz.Text).ToString


        Catch ex As Exception
            ' Any failure, including a column index out of range, ends here and only shows the
            ' message.
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)

        End Try
    End Sub


    Private Sub Tab_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab.Selecting
        ' A blank or non-numeric code, as on a new-supplier form, skips loading. This also
        ' guarantees a numeric tcod for the grids and reports the tabs feed.
        If Not IsNumeric(tcod.Text) Then Exit Sub

        ' Positions 1 to 4 load products, orders, purchases and current-account movements; any
        ' other position does nothing.
        Select Case Tab.SelectedIndex
            Case 1
                ACTUALIZO_GRILLA_PRODUCTOS_ASOCIADOS_A_PROVEEDOR()
                If grilla_productos_asociados.RowCount > 0 Then
                    ' The controls are enabled only when rows came back; nothing here disables
                    ' them again.
                    tbus_prod_aso.Enabled = True
                End If

            Case 2
                ACTUALIZO_GRILLA_HISTORICO_PEDIDOS()
                If grilla_hist_ped.RowCount > 0 Then
                    chist_ped.Enabled = True
                    chist_ped.Text = "TODOS"
                End If

            Case 3
                ACTUALIZO_GRILLA_HISTORICO_COMPRAS()
                If grilla_compras.RowCount > 0 Then
                    grilla_compras.Enabled = True
                End If
            Case 4
                ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
                If grilla_ctacte.RowCount > 0 Then
                    grilla_ctacte.Enabled = True
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Removes the selected product from this supplier in one transaction on CONN. If the Prim
    ''' column reads "SI", productos.prov_id is first reset to 0. Then the price-list row for that
    ''' product, supplier and the user's entity is deleted. Both changes commit together or roll
    ''' back together.
    ''' </summary>
    Private Sub DesAsociarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesAsociarToolStripMenuItem.Click
        Dim cn As New OdbcCommand
        Dim YSQL As String
        Dim wret As Integer

        ' With no rows there is no CurrentRow to read.
        If grilla_productos_asociados.Rows.Count = 0 Then
            Exit Sub
        End If
        wret = MessageBox.Show("DESASOCIAR PRODUCTO DE PROVEEDOR" & vbCr & "¿Esta seguro de quitar el producto al proveedor correspondiente?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If wret = vbNo Then
            Exit Sub
        End If

        cn.Connection = CONN
        Dim transaction As OdbcTransaction = CONN.BeginTransaction()

        Try
            cn.Connection = CONN
            ' An OdbcCommand executed on a connection with a pending local transaction must carry
            ' that transaction, or ADO.NET refuses to run it. Only a Prim value of "SI" triggers
            ' the productos reset.
            cn.Transaction = transaction
            'ACTUALIZACION PRODUCTOS, PARA SABER QUE EL PRODUCTO NO ESTA ASOCIADO A UN PROVEEDOR
            If grilla_productos_asociados(3, grilla_productos_asociados.CurrentRow.Index).Value = "SI" Then
                YSQL = "UPDATE productos SET prov_id =0 " & " WHERE prod_id = ?  "
                cn.CommandText = YSQL
                ' The same command object is reused, so old parameters are cleared before the new
                ' ? list is added.
                cn.Parameters.Clear()
                cn.Parameters.AddWithValue("@prod_id", grilla_productos_asociados(0, grilla_productos_asociados.CurrentRow.Index).Value)
                cn.ExecuteNonQuery()
            End If

            YSQL = "DELETE FROM proveedores_listas " & " WHERE prod_id = ? AND prov_id = ? AND ent_id = ? "
            cn.CommandText = YSQL
            cn.Parameters.Clear()
            cn.Parameters.AddWithValue("@prod_id", grilla_productos_asociados(0, grilla_productos_asociados.CurrentRow.Index).Value)
            cn.Parameters.AddWithValue("@prov_id", tcod.Text)
            cn.Parameters.AddWithValue("@ent_id", vclass_login.ent_id)
            cn.ExecuteNonQuery()

            ' Anything that throws after Commit falls into the Catch. There the Rollback on the
            ' finished transaction throws and is swallowed by the inner Try, so the committed
            ' change stands.
            transaction.Commit()

            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)

            Dim Wdes As String
            ' The product name is read from the current row before the grid is refreshed below.
            Wdes = "Producto: " + grilla_productos_asociados(1, grilla_productos_asociados.CurrentRow.Index).Value + "  |  Proveedor: " + traz.Text
            'CLASE PARA GRABAR EVENTO
            CargoEventoLogQuery("Desasociacion de Producto", Wdes, YSQL)
            ACTUALIZO_GRILLA_PRODUCTOS_ASOCIADOS_A_PROVEEDOR()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                transaction.Rollback()

            Catch
            End Try
        End Try
    End Sub


    Private Sub tbus_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbus_prod_aso.TextChanged

        ' Every keystroke requeries the database through a new adapter.
        ACTUALIZO_GRILLA_PRODUCTOS_ASOCIADOS_A_PROVEEDOR()
    End Sub


    Private Sub ACTUALIZO_GRILLA_HISTORICO_PEDIDOS()

        Try
            Dim YFILTRO As String
            YFILTRO = ""
            If chist_ped.Text <> "TODOS" Then
                YFILTRO = chist_ped.Text
            End If
            Dim YSQL As String
            YSQL = "SELECT ped_id as NroPedido, ped_fecha as FechaPedido, ped_cant_items as Items, ped_monto as Importe, ped_estado as Estado, ped_fecha_entrega as FechaEntrega " & _
                   "FROM pedidos WHERE prov_id = ?  and ped_estado like ? order by ped_fecha desc"
            Dim da As System.Data.Odbc.OdbcDataAdapter = New System.Data.Odbc.OdbcDataAdapter(YSQL, CONN_STRING)
            da.SelectCommand.Parameters.AddWithValue("@prov_id", tcod.Text)
            da.SelectCommand.Parameters.AddWithValue("@ped_estado", "%" & YFILTRO & "%")

            Dim dt As DataTable = New DataTable
            da.Fill(dt)
            grilla_hist_ped.DataSource = dt

            grilla_hist_ped.Columns(0).Width = 70

            grilla_hist_ped.Columns(1).Width = 150

            grilla_hist_ped.Columns(2).Width = 60
            grilla_hist_ped.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_hist_ped.Columns(3).Width = 80
            grilla_hist_ped.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_hist_ped.Columns(4).Width = 110
            grilla_hist_ped.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grilla_hist_ped.Columns(5).Width = 150

            ' Writes to lcant, the same label the products grid and Aplicar_Filtro use.
            lcant.Text = "Cantidad de Productos: " & grilla_hist_ped.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub chist_ped_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles chist_ped.SelectedIndexChanged
        ACTUALIZO_GRILLA_HISTORICO_PEDIDOS()
    End Sub

    ''' <summary>
    ''' Loads the supplier's purchases for the user's entity. Pago comes from f_pagos_proveedor per
    ''' purchase, and Deuda is the invoice amount minus that Pago; e.g. 1000 invoiced with 400 paid
    ''' shows 600. PagoTotalDeFacturaToolStripMenuItem_Click reads that Deuda from column 6.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_HISTORICO_COMPRAS()

        Try
            Dim YFILTRO As String
            YFILTRO = ""
            If chist_comp.Text <> "TODOS" Then
                YFILTRO = chist_comp.Text
            End If
            Dim YSQL As String
            YSQL = "SELECT compra_id as CompraNro,compra_fecha as Fecha, compra_fact as FacturaNro,fact_tipo as Comp, compra_monto_fact as Monto, f_pagos_proveedor(prov_id,compra_id) as Pago, (compra_monto_fact-f_pagos_proveedor(prov_id,compra_id)) as Deuda " & _
                   "FROM compras c WHERE prov_id = ? AND ent_id = ?  order by compra_fecha desc"

            Dim da As System.Data.Odbc.OdbcDataAdapter = New System.Data.Odbc.OdbcDataAdapter(YSQL, CONN_STRING)
            da.SelectCommand.Parameters.AddWithValue("@prov_id", tcod.Text)
            da.SelectCommand.Parameters.AddWithValue("@ent_id", vclass_login.ent_id)

            Dim dt As DataTable = New DataTable
            da.Fill(dt)
            grilla_compras.DataSource = dt

            grilla_compras.Columns(0).Width = 90

            grilla_compras.Columns(1).Width = 110
            grilla_compras.Columns(2).Width = 110
            grilla_compras.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grilla_compras.Columns(3).Width = 60
            grilla_compras.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grilla_compras.Columns(4).Width = 90
            grilla_compras.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_compras.Columns(5).Width = 90
            grilla_compras.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_compras.Columns(6).Width = 90
            grilla_compras.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            lhist_com.Text = "Cantidad de Registros: " & grilla_compras.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads current-account movements newest first, with id descending breaking ties within one
    ''' date. The LEFT JOIN keeps movements with no purchase, leaving Factura null, which
    ''' Aplicar_Filtro handles.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_CUENTA_CORRIENTE()

        Try
            Dim YSQL, YSQL_FILTRO As String
            YSQL_FILTRO = ""

            If cmovim.Text = "TODOS" Then
                YSQL_FILTRO = ""
            Else
                ' The extra ? and its parameter are added only together, so the placeholder count
                ' always matches the parameters.
                YSQL_FILTRO = " AND operacion = ?  "
            End If
            YSQL = "SELECT ID AS OrdenPago,Fecha,Operacion, Monto, cp.compra_id as OrdenNro, compra_fact as Factura,Autoriza " & _
                   "FROM cuenta_corriente_prov cp LEFT JOIN compras c on c.compra_id=cp.compra_id WHERE cp.prov_id = ?   " & YSQL_FILTRO & " order by fecha desc, id desc"


            Dim da As System.Data.Odbc.OdbcDataAdapter = New System.Data.Odbc.OdbcDataAdapter(YSQL, CONN_STRING)
            da.SelectCommand.Parameters.AddWithValue("@prov_id", tcod.Text)
            If YSQL_FILTRO <> "" Then
                da.SelectCommand.Parameters.AddWithValue("@operacion", cmovim.Text)
            End If
            Dim dt As DataTable = New DataTable
            da.Fill(dt)
            ' The same DataTable backs both bindingSource1 and the grid. Aplicar_Filtro can narrow
            ' the rows through bindingSource1.Filter without requerying.
            bindingSource1.DataSource = dt
            grilla_ctacte.DataSource = dt

            grilla_ctacte.Columns(0).Width = 80
            grilla_ctacte.Columns(1).Width = 120
            grilla_ctacte.Columns(2).Width = 110
            grilla_ctacte.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_ctacte.Columns(3).Width = 80
            grilla_ctacte.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_ctacte.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_ctacte.Columns(4).Width = 70
            grilla_ctacte.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_ctacte.Columns(5).Width = 110
            grilla_ctacte.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_ctacte.Columns(6).Width = 80

            lctacte.Text = "Cantidad de Movimientos: " & grilla_ctacte.RowCount.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)

        End Try
    End Sub

    Private Sub MOVIMIENTO_CTA_CTE_FILTRO_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmovim.SelectedIndexChanged
        ACTUALIZO_GRILLA_CUENTA_CORRIENTE()

    End Sub


    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Column 0 holds NroPedido, which is passed to the order report for the selected row.
        If grilla_hist_ped.Rows.Count = 0 Then Exit Sub

        Dim iPEDIDO_PROVEEDOR_NRO As Double
        iPEDIDO_PROVEEDOR_NRO = grilla_hist_ped(0, grilla_hist_ped.CurrentRow.Index).Value

        CrystalReport.AbroReporte_PEDIDO_PROVEEDOR(iPEDIDO_PROVEEDOR_NRO)
        CrystalReport.Show()
    End Sub

    Private Sub DETALLE_COMPRA_PROVEEDOR_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If grilla_compras.Rows.Count = 0 Then Exit Sub

        Dim YSQL_CONDICION As String
        ' The supplier code and purchase id are concatenated unquoted, so both must be numeric for
        ' the condition to parse.
        YSQL_CONDICION = "SELECT * FROM view_compras " & _
                         " WHERE  " & _
                         " prov_id = " & tcod.Text & _
                         " AND compra_id= " & grilla_compras(0, grilla_compras.CurrentRow.Index).Value & " "

        CrystalReport.AbroReporte_COMPRA_PROVEEDOR(YSQL_CONDICION, "Compra a proveedor " & traz.Text)
        CrystalReport.Show()
    End Sub

    Private Sub bpagoProveedor_Click(sender As System.Object, e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' Deletes a payment movement. Rows whose Operacion (column 2) is "DEUDA" are refused. The
    ''' Password_CONF dialog must confirm, and the user it returns is written to the log. The
    ''' movement, scoped to supplier and entity, and its cuenta_corriente_prov_rem and
    ''' cuenta_corriente_prov_fp child rows (matched by ccid) are removed in one transaction. The
    ''' grid and balance are then refreshed.
    ''' </summary>
    Private Sub menuEliminarGrillaCtaCte_Click(sender As System.Object, e As System.EventArgs) Handles menuEliminarGrillaCtaCte.Click
        Dim cn As New OdbcCommand
        Dim YSQL As String

        If grilla_ctacte.Rows.Count = 0 Then Exit Sub

        If grilla_ctacte(2, grilla_ctacte.CurrentRow.Index).Value = "DEUDA" Then
            MsgBox("Solo es posible eliminar un pago", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim pwconf As New Password_CONF
        pwconf.ShowDialog()
        Dim pusuario As String

        ' The dialog is disposed on both paths, after RecuperoUsuario has been read on the success
        ' path.
        If Not pwconf.ConfirmacionCorrecta Then
            pwconf.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        pusuario = pwconf.RecuperoUsuario
        pwconf.Dispose()

        cn.Connection = CONN
        Dim transaction As OdbcTransaction = CONN.BeginTransaction()

        Try
            cn.Connection = CONN
            cn.Transaction = transaction
            YSQL = "DELETE FROM cuenta_corriente_prov " & " WHERE id = ? AND prov_id = ? AND ent_id = ? "
            cn.CommandText = YSQL
            cn.Parameters.Clear()
            cn.Parameters.AddWithValue("@id", grilla_ctacte(0, grilla_ctacte.CurrentRow.Index).Value)
            cn.Parameters.AddWithValue("@prov_id", tcod.Text)
            cn.Parameters.AddWithValue("@ent_id", vclass_login.ent_id)
            cn.ExecuteNonQuery()

            YSQL = "DELETE FROM cuenta_corriente_prov_rem " & " WHERE ccid = ?  "
            cn.CommandText = YSQL
            cn.Parameters.Clear()
            cn.Parameters.AddWithValue("@ccid", grilla_ctacte(0, grilla_ctacte.CurrentRow.Index).Value)
            cn.ExecuteNonQuery()

            YSQL = "DELETE FROM cuenta_corriente_prov_fp " & " WHERE ccid = ? "
            cn.CommandText = YSQL
            cn.Parameters.Clear()
            cn.Parameters.AddWithValue("@ccid", grilla_ctacte(0, grilla_ctacte.CurrentRow.Index).Value)
            cn.ExecuteNonQuery()
            transaction.Commit()

            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)

            Dim Whl As String
            ' The amount comes from column 3 (Monto) of the current row, read before the grid is
            ' reloaded.
            Whl = "Eliminacion de Pago, monto $ " & grilla_ctacte(3, grilla_ctacte.CurrentRow.Index).Value.ToString & "  |  Proveedor: " & traz.Text
            ' At this point YSQL holds only the text of the last DELETE.
            CargoEventoLogQuery_c_Usuario("Cta Cte Proveedor - Eliminacion Pago", Whl, YSQL, pusuario)

            ACTUALIZO_GRILLA_CUENTA_CORRIENTE()

            Me.ActualizoSaldo()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                transaction.Rollback()

            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Pays the selected purchase's outstanding debt in full, in cash. The amount is the Deuda
    ''' column; zero or negative means nothing is owed. After password confirmation, a PAGO movement
    ''' is inserted and its new id becomes ccid for the child rows. The remittance row ties the
    ''' payment to the purchase, and the payment-form row is marked EFECTIVO. For a Deuda of 600,
    ''' all three rows carry 600.
    ''' </summary>
    Private Sub PagoTotalDeFacturaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PagoTotalDeFacturaToolStripMenuItem.Click

        Dim ID_INSERT As Double
        Dim Wdes As String
        Dim IMPORTE_COMPRA, Pnum_compra As Double
        Dim YSQL, p_factura As String
        Dim CONSULTA_SQL As OdbcCommand

        ID_INSERT = 0

        CONSULTA_SQL = New OdbcCommand

        CONSULTA_SQL.Connection = CONN
        ' A supplier without a code has no purchases to pay.
        If tcod.Text = "" Then Exit Sub

        If grilla_compras.Rows.Count = 0 Then Exit Sub
        IMPORTE_COMPRA = grilla_compras(6, grilla_compras.CurrentRow.Index).Value
        Pnum_compra = grilla_compras(0, grilla_compras.CurrentRow.Index).Value

        p_factura = grilla_compras(2, grilla_compras.CurrentRow.Index).Value

        If IMPORTE_COMPRA <= 0 Then
            MessageBox.Show("La factura seleccionada no contiene deuda.", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim pwconf As New Password_CONF
        pwconf.ShowDialog()
        Dim pusuario As String

        If Not pwconf.ConfirmacionCorrecta Then
            pwconf.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        pusuario = pwconf.RecuperoUsuario
        pwconf.Dispose()

        Dim transaction As OdbcTransaction = CONN.BeginTransaction()
        Try
            CONSULTA_SQL.Transaction = transaction
            YSQL = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha,caja,autoriza, negocio, ent_id) " & _
                "VALUES ('PAGO', ?, ?, ?, ?, 'NO', ?, ?, ?) "

            CONSULTA_SQL.CommandText = YSQL
            CONSULTA_SQL.Parameters.Clear()
            CONSULTA_SQL.Parameters.AddWithValue("@monto", Convertir(IMPORTE_COMPRA))
            CONSULTA_SQL.Parameters.AddWithValue("@prov_id", tcod.Text)
            CONSULTA_SQL.Parameters.AddWithValue("@compra_id", Pnum_compra)
            ' The date is sent as text in yyyy-MM-dd HH:mm:ss form.
            CONSULTA_SQL.Parameters.AddWithValue("@fecha", Format(Now, "yyyy-MM-dd HH:mm:ss"))
            CONSULTA_SQL.Parameters.AddWithValue("@autoriza", pusuario)
            CONSULTA_SQL.Parameters.AddWithValue("@negocio", inicioCentral.sys_negocio)
            CONSULTA_SQL.Parameters.AddWithValue("@ent_id", vclass_login.ent_id)
            CONSULTA_SQL.ExecuteNonQuery()
            ' ID_INSERT links both child rows to the movement just inserted, inside the same
            ' transaction.
            ID_INSERT = LIBRERIAS.LastInsertID(transaction)

            YSQL = " INSERT INTO cuenta_corriente_prov_rem (ccid, compra_id, importe_rem)  VALUES (?, ?, ?) "
            CONSULTA_SQL.CommandText = YSQL
            CONSULTA_SQL.Parameters.Clear()
            CONSULTA_SQL.Parameters.AddWithValue("@ccid", ID_INSERT)
            CONSULTA_SQL.Parameters.AddWithValue("@compra_id", Pnum_compra)
            CONSULTA_SQL.Parameters.AddWithValue("@importe_rem", Convertir(IMPORTE_COMPRA))
            CONSULTA_SQL.ExecuteNonQuery()

            YSQL = " INSERT INTO cuenta_corriente_prov_fp (ccid, forma_pago, detalle, transaccion, importe)  VALUES (?,'EFECTIVO','','',?) "

            CONSULTA_SQL.CommandText = YSQL
            CONSULTA_SQL.Parameters.Clear()
            CONSULTA_SQL.Parameters.AddWithValue("@ccid", ID_INSERT)
            CONSULTA_SQL.Parameters.AddWithValue("@importe", Convertir(IMPORTE_COMPRA))
            CONSULTA_SQL.ExecuteNonQuery()
            transaction.Commit()

            Wdes = "Pago Total de Factura en Efectivo: " & p_factura & ", $ " & IMPORTE_COMPRA.ToString & "  |  Proveedor: " & traz.Text
            'CLASE PARA GRABAR EVENTO
            CargoEventoLogQuery_c_Usuario("Cta Cte Proveedor - Alta de Pago Total Factura", Wdes, "", pusuario)
            MessageBox.Show("El pago ha sido efectuado correctamente", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Both grids and the balance are reloaded so the new payment is reflected in every
            ' tab.
            ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
            ACTUALIZO_GRILLA_HISTORICO_COMPRAS()
            Me.ActualizoSaldo()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                transaction.Rollback()
            Catch
            End Try
        End Try

    End Sub

    Private Sub tfac_nro_TextChanged(sender As System.Object, e As System.EventArgs) Handles tfac_nro.TextChanged
        Aplicar_Filtro()

    End Sub

    ''' <summary>
    ''' Filters the loaded movements by invoice number without touching the database. With text,
    ''' only rows whose Factura contains it remain. With an empty box, rows with a null Factura
    ''' (movements without a purchase) are kept too, since LIKE never matches null.
    ''' </summary>
    Private Sub Aplicar_Filtro()
        Try
            Dim w_filter As String
            w_filter = String.Empty

            If tfac_nro.Text <> "" Then
                w_filter = "([Factura] like '%" & tfac_nro.Text & "%' ) "
            Else
                w_filter = "([Factura] like '%" & tfac_nro.Text & "%' ) or ([Factura] is null)  "
            End If

            bindingSource1.Filter = w_filter
            ' bindingSource1.Count reflects only the rows passing the current filter.
            lcant.Text = "Cantidad en Seleccion: " & bindingSource1.Count.ToString
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        Finally
        End Try
    End Sub

End Class
