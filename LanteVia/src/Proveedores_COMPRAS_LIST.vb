''' <summary>
''' A Windows form that lists purchase invoices from suppliers for the logged-in entity, filtered by
''' supplier, invoice number and date range, and lets the user export the grid to CSV, open reports
''' or delete a purchase. EjecutoConsulta builds its SQL from Condiciones, which refills the shared
''' parametrosConsulta list in the same order as its "?" placeholders, then binds the result to
''' grilla and sizes the columns by position. The delete handler reads the current row, refuses if
''' payments exist, asks for confirmation and a password, then reverses stock and deletes detail,
''' header and debt rows in one transaction before logging and re-querying. Actualizo_Stock
''' decrements stock per purchase line inside a transaction owned by its caller.
''' </summary>
Public Class Proveedores_COMPRAS_LIST
    Private bindingSource1 As New BindingSource
    Dim vtitulo As String = "Listado de Compras a Proveedores"
    ''' <summary>
    ''' Values for the ODBC "?" placeholders, in order; Condiciones clears and refills it on every
    ''' query, so its order must match the order the placeholders appear in the WHERE clause.
    ''' </summary>
    Private parametrosConsulta As New List(Of String)

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        LlenoCombo_PROVEEDORES(cprov)
        cprov.Items.Add("TODOS")
        cprov.Text = "TODOS"
    End Sub
    Private Sub EjecutoConsulta()
        Try
            Dim Consulta As String
            ' The alias order fixes the grid column indexes that TamanioColumnas and the delete
            ' handler rely on (0 id, 1 supplier, 3 invoice, 4 amount, 6 prov_id), so reordering
            ' this list shifts them.
            Consulta = "SELECT compra_id as OrdenNro, prov_razsoc as Proveedor, " _
                    & " fact_tipo as Tipo,compra_fact as FacturaNro, compra_monto_fact as Importe, compra_fecha as Fecha, c.prov_id, iva21 as IVA21, periibb as IIBB, compra_obs as Observacion " _
                    & " FROM compras c INNER JOIN proveedores pp ON c.prov_id = pp.prov_id " _
                    & Condiciones()

            Dim ConexSQL As New Data.Odbc.OdbcDataAdapter(Consulta, CONN_STRING)
            ' ODBC placeholders are positional and the "?" name is ignored, so adding values in
            ' list order is what pairs them with the SQL.
            For Each valor As String In parametrosConsulta
                ConexSQL.SelectCommand.Parameters.AddWithValue("?", valor)
            Next
            Dim dts As New DataTable
            ConexSQL.Fill(dts)
            grilla.DataSource = dts
            TamanioColumnas()
        Catch ex As Exception
            ' On any failure the message is shown and the grid keeps whatever it displayed before.
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try

    End Sub
    Private Function Condiciones() As String
        Dim cliente_where As String

        parametrosConsulta.Clear()
        ' "1= 1" lets every optional filter below start with "and"; the entity id from the login
        ' restricts rows to the current entity.
        cliente_where = " WHERE 1= 1 AND c.ent_id = " & vclass_login.ent_id & " "

        If cprov.Text <> "TODOS" Then
            ' Matches on the supplier's business name text, not its id.
            cliente_where = cliente_where & " and prov_razsoc = ? "
            parametrosConsulta.Add(cprov.Text)
        End If

        If Len(tfac.Text) <> 0 Then
            cliente_where = cliente_where & " and compra_fact = ? "
            parametrosConsulta.Add(tfac.Text)
        End If

        ' The range runs from the start of fecha1's day to the last second of fecha2's day, so
        ' choosing the same date in both covers 00:00:00 to 23:59:59 of that day.
        cliente_where = cliente_where & " and compra_fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "' " & " and compra_fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "

        Return cliente_where
    End Function

    Private Sub TamanioColumnas()

        ' Widths are set by position and must follow the select list; column 6 holds prov_id and
        ' is hidden.
        grilla.Columns(0).Width = 60
        grilla.Columns(1).Width = 170
        grilla.Columns(2).Width = 80
        grilla.Columns(3).Width = 100
        grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(4).Width = 80
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(5).Width = 110
        grilla.Columns(6).Width = 5
        grilla.Columns(6).Visible = False
        grilla.Columns(7).Width = 60
        grilla.Columns(8).Width = 60
        grilla.Columns(9).Width = 280
    End Sub
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim nombre_archivo As String
        Dim fila, i, col As Object
        Dim cantidad_filas As Integer = grilla.Rows.Count
        Dim cantidad_cols As Integer = grilla.Columns.Count
        ' The file name uses only the time of day, so two exports in the same second share a name.
        Dim tmp_archivo = Format(Now, "HHmmss").ToString

        nombre_archivo = System.IO.Path.GetTempPath & "\compras_" & tmp_archivo & ".csv"

        If grilla.ColumnCount = 0 Then Exit Sub
        ' File.OpenWrite does not truncate an existing file, so deleting first keeps a longer
        ' earlier file from leaving trailing bytes.
        System.IO.File.Delete(nombre_archivo)


        Dim stream As System.IO.Stream
        stream = System.IO.File.OpenWrite(nombre_archivo)

        Dim writer As New System.IO.StreamWriter(stream, System.Text.Encoding.UTF8)

        'CABECERAS COLUMNAS
        fila = ""
        For col = 0 To cantidad_cols - 1
            fila = fila & grilla.Columns(col).Name & ";"
        Next
        ' Mid drops the trailing semicolon left by the loop.
        fila = Mid(fila, 1, fila.ToString.Length - 1)
        writer.WriteLine(fila)
        ' Resetting to Nothing makes the next row start empty, since concatenating Nothing with a
        ' string yields just the string.
        fila = Nothing

        For i = 0 To cantidad_filas - 1 Step 1
            For col = 0 To cantidad_cols - 1
                ' Each cell goes through CampoCsv before being joined with semicolons.
                fila = fila & CampoCsv(grilla.Item(col, i).Value) & ";"
            Next
            fila = Mid(fila, 1, fila.ToString.Length - 1)
            writer.WriteLine(fila)
            fila = Nothing
        Next

        writer.Close()

        Try
            ' Opens the CSV with the application the shell associates with the extension.
            System.Diagnostics.Process.Start(nombre_archivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub
    Private Sub MenuContextualEliminoPedido_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmd As New System.Data.Odbc.OdbcCommand
        Dim oper As MsgBoxResult
        Dim Codigo, msg, Mensaje_Log As String
        Dim tran As System.Data.Odbc.OdbcTransaction
        Dim compra_id As Double

        compra_id = grilla.Item(0, grilla.CurrentRow.Index).Value

        Codigo = "DELETE FROM compras where compra_id = '" & compra_id & "' "
        msg = "Eliminacion de Compra a Proveedor"

        ' Purchases with supplier payments are rejected before any prompt or change.
        If Existe_Pagos_Cta_Cte_Prov(compra_id) Then
            MsgBox("No se puede eliminar la factura, ya que existen pagos asociados", vbCritical, "ATENCION")
            Exit Sub
        End If

        ' The default button is the second one (No), so pressing Enter cancels.
        oper = MessageBox.Show("Esta seguro que desea eliminar la Compra Nro " & compra_id.ToString & "? (Factura Nro: " & grilla.Item(3, grilla.CurrentRow.Index).Value.ToString & " )" & vbCrLf & vbCrLf & " -Al eliminar la compra se restablecera el stock" & vbCrLf & vbCrLf & " -Se eliminaran las deudas asociadas a esta compra", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If oper = vbYes Then
            Dim frmPass As New Password_CONF

            frmPass.ShowDialog()
            ' The password dialog must confirm before anything is modified.
            If Not frmPass.ConfirmacionCorrecta() Then
                frmPass.Dispose()
                MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            frmPass.Dispose()
            cmd.Connection = CONN
            ' All statements below run in this transaction, so an error rolls back a partial
            ' reversal.
            tran = CONN.BeginTransaction

            Try
                cmd.Connection = CONN
                cmd.Transaction = tran

                'DEVUELVO el STOCK al DEPOSITO
                Mensaje_Log = "Eliminacion Compra: " & compra_id.ToString
                ' History is written before the stock update because stock_ant and stock_nue read
                ' the current stock: with stock 50 and prod_cant 10 it records 50 to 40, whereas
                ' after the update it would record 40 to 30.
                cmd.CommandText = "INSERT INTO productos_hist " & _
                "(prod_id,forma_act,stock_ant, stock_nue,usuario,host, vps_id) " & _
                "SELECT prod_id, ?, " & _
                "(select prod_stock_act from productos where prod_id=compras_det.prod_id), " & _
                "(select prod_stock_act from productos where prod_id=compras_det.prod_id)- prod_cant, " & _
                "?, ?, vps_id " & _
                "from compras_det where compra_id='" & compra_id & "' "
                cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", Mensaje_Log))
                cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", vclass_login.NombreUsuario))
                cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", vclass_login.HostUsuario))
                cmd.ExecuteNonQuery()
                ' The statements that follow carry no placeholders.
                cmd.Parameters.Clear()

                ' The sum covers a product on several lines of one purchase: lines of 3 and 4
                ' subtract 7 in one step, while the history above wrote one row per line, each
                ' from the same pre-update stock.
                cmd.CommandText = "UPDATE productos set prod_stock_act=" & _
                        "prod_stock_act- (select sum(prod_cant) from compras_det c where c.prod_id= productos.prod_id and compra_id='" & compra_id & "' ) " & _
                        "where prod_id in (select prod_id from compras_det where compra_id='" & compra_id & "')  "
                cmd.ExecuteNonQuery()


                ' Detail rows are removed only after both stock steps, which read compras_det.
                cmd.CommandText = "DELETE FROM compras_det where compra_id = '" & compra_id & "' "
                cmd.ExecuteNonQuery()

                cmd.CommandText = "DELETE FROM compras where compra_id = '" & compra_id & "' "
                cmd.ExecuteNonQuery()

                ' Only DEUDA movements are removed; the earlier check already ruled out payments.
                cmd.CommandText = "DELETE FROM cuenta_corriente_prov where compra_id = '" & compra_id & "' and operacion='DEUDA' "
                cmd.ExecuteNonQuery()

                tran.Commit()

                ' The grid row still shows the deleted purchase here, so its values are read
                ' before EjecutoConsulta refreshes it.
                Mensaje_Log = "Eliminacion de Compra: " & compra_id & " | Proveedor: " & grilla.Item(1, grilla.CurrentRow.Index).Value.ToString & " | Importe: " & grilla.Item(4, grilla.CurrentRow.Index).Value.ToString & "  | Factura: " & grilla.Item(3, grilla.CurrentRow.Index).Value.ToString
                Call CargoEventoLogQuery(msg, Mensaje_Log, Codigo)

                EjecutoConsulta()

                MsgBox("La operación fue realizada correctamente", vbInformation, vsistema_nombre)

            Catch ex As Exception
                MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, vbCritical, "ATENCION")
                ' A failing rollback is ignored so the original error message stands.
                Try
                    tran.Rollback()
                Catch
                End Try
            End Try

        End If
    End Sub

    ''' <summary>
    ''' For each line of the purchase in view_compras, subtracts prod_cant from stock and logs
    ''' before and after values; the caller owns the transaction and its commit or rollback.
    ''' </summary>
    Public Sub Actualizo_Stock(ByVal unaCompra As Double, ByVal tran As System.Data.Odbc.OdbcTransaction)

        Dim Consulta As String
        Consulta = "SELECT *  FROM view_compras where compra_id='" & unaCompra & "' "
        Dim cmd As New System.Data.Odbc.OdbcCommand(Consulta, CONN)
        Dim cmd2 As New System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim msg As String = ""

        cmd.Transaction = tran
        cmd2.Connection = CONN
        rs = cmd.ExecuteReader
        cmd2.Transaction = tran

        Dim cActualizar As String
        While rs.Read()

            Dim stockAnterior As Double
            Dim stockNuevo As Double

            ' The stock is read before the UPDATE, and stockNuevo is then computed rather than
            ' re-read.
            stockAnterior = Stock_Producto(rs("prod_id"), 0, tran)

            cActualizar = "UPDATE productos SET prod_stock_act = prod_stock_act- ? " & _
                          " WHERE prod_id = ? "
            cmd2.CommandText = (cActualizar)
            cmd2.Parameters.Clear()
            cmd2.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", rs("prod_cant")))
            cmd2.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", rs("prod_id")))
            cmd2.ExecuteNonQuery()
            cmd2.Parameters.Clear()

            'AGREGO EVENTO AL HIST
            stockNuevo = stockAnterior - rs("prod_cant")

            msg = "Eliminacion de Compra Nro " & unaCompra.ToString

            cActualizar = "INSERT INTO productos_hist (prod_id,forma_act,stock_ant, stock_nue,usuario,host, vps_id) " & _
                  "VALUES (?, ?, ?, ?, ?, ?, " & vclass_login.VPS_ID & ")"
            cmd2.CommandText = (cActualizar)
            cmd2.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", rs("prod_id")))
            cmd2.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", msg))
            cmd2.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", stockAnterior))
            cmd2.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", stockNuevo))
            cmd2.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", vclass_login.NombreUsuario))
            cmd2.Parameters.Add(New System.Data.Odbc.OdbcParameter("?", vclass_login.HostUsuario))
            cmd2.ExecuteNonQuery()
            cmd2.Parameters.Clear()

        End While

        rs.Close()

    End Sub

    Private Sub VerResumenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerResumenToolStripMenuItem.Click

        Dim unaCompra As Double
        ' No selected row means nothing to report.
        If grilla.CurrentRow Is Nothing Then Exit Sub
        unaCompra = grilla.Item(0, grilla.CurrentRow.Index).Value

        CrystalReport.AbroReporte_COMPRA_PROVEEDOR(unaCompra)
        CrystalReport.Show()

    End Sub

    Private Sub boton_Resumen_diario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boton_Resumen_diario.Click
        Dim ffecha As DateTime
        Dim frm As New Proveedores_Resumen_Diario

        ffecha = Now

        frm.ShowDialog()
        ' The chosen date is read before the dialog is disposed; the report only opens when
        ' vseleccion is True.
        ffecha = frm.RetornoFecha
        frm.Dispose()

        If frm.vseleccion = False Then
            Exit Sub
        End If

        CrystalReport.AbroReporte_PEDIDO_PROVEEDOR_RESUMEN_DIARIO(ffecha)
        CrystalReport.Show()
    End Sub

End Class
