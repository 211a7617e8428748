Imports System.Data.Odbc

''' <summary>
''' The handlers of the older copy of the mass price sheet, as in Productos_MOD on its own columns
''' (cost, price lists, margins and stock) and options: a fixed amount (Monto fijo), a percentage taken
''' on price 1 (cp1), prices worked out from the margins (crent, bCalcularPorRentabilidad).
''' </summary>
Partial Public Class Productos_MOD_OLD
    Inherits System.Windows.Forms.Form

    ''' <summary>Subquery of the products of a purchase while menuBuscar runs; its ? is tbusqueda.</summary>
    Private vCompra As String = ""

    Private Sub menuSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuSalir.Click
        Close()
    End Sub

    ''' <summary>
    ''' Filters, modes and grid are emptied. Clearing vedicion means the next query runs without
    ''' asking.
    ''' </summary>
    Private Sub menuNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuNuevo.Click
        tbus.Clear() : tcod.Clear() : tval.Clear()
        cprov.Text = "" : cmar.Text = "" : crub.Text = ""
        cval.SelectedIndex = -1 : capli.SelectedIndex = -1
        grilla.DataSource = Nothing
        lcant.Text = "Cantidad en Seleccion: 0"
        vedicion = False
    End Sub

    Private Sub bquery_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bquery.Click
        ' With AndAlso, the dialog appears only when there are unsaved edits. Any answer but Yes
        ' stops the reload.
        If vedicion AndAlso MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS" & Chr(13) & "¿Esta seguro que desea continuar?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
        EjecutoConsulta()
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuBuscar.Click
        If tbusqueda.Text = "" Then Exit Sub
        ' Choose is 1-based, so search type 0 takes the order query, 1 the purchase id and 2 the
        ' invoice number. With no type selected, Choose gets 0 and returns Nothing.
        vCompra = Choose(cbus.SelectedIndex + 1, "SELECT prod_id FROM pedidos_det WHERE ped_id = ?", "SELECT prod_id FROM compras_det WHERE compra_id = ?",
                         "SELECT d.prod_id FROM compras_det d INNER JOIN compras c ON c.compra_id = d.compra_id WHERE c.compra_fact = ?")
        bquery_Click(sender, e)
        ' Resetting right after the query keeps later ordinary searches from staying limited to
        ' this purchase.
        vCompra = ""
    End Sub

    Private Sub cval_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cval.SelectedIndexChanged
        ' The type is reset on every mode change. Manual needs no increase or decrease, so its
        ' value is blanked and the type list is left empty.
        ctip.Items.Clear()
        If cval.Text = "Manual" Then tval.Text = "" Else ctip.Items.AddRange(New Object() {"Incremento", "Descuento"})
    End Sub

    ''' <summary>
    ''' bcalculo_Click checks this pairing again, in case cval is changed by hand afterwards.
    ''' </summary>
    Private Sub capli_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles capli.SelectedIndexChanged
        ' Stock is only changed by a fixed amount.
        If capli.Text = "Stock" Then cval.Text = "Monto fijo"
    End Sub

    Private Sub tval_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tval.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub bcalculo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bcalculo.Click
        Dim falta As String = ""
        ' Each failing check overwrites falta, so only the last one reports. An empty grid with a
        ' non-numeric value shows only the search message.
        If capli.Text = "" Then falta = "Seleccione a que lista/rentabilidad se aplica"
        If cval.Text = "" Then falta = "Seleccione si es Porcentaje, Monto fijo o Manual"
        ' A fixed amount also needs a type, because the type gives its sign.
        If cval.Text <> "Manual" And ctip.Text = "" Then falta = "Seleccione el tipo, Incremento o Descuento"
        If capli.Text = "Stock" And cval.Text <> "Monto fijo" Then falta = "Para modificar el Stock debe seleccionar Monto fijo"
        If Not IsNumeric(tval.Text) Then falta = "El valor debe ser numerico"
        If grilla.Rows.Count = 0 Then falta = "Seleccione filtro y realice una búsqueda"
        If falta <> "" Then
            MessageBox.Show(falta, vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Select Case capli.Text
            Case "Precio Costo" : EfectuoCalculo(vCosto)
            Case "Stock" : EfectuoCalculo(vStock)
            Case "Todas Listas Precios"
                For c As Integer = vPre1 To vPre5 : EfectuoCalculo(c) : Next
            Case "Todas Rentabilidades"
                For c As Integer = vRen1 To vRen5 : EfectuoCalculo(c) : Next
            Case Else
                ' The list or margin column is found by offset from the trailing digit. "Lista
                ' Precio 3" gives vPre1 + 3 - 1 = vPre1 + 2, and "Rentabilidad 2" gives vRen1 + 1.
                EfectuoCalculo(IIf(capli.Text Like "Lista*", vPre1, vRen1) + Val(Strings.Right(capli.Text, 1)) - 1)
        End Select
    End Sub

    ''' <summary>The value of the formula in column columna of every row (nothing is saved here).</summary>
    Private Sub EfectuoCalculo(ByVal columna As Integer)
        ' Each write raises grilla_CellValueChanged. With crent checked, a changed cost or margin
        ' therefore also recomputes the matching prices.
        For fila As Integer = 0 To grilla.Rows.Count - 1
            Select Case cval.Text
                Case "Porcentaje"
                    ' With cp1 checked, price 1 is the base for every target column, not the
                    ' column's own value.
                    grilla.Item(columna, fila).Value = PorcentajeCalculo(grilla.Item(IIf(cp1.Checked, vPre1, columna), fila).Value, tval.Text, ctip.Text)
                Case "Monto fijo"
                    ' Descuento turns the amount negative, so a stock of 100 with value 5 becomes
                    ' 95, and Incremento makes it 105.
                    grilla.Item(columna, fila).Value = grilla.Item(columna, fila).Value + IIf(ctip.Text = "Descuento", -1, 1) * CDbl(tval.Text)
                Case "Manual"
                    grilla.Item(columna, fila).Value = tval.Text
            End Select
        Next
    End Sub

    ''' <summary>Price list unaLista of the row from its cost and the margin of that list; a margin of 0 leaves it.</summary>
    Private Sub CalculoPrecio(ByVal fila As Integer, ByVal unaLista As Integer)
        ' A list's margin sits at the same offset from vRen1 as the list from vPre1, so vPre1 + 2
        ' uses vRen1 + 2.
        Dim margen As Double = grilla.Item(unaLista - vPre1 + vRen1, fila).Value
        If margen = 0 Then Exit Sub
        ' The result is rounded to vDecimal places, set on load from the rounding option.
        grilla.Item(unaLista, fila).Value = Math.Round(PorcentajeCalculo(grilla.Item(vCosto, fila).Value, margen, "Incremento"), vDecimal)
    End Sub

    Private Sub bCalcularPorRentabilidad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bCalcularPorRentabilidad.Click
        ' This runs whatever the crent setting, and every list in every row is recomputed.
        For fila As Integer = 0 To grilla.Rows.Count - 1
            For lista As Integer = vPre1 To vPre5
                CalculoPrecio(fila, lista)
            Next
        Next
    End Sub

    ''' <summary>With Calcular precio checked, a new cost or margin gives the row its new prices.</summary>
    Private Sub grilla_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grilla.CellValueChanged
        ' Index -1 is the header row. The edit flag is set even when automatic pricing is off.
        If e.RowIndex < 0 Then Exit Sub
        vedicion = True
        If Not crent.Checked Then Exit Sub
        If e.ColumnIndex = vCosto Then
            For lista As Integer = vPre1 To vPre5
                CalculoPrecio(e.RowIndex, lista)
            Next
        ElseIf e.ColumnIndex >= vRen1 And e.ColumnIndex <= vRen5 Then
            CalculoPrecio(e.RowIndex, e.ColumnIndex - vRen1 + vPre1)
        End If
    End Sub

    Private Sub grilla_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles grilla.DataError
        MessageBox.Show("Error, verifique algun dato ingresado", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grilla.KeyDown
        ' Suppressing Enter keeps the grid from moving to the next row when an edit is confirmed.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles grilla.KeyPress
        ' Escape closes the form, and the dot check below is harmless for that key.
        If e.KeyChar = ChrW(27) Then Close()
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub grilla_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles grilla.EditingControlShowing
        ' The grid reuses its editing control across cells, so removing the handler before adding
        ' it keeps exactly one subscription instead of stacking one per edit.
        RemoveHandler e.Control.KeyPress, AddressOf ValidarPunto
        AddHandler e.Control.KeyPress, AddressOf ValidarPunto
    End Sub

    ''' <summary>In the number columns (cost to stock) only digits and a decimal comma are typed.</summary>
    Private Sub ValidarPunto(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Cost to stock must be contiguous columns. Outside that range every key passes, and
        ' inside it a minus sign cannot be typed.
        If grilla.CurrentCell.ColumnIndex < vCosto Or grilla.CurrentCell.ColumnIndex > vStock Then Exit Sub
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = ","
        ElseIf Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the changed rows (cost, prices, margins, stock) of the chosen depot in one transaction, a
    ''' new cost also in the cost history; then each product gets a line in its history with its stock.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuGuardar.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        ' Both calls push a pending cell edit into the DataTable, so GetChanges sees it.
        ' GetChanges returns Nothing when no row changed.
        grilla.EndEdit()
        BindingContext(grilla.DataSource).EndCurrentEdit()
        Dim cambios As DataTable = CType(grilla.DataSource, DataTable).GetChanges()
        If cambios Is Nothing Then Exit Sub
        Dim tran As OdbcTransaction = CONN.BeginTransaction()
        Try
            ' The placeholders are positional. The loop from vCosto to vStock must yield these 12
            ' columns in this order, followed by the product id and the depot.
            Dim cmd As New OdbcCommand("UPDATE productos SET prod_precos = ?, prod_pre1 = ?, prod_pre2 = ?, prod_pre3 = ?, prod_pre4 = ?, prod_pre5 = ?, prod_rent1 = ?, prod_rent2 = ?, prod_rent3 = ?, prod_rent4 = ?, prod_rent5 = ?, prod_stock_act = ? WHERE prod_id = ? AND vps_id = ?", CONN, tran)
            For Each fila As DataRow In cambios.Rows
                cmd.Parameters.Clear()
                For c As Integer = vCosto To vStock
                    cmd.Parameters.AddWithValue("?", fila(c))
                Next
                cmd.Parameters.AddWithValue("?", fila(vCodigo))
                ' When no depot is selected, the logged-in user's depot is used.
                cmd.Parameters.AddWithValue("?", If(cVPS.SelectedValue, vclass_login.VPS_ID))
                cmd.ExecuteNonQuery()
                ' A changed cost is written to the cost history inside the same transaction, so a
                ' rollback removes it too.
                If fila(vCosto) <> fila(vCosto, DataRowVersion.Original) Then INSERTO_HISTORICO_CAMBIO_PRECIO_COSTO(fila(vCodigo), fila(vCosto), tran)
            Next
            tran.Commit()
        Catch ex As Exception
            ' Leaving before AcceptChanges keeps the rows marked as changed and vedicion set, so
            ' the save can be retried.
            tran.Rollback()
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End Try
        For Each fila As DataRow In cambios.Rows
            ' The log is written after commit, outside the transaction, and records the stock
            ' before and after the edit.
            CargoLogProductoHistorico(fila(vCodigo), vlog, fila(vStock, DataRowVersion.Original), fila(vStock), vclass_login.NombreUsuario)
        Next
        ' Accepting makes the saved values the originals, so the next save sends only newer edits
        ' and compares costs against them.
        CType(grilla.DataSource, DataTable).AcceptChanges()
        vedicion = False
        MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
    End Sub

    Private Sub menuAbrirProducto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuAbrirProducto.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim formProd As New Productos_ABM
        formProd.Show()
        formProd.RecuperoDatosProducto(grilla.Item(vCodigo, grilla.CurrentRow.Index).Value, If(cVPS.SelectedValue, vclass_login.VPS_ID))
        formProd.Focus()
    End Sub

    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim fila As Integer = grilla.CurrentRow.Index
        ' The label gets the code, description and price list 1 of the current row.
        INSERTO_ETIQUETA_PRODUCTO(grilla.Item(vCodigo, fila).Value, grilla.Item(vDescrip, fila).Value, grilla.Item(vPre1, fila).Value)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
    End Sub

End Class
