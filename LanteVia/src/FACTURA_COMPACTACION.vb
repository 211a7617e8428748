Imports System.Data.Odbc

''' <summary>
''' Invoices several remitos of one customer together. The customer is chosen with Clientes_BUS,
''' the remitos in FACTURA_COMPACTACION_DET_CLIE, which hands each one to AgregoRemito. Facturar
''' saves one sale holding all their lines (state 'Agrupado', so lists and reports do not count it
''' twice), marks the remitos 'FACTURADO' and issues the invoice through GENERACION_DE_FACTURA.
''' </summary>
Public Class FACTURA_COMPACTACION
    ''' <summary>
    ''' 0 means no customer has been chosen. bremitos_Click and AgregoRemito refuse to work in that
    ''' state.
    ''' </summary>
    Private vClienteID As Double = 0
    Private vClienteDESC As String = ""

    Private Sub FACTURA_COMPACTACION_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The invoice letters offered depend on the company's VAT condition: A or B for
        ' "Responsable Inscripto", otherwise only C.
        If inicioCentral.com_IVA = "Responsable Inscripto" Then
            cfac.Items.AddRange(New Object() {"FACTURA A", "FACTURA B"})
        Else
            cfac.Items.Add("FACTURA C")
        End If
        cfac.SelectedIndex = 0
        ' Points of sale are loaded only in electronic or fiscal-printer mode. In any other mode
        ' cpto stays empty and Facturar does not require it.
        If inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then LlenoCombo_PUNTOS_DE_VENTA(cpto, "FACTURA ELECTRONICA")
        If inicioCentral.sys_FormaFactura = "IMPRESORA FISCAL" Then LlenoCombo_PUNTOS_DE_VENTA(cpto, "CONTROLADOR FISCAL")
        If cpto.Items.Count > 0 Then cpto.SelectedIndex = 0
    End Sub

    Private Sub FACTURA_COMPACTACION_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub bcliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcliente.Click
        ' The remitos belong to the current customer, so the customer is locked once any is listed.
        If grilla_remitos.Rows.Count <> 0 Then
            MsgBox("No puede cambiar el Cliente cuando ya tiene remitos asignados", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim foprep As New Clientes_BUS
        foprep.ShowDialog()
        ' A result of 0 is taken as no customer chosen, and tclie is then left blank.
        vClienteID = foprep.RetornoProducto()
        vClienteDESC = foprep.RetornoClienteDESC()
        foprep.Dispose()
        tclie.Text = IIf(vClienteID = 0, "", vClienteDESC)
        lClieID.Text = "Cliente #" & vClienteID.ToString
    End Sub

    Private Sub bremitos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bremitos.Click
        If vClienteID = 0 Then
            MsgBox("Seleccione un Cliente", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' The dialog's default instance receives the customer before it is shown. It hands each
        ' chosen remito back to AgregoRemito.
        FACTURA_COMPACTACION_DET_CLIE.vCliente = vClienteDESC
        FACTURA_COMPACTACION_DET_CLIE.vClieID = vClienteID
        FACTURA_COMPACTACION_DET_CLIE.ShowDialog()
        FACTURA_COMPACTACION_DET_CLIE.Dispose()
    End Sub

    ''' <summary>
    ''' Adds one remito of the chosen customer to the list; a remito of another customer or one
    ''' already listed is refused.
    ''' </summary>
    Public Sub AgregoRemito(ByVal unRemito As Double)
        If vClienteID = 0 Then
            MsgBox("Seleccione un Cliente", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' Refuses a remito that ExisteRemitoCliente does not link to the chosen customer.
        If Not ExisteRemitoCliente(vClienteID, unRemito) Then
            MsgBox("El Remito " & unRemito.ToString & " no pertenece al cliente seleccionado", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        For Each r As DataGridViewRow In grilla_remitos.Rows
            ' Duplicates are found by comparing the remito number in column 0.
            If r.Cells(0).Value = unRemito Then
                MsgBox("El Remito que intenta ingresar ya se encuentra en la grilla", MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If
        Next
        ' If the number is not found in view_ventas no row is added, but ActualizoDetalle still
        ' reloads the lines and the total.
        Dim cm As New OdbcCommand("SELECT Fecha, fact_tipo, Total FROM view_ventas WHERE Numero = ?", CONN)
        cm.Parameters.AddWithValue("numero", CStr(unRemito))
        Dim rs As OdbcDataReader = cm.ExecuteReader
        If rs.Read Then grilla_remitos.Rows.Add(unRemito, rs("Fecha"), rs("fact_tipo"), rs("Total"))
        rs.Close()
        ActualizoDetalle()
    End Sub

    ''' <summary>
    ''' Returns the remito numbers in column 0 as strings, in grid order. They are bound as the IN
    ''' parameters of the queries below.
    ''' </summary>
    Private Function Remitos() As List(Of String)
        Dim lista As New List(Of String)
        For Each r As DataGridViewRow In grilla_remitos.Rows
            lista.Add(CStr(r.Cells(0).Value))
        Next
        Return lista
    End Function

    ''' <summary>
    ''' Fills the lines grid from view_ventas_detalle for the given sales, in the column order of
    ''' Ventas_GESTION's detail grid, which the invoice routines read.
    ''' </summary>
    Private Sub CargoDetalle(ByVal unaLista As List(Of String))
        ' Builds one "?" per sale, so three remitos give "?,?,?". An empty list still gets one
        ' "?", bound to "0" below, so the statement remains valid SQL.
        Dim vIn As String = String.Join(",", Enumerable.Repeat("?", Math.Max(unaLista.Count, 1)))
        Dim da As New OdbcDataAdapter("SELECT prod_id as Codigo, prod_desc as Descripcion, prod_cant as Cant, prod_preciou as PUnitario, (prod_cant*prod_preciou) as PTotal, 0, prod_preciou_sin_iva,prod_precos, prod_att_id, descuento as Descu, cant_ponderada_unit as CantPond FROM view_ventas_detalle WHERE numero IN (" & vIn & ")", CONN_STRING)
        If unaLista.Count = 0 Then da.SelectCommand.Parameters.AddWithValue("n", "0")
        For Each n As String In unaLista
            da.SelectCommand.Parameters.AddWithValue("n", n)
        Next
        Dim dt As New DataTable
        da.Fill(dt)
        grilla.DataSource = dt
        ' Only the first five columns are shown. The rest stay in the DataTable for the invoice
        ' routines.
        For i As Integer = 5 To grilla.ColumnCount - 1
            grilla.Columns(i).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Handling RowsRemoved means deleting a remito row from its grid refreshes both the lines and
    ''' the total. AgregoRemito calls this after each addition.
    ''' </summary>
    Private Sub ActualizoDetalle() Handles grilla_remitos.RowsRemoved
        CargoDetalle(Remitos())
        Dim vTotal As Double = 0
        For Each r As DataGridViewRow In grilla_remitos.Rows
            ' The total adds up the Total column of the remitos, rounded to sys_cant_dec decimals.
            ' For example, 100.5 and 200.25 with 2 decimals show "Total $ 300.75".
            vTotal += Val(Convertir(CStr(r.Cells(3).Value)))
        Next
        ltotal.Text = "Total $ " & Math.Round(vTotal, inicioCentral.sys_cant_dec).ToString
    End Sub

    Private Sub menuFacturar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFacturar.Click
        Dim lista As List(Of String) = Remitos()
        If lista.Count = 0 Then
            MsgBox("Agregue los remitos a facturar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' A point of sale is required only in the two modes in which the Load event fills cpto.
        If cpto.Text = "" And (inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Or inicioCentral.sys_FormaFactura = "IMPRESORA FISCAL") Then
            MsgBox("ERROR, Debe seleccionar un punto de venta", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            Exit Sub
        End If
        If MessageBox.Show("Se generara una " & cfac.Text & " por los " & lista.Count.ToString & " remitos seleccionados." & vbNewLine & "¿Desea continuar?", vsistema_nombre,
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Dim vIn As String = String.Join(",", Enumerable.Repeat("?", lista.Count))
        ' With remitos 15 and 16 this gives "Agrupacion de Remitos: 15, 16". It becomes fact_obs
        ' and the history text of the new sale.
        Dim vObs As String = "Agrupacion de Remitos: " & String.Join(", ", lista.ToArray)
        Dim vFactID As Double
        ' All inserts and updates below share this transaction, so they are either all committed
        ' or all rolled back.
        Dim trans As OdbcTransaction = CONN.BeginTransaction
        Try
            ' The remitos' discounts and surcharges are already in their totals, so the new sale
            ' carries none and its VAT amounts are the remitos' amounts with them applied.
            Dim cm As New OdbcCommand("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_items, fact_desc, fact_costo, fact_iva, fact_recargo, fact_fpago, fact_fpago_det, fact_cuotas, fact_envio, fact_estado, fact_responsable, fact_host, fact_ctacte, fact_tipo, fact_vendedor, fact_talonario, comision_vendedor, fact_obs, negocio, iva0, iva10, iva21, iva27, imp_int_tot, pto_venta, lista_precio, abona_con) " &
                " SELECT ?, ?, SUM(fact_total), SUM(fact_total), SUM(fact_items), 0, SUM(fact_costo), SUM(fact_iva), 0, MIN(fact_fpago), '', 0, MIN(fact_envio), 'Agrupado', ?, ?, 0, 'PEDIDO (X)', MIN(fact_vendedor), 0, 'NO', ?, ?, " &
                " SUM(iva0*(1+(fact_recargo-fact_desc)/100)), SUM(iva10*(1+(fact_recargo-fact_desc)/100)), SUM(iva21*(1+(fact_recargo-fact_desc)/100)), SUM(iva27*(1+(fact_recargo-fact_desc)/100)), SUM(imp_int_tot), ?, '', 0 " &
                " FROM factura WHERE fact_id IN (" & vIn & ")", CONN, trans)
            ' ODBC binds parameters by position, not by name. The order here (entity, date, user,
            ' host, obs, negocio, point of sale, then the remito numbers) must follow the "?"
            ' order in the SQL. Each VAT amount is scaled by its remito's surcharge minus
            ' discount: iva21 1000 with a 10 percent discount adds 900.
            cm.Parameters.AddWithValue("ent_id", vclass_login.ent_id)
            cm.Parameters.AddWithValue("fecha", Format(Now, "yyyy-MM-dd HH:mm:ss"))
            cm.Parameters.AddWithValue("resp", vclass_login.NombreUsuario)
            cm.Parameters.AddWithValue("host", vclass_login.HostUsuario)
            cm.Parameters.AddWithValue("obs", vObs)
            cm.Parameters.AddWithValue("negocio", inicioCentral.sys_negocio)
            cm.Parameters.AddWithValue("pto", cpto.Text)
            For Each n As String In lista : cm.Parameters.AddWithValue("n", n) : Next
            cm.ExecuteNonQuery()
            ' The new fact_id is read inside the same transaction, before any other insert.
            vFactID = LastInsertID(trans)

            cm.Parameters.Clear()
            ' The customer data is copied from the first remito only. AgregoRemito accepts only
            ' remitos of the chosen customer, so they all share it.
            cm.CommandText = "INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_direccion, clie_telefono, clie_localidad, clie_iva, clie_cuit, clie_tipo_doc, clie_transport, clie_telefono2, clie_mail, clie_cp, clie_cat) " &
                " SELECT ?, clie_id, clie_nomyape, clie_direccion, clie_telefono, clie_localidad, clie_iva, clie_cuit, clie_tipo_doc, clie_transport, clie_telefono2, clie_mail, clie_cp, clie_cat FROM factura_cliente WHERE fact_id = ?"
            cm.Parameters.AddWithValue("fact_id", CStr(vFactID))
            cm.Parameters.AddWithValue("remito", lista(0))
            cm.ExecuteNonQuery()

            cm.Parameters.Clear()
            ' Every line of every remito is copied unchanged under the new fact_id.
            cm.CommandText = "INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou, prod_preciou_sin_iva, prod_iva_xcant, prod_prov_id, prod_precos, cant_ponderada_unit, descuento, prod_att_id, prod_impint, iva, vps_id) " &
                " SELECT ?, prod_id, prod_desc, prod_cant, prod_preciou, prod_preciou_sin_iva, prod_iva_xcant, prod_prov_id, prod_precos, cant_ponderada_unit, descuento, prod_att_id, prod_impint, iva, vps_id FROM factura_detalle WHERE fact_id IN (" & vIn & ")"
            cm.Parameters.AddWithValue("fact_id", CStr(vFactID))
            For Each n As String In lista : cm.Parameters.AddWithValue("n", n) : Next
            cm.ExecuteNonQuery()

            cm.Parameters.Clear()
            ' The remitos' fact_tipo is replaced by 'FACTURADO'.
            cm.CommandText = "UPDATE factura SET fact_tipo = 'FACTURADO' WHERE fact_id IN (" & vIn & ")"
            For Each n As String In lista : cm.Parameters.AddWithValue("n", n) : Next
            cm.ExecuteNonQuery()

            cm.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) VALUES (?, ?, ?, ?)"
            ' One history row goes to each remito plus one to the new sale. Remitos 15 and 16
            ' grouped into sale 40 give three rows, and only sale 40's row carries vObs.
            For Each n As String In lista.Concat({CStr(vFactID)})
                cm.Parameters.Clear()
                cm.Parameters.AddWithValue("fact_id", n)
                cm.Parameters.AddWithValue("user", vclass_login.NombreUsuario)
                cm.Parameters.AddWithValue("accion", IIf(n = CStr(vFactID), vObs, "Remito facturado por agrupacion en la venta Nro Interno " & vFactID.ToString))
                cm.Parameters.AddWithValue("ent_id", vclass_login.ent_id)
                cm.ExecuteNonQuery()
            Next
            trans.Commit()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            ' The rollback's own failure is ignored, so the message already shown remains the
            ' reported error. Exit Sub skips the log and the invoice.
            Try
                trans.Rollback()
            Catch
            End Try
            Exit Sub
        End Try
        ' Runs only after a successful commit.
        CargoEventoLog("Agrupacion de Remitos", "Venta Nro: " & vFactID.ToString & " | " & vObs & " | Cliente: " & vClienteDESC)

        ' The grid is reloaded with the new sale's lines, because GENERACION_DE_FACTURA receives
        ' grilla and reads the lines to invoice from it.
        CargoDetalle(New List(Of String)({CStr(vFactID)}))
        Dim unaVenta As New VENTAS_Class
        unaVenta.buscarUnaVenta(vFactID)
        GENERACION_DE_FACTURA(cfac.Text, unaVenta, grilla, Now, "Todo", cpto.Text, 0)

        MsgBox("Se agruparon los remitos en la venta Nro Interno " & vFactID.ToString, MsgBoxStyle.Information, vsistema_nombre)
        ' The remito list is emptied once the grouping is done, so the same remitos are not
        ' offered for invoicing again.
        grilla_remitos.Rows.Clear()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
