' Handles a restaurant sale's table ("mesa") on the RESTO_ABM form. The grid `grilla` holds the
' current table's items, the shared sale object `vventa` holds its header data, and the
' `mesas_temp` table stores both. Dialogs for payment, price, quantity, vendor, carrier and notes
' read from `vventa` and the current grid row, then write results back. After those changes the
' code refreshes the screen totals and the table record. State changes such as "A COBRAR" and
' "INICIAL" are written to `mesas_temp` and mirrored in `GrillaMesas`, and they decide which
' cobrar/cerrar controls are visible.
Imports System.Data.Odbc
Imports System.Math

Partial Public Class RESTO_ABM
    Inherits System.Windows.Forms.Form

#Region "CONSTANTES----------------------------------------------------------"
#End Region

#Region "VARIABLES-----------------------------------------------------------"
#End Region

#Region "IMPRESION DE COMPROBANTES--------------------------------------------"

    ''' <summary>
    ''' Picks how to print the confirmed sale from the print format and the sale type in `lventa`.
    ''' The 80mm comandera format sends PEDIDO and PRESUPUESTO straight to the comandera ticket,
    ''' whatever the ven_imp_* flags say. Sale types not listed below print nothing.
    ''' </summary>
    Private Sub VerificoConfiguracionImpresionVenta()
        If inicioCentral.rem_format = "Ticket Comandera 80mm" And (lventa.Text = "PEDIDO (X)" Or lventa.Text = "PRESUPUESTO") Then
            Imprimir_TICKET_COMANDERA("Todo", grilla, vventa)
        Else
            Select Case lventa.Text
                Case "PEDIDO (X)"
                    If inicioCentral.ven_imp_ped Then
                        ' For a pedido, the REMITO is generated only when pedido printing is
                        ' enabled, so with the flag off nothing is produced at all.
                        GENERACION_DE_FACTURA("REMITO", vventa, grilla, Now, "Todo", LanteVia.inicioCentral.vWSDL_PTO_VTA, 0)
                    End If
                Case "PRESUPUESTO"
                    If inicioCentral.ven_imp_pre Then
                        ImpresionPresupuesto(vventa.factura_numero, "Imp", "", "")
                    End If
                Case "FACTURA A"
                    ' Invoices are always generated, even with printing off. The electronic print
                    ' then needs both the print flag and a non-empty CAE number on the sale.
                    GENERACION_DE_FACTURA("FACTURA A", vventa, grilla, Now, "Todo", LanteVia.inicioCentral.vWSDL_PTO_VTA, 0)
                    If inicioCentral.ven_imp_fac And vventa.CAE_Nro_BD <> "" Then
                        ImpresionFacturaElectronicaA(vventa.factura_numero, "imp", "", "A")
                    End If
                Case "FACTURA B"
                    GENERACION_DE_FACTURA("FACTURA B", vventa, grilla, Now, "Todo", LanteVia.inicioCentral.vWSDL_PTO_VTA, 0)
                    If inicioCentral.ven_imp_fac And vventa.CAE_Nro_BD <> "" Then
                        ImpresionFacturaElectronicaB(vventa.factura_numero, "imp", "", "B")
                    End If
                Case "FACTURA C"
                    GENERACION_DE_FACTURA("FACTURA C", vventa, grilla, Now, "Todo", LanteVia.inicioCentral.vWSDL_PTO_VTA, 0)
                    If inicioCentral.ven_imp_fac And vventa.CAE_Nro_BD <> "" Then
                        ImpresionFacturaElectronicaC(vventa.factura_numero, "imp", "", "C")
                    End If
            End Select
        End If
    End Sub
#End Region

#Region "ARMADO DE VENTAS----------------------------------------------------"


    Private Sub bformaspago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bformaspago.Click
        FormasDePago()
    End Sub
    ''' <summary>
    ''' Loads the sale's current payment data into the dialog so it opens with the present values.
    ''' After the modal closes, the label is refreshed from `vventa`, and then the table record and
    ''' screen totals are recalculated.
    ''' </summary>
    Private Sub FormasDePago()
        'ABRO FORMA PAGO
        Dim f As New RESTO_FORMA_PAGO
        f.INCIALIZO_COMBOS()
        f.vFormaPago = vventa.forma_de_pago
        f.vFormaPagoDet = vventa.forma_de_pago_det
        f.tdesc.Text = vventa.descuentos_porc
        f.vPosnet = vventa.POSTNET
        f.vTarjeta = vventa.tarjeta
        f.vCombinadoEfectivo = vventa.combinado_efectivo
        f.CARGO_VALORES_INICIALES()
        f.ShowDialog()
        f.Dispose()
        lformapago.Text = vventa.forma_de_pago
        ActualizoDatosGrillaMesa()
        'RESUELVO PANTALLA
        ActualizoDatosEnPantalla()
        tcod.Focus()
    End Sub

    ''' <summary>
    ''' Returns unMonto times unPorc percent, rounded to the system's decimal count. For example,
    ''' 250 at 10 gives 25. A zero percentage returns 0 without rounding.
    ''' </summary>
    Private Function Porcentaje(ByVal unMonto As Double, ByVal unPorc As Double) As Double
        If unPorc = 0 Then
            Return 0
        Else
            Return Round(((unMonto * unPorc) / 100), inicioCentral.sys_cant_dec)
        End If
    End Function
    ''' <summary>
    ''' Cycles the price list 1 → 2 → 3 → 1 and shows the new list name. Any other value of
    ''' vlista_precio leaves the list unchanged and only re-syncs the labels and the table.
    ''' </summary>
    Private Sub CambioListaPrecios()
        Select Case vlista_precio
            Case "1"
                vlista_precio = "2"
                menuListaPrecios.Text = inicioCentral.ven_lista2
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista2
            Case "2"
                vlista_precio = "3"
                menuListaPrecios.Text = inicioCentral.ven_lista3
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista3
            Case "3"
                vlista_precio = "1"
                menuListaPrecios.Text = inicioCentral.ven_lista1
                llistas.Visible = True
        End Select
        ' This copy also covers case "3", which does not set llistas itself, so all three branches
        ' end with the same label text.
        llistas.Text = menuListaPrecios.Text 'MENSAJE DE SUGERENCIA DE LISTA DE PRECIOS
        ' Grid prices are recalculated only when the system is set to reprice on a list change.
        ' The table record is updated either way.
        If inicioCentral.ven_act_pre Then 'CHEQUEO QUE EL SISTEMA ESTE SETEADO PARA CAMBIAR PRECIO SEGUN CAMBIO DE LISTA
            ActualizoListaPreciosEnGrilla()
            ActualizoDatosEnPantalla()
        End If
        ActualizoDatosGrillaMesa()
    End Sub

    Private Sub menuListaPrecios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuListaPrecios.Click
        CambioListaPrecios()
    End Sub
    Private Sub menuDevolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDevolucion.Click
        Configuracion_de_Modos("Devolucion")
    End Sub

    ''' <summary>
    ''' Switches the input modes through the shared quantity box tcan and the flag vModoEliminacion.
    ''' Elimination mode forces the quantity to 1. Devolución toggles: entering it negates the
    ''' quantity (for example "2" becomes -2) and clears elimination mode, and leaving it resets the
    ''' quantity to "1".
    ''' </summary>
    Private Sub Configuracion_de_Modos(ByVal unTipo As String)

        Select Case unTipo
            Case "EliminacionINI"
                lmodo.Text = "Modo Eliminacion"
                tcan.Text = "1"
                vModoEliminacion = True

            Case "EliminacionFIN"
                lmodo.Text = ""
                vModoEliminacion = False

            Case "Devolucion"
                If lmodo.Text <> "Modo Devolucion" Then
                    tcan.Text = tcan.Text * -1
                    vModoEliminacion = False
                    lmodo.Text = "Modo Devolucion"
                Else
                    lmodo.Text = ""
                    tcan.Text = "1"
                End If
        End Select

    End Sub
    Private Sub menuTipoVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTipoVenta.Click
        TipoVenta()
        cdescrip.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the stored detail of sale number unaVenta, one row per record.
    ''' Columns 0-8 hold id, description, quantity, unit price, line total, IVA per quantity, unit
    ''' price without IVA, cost and alternative code. An empty result adds no rows but still
    ''' refreshes the screen.
    ''' </summary>
    Private Sub AgregoEnGrilla(ByVal unaVenta As Double)
        'CARGO TODOS LOS DATOS EN EL OBJETO VENTA
        'CARGO GRILLA CON LOS PRODUCTOS
        Dim cmd As OdbcCommand
        Dim reader As OdbcDataReader
        Dim consulta As String
        Dim fila As Integer = -1

        consulta = "SELECT prod_id, prod_desc, prod_cant, prod_preciou, prod_iva_xcant, prod_preciou_sin_iva,prod_precos,prod_cod_alternativo,envio_web, clie_transport, fact_vendedor, fact_obs, att1, att1_desc,att2, att2_desc,prod_att_id,prod_iva FROM view_ventas_detalle WHERE numero = '" & unaVenta & "' "

        cmd = New OdbcCommand(consulta, CONN)
        reader = cmd.ExecuteReader()
        Try
            While reader.Read()
                grilla.Rows.Add(1)
                fila = grilla.RowCount - 1 'fila que se esta agregando
                grilla.Item(0, fila).Value = Convert.ToString(reader.Item("prod_id"))
                grilla.Item(1, fila).Value = Convert.ToString(reader.Item("prod_desc"))
                grilla.Item(2, fila).Value = Convert.ToDouble(reader.Item("prod_cant"))
                grilla.Item(3, fila).Value = Convert.ToDouble(reader.Item("prod_preciou"))
                ' The line total is computed here rather than read from the view. For example, 3
                ' units at 120 gives 360.
                grilla.Item(4, fila).Value = grilla.Item(2, fila).Value * grilla.Item(3, fila).Value
                grilla.Item(5, fila).Value = Convert.ToDouble(reader.Item("prod_iva_xcant"))
                grilla.Item(6, fila).Value = Convert.ToDouble(reader.Item("prod_preciou_sin_iva"))
                grilla.Item(7, fila).Value = Convert.ToDouble(reader.Item("prod_precos"))
                grilla.Item(8, fila).Value = Convert.ToString(reader.Item("prod_cod_alternativo"))
                grilla.FirstDisplayedScrollingRowIndex = grilla.RowCount - 1

                ' These sale-level fields are overwritten on every row, so the sale ends up with
                ' the values of the last record read.
                vventa.Transporte = Convert.ToString(reader.Item("clie_transport"))
                vventa.Vendedor = Convert.ToString(reader.Item("fact_vendedor"))
                vventa.Observacion = Convert.ToString(reader.Item("fact_obs"))

                'CARGO ATRIBUTOS EN GRILLA PARA ALMACENAR los datos Estos se imprimen al confirmar la venta

                grilla.Item(vcol_codatrib, fila).Value = Convert.ToString(reader.Item("prod_att_id"))
                grilla.Item(vcol_att1, fila).Value = Convert.ToString(reader.Item("att1"))
                grilla.Item(vcol_att1_desc, fila).Value = Convert.ToString(reader.Item("att1_desc"))
                grilla.Item(vcol_att2, fila).Value = Convert.ToString(reader.Item("att2"))
                grilla.Item(vcol_att2_desc, fila).Value = Convert.ToString(reader.Item("att2_desc"))
                grilla.Item(vcol_ivapro, fila).Value = Convert.ToString(reader.Item("prod_iva"))
            End While
            reader.Close()

            'RESUELVO PANTALLA
            ActualizoDatosEnPantalla()
        Catch ex As Exception
            reader.Close()
            MessageBox.Show("Se produjo el siguiente error:" & vbNewLine & ex.Message, vsistema_nombre)
        End Try
    End Sub

    ''' <summary>
    ''' Strips dashes and requires a numeric string whose length equals vcol_att1. It weights the
    ''' first ten digits by 5,4,3,2,7,6,5,4,3,2, adds the digit at position vcol_codatrib times 1,
    ''' and accepts the number when the sum divides evenly by 11.
    ''' </summary>
    Private Function mkf_validacuit(ByVal mk_p_nro As String) As Boolean
        mk_p_nro = mk_p_nro.Replace("-", "")
        Dim mk_l_numero As Integer
        Dim mk_retorno As String

        If IsNumeric(mk_p_nro) Then
            If mk_p_nro.Length = vcol_att1 Then
                mk_l_numero = 0
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(0, 1)) * 5)
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(1, 1)) * 4)
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(2, 1)) * 3)
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(3, 1)) * 2)
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(4, 1)) * 7)
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(5, 1)) * 6)
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(6, 1)) * 5)
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(7, 1)) * 4)
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(8, 1)) * 3)
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(9, 1)) * 2)
                mk_l_numero = mk_l_numero + (CInt(mk_p_nro.Substring(vcol_codatrib, 1)) * 1)
            Else
                Return False
            End If
            ' Divisibility test. A sum of 22 gives 22/11 = 2, which equals its rounded value, so
            ' the result is True. A sum of 23 gives about 2.09 against a rounded 2, so the result
            ' is False.
            If Round((mk_l_numero / 11), 0) = (mk_l_numero / 11) Then
                mk_retorno = True
            Else
                mk_retorno = False
            End If
        Else
            mk_retorno = False
        End If

        Return CBool(mk_retorno)
    End Function


    Private Sub EliminarProductosMENU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarProductosMENU.Click
        'EN ESTE CASO RECORRO LA GRILLA, Y A MEDIDA QUE SE ELIEMINAN ITEMS SE RESTAURA
        If grilla.RowCount > 0 Then
            ' The mesas_temp row is deleted using the det_id in column 9 before the grid row is
            ' removed. After the removal, CurrentRow points at a different row.
            EliminoItemMESA(grilla.Item(9, grilla.CurrentRow.Index).Value)
            grilla.Rows.Remove(grilla.CurrentRow)

            'RESUELVO PANTALLA
            ActualizoDatosEnPantalla()
        End If
    End Sub

    Private Sub AgregarProductoMENU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarProductoMENU.Click
        BuscoProducto()
        cdescrip.Focus()
    End Sub
    ''' <summary>
    ''' Opens the client screen in selection mode. An empty code after it closes means no client was
    ''' chosen, so the client fields are cleared instead.
    ''' </summary>
    Private Sub bAltaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAltaCliente.Click
        Clientes_ABM.vLlamadoPor = "VENTAS"
        Clientes_ABM.ShowDialog() 'EN ESTA PANTALLA SELECCIONO CLIENTE
        If Clientes_ABM.tcod.Text = "" Then
            'LIMPIO DATOS DE TEXTOS CLIENTE
            InicalizoDatosCLientePantalla()
            Clientes_ABM.Dispose()
            Exit Sub
        End If
        ' The client code is read before Dispose, because the form's controls are not used after
        ' it is disposed.
        Dim oclie As Clientes_CLASS = New Clientes_CLASS(Clientes_ABM.tcod.Text)
        Clientes_ABM.Dispose()
        AgregoCliente(oclie)
    End Sub

    Private Sub ModoEliminacion()

        If vModoEliminacion = True Then
            Configuracion_de_Modos("EliminacionFIN")
        Else
            Configuracion_de_Modos("EliminacionINI")
        End If
    End Sub
    Private Sub menuModoEliminacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuModoEliminacion.Click
        ModoEliminacion()
    End Sub

    ''' <summary>
    ''' Users with permission level 2 or 3 are blocked unless their matching gestión setting is on.
    ''' Any other level passes. The gestión screen then opens on the latest "INT" sale number.
    ''' </summary>
    Private Sub AbrirRapidamenteGestion()
        If vclass_login.PermisosUsuario = 2 And Not inicioCentral.seg_gest_enc Then
            Exit Sub
        End If
        If vclass_login.PermisosUsuario = 3 And Not inicioCentral.seg_gest_ven Then
            Exit Sub
        End If
        Dim unNumeroVenta As Double = Recupero_VENTA_ULTIMO_NUMERO("INT")
        Ventas_GESTION.Show()
        Ventas_GESTION.tipobus.Text = "INT"
        Ventas_GESTION.SeleccionoVentaRemotamente(unNumeroVenta)
        Ventas_GESTION.Focus()
    End Sub

    Private Sub bGestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGestion.Click
        AbrirRapidamenteGestion()
    End Sub

    Private Sub bObservacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuObservaciones.Click

        ' The dialog text is copied back however the dialog was closed, so closing it without
        ' editing keeps the same observation.
        Dim f As New Ventas_GESTION_OBS
        f.tobs.Text = vventa.Observacion
        f.ShowDialog()
        vventa.Observacion = f.tobs.Text
        f.Dispose()
    End Sub

    Private Sub menuVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuVendedor.Click
        Dim f As New Ventas_GESTION_VEND
        f.LlenarCombos(vventa.Vendedor)
        Dim unCodigo As String
        f.ShowDialog()
        unCodigo = f.RetornoVendedor()
        ' An empty return keeps the current vendor.
        If unCodigo <> "" Then
            vventa.Vendedor = unCodigo
        End If
        f.Dispose()
    End Sub
    Private Sub EditarPrecioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditarPrecioToolStripMenuItem.Click
        ModificoPrecioManualEnGrilla()
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        ModificoPrecioManualEnGrilla()
    End Sub

    ''' <summary>
    ''' Edits the current grid line through a price/quantity/description dialog, checks stock for
    ''' the change in quantity, updates the grid, and always rewrites the matching mesas_temp row.
    ''' </summary>
    Private Sub ModificoPrecioManualEnGrilla()
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim cmd As OdbcCommand

        Dim precio_producto_anterior As Double = grilla.Item(3, grilla.CurrentRow.Index).Value
        Dim precio_con_desc As Double = 0


        Dim ivac As Double

        Dim pre_ori As Double = grilla.Item(3, grilla.CurrentRow.Index).Value
        Dim ivan As Double = 0
        Dim fila As Integer = grilla.CurrentRow.Index
        Dim cantidad As Double = grilla.Item(2, grilla.CurrentRow.Index).Value
        Dim vproducto As String = grilla.Item(1, grilla.CurrentRow.Index).Value
        Dim vid As String = grilla.Item(0, grilla.CurrentRow.Index).Value
        Dim vcod_art As String = grilla.Item(vcol_codatrib, grilla.CurrentRow.Index).Value
        Dim vprod_desc As String = ""
        Dim vcant_vend_nuevo As Double = 0
        Dim vprecio_unitario_con_iva As Double = 0

        Dim f As New Ventas_PRECIO_PROD_MANUAL_CON_DESCUENTO

        f.tprecio.Text = precio_producto_anterior
        f.tcantidad.Text = cantidad
        f.tdes.Text = vproducto


        f.ShowDialog()
        ' Both the stored unit price and the IVA-inclusive price used for totals come from the
        ' same discounted price returned by the dialog.
        vprecio_unitario_con_iva = f.retornoPrecioDescuento()
        precio_con_desc = f.retornoPrecioDescuento()
        vcant_vend_nuevo = f.RetornoCantidad
        vprod_desc = f.RetornoDescripcion()
        f.Dispose()

        Dim unProducto_de_verificacion As Productos_CLASS = New Productos_CLASS(vid, vclass_login.VPS_ID, vcod_art)

        ' Only the difference is checked against stock. Going from 2 to 5 units checks 3 more, and
        ' going from 5 to 2 checks -3. If the check fails, the method exits before any grid or
        ' database change.
        If Not VerificoALERTA_STOCK(unProducto_de_verificacion, vcant_vend_nuevo - cantidad) Then
            Exit Sub
        End If


        ' The grid is changed only when the price, quantity or description differs from the
        ' original line.
        If Not (pre_ori = precio_con_desc) Or Not (cantidad = vcant_vend_nuevo) Or Not (vproducto = vprod_desc) Then
            grilla.Item(2, grilla.CurrentRow.Index).Value = vcant_vend_nuevo
            grilla.Item(3, fila).Value = precio_con_desc
            ' The line total is price times the new quantity. Column 5 is the IVA contained in
            ' that total, and column 6 is the unit price minus its own IVA, at the product's IVA
            ' rate.
            grilla.Item(4, fila).Value = vprecio_unitario_con_iva * vcant_vend_nuevo
            ivan = Producto_IVA(grilla.Item(0, fila).Value)
            grilla.Item(5, grilla.CurrentRow.Index).Value = CalculoIVA_Producto(grilla.Item(4, grilla.CurrentRow.Index).Value, ivan)
            grilla.Item(1, fila).Value = vprod_desc
            grilla.Item(6, fila).Value = vprecio_unitario_con_iva - CalculoIVA_Producto(vprecio_unitario_con_iva, ivan)

            ActualizoDatosEnPantalla()
        End If

        'ACTUALIZACION DE LA MESA 
        Dim unSQL As String = "UPDATE mesas_temp SET prod_desc= ?, prod_cant= ?, prod_preciou= ?, prod_preciou_sin_iva= ?, prod_iva_xcant= ?, total= ? where det_id = ? "

        ' ODBC parameters bind by position to the "?" marks, so they must be added in the same
        ' order as the columns in the UPDATE. The row is selected by the det_id in column 9.
        cmd = New OdbcCommand
        cmd.Connection = CONN
        cmd.CommandText = unSQL
        cmd.Parameters.Add("prod_desc", If(vprod_desc, ""))
        cmd.Parameters.Add("prod_cant", CStr(vcant_vend_nuevo))
        cmd.Parameters.Add("prod_preciou", Convertir(precio_con_desc))
        cmd.Parameters.Add("prod_preciou_sin_iva", Convertir(grilla.Item(6, fila).Value))
        ivac = grilla.Item(5, fila).Value
        cmd.Parameters.Add("prod_iva_xcant", Convertir(ivac))
        ' The stored total is the whole sale's total taken from `vventa`, not this line's amount.
        cmd.Parameters.Add("total", Convertir(vventa.total_venta()))
        cmd.Parameters.Add("det_id", Convert.ToString(grilla.Item(9, grilla.CurrentRow.Index).Value))
        cmd.ExecuteNonQuery()

        cdescrip.Focus()
        cdescrip.Text = ""

        'FIN ACTUALIZACION MESA
    End Sub

    Private Sub menuCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCantidad.Click
        Dim f As New Ventas_Cant_Man
        f.ShowDialog()
        ' The quantity box takes whatever value the dialog returns.
        tcan.Text = f.RetornoCantidad()
        f.Dispose()
    End Sub


    Private Sub CambiarTransportistaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarTransportistaToolStripMenuItem.Click
        Dim unCodigo As String = ""
        Dim f As New Ventas_GESTION_TRANSP
        f.LlenarCombos(vventa.Transporte)

        f.ShowDialog()
        unCodigo = f.RetornoTransportista()
        ' An empty return keeps the current carrier.
        If unCodigo <> "" Then
            vventa.Transporte = unCodigo
        End If
        f.Dispose()
    End Sub

    Private Sub MovimientoDeCajaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientoDeCajaToolStripMenuItem.Click
        MovimientosCaja()
    End Sub

#End Region

    ''' <summary>
    ''' Removes one item of the table from mesas_temp by its detail id.
    ''' </summary>
    Private Sub EliminoItemMESA(ByVal unDetID As Double)
        'ACTUALIZACION DE LA MESA 
        Dim unSQL As String = "DELETE FROM mesas_temp where det_id = '" & unDetID & "' "
        Dim cmd As OdbcCommand


        cmd = New OdbcCommand
        cmd.Connection = CONN
        cmd.CommandText = unSQL
        cmd.ExecuteNonQuery()
    End Sub

#Region "PASAR A ESTADO A COBRAR----------------------------------------------"

    ''' <summary>
    ''' Refuses to mark an empty table. Otherwise it sets every mesas_temp row of the current table
    ''' to "A COBRAR", mirrors that state in column 3 of the selected row in GrillaMesas, and
    ''' recolors it.
    ''' </summary>
    Private Sub CAMBIAR_ESTADO_A_COBRAR()
        If grilla.RowCount = 0 Then
            MsgBox("Error, no es posible enviar A COBRAR si la mesa esta vacia." & vbNewLine & vbNewLine & "Verifique los productos ingresados.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If
        Dim cmd As OdbcCommand = New OdbcCommand
        cmd.Connection = CONN
        cmd.CommandText = "UPDATE mesas_temp set  estado='A COBRAR' where mesa_id= ? "
        ' A null table description is sent as an empty string.
        cmd.Parameters.Add("mesa_id", If(vMESA_ACTUAL_DESC, ""))
        cmd.ExecuteNonQuery()

        GrillaMesas.Item(3, GrillaMesas.CurrentRow.Index).Value = "A COBRAR"
        COLOR_A_MESA_SEGUN_ESTADO()
    End Sub

    ''' <summary>
    ''' Reverses CAMBIAR_ESTADO_A_COBRAR by setting the table's rows back to "INICIAL", with the
    ''' same empty-table check and the same grid refresh.
    ''' </summary>
    Private Sub QUITAR_ESTADO_A_COBRAR()
        If grilla.RowCount = 0 Then
            MsgBox("Error, no es posible QUITAR el estado A COBRAR." & vbNewLine & vbNewLine & "Verifique los productos ingresados.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If
        Dim cmd As OdbcCommand = New OdbcCommand
        cmd.Connection = CONN
        cmd.CommandText = "UPDATE mesas_temp set  estado='INICIAL' where mesa_id= ? "
        cmd.Parameters.Add("mesa_id", If(vMESA_ACTUAL_DESC, ""))
        cmd.ExecuteNonQuery()

        GrillaMesas.Item(3, GrillaMesas.CurrentRow.Index).Value = "INICIAL"
        COLOR_A_MESA_SEGUN_ESTADO()
    End Sub

    ''' <summary>
    ''' Recolors every row of GrillaMesas from column 3: red for "A COBRAR" and black otherwise.
    ''' </summary>
    Private Sub ColoresTexto_A_COBRAR()
        Dim unEstilo As New DataGridViewCellStyle
        Dim indice_celda_seleccionada As Integer = 0
        For i = 0 To GrillaMesas.Rows.Count - 1

            If GrillaMesas.Item(3, i).Value = "A COBRAR" Then
                GrillaMesas.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            Else
                GrillaMesas.Rows(i).DefaultCellStyle.ForeColor = Color.Black
            End If
        Next
    End Sub


#End Region

    Private Sub GrillaMesas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrillaMesas.DoubleClick
        cdescrip.Focus()
    End Sub

    ''' <summary>
    ''' Any edit to the table box reloads the table grid.
    ''' </summary>
    Private Sub tmesas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmesas.TextChanged
        InicializoGrillaConMesas()
    End Sub

    Private Sub radTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTodas.Click
        ' The filter is applied before the grid is reloaded, so the reload uses the newly selected
        ' radio option. The same steps run for each filter button.
        FiltroMesas()
        InicializoGrillaConMesas()
        cdescrip.Focus()
        cdescrip.Text = ""
    End Sub

    Private Sub radEnUso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEnUso.CheckedChanged

    End Sub

    Private Sub radEnUso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEnUso.Click
        FiltroMesas()
        InicializoGrillaConMesas()
        cdescrip.Focus()
        cdescrip.Text = ""
    End Sub

    Private Sub radACOBRARo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCobrar.Click
        FiltroMesas()
        InicializoGrillaConMesas()
        cdescrip.Focus()
        cdescrip.Text = ""
    End Sub

    Private Sub bCobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCobrar.Click
        CAMBIAR_ESTADO_A_COBRAR()
    End Sub

    Private Sub ACobrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ACobrarToolStripMenuItem.Click
        CAMBIAR_ESTADO_A_COBRAR()
    End Sub

    ''' <summary>
    ''' Colors the selected table row by its state and shows only the actions that apply to it. A
    ''' table in "A COBRAR" offers closing and un-marking, and any other state offers marking.
    ''' </summary>
    Private Sub COLOR_A_MESA_SEGUN_ESTADO()
        If GrillaMesas.Item(3, GrillaMesas.CurrentRow.Index).Value = "A COBRAR" Then
            GrillaMesas.Rows(GrillaMesas.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Red
            bCobrar.Visible = False
            bcerrar.Visible = True
            QuitarDeACobrarToolStripMenuItem.Visible = True
            ACobrarToolStripMenuItem.Visible = False
        Else
            GrillaMesas.Rows(GrillaMesas.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Black
            bCobrar.Visible = True
            bcerrar.Visible = False

            QuitarDeACobrarToolStripMenuItem.Visible = False
            ACobrarToolStripMenuItem.Visible = True
        End If
    End Sub

    Private Sub QuitarDeACobrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitarDeACobrarToolStripMenuItem.Click
        QUITAR_ESTADO_A_COBRAR()
    End Sub

    Private Sub imprimirDetalle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imprimirDetalle.Click
        ' Prints the detail of the selected table using column 1 of GrillaMesas. The last argument
        ' sets how many times the ticket is printed.
        Dim v_det_id As String = GrillaMesas.Item(1, GrillaMesas.CurrentRow.Index).Value

        ImpresionRemito_RESTO(v_det_id, "Imp", "", 1) 'veces es impresion de ticket 
    End Sub


End Class
