' Loads a stored sale's lines into the sale-entry grid, and lets the user edit the current grid
' row, the customer, the vendor, the carrier, the observation and the quantity box through modal
' dialogs. Every editing path writes the new values into fixed grid columns (0 to 8 plus the
' vcol_* indexes) and then calls ActualizoDatosEnPantalla so the screen totals follow the grid.
' Column 16 holds the row kind ("SI", "OP", "" or "NO"), and both the context menu and a double
' click use it to pick the plain, service or recipe price editor. Sale-level data (customer,
' vendor, carrier, observation) is kept in the shared vventa object rather than in the grid.
Imports System.Data.Odbc
Imports HasarLibreriaFiscal3561
Imports System.Drawing.Printing
Imports ZedGraph
Partial Public Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one grid row per detail line of sale number unaVenta from view_ventas_detalle, then
    ''' refreshes the screen totals once after all rows are added. Rows are appended, so the grid is
    ''' not cleared here.
    ''' </summary>
    Private Sub AgregoEnGrilla(ByVal unaVenta As Double)
        ' Index of the row being filled; it stays -1 only if the query returns no rows.
        Dim vconr As Integer = -1
        '=========================================================================================================================
        'LA GRILLA DE AGREGAR PRODUCTOS POSEE UN DISEÑO PARTICULAR. A DIFERENCIA DE LA GRILLA SIMPLE, ESTA ESTA DISEÑADA PARA
        'MANEJAR LAS OPERACIONES ONLINE AL MOMENTO DE REALIZAR UNA VENTA. ADEMAS AL DISPONER DE OPCIONES VARIADAS LA CANTIDAD DE
        'CAMPOS DE CARGAN ES VARIABLE. POR LO TANTO ES NECESARIO COTEJAR LOS DATOS DE PANTALLA CONTRA LO CARGADO EN BASE DE DATOS
        'CON SU IMPORTE
        Dim vcon As New OdbcCommand("SELECT prod_id, " & _
                                   "prod_desc, " & _
                                   "prod_cant, " & _
                                   "prod_preciou, " & _
                                   "prod_iva_xcant, " & _
                                   "prod_preciou_sin_iva," & _
                                   "prod_precos," & _
                                   "prod_cod_alternativo, " & _
                                   "clie_transport, " & _
                                   "fact_vendedor, " & _
                                   "fact_obs, " & _
                                   "prod_iva, " & _
                                   "serv_tipo, " & _
                                   "serv_modelo, " & _
                                   "serv_serie, " & _
                                   "serv_obs, " & _
                                   "es_servicio, " & _
                                   "prod_impint, " & _
                                   "att1, " & _
                                   "att1_desc," & _
                                    "att2, " & _
                                   "att2_desc," & _
                                   "prod_att_id, " & _
                                   "descuento," & _
                                    "cant_ponderada_unit," & _
                                   "prod_impint FROM view_ventas_detalle WHERE numero = ? ", CONN)
        ' The sale number is sent as text through the positional ? placeholder; ODBC binds by
        ' position, so the parameter name is not used.
        vcon.Parameters.Add(New OdbcParameter("@numero", CStr(unaVenta)))
        ' The reader is opened before the Try block, so the Finally below can always reach vdr.
        Dim vdr As OdbcDataReader = vcon.ExecuteReader
        ' Holds the internal-tax amount of the current row while its cash amount is computed.
        Dim vimporteimp As Double = 0
        Try
            ' For each row, column 4 is quantity times unit price and vcol_importeconIVA is (unit
            ' price minus internal tax) times quantity. With quantity 3, price 121 and internal
            ' tax 10, that gives 363 and 333. The discount column is reset to "0", and the manual
            ' price starts out equal to the stored unit price.
            While vdr.Read
                grilla.Rows.Add(1)
                ' The new row is always the last one, so RowCount - 1 is its index. The scroll
                ' that follows keeps the newest line in view.
                vconr = grilla.RowCount - 1
                'CARGO COD INTERNO PRODUCTO
                grilla.Item(0, vconr).Value = Convert.ToString(vdr("prod_id"))
                'Concateno la descripcion del producto
                grilla.Item(1, vconr).Value = Convert.ToString(vdr("prod_desc"))
                'CARGO LA CANTIDAD
                grilla.Item(2, vconr).Value = Convert.ToDouble(vdr("prod_cant"))
                '---------------------------------------------------------------------------
                'CARGO EL PRECIO UNITARIO INCLUIDO IVA
                grilla.Item(3, vconr).Value = Convert.ToDouble(vdr("prod_preciou"))
                '---------------------------------------------------------------------------
                'CALCULO Y CARGO EL SUBTOTAL
                grilla.Item(4, vconr).Value = grilla.Item(2, vconr).Value * grilla.Item(3, vconr).Value
                '---------------------------------------------------------------------------
                'CARGO EL PRECIO UNITARIO IVA
                grilla.Item(5, vconr).Value = Convert.ToDouble(vdr("prod_iva_xcant"))
                '---------------------------------------------------------------------------
                'CARGO EL PRECIO UNITARIO SIN INCLUIDO IVA
                grilla.Item(6, vconr).Value = Convert.ToDouble(vdr("prod_preciou_sin_iva"))
                '---------------------------------------------------------------------------
                'CARGO EL PRECIO DE COSTO
                grilla.Item(7, vconr).Value = Convert.ToDouble(vdr("prod_precos"))
                '---------------------------------------------------------------------------
                'CARGO EL CODIGO ALTERNATIVO
                grilla.Item(8, vconr).Value = Convert.ToString(vdr("prod_cod_alternativo"))
                '-------------------------------------------------------------------------
                'vcol_ivapro = 10
                'Cargo el porcentaje del IVA
                grilla.Item(vcol_ivapro, vconr).Value = Convert.ToString(vdr("prod_iva"))
                'vcol_preman = 11
                'Precio Manual
                grilla.Item(vcol_preman, vconr).Value = Convert.ToDouble(vdr("prod_preciou"))
                'vcol_impint = 17
                'Impuestos internos
                grilla.Item(vcol_impint, vconr).Value = Convert.ToDouble(vdr("prod_impint"))
                'vcol_stipo = 12
                'TIPO DE SERVICIO
                grilla.Item(vcol_stipo, vconr).Value = Convert.ToString(vdr("serv_tipo"))
                'vcol_smodelo = 13
                'Modelo de Servicio
                grilla.Item(vcol_smodelo, vconr).Value = Convert.ToString(vdr("serv_modelo"))
                'vcol_sserie = 14
                'SERIE DE SERVICIO
                grilla.Item(vcol_sserie, vconr).Value = Convert.ToString(vdr("serv_serie"))
                'vcol_sobs = 15
                'OBSERVACION
                grilla.Item(vcol_sobs, vconr).Value = Convert.ToString(vdr("serv_obs"))
                'vcol_codatrib = 18
                'COD ATRIBUTO
                grilla.Item(vcol_codatrib, vconr).Value = Convert.ToString(vdr("prod_att_id"))
                'VCOL_att1 = 19
                'Atributos dinámicos posición 1
                grilla.Item(vcol_att1, vconr).Value = Convert.ToString(vdr("att1"))
                'vcol_att1_desc = 20
                'Atributos dinámicos - Descripción - posición 1
                grilla.Item(vcol_att1_desc, vconr).Value = Convert.ToString(vdr("att1_desc"))
                'VCOL_att2 = 21
                'Atributos dinámicos posición 2
                grilla.Item(vcol_att2, vconr).Value = Convert.ToString(vdr("att2"))
                'vcol_att2_desc = 22
                'Atributos dinámicos - Descripción - posición 2
                grilla.Item(vcol_att2_desc, vconr).Value = Convert.ToString(vdr("att2_desc"))
                '-------------------------------------------------------------------------
                'vcol_descuento = 23
                'Descuento en pantalla
                grilla.Item(vcol_descuento, vconr).Value = "0"
                '-------------------------------------------------------------------------
                'COL_SERV_FLAG = 16
                'CARGO EL FLAG DE SI ES DE TIPO SERVICIO TECNICO O NO
                grilla.Item(16, vconr).Value = Convert.ToString(vdr("es_servicio"))
                'vcol_cantponderada = 24
                'cargo la cantidad ponderada de ventas_detalle
                grilla.Item(vcol_cantponderada, vconr).Value = Convert.ToString(vdr("cant_ponderada_unit"))
                'vcol_importeconIVA = 25
                vimporteimp = CDbl(grilla.Item(vcol_impint, vconr).Value)
                'vcol_precio manual - impuestos internos = Precio AL CONTADO                
                grilla.Item(vcol_importeconIVA, vconr).Value = (grilla.Item(3, vconr).Value - vimporteimp) * grilla.Item(2, vconr).Value
                'Hago que la bajada de la grilla quede en el ultimo producto
                grilla.FirstDisplayedScrollingRowIndex = grilla.RowCount - 1
                '-------------------------------------------------------------------------
                'Recupero Datos adicionales de venta
                '-------------------------------------------------------------------------
                vventa.Transporte = Convert.ToString(vdr("clie_transport"))
                ' Vendor, carrier and observation are read from every detail row, so whatever the
                ' last row carries ends up in vventa.
                vventa.Vendedor = Convert.ToString(vdr("fact_vendedor"))
                vventa.Observacion = Convert.ToString(vdr("fact_obs"))
            End While
            ' The reader is closed before the totals are recalculated, so the shared connection is
            ' free again.
            vdr.Close()
            '--------------------------------------------------------------------------------
            Call ActualizoDatosEnPantalla()
        Catch ex As Exception
            ' A conversion or grid error shows the message and stops loading. Rows added before
            ' the failure stay in the grid, and the totals are not refreshed.
            MessageBox.Show("Se produjo el siguiente error:" & vbCrLf & ex.Message, vsistema_nombre)
        Finally
            ' Closes the reader only when the error path skipped the Close above.
            If Not vdr.IsClosed Then vdr.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only for an 11-digit number, hyphens removed, whose weighted digit sum is a
    ''' multiple of 11. The weights are 5,4,3,2,7,6,5,4,3,2,1 from the left. Any conversion error
    ''' jumps to MyErrLbl and returns False.
    ''' </summary>
    Private Function mkf_validacuit(ByVal mk_p_nro As String) As Boolean
        On Error GoTo MyErrLbl


        ' Hyphens are stripped first, so "20-12345678-6" and "20123456786" are checked the same
        ' way.
        mk_p_nro = mk_p_nro.Replace("-", "")
        Dim result As Integer
        Dim resultresto As Double
        ' IsNumeric can accept signs or decimal points. CInt on such a character then raises an
        ' error, which the handler turns into False.
        If IsNumeric(mk_p_nro) Then
            If mk_p_nro.Length = 11 Then
                result = 0
                ' Example: for 20123456786 the products are 10,0,3,4,21,24,25,24,21,16,6, and they
                ' add up to 154.
                result = result + CInt(mk_p_nro.Substring(0, 1)) * 5
                result = result + CInt(mk_p_nro.Substring(1, 1)) * 4
                result = result + CInt(mk_p_nro.Substring(2, 1)) * 3
                result = result + CInt(mk_p_nro.Substring(3, 1)) * 2
                result = result + CInt(mk_p_nro.Substring(4, 1)) * 7
                result = result + CInt(mk_p_nro.Substring(5, 1)) * 6
                result = result + CInt(mk_p_nro.Substring(6, 1)) * 5
                result = result + CInt(mk_p_nro.Substring(7, 1)) * 4
                result = result + CInt(mk_p_nro.Substring(8, 1)) * 3
                result = result + CInt(mk_p_nro.Substring(9, 1)) * 2
                result = result + CInt(mk_p_nro.Substring(10, 1)) * 1
            Else
                mkf_validacuit = False
                Exit Function
            End If
            ' Rounding result/11 equals the exact quotient only when the sum divides evenly. For
            ' 154 both give 14, so the number passes; a sum of 155 gives 14 against 14.09 and
            ' fails.
            resultresto = Math.Round(result / 11)
            If resultresto = result / 11 Then
                mkf_validacuit = True
            Else
                mkf_validacuit = False
            End If
        Else
            mkf_validacuit = False
        End If

        Exit Function
' Error exit reached through On Error GoTo; any failure in the checks above counts as invalid.
MyErrLbl:
        mkf_validacuit = False
        Exit Function
    End Function
    ''' <summary>
    ''' Removes the selected line only when the grid has rows.
    ''' </summary>
    Private Sub EliminarProductosMENU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarProductosMENU.Click
        If grilla.RowCount > 0 Then
            grilla.Rows.Remove(grilla.CurrentRow)

            ' Totals are recalculated right away so the screen never shows the removed line's
            ' amounts.
            ActualizoDatosEnPantalla()
        End If
    End Sub

    ''' <summary>
    ''' After the product search, focus goes back to the code box so the user can keep typing codes.
    ''' </summary>
    Private Sub AgregarProductoMENU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarProductoMENU.Click
        Call BuscoProducto("Ventas")
        tcod.Focus()
    End Sub
    ''' <summary>
    ''' Opens the customer form as a dialog marked as called from sales. The code left in its tcod
    ''' box decides whether a customer is attached.
    ''' </summary>
    Private Sub bAltaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAltaCliente.Click
        Clientes_ABM.vLlamadoPor = "VENTAS"
        Clientes_ABM.ShowDialog()
        ' An empty code means no customer was chosen, and the sale falls back to the default
        ' customer.
        If Clientes_ABM.tcod.Text = "" Then
            Call InicalizoDatosCLientePantalla()
            Clientes_ABM.Dispose()
            Exit Sub
        End If
        ' The code is read before Dispose, because the form's controls are released afterward.
        Dim vcliente As New Clientes_CLASS((Clientes_ABM.tcod.Text))
        Clientes_ABM.Dispose()
        Call AgregoCliente(vcliente)
    End Sub
    ''' <summary>
    ''' Resets both the screen labels and vventa to the default customer with id 0.
    ''' </summary>
    Private Sub InicalizoDatosCLientePantalla()

        vventa.cliente_desc_venta = "Consumidor Final"

        lclie_nom.Text = vventa.cliente_desc_venta
        lclie_dir.Text = "Sin Datos"
        lclie_tel.Text = "Sin Datos"
        lclie_cuit.Text = "Sin Datos"
        ' Id 0 is the value this form uses for a sale with no registered customer.
        vventa.cliente_id_venta = 0

    End Sub
    ''' <summary>
    ''' Switches between starting and ending deletion mode based on the current vModoEliminacion
    ''' flag. The flag itself is not changed here.
    ''' </summary>
    Private Sub ModoEliminacion()
        If vModoEliminacion = True Then
            Call Configuracion_de_Modos("EliminacionFIN")

        Else
            Call Configuracion_de_Modos("EliminacionINI")
        End If
    End Sub

    Private Sub menuModoEliminacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuModoEliminacion.Click
        Call ModoEliminacion()
    End Sub
    'APERTURA DE GESTION DE VENTAS
    Private Sub AbrirRapidamenteGestion()
        'CONTROL DE INTEGRIDAD ANTES DE CARGAR PRODUCTOS
        If vclass_login.PermisosUsuario = 2 And inicioCentral.seg_gest_enc = False Then Exit Sub
        ' Profile 2 needs seg_gest_enc and profile 3 needs seg_gest_ven to open sales management;
        ' any other profile value passes both checks.
        If vclass_login.PermisosUsuario = 3 And inicioCentral.seg_gest_ven = False Then Exit Sub
        '----------------------------------------------------------------------------------------------------------------   

        Dim vultimo_numero As Double = Recupero_VENTA_ULTIMO_NUMERO("INT")

        ' The management form is shown without a dialog, so it is live before its type box is set.
        Ventas_GESTION.Show()

        'CARGO TIPO INTERNO
        Ventas_GESTION.tipobus.Text = "INT"

        ' The type is set to "INT" before the select call, so the sale chosen is the last
        ' internal-type number fetched above.
        Call Ventas_GESTION.SeleccionoVentaRemotamente(vultimo_numero)

        Ventas_GESTION.Focus()
    End Sub
    Private Sub bGestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGestion.Click
        Call AbrirRapidamenteGestion()
    End Sub

    ''' <summary>
    ''' Edits the sale observation in a dialog prefilled with the current text.
    ''' </summary>
    Private Sub bObservacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuObservaciones.Click
        Dim vform As New Ventas_GESTION_OBS
        vform.tobs.Text = vventa.Observacion
        vform.ShowDialog()
        ' Whatever text remains when the dialog closes replaces the observation; no cancel result
        ' is checked here.
        vventa.Observacion = vform.tobs.Text
        vform.Dispose()
    End Sub
    ''' <summary>
    ''' Lets the user pick a vendor from a dialog whose combo starts on the current vendor.
    ''' </summary>
    Private Sub CambioVendedor()
        Dim vnombre As String
        Dim xOPE As New Ventas_GESTION_VEND
        xOPE.LlenarCombos(vventa.Vendedor)
        xOPE.ShowDialog()
        vnombre = xOPE.RetornoVendedor()
        ' An empty return keeps the current vendor, and the label is left unchanged.
        If vnombre <> "" Then
            vventa.Vendedor = vnombre
            lvend.Text = "Vendedor: " & vnombre
        End If
        xOPE.Dispose()

    End Sub
    Private Sub menuVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuVendedor.Click
        Call CambioVendedor()
    End Sub
    ''' <summary>
    ''' Dispatches on the row kind in column 16. "SI" opens the service editor, "OP" opens the
    ''' recipe editor, and "" or "NO" opens the plain price editor.
    ''' </summary>
    Private Sub EditarPrecioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditarPrecioToolStripMenuItem.Click
        If grilla.CurrentRow Is Nothing Then Exit Sub
        ' Each kind is checked in its own If, so a value outside the four listed opens no editor.
        If grilla.Item(16, grilla.CurrentRow.Index).Value = "SI" Then
            Call ModificoPrecioManualEnGrilla_SERVICIO()
        End If
        If grilla.Item(16, grilla.CurrentRow.Index).Value = "OP" Then
            Call ModificoPrecioManualEnGrilla_RECETA()
        End If
        If grilla.Item(16, grilla.CurrentRow.Index).Value = "" Or grilla.Item(16, grilla.CurrentRow.Index).Value = "NO" Then
            Call ModificoPrecioManualEnGrilla()
        End If
    End Sub
    ''' <summary>
    ''' Same dispatch as the Edit Price menu item, then focus returns to the product code box.
    ''' </summary>
    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        If grilla.CurrentRow Is Nothing Then Exit Sub
        If grilla.Item(16, grilla.CurrentRow.Index).Value = "SI" Then
            Call ModificoPrecioManualEnGrilla_SERVICIO()
        End If
        If grilla.Item(16, grilla.CurrentRow.Index).Value = "OP" Then
            Call ModificoPrecioManualEnGrilla_RECETA()
        End If
        If grilla.Item(16, grilla.CurrentRow.Index).Value = "" Or grilla.Item(16, grilla.CurrentRow.Index).Value = "NO" Then
            Call ModificoPrecioManualEnGrilla()
        End If
        tcod.Focus()
    End Sub
    ''' <summary>
    ''' Edits price, quantity, description and discount of the selected plain product in a dialog,
    ''' checks stock for the quantity change, and then recalculates every price and tax column of
    ''' that row.
    ''' </summary>
    Private Sub ModificoPrecioManualEnGrilla()
        If grilla.Rows.Count = 0 Then Exit Sub

        ' Holds the row's current discount percentage, taken from vcol_descuento.
        Dim cantidadanterior As Double = grilla.Item(vcol_descuento, grilla.CurrentRow.Index).Value

        Dim vpreciodescuento As Double = 0 'PRECIO LIMPIO SIN IVA CON EL PORCENTAJE DE DESCUENTO INCLUÍDO
        Dim vpreciodescuentoreal As Double = 0 'PRECIO NUEVO UNITARIO CON IVA INCLUIDO
        Dim vpreciomanual As Double = grilla.Item(vcol_preman, grilla.CurrentRow.Index).Value 'PRECIO MANUAL UNITARIO CON DESCUENTO INCLUÍDO CON IVA INCLUIDO
        Dim vprestabpreciocontado As Double = grilla.Item(3, grilla.CurrentRow.Index).Value 'PRECIO DE LISTA CON EL IVA INCLUÍDO
        Dim ivapro As Double = 0
        Dim fila As Integer = grilla.CurrentRow.Index
        Dim retornocantidadanterior As Double = grilla.Item(2, grilla.CurrentRow.Index).Value
        Dim retornocantidad As Double = 0
        Dim retornodescripcion As String = grilla.Item(1, grilla.CurrentRow.Index).Value
        Dim rcodigo As String = grilla.Item(0, grilla.CurrentRow.Index).Value
        Dim rcodatrib As String = grilla.Item(vcol_codatrib, grilla.CurrentRow.Index).Value
        Dim retornoob As String = ""
        Dim arpreciolimpio As Double = 0

        Dim impuestointerno As Double = 0
        Dim precioivaunitario As Double = 0
        Dim precioneto As Double = 0

        ' The dialog is prefilled with the manual price, quantity, description and current
        ' discount. Its results are read after it closes and before Dispose.
        Dim vform As New Ventas_PRECIO_PROD_MANUAL_CON_DESCUENTO
        'PASO EL PRECIO DE LA GRILLA
        vform.tprecio.Text = vpreciomanual
        'PASO LA CANTIDAD
        vform.tcantidad.Text = retornocantidadanterior
        vform.tdes.Text = retornodescripcion

        'PASO EL DESCUENTO ACTUAL DE LA GRILLA
        vform.tdescuento.Text = cantidadanterior
        vform.ShowDialog()

        'RETORNO EL PRECIO
        arpreciolimpio = vform.retornoPrecioDescuento
        vpreciodescuento = vform.RetornoDescuento
        ' The discounted unit price with IVA is used both as the new unit price and as the base
        ' for the subtotal.
        vpreciodescuentoreal = vform.retornoPrecioDescuento
        retornocantidad = vform.RetornoCantidad
        retornoob = vform.RetornoDescripcion
        vform.Dispose()
        ' The stock check receives only the quantity change. Going from 2 to 5 checks 3 more
        ' units; a reduction passes a negative amount. A False result leaves the row untouched.
        Dim vo_producto As New Productos_CLASS(rcodigo, vclass_login.VPS_ID, rcodatrib)
        'Controlo si hay alerta ... alerta bloqueante es cuando el producto NO tiene stock
        If VerificoALERTA_STOCK(vo_producto, retornocantidad - retornocantidadanterior) = False Then Exit Sub
        '--------------------------------------------------------------
        If vprestabpreciocontado <> vpreciodescuentoreal Or retornocantidadanterior <> retornocantidad Or retornodescripcion <> retornoob Or cantidadanterior <> vpreciodescuento Then

            ' The row is rewritten only when price, quantity, description or discount differ from
            ' what the grid held.
            grilla.Item(2, grilla.CurrentRow.Index).Value = retornocantidad
            'ENVIO PRECIO UNITARIO
            'PRECIO UNITARIO
            grilla.Item(3, fila).Value = vpreciodescuentoreal
            ' The manual price column keeps the same value as column 3, so the next edit starts
            ' from it.
            grilla.Item(vcol_preman, fila).Value = vpreciodescuentoreal
            ' Subtotal is the discounted unit price times the new quantity, for example 110 times
            ' 3 is 330.
            grilla.Item(4, fila).Value = arpreciolimpio * retornocantidad
            'IVA
            ivapro = Producto_IVA(grilla.Item(0, fila).Value) '0 posicion codigo producto
            impuestointerno = grilla.Item(vcol_impint, fila).Value
            ' Unit IVA and net price come from the product's IVA rate and the row's internal tax,
            ' applied to the new unit price.
            precioivaunitario = CalculoIVA(grilla.Item(3, fila).Value, ivapro, impuestointerno)
            precioneto = CalculoNeto(grilla.Item(3, fila).Value, ivapro, impuestointerno)
            ' Column 5 holds the IVA for the whole quantity, not per unit.
            grilla.Item(5, fila).Value = precioivaunitario * grilla.Item(2, fila).Value
            grilla.Item(6, fila).Value = precioneto
            grilla.Item(vcol_ivapro, fila).Value = ivapro 'PORCENTAJE_IVA
            ' Cash amount excludes internal tax. With unit price 121, internal tax 10 and quantity
            ' 3, it is 111 times 3, which is 333.
            grilla.Item(vcol_importeconIVA, fila).Value = (grilla.Item(3, fila).Value - impuestointerno) * grilla.Item(2, fila).Value
            'REFLEJO CAMBIO DE DESCRIPCION
            grilla.Item(1, fila).Value = retornoob
            'CARGAR EL PORCENTAJE DE DESCUENTO CONCEDIDO
            grilla.Item(vcol_descuento, fila).Value = vpreciodescuento 'IMPORTANTE
            'CONDICION SIN IVA
            grilla.Item(6, fila).Value = arpreciolimpio - (CalculoIVA_Producto(arpreciolimpio, ivapro))
            ' Column 6 was assigned twice above, and the second assignment (discounted price minus
            ' its IVA) is the one that stays.
            Call ActualizoDatosEnPantalla()
        End If
    End Sub
    ''' <summary>
    ''' Edits the price and equipment details of a service row, rebuilding its description from the
    ''' product's stored description plus type, model and serial.
    ''' </summary>
    Private Sub ModificoPrecioManualEnGrilla_SERVICIO()
        If grilla.Rows.Count = 0 Then Exit Sub
        'CONTROL DE INTEGRIDAD ANTES DE CARGAR PRODUCTOS
        If inicioCentral.seg_det_ven = 0 And vclass_login.PermisosUsuario = 3 Then Exit Sub
        ' Profile 3 without seg_det_ven or profile 2 without seg_det_enc cannot edit the row;
        ' other profiles are not blocked.
        If inicioCentral.seg_det_enc = 0 And vclass_login.PermisosUsuario = 2 Then Exit Sub
        '----------------------------------------------------------------   
        Dim rcodeproducto As String
        Dim rcodatrib As String
        Dim AnteriorPrecio As Double = grilla.Item(3, grilla.CurrentRow.Index).Value

        Dim vpreciolista As Double = 0
        Dim ivapro As Double = 0
        Dim fila As Integer = grilla.CurrentRow.Index

        Dim vdescripcion As String = grilla.Item(1, grilla.CurrentRow.Index).Value
        Dim rcodigo As String = grilla.Item(0, grilla.CurrentRow.Index).Value
        ' The stored description is fetched on each edit, so service details are appended to the
        ' base text instead of piling up across edits.
        Dim retornodescripcionpordef As String = LIBRERIAS.Recupero_Producto_Descripcion(grilla.Item(0, grilla.CurrentRow.Index).Value)
        Dim rtipo As String = grilla.Item(vcol_stipo, grilla.CurrentRow.Index).Value
        Dim rmodelo As String = grilla.Item(vcol_smodelo, grilla.CurrentRow.Index).Value
        Dim rserie As String = grilla.Item(vcol_sserie, grilla.CurrentRow.Index).Value
        Dim robs As String = grilla.Item(vcol_sobs, grilla.CurrentRow.Index).Value
        '====================================================================================================
        'CODIGO DE ATRIBUTO
        rcodatrib = grilla.Item(vcol_codatrib, grilla.CurrentRow.Index).Value

        ' The service dialog is prefilled with the row's price and its type, serial, model (sent
        ' to tmarca) and observation.
        Dim vformserv As New Ventas_ABM_SERVICIOS

        vformserv.tprecio.Text = AnteriorPrecio
        vformserv.ttipo.Text = rtipo
        vformserv.tserie.Text = rserie
        vformserv.tmarca.Text = rmodelo
        vformserv.tobs.Text = robs
        vformserv.ShowDialog()
        vpreciolista = vformserv.Recupero_Precio()
        rtipo = vformserv.Recupero_Tipo()
        rmodelo = vformserv.Recupero_Marca()
        rserie = vformserv.Recupero_Serie()
        robs = vformserv.Recupero_Obs()
        ' Parts are joined with single spaces. Empty parts still add their spaces, so the
        ' description can end with trailing blanks.
        retornodescripcionpordef = retornodescripcionpordef & " " & rtipo & " " & rmodelo & " " & rserie
        vformserv.Dispose()
        Dim vo_producto As New Productos_CLASS(rcodigo, vclass_login.VPS_ID, rcodatrib)
        ' Columns 3 and 4 both take the returned price; the subtotal is not multiplied by the
        ' row's quantity.
        grilla.Item(3, fila).Value = vpreciolista
        grilla.Item(4, fila).Value = vpreciolista
        ivapro = LIBRERIAS.Producto_IVA(grilla.Item(0, fila).Value) '0 posicion codigo producto            

        ' IVA is computed from the subtotal just written. The net column is price minus the IVA of
        ' the unit price, and both start from the same value.
        grilla.Item(5, grilla.CurrentRow.Index).Value = LIBRERIAS.CalculoIVA_Producto(grilla.Item(4, grilla.CurrentRow.Index).Value, ivapro)
        grilla.Item(6, fila).Value = vpreciolista - LIBRERIAS.CalculoIVA_Producto(grilla.Item(3, grilla.CurrentRow.Index).Value, ivapro)
        grilla.Item(1, fila).Value = retornodescripcionpordef 'REFLEJO CAMBIO DE DESCRIPCION            
        'Cargo el precio manual
        grilla.Item(vcol_preman, fila).Value = vpreciolista
        'TIPO DE SERVICIO
        grilla.Item(vcol_stipo, fila).Value = rtipo
        'Modelo de Servicio
        grilla.Item(vcol_smodelo, fila).Value = rmodelo
        'SERIE DE SERVICIO
        grilla.Item(vcol_sserie, fila).Value = rserie
        'OBSERVACION
        grilla.Item(vcol_sobs, fila).Value = robs
        ' The description is written a second time after the service columns, with the same value
        ' as before.
        grilla.Item(1, fila).Value = retornodescripcionpordef 'REFLEJO CAMBIO DE DESCRIPCION            
        Call ActualizoDatosEnPantalla()
    End Sub
    ''' <summary>
    ''' Opens the recipe form prefilled with the sale's customer details, then writes its total into
    ''' the selected row.
    ''' </summary>
    Private Sub ModificoPrecioManualEnGrilla_RECETA()
        If grilla.Rows.Count = 0 Then Exit Sub
        ' Same profile and permission checks as the service editor.
        If inicioCentral.seg_det_ven = 0 And vclass_login.PermisosUsuario = 3 Then Exit Sub
        If inicioCentral.seg_det_enc = 0 And vclass_login.PermisosUsuario = 2 Then Exit Sub
        ' The customer document number, mail, name and phone come from vventa, not from the screen
        ' labels.
        wOptica.tclie_dni.Text = vventa.cliente_cuit
        wOptica.tclie_mail.Text = vventa.cliente_MAIL
        wOptica.tclie_nom.Text = vventa.cliente_desc_venta
        wOptica.tclie_tel.Text = vventa.cliente_tel_venta
        ' The recipe form is modal and is not disposed here, so it keeps its state between calls.
        wOptica.ShowDialog()
        ' The total is stored as its text in both the unit price and subtotal columns; the
        ' recalculation below reads them from there.
        grilla.Item(3, grilla.CurrentRow.Index).Value = wOptica.ttotal.Text
        grilla.Item(4, grilla.CurrentRow.Index).Value = wOptica.ttotal.Text
        Call ActualizoDatosEnPantalla()
    End Sub


    ''' <summary>
    ''' Asks for a quantity in a dialog and puts the result in the quantity box tcan.
    ''' </summary>
    Private Sub menuCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCantidad.Click


        Dim vform As New Ventas_Cant_Man
        vform.ShowDialog()
        ' Whatever RetornoCantidad returns replaces the box text, even after a cancel.
        tcan.Text = vform.RetornoCantidad
        vform.Dispose()

    End Sub

    ''' <summary>
    ''' Lets the user pick a carrier for the sale, starting from the current one; an empty return
    ''' keeps it.
    ''' </summary>
    Private Sub CambiarTransportistaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarTransportistaToolStripMenuItem.Click
        Dim vnombre As String = ""
        Dim xOPE As New Ventas_GESTION_TRANSP
        xOPE.LlenarCombos(vventa.Transporte)
        xOPE.ShowDialog()
        vnombre = xOPE.RetornoTransportista()
        If vnombre <> "" Then
            vventa.Transporte = vnombre
        End If
        xOPE.Dispose()
    End Sub

    ''' <summary>
    ''' Opens customer account payments in cash mode as a dialog.
    ''' </summary>
    Private Sub PagoDeCuentaCorrienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagoDeCuentaCorrienteToolStripMenuItem.Click
        Clientes_PAGOS_V2.vCaja = "SI"
        ' NUEVO runs before the form is shown, so the dialog opens already prepared.
        Clientes_PAGOS_V2.NUEVO()
        Clientes_PAGOS_V2.ShowDialog()
        ' Disposing the default instance means the next use gets a fresh form.
        Clientes_PAGOS_V2.Dispose()

    End Sub

    Private Sub tcan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcan.Click

    End Sub

    ''' <summary>
    ''' Same quantity prompt as the Quantity menu item, opened by double-clicking the quantity box.
    ''' </summary>
    Private Sub tcan_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcan.DoubleClick
        Dim vform As New Ventas_Cant_Man
        vform.ShowDialog()
        tcan.Text = vform.RetornoCantidad
        vform.Dispose()
    End Sub

    ''' <summary>
    ''' Opens supplier account payments in cash mode as a dialog, then disposes its default
    ''' instance.
    ''' </summary>
    Private Sub PagoDeCuentaCorrienteDeProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagoDeCuentaCorrienteDeProveedorToolStripMenuItem.Click
        PROVEEDOR_PAGOS_V2.vCaja = "SI"
        ' Cash mode is set both on the form's field and on its ccaja box.
        PROVEEDOR_PAGOS_V2.ccaja.Text = "SI"
        PROVEEDOR_PAGOS_V2.ShowDialog()
        PROVEEDOR_PAGOS_V2.Dispose()
    End Sub
End Class
