' Keeps the products of a restaurant table in step between the screen and the mesas_temp table.
' Clicking a table in GrillaMesas makes it current in vMESA_ACTUAL_DESC, reloads its pending rows
' into grilla and rebuilds the sale header held in vventa from those rows. Pressing Enter on a
' product in cdescrip runs price and stock checks, inserts one row into mesas_temp inside a
' transaction and then adds it to the grid. All SQL uses the shared class_ConexionODBC.CONN with
' positional "?" placeholders filled by AgregoParametros, so the value order of each call must
' match its placeholder order.
Imports Odbc = System.Data.Odbc

Partial Public Class RESTO_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the Ventas_MESAS form and brings it to the front.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Ventas_MESAS.Show()
        Ventas_MESAS.Focus()
    End Sub

    Private Sub tcod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcod.TextChanged
    End Sub

    ''' <summary>
    ''' Handles KeyDown of cdescrip, and acts only on Enter. It resolves the product code from the
    ''' selected item, checks it and adds the product to the current table, then resets the entry
    ''' fields.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cdescrip.KeyDown

        If e.KeyData = Keys.Enter Then

            Dim oProve As Productos_BUS_OBJ = New Productos_BUS_OBJ
            Dim vEncontro As Boolean = False

            ' Raises the form's own KeyDown with the same arguments, then marks the key as handled
            ' so the combo does no further processing of Enter.
            MyBase.OnKeyDown(e)
            e.Handled = True

            ' The code comes from the selected item's value, not the typed text; with no item
            ' selected the code is empty and the method exits.
            tcod.Text = cdescrip.SelectedValue

            If tcod.Text = "" Then
                Exit Sub
            End If

            If cdescrip.Text = "" Then
                Exit Sub
            End If

            ' A table must be chosen first, because the insert stores lmesa.Text as mesa_id and
            ' the reload filters on vMESA_ACTUAL_DESC.
            If vMESA_ACTUAL_DESC = "" Then
                MsgBox("Seleccione una Mesa", MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If


            Dim vProd As Productos_CLASS = New Productos_CLASS(tcod.Text, CDbl(vclass_login.VPS_ID), oProve.Retorno_ATT_ID)

            ' The three checks run in this order on the same vProd. Only the stock check decides
            ' whether the row is inserted, using the quantity in tcan; CDbl throws if tcan is not
            ' numeric.
            VerificoListaPrecios(vProd)
            VerificoPrecioManual(vProd)
            VerificoALERTA_STOCK_CRITICO(vProd)
            If VerificoALERTA_STOCK(vProd, CDbl(tcan.Text)) = True Then
                ENVIO_PRODUCTO_A_TABLA_MESA_TEMP(vProd)
            End If


            ' Clears the inputs for the next entry, with the quantity back to 1.
            tcod.Text = ""
            tcan.Text = "1"
            cdescrip.Text = ""


        End If
    End Sub

    ''' <summary>
    ''' Resets the customer id, so rows inserted after this carry clie_id 0 until a customer is set.
    ''' </summary>
    Public Sub INICIALIZO_MESA()
        vCliente_id = 0
    End Sub

    ''' <summary>
    ''' Selecting a table resets the customer and reinitialises the grid before reloading, so the
    ''' rows of the previous table are not kept.
    ''' </summary>
    Private Sub GrillaMesas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrillaMesas.Click
        INICIALIZO_MESA()
        InicializoGrilla()

        ENVIO_MESA_A_GRILLA_PPAL()


        tcod.Text = ""
        cdescrip.Focus()
    End Sub

    Public Sub ENVIO_MESA_A_GRILLA_PPAL()

        ' Column 1 of the current row holds the table description, which serves as the mesa_id key
        ' in mesas_temp.
        vMESA_ACTUAL_DESC = CStr(GrillaMesas.Item(1, GrillaMesas.CurrentRow.Index).Value)
        lmesa.Text = vMESA_ACTUAL_DESC

        AGREGO_LOS_PRODUCTOS_EN_GRILLA_MESA()


        ActualizoDatosEnPantalla()

    End Sub

    ''' <summary>
    ''' Adds each value as a "?" parameter in array order, because ODBC binds by position. A Nothing
    ''' value is sent as an empty string.
    ''' </summary>
    Private Sub AgregoParametros(ByVal comm As Odbc.OdbcCommand, ByVal ParamArray valores() As String)
        For Each vValor As String In valores
            comm.Parameters.Add(New Odbc.OdbcParameter("?", If(vValor, "")))
        Next
    End Sub

    Public Sub ENVIO_PRODUCTO_A_TABLA_MESA_TEMP(ByVal vProd As Productos_CLASS)

        Dim comm As New Odbc.OdbcCommand
        Dim trans As Odbc.OdbcTransaction
        Dim vSQL As String
        Dim lastID As Double
        Dim vSinIVA As Double = 0
        Dim vIVA_xcant As Double = 0

        '--VERIFICO EXISTENCIAS--'
        '-------------------------------------------------------------------------------'

        If vProd.descrip_producto = "" Then
            ' An empty description means the product lookup found nothing for the code.
            MsgBox("El codigo de Producto ingresado NO EXISTE. Ingrese un Codigo de Producto válido", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If

        '-------------------------------------------------------------------------------'
        comm.Connection = class_ConexionODBC.CONN
        ' The insert and the LastInsertID read share this transaction, so the returned id belongs
        ' to the row just inserted.
        trans = class_ConexionODBC.CONN.BeginTransaction

        Try

            comm.Connection = class_ConexionODBC.CONN
            comm.Transaction = trans

            ' CalculoIVA_Producto gives the IVA portion of the unit price. For example, a result
            ' of 21 on a price of 121 with quantity 2 gives vIVA_xcant = 42 and vSinIVA = 100.
            vIVA_xcant = (CalculoIVA_Producto(vProd.precio_utilizado, CDbl(vProd.iva_valor_producto))) * CDbl(tcan.Text)
            vSinIVA = vProd.precio_utilizado - (CalculoIVA_Producto(vProd.precio_utilizado, CDbl(vProd.iva_valor_producto)))

            'Insertar Producto en la Mesa
            vSQL = "INSERT INTO mesas_temp(prod_id, prod_desc, prod_cant, prod_preciou, prod_preciou_sin_iva, prod_iva_xcant, prod_precos, prod_prov_id, mesa_id, clie_id, forma_pago, fact_pago_det,fact_tipo , fact_envio, vendedor, list_pre, descuento, interes , iva_producto, prod_att_id, clie_transport)  " & _
             " VALUE  (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )   "

            comm.CommandText = vSQL
            ' The 21 values follow the column list above one for one: product data first, then
            ' table, customer, payment, delivery, seller, price list, discount, interest, IVA
            ' rate, attribute and transport.
            AgregoParametros(comm, vProd.codigo_producto, vProd.descrip_producto, Convertir(tcan.Text), Convertir(CStr(vProd.precio_utilizado)), Convertir(CStr(vSinIVA)), Convertir(CStr(vIVA_xcant)), Convertir(vProd.precosto_producto), vProd.proveedor_id_producto, lmesa.Text, CStr(vCliente_id), lformapago.Text, vventa.forma_de_pago_det, lventa.Text, lentrega.Text, vclass_login.DatosUsuario, menuListaPrecios.Text, vventa.descuentos_porc, vventa.intereses_porc, vProd.iva_valor_producto, vProd.codigo_attributo_producto, vventa.Transporte)
            comm.ExecuteNonQuery()

            ' The new row's id is passed to AgregoGrilla, tying the grid row to its det_id in
            ' mesas_temp.
            lastID = LastInsertID(trans)

            trans.Commit()

            ' The grid is updated only after the commit succeeds, so a failed insert leaves no
            ' grid row.
            AgregoGrilla(vProd, lastID)

        Catch ex As Exception
            ' Shows the error, then rolls back; an error raised by the rollback itself is ignored.
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            Try
                trans.Rollback()
            Catch
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Writes the current sale header (customer, payment, type, delivery, price list, discount,
    ''' interest, total) onto every mesas_temp row of the current table, so all of its rows carry
    ''' the same header values.
    ''' </summary>
    Private Sub ActualizoDatosGrillaMesa()

        Dim comm As Odbc.OdbcCommand = New Odbc.OdbcCommand

        comm.Connection = class_ConexionODBC.CONN

        Dim trans As Odbc.OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try

            comm.Connection = class_ConexionODBC.CONN
            comm.Transaction = trans

            'Actualizar Buscar_Productos en la Mesa
            comm.CommandText = "UPDATE mesas_temp set  clie_id=?, forma_pago=?, fact_pago_det=?, fact_tipo=?, fact_envio=?, list_pre=?, descuento= ? , interes= ?,total=? where mesa_id=? "
            AgregoParametros(comm, vventa.cliente_id_venta, vventa.forma_de_pago, vventa.forma_de_pago_det, vTipoVenta, lentrega.Text, llistas.Text, vventa.descuentos_porc, vventa.intereses_porc, Convertir(CStr(vventa.total_venta)), vMESA_ACTUAL_DESC)
            comm.ExecuteNonQuery()

            trans.Commit()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                trans.Rollback()
            Catch
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Reads iva_valor for the product in the current VPS. If no row matches, ExecuteScalar returns
    ''' Nothing and CDbl turns that into 0.
    ''' </summary>
    Private Function Producto_IVA2(ByVal unCodigo As String) As Double
        Dim comm As Odbc.OdbcCommand
        Dim vSQL As String
        Dim vIVA As Double

        vSQL = "SELECT iva_valor from view_productos where prod_id= ? AND vps_id = ?  "

        vIVA = 0

        comm = New Odbc.OdbcCommand(vSQL, class_ConexionODBC.CONN)
        AgregoParametros(comm, unCodigo, vclass_login.VPS_ID)
        vIVA = CDbl(comm.ExecuteScalar)

        Return vIVA

    End Function

    ''' <summary>
    ''' Refills grilla from the mesas_temp rows of the current table. Header fields are copied from
    ''' each row in turn, so the last row read decides the values vventa keeps. Delivery defaults to
    ''' "Retira en Comercio", and the courier controls stay hidden unless some row has "Envio a
    ''' Domicilio".
    ''' </summary>
    Private Sub AGREGO_LOS_PRODUCTOS_EN_GRILLA_MESA()

        Dim vComando As Odbc.OdbcCommand

        Dim vSQL As String

        Dim lector As Odbc.OdbcDataReader
        Dim vIndex As Integer = -1

        Dim vEncontro As Boolean = False

        vSQL = "SELECT prod_id, prod_desc, prod_cant, prod_preciou, prod_preciou_sin_iva, prod_iva_xcant, prod_precos, prod_prov_id, clie_id, forma_pago, fact_pago_det, fact_envio, fact_tipo, mesa_id, det_id,vendedor, list_pre, descuento, interes, iva_producto,prod_att_id, clie_transport FROM mesas_temp WHERE mesa_id = ? "

        vComando = New Odbc.OdbcCommand(vSQL, class_ConexionODBC.CONN)
        AgregoParametros(vComando, vMESA_ACTUAL_DESC)

        ' The reader is opened before the Try and is closed on both the normal and the error path.
        lector = vComando.ExecuteReader

        Dim vTotal As Double = 0

        lRepartidor.Visible = False
        bRepartidor.Visible = False

        vventa.entrega_forma_venta = "Retira en Comercio"
        lentrega.Text = vventa.entrega_forma_venta

        Try

            ' Resets the sale before the rows rebuild it.
            vventa.inicializo()

            Do While lector.Read

                grilla.Rows.Add(1)

                vIndex = grilla.RowCount - 1

                grilla.Item(0, vIndex).Value = Convert.ToString(lector.Item("prod_id"))
                grilla.Item(1, vIndex).Value = Convert.ToString(lector.Item("prod_desc"))
                grilla.Item(2, vIndex).Value = Convert.ToDouble(lector.Item("prod_cant"))
                grilla.Item(3, vIndex).Value = Convert.ToDouble(lector.Item("prod_preciou"))
                ' Column 4 is the line total, quantity times unit price; for example, 3 × 50 =
                ' 150.
                grilla.Item(4, vIndex).Value = grilla.Item(2, vIndex).Value * grilla.Item(3, vIndex).Value
                grilla.Item(6, vIndex).Value = Convert.ToDouble(lector.Item("prod_preciou_sin_iva"))
                grilla.Item(7, vIndex).Value = Convert.ToDouble(lector.Item("prod_precos"))
                ' Column 9 keeps the mesas_temp det_id of the row.
                grilla.Item(9, vIndex).Value = Convert.ToDouble(lector.Item("det_id"))

                ' Scrolls so the newest row stays visible.
                grilla.FirstDisplayedScrollingRowIndex = grilla.RowCount - 1

                vventa.cliente_id_venta = Convert.ToDouble(lector.Item("clie_id"))
                vventa.entrega_forma_venta = Convert.ToString(lector.Item("fact_envio"))

                lentrega.Text = vventa.entrega_forma_venta

                vventa.estado_de_venta = "Inicial"
                vventa.forma_de_pago = Convert.ToString(lector.Item("forma_pago"))

                lformapago.Text = vventa.forma_de_pago

                vventa.Vendedor = Convert.ToString(lector.Item("vendedor"))

                vventa.venta_tipo = Convert.ToString(lector.Item("fact_tipo"))
                vventa.cliente_lista_precio = Convert.ToString(lector.Item("list_pre"))
                llistas.Text = vventa.cliente_lista_precio

                vventa.descuentos_porc = Convert.ToDouble(lector.Item("descuento"))
                vventa.intereses_porc = Convert.ToDouble(lector.Item("interes"))

                vventa.Transporte = Convert.ToString(lector.Item("clie_transport"))
                lRepartidor.Text = vventa.Transporte


                grilla.Item(vcol_codatrib, vIndex).Value = Convert.ToDouble(lector.Item("prod_att_id"))
                grilla.Item(vcol_ivapro, vIndex).Value = Convert.ToDouble(lector.Item("iva_producto"))
                ' Column 5 gets the per-unit IVA back from the stored total. For example,
                ' prod_iva_xcant 42 with quantity 2 gives 21, the value the insert started from.
                grilla.Item(5, vIndex).Value = Convert.ToDouble(lector.Item("prod_iva_xcant")) / Convert.ToDouble(lector.Item("prod_cant"))


                If vventa.entrega_forma_venta = "Envio a Domicilio" Then
                    bRepartidor.Visible = True
                    lRepartidor.Visible = True
                End If

                vEncontro = True


            Loop


            lector.Close()

            ' The customer is loaded from the last row's clie_id only when the table had rows;
            ' otherwise the customer display is cleared.
            If vEncontro = True Then

                Dim oCli As New Clientes_CLASS(vventa.cliente_id_venta)
                AgregoCliente(oCli)

                lformapago.Text = vventa.forma_de_pago

                ActualizoDatosEnPantalla()

            Else

                InicalizoDatosCLientePantalla()

            End If


            ' The table colour is refreshed whether or not rows were found.
            COLOR_A_MESA_SEGUN_ESTADO()

        Catch ex As Exception
            lector.Close()
            MessageBox.Show("Se produjo el siguiente error:" & vbCrLf & ex.Message, vsistema_nombre)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick a transporter for a table that has products. An empty return from the
    ''' dialog means no choice, and nothing is saved.
    ''' </summary>
    Private Sub bRepartidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRepartidor.Click

        If grilla.RowCount = 0 Then
            MsgBox("Error, ingrese productos a llevar." & vbNewLine & vbNewLine & "Verifique los productos ingresados.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If

        Dim vcomprobante As String = ""
        Dim frm As New Ventas_GESTION_TRANSP
        frm.LlenarCombos(vventa.Transporte)
        frm.ShowDialog()
        vcomprobante = frm.RetornoTransportista

        If vcomprobante <> "" Then

            vventa.Transporte = vcomprobante
            lRepartidor.Text = vcomprobante


            Dim comm As New Odbc.OdbcCommand
            comm.Connection = class_ConexionODBC.CONN

            ' Runs without a transaction and sets clie_transport on every row of the current
            ' table.
            comm.CommandText = "UPDATE mesas_temp set  clie_transport=? where mesa_id=? "
            AgregoParametros(comm, vventa.Transporte, vMESA_ACTUAL_DESC)
            comm.ExecuteNonQuery()
        End If

        ' The dialog is disposed whether or not a transporter was chosen.
        frm.Dispose()

    End Sub

    Private Sub cdescrip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdescrip.SelectedIndexChanged
    End Sub

End Class
