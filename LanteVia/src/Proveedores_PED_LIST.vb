''' <summary>
''' Supplier orders (pedidos) of a period, optionally of one supplier. Imprimir prints the selected
''' order with CrystalReport.AbroReporte_PEDIDO_PROVEEDOR, as Proveedores_PED does.
''' </summary>
Public Class Proveedores_PED_LIST
    Dim vtitulo As String = "Listado de Pedidos a Proveedores"

    Private Sub Proveedores_PED_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        LlenoCombo_PROVEEDORES(cprov)
        cprov.Items.Add("TODOS")
        cprov.Text = "TODOS"
        fecha1.Value = DateSerial(Year(Now), Month(Now), 1)
        EjecutoConsulta()
    End Sub

    Private Sub EjecutoConsulta()
        Try
            ' Both ends are whole days. The supplier filter is the last "?" and is added only when one
            ' is chosen.
            Dim Consulta As String = "SELECT p.ped_id as PedidoNro, p.ped_fecha as Fecha, pp.prov_razsoc as Proveedor, p.ped_cant_items as Items, " &
                "p.ped_monto as Monto, p.ped_estado as Estado, p.ped_fecha_entrega as Entrega, p.compra_id as CompraNro " &
                "FROM pedidos p INNER JOIN proveedores pp ON p.prov_id = pp.prov_id WHERE p.ped_fecha >= ? AND p.ped_fecha <= ? "
            If cprov.Text <> "TODOS" Then Consulta = Consulta & " AND pp.prov_razsoc = ? "
            ' The adapter builds its own connection from CONN_STRING, and Fill opens and closes
            ' it, so this query does not use the shared connection.
            Dim da As New Data.Odbc.OdbcDataAdapter(Consulta & " ORDER BY p.ped_id DESC", CONN_STRING)
            da.SelectCommand.Parameters.AddWithValue("?", Format(fecha1.Value, "yyyy-MM-dd 00:00:00"))
            da.SelectCommand.Parameters.AddWithValue("?", Format(fecha2.Value, "yyyy-MM-dd 23:59:59"))
            If cprov.Text <> "TODOS" Then da.SelectCommand.Parameters.AddWithValue("?", cprov.Text)
            Dim dts As New DataTable
            da.Fill(dts)
            grilla.DataSource = dts
            ' These indexes follow the SELECT order: column 2 is Proveedor and column 4 is Monto,
            ' so reordering the selected columns breaks this formatting.
            grilla.Columns(2).Width = 250
            grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            lcant.Text = "Cantidad en seleccion: " & grilla.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        ' Runs the query again with the dates and supplier chosen now.
        EjecutoConsulta()
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        If grilla.CurrentRow Is Nothing Then Exit Sub
        ' Column 0 is PedidoNro, so the report receives the selected order's number.
        CrystalReport.AbroReporte_PEDIDO_PROVEEDOR(grilla.Item(0, grilla.CurrentRow.Index).Value)
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
