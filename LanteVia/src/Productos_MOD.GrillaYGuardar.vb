Imports System.Data.Odbc

''' <summary>
''' The sheet's grid: its columns, the price of a list from cost and margin, saving the changed rows,
''' the search by purchase and the row's context menu.
''' </summary>
Partial Public Class Productos_MOD
    Inherits System.Windows.Forms.Form

    ''' <summary>Subquery of the products of a purchase while menuBuscar runs; its ? is tbusqueda.</summary>
    Private vCompra As String = ""

    Private Sub TamanioColumnas()
        For c As Integer = vCostoProv To vStock
            grilla.Columns(c).Width = 60
            grilla.Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        grilla.Columns(vCodigo).Width = 105
        grilla.Columns(vDescrip).Width = 210
        grilla.Columns(vProv).Width = 140
        For Each c In New Object() {vCodigo, vDescrip, vStock, vProv}
            grilla.Columns(c).ReadOnly = True
        Next
        grilla.Columns(vVPSID).Visible = False
        grilla.Columns(vFormaSubProd).Visible = False
    End Sub

    ''' <summary>
    ''' Price list unaLista (vPre1..vPre5) of the row: its cost plus the margin of the same list, as in
    ''' Productos_ABM. A margin of 0 leaves the price as it is (ACTUALIZO_PRECIOS_segun_costo_proveedor).
    ''' </summary>
    Private Sub CalculoPrecio(ByVal fila As Integer, ByVal unaLista As Object)
        Dim margen As Double = grilla.Item(unaLista - vPre1 + vRen1, fila).Value
        If margen = 0 Then Exit Sub
        grilla.Item(unaLista, fila).Value = Math.Round(PorcentajeCalculo(grilla.Item(vCosto, fila).Value, margen, "Incremento"), vDecimal)
    End Sub

    ''' <summary>
    ''' A supplier cost, formula or freight gives the row its cost (as CalculoPrecioCosto of
    ''' Productos_ABM); a new cost or margin gives new prices when Calcula Precio Auto is checked.
    ''' </summary>
    Private Sub grilla_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grilla.CellValueChanged
        If e.RowIndex < 0 Then Exit Sub
        vedicion = True
        Select Case e.ColumnIndex
            Case vCostoProv To vFlete
                Dim costo As Double = grilla.Item(vCostoProv, e.RowIndex).Value
                For f As Integer = vT1 To vT3
                    costo = PorcentajeCalculo(costo, grilla.Item(f, e.RowIndex).Value, "Incremento")
                Next
                grilla.Item(vCosto, e.RowIndex).Value = costo + grilla.Item(vFlete, e.RowIndex).Value
            Case vCosto
                If cCalculoAutomatico.Checked Then
                    For lista As Integer = vPre1 To vPre5
                        CalculoPrecio(e.RowIndex, lista)
                    Next
                End If
            Case vRen1 To vRen5
                If cCalculoAutomatico.Checked Then CalculoPrecio(e.RowIndex, e.ColumnIndex - vRen1 + vPre1)
        End Select
    End Sub

    ''' <summary>
    ''' Saves the rows changed since the search in one transaction, a new cost also in the cost history;
    ''' then each product gets a line in its history. A PC that keeps the price list downloaded
    ''' (sys_lispre_auto) writes it again in the background.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuGuardar.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        grilla.EndEdit()
        BindingContext(grilla.DataSource).EndCurrentEdit()
        Dim cambios As DataTable = CType(grilla.DataSource, DataTable).GetChanges()
        If cambios Is Nothing Then Exit Sub
        Dim tran As OdbcTransaction = CONN.BeginTransaction()
        Try
            Dim cmd As New OdbcCommand("UPDATE productos SET costo_prov = ?, tp1 = ?, tp2 = ?, tp3 = ?, costo_flete = ?, prod_precos = ?, prod_pre1 = ?, prod_pre2 = ?, prod_pre3 = ?, prod_pre4 = ?, prod_pre5 = ?, prod_rent1 = ?, prod_rent2 = ?, prod_rent3 = ?, prod_rent4 = ?, prod_rent5 = ? WHERE prod_id = ? AND vps_id = ?", CONN, tran)
            For Each fila As DataRow In cambios.Rows
                cmd.Parameters.Clear()
                For c As Integer = vCostoProv To vRen5
                    cmd.Parameters.AddWithValue("?", fila(c))
                Next
                cmd.Parameters.AddWithValue("?", fila(vCodigo))
                cmd.Parameters.AddWithValue("?", fila(vVPSID))
                cmd.ExecuteNonQuery()
                If fila(vCosto) <> fila(vCosto, DataRowVersion.Original) Then INSERTO_HISTORICO_CAMBIO_PRECIO_COSTO(fila(vCodigo), fila(vCosto), tran)
            Next
            tran.Commit()
        Catch ex As Exception
            tran.Rollback()
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End Try
        For Each fila As DataRow In cambios.Rows
            CargoLogProductoHistorico(fila(vCodigo), vlog, fila(vStock), fila(vStock), vclass_login.NombreUsuario)
        Next
        CType(grilla.DataSource, DataTable).AcceptChanges()
        vedicion = False
        MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
        If inicioCentral.sys_lispre_auto = 1 And Not BackgroundWorker_LP.IsBusy Then BackgroundWorker_LP.RunWorkerAsync(inicioCentral)
    End Sub

    ''' <summary>The main window comes as the argument: on this thread My.Forms would make another one.</summary>
    Private Sub BackgroundWorker_LP_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_LP.DoWork
        CType(e.Argument, inicioCentral).DescargarListaDePrecios()
    End Sub

    ''' <summary>The products of the purchase order, purchase or purchase invoice chosen in cbus.</summary>
    Private Sub menuBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuBuscar.Click
        If tbusqueda.Text = "" Then Exit Sub
        vCompra = Choose(cbus.SelectedIndex + 1, "SELECT prod_id FROM pedidos_det WHERE ped_id = ?", "SELECT prod_id FROM compras_det WHERE compra_id = ?",
                         "SELECT d.prod_id FROM compras_det d INNER JOIN compras c ON c.compra_id = d.compra_id WHERE c.compra_fact = ?")
        bquery_Click(sender, e)
        vCompra = ""
    End Sub

    Private Sub menuAbrirProducto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuAbrirProducto.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim formProd As New Productos_ABM
        formProd.Show()
        formProd.RecuperoDatosProducto(grilla.Item(vCodigo, grilla.CurrentRow.Index).Value, grilla.Item(vVPSID, grilla.CurrentRow.Index).Value)
        formProd.Focus()
    End Sub

    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim fila As Integer = grilla.CurrentRow.Index
        INSERTO_ETIQUETA_PRODUCTO(grilla.Item(vCodigo, fila).Value, grilla.Item(vDescrip, fila).Value, grilla.Item(vPre1, fila).Value)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
    End Sub

End Class
