Imports System.Data.Odbc
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class RESTO_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites the sale being edited (vVentaEDICION_ID) inside one ODBC transaction. It first
    ''' restores stock, then deletes the old account, header, customer and detail rows and inserts
    ''' them again from vventa and the grid. Next it deducts stock again, adds current-account
    ''' entries, commits, and only then writes the event log. Any exception shows its message and
    ''' rolls the transaction back, so nothing is partly saved.
    ''' </summary>
    Private Sub MODIFICO_VENTA()
        Dim mensaje1 As String
        Dim ComandoODBC As New OdbcCommand
        Dim query_cabecera, query_cliente, query_detalle, query_HCta, query_HCta_pago, query_nota1, query_nota2, query_hist As String
        Dim transaccion As OdbcTransaction
        Dim fecha_de_limite_entrega As String
        Dim nota_descrip_att As String
        Dim Numerador As Object
        ' Holds the signed stock change for the current grid row inside the loop.
        Dim stockx_att As Double = 0

        nota_descrip_att = ""
        query_nota2 = ""

        Dim vProducto As New Productos_CLASS

        ' The returned text is placed into the header INSERT without quotes, so it must already be
        ' a valid SQL expression.
        fecha_de_limite_entrega = calculo_fecha_caduca()
        query_HCta = ""

        ComandoODBC.Connection = CONN
        ' The transaction begins before the Try, so the Catch can always reach it to roll back.
        ' Every statement below runs on ComandoODBC, which is bound to this transaction.
        transaccion = CONN.BeginTransaction
        Try
            ComandoODBC.Connection = CONN
            ComandoODBC.Transaction = transaccion

            'obtengo la numeracion del TIPO DE NUMERACION SELECCIONADO 
            Numerador = NumeracionTalonario(lventa.Text, transaccion)

            Dim vadevuelve_sn As String
            ' Goes into the comision_vendedor column. It is "SI" for any payment method except
            ' current account. It is cleared for budgets on the next line.
            vadevuelve_sn = IIf(vventa.forma_de_pago <> "CUENTA CORRIENTE", "SI", "")

            If vventa.venta_tipo = "PRESUPUESTO" Then vadevuelve_sn = ""

            ' A budget is always saved as Finalizado, whatever state VerificoEstadoVenta chose.
            If vventa.venta_tipo = "PRESUPUESTO" Then
                vventa.estado_de_venta = "Finalizado"

            End If

            'reestablezco el stock si me corresponde
            If vventa.venta_tipo <> "PRESUPUESTO" Then
                ' Budgets skip this. For other sale types, stock is restored only when the lookup
                ' returns "NO". Otherwise the stock is left as it is before the rows below deduct
                ' it again.
                If Recupero_FACTURA_HUBO_DEVOL_STOCK_CAMBIO_ESTADO(vVentaEDICION_ID, transaccion) = "NO" Then
                    ReestablecerSTOCK(vVentaEDICION_ID, transaccion)
                End If
            End If

            'elimino cta cte en la tabla si es que la hya

            query_detalle = "DELETE FROM cuenta_corriente where fact_id='" & vVentaEDICION_ID & "' "
            ' The old account rows are removed so the DEUDA and PAGO rows inserted at the end
            ' replace them instead of adding to them.
            ComandoODBC.CommandText = query_detalle
            ComandoODBC.ExecuteNonQuery()

            'elimino cabecera en la tabla 
            query_detalle = "DELETE FROM factura where fact_id='" & vVentaEDICION_ID & "' "
            ' The header keeps the same fact_id. It is deleted here and inserted again below with
            ' fact_editada set to 'SI'.
            ComandoODBC.CommandText = query_detalle
            ComandoODBC.ExecuteNonQuery()

            'doy de alta cabecera en la tabla 
            query_cabecera = "INSERT INTO factura (fact_id, fact_fecha,fact_total,fact_subtotal,fact_items,fact_desc,fact_costo,fact_iva,fact_recargo,fact_fpago,fact_fpago_det,fact_cuotas,fact_envio,fact_estado,fact_responsable,fact_host, fact_ctacte, fact_tipo,fact_vendedor,fact_numero, comision_vendedor, fact_obs, fact_editada, fecha_caduca, mesa_id, lista_precio) " &
               " VALUES('" & vVentaEDICION_ID & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & Convertir(vventa.total_venta().ToString) & "','" & Convertir(vventa.subtotal_venta) & "','" & vventa.cantitems_venta & "','" & Convertir(Porcentaje(vventa.subtotal_venta, vventa.descuentos_porc)) & "','" & Convertir(vventa.total_costo) & "','" & Convertir(vventa.total_iva_venta().ToString) &
                   "','" & Convertir(vventa.intereses_porc) & "','" & vventa.forma_de_pago & "',?,0" &
                   ",'" & vventa.entrega_forma_venta & "','" & vventa.estado_de_venta & "','" & vclass_login.NombreUsuario & "','" & vclass_login.HostUsuario & "','" & Convertir(vventa.abona_ctacte_monto) &
                   "','" & vventa.venta_tipo & "','" & vventa.Vendedor & "','" & Numerador &
                   "','" & vadevuelve_sn & "',?,'" & "SI" & "' , " & fecha_de_limite_entrega & ", ?, '" & vlista_precio & "' )"
            ' The three ? markers in the header are filled by position in this order: payment
            ' detail, observation, table. The Add calls must stay in that order.
            ComandoODBC.CommandText = query_cabecera
            ComandoODBC.Parameters.Add(TextoParametro(vventa.forma_de_pago_det))
            ComandoODBC.Parameters.Add(TextoParametro(vventa.Observacion))
            ComandoODBC.Parameters.Add(TextoParametro(vMESA_ACTUAL_DESC))
            ComandoODBC.ExecuteNonQuery()
            ' The same command object is reused for every statement, so the parameters must be
            ' cleared before the next one.
            ComandoODBC.Parameters.Clear()

            'GUARDO EL NRO DE FACTURA (AGNADIDO PARA MEJORAR LOG)
            vventa.factura_numero = vVentaEDICION_ID

            'doy de alta cliente en la tabla   
            query_detalle = "DELETE FROM factura_cliente where fact_id='" & vVentaEDICION_ID & "' "
            ComandoODBC.CommandText = query_detalle
            ComandoODBC.ExecuteNonQuery()

            ' Ten ? markers, filled in the same order as the ten Add calls below.
            query_cliente = "INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_direccion, clie_telefono,clie_localidad,clie_iva,clie_cuit, clie_tipo_doc,clie_transport,clie_telefono2) " &
               " VALUES('" & vventa.factura_numero & "', ?, ?, ?, ?,?,?,?,?,?,?)"
            ComandoODBC.CommandText = query_cliente
            ComandoODBC.Parameters.Add(TextoParametro(vventa.cliente_id_venta))
            ComandoODBC.Parameters.Add(TextoParametro(vventa.cliente_desc_venta))
            ComandoODBC.Parameters.Add(TextoParametro(vventa.cliente_dir_venta))
            ComandoODBC.Parameters.Add(TextoParametro(vventa.cliente_tel_venta))
            ComandoODBC.Parameters.Add(TextoParametro(vventa.cliente_loc_venta))
            ComandoODBC.Parameters.Add(TextoParametro(vventa.cliente_iva_venta))
            ComandoODBC.Parameters.Add(TextoParametro(vventa.cliente_cuit))
            ComandoODBC.Parameters.Add(TextoParametro(vventa.cliente_tipo_doc))
            ComandoODBC.Parameters.Add(TextoParametro(vventa.Transporte))
            ComandoODBC.Parameters.Add(TextoParametro(vventa.cliente_tel_venta2))
            ComandoODBC.ExecuteNonQuery()
            ComandoODBC.Parameters.Clear()

            ' This text is stored in factura_hist and records the voucher type, the state and the
            ' table.
            mensaje1 = "Modificacion de " & lventa.Text & " Estado: " & vventa.estado_de_venta & "  | Mesa: " & vMESA_ACTUAL_DESC

            'guardo comprobante en el historial
            query_hist = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion) " &
               " VALUES('" & vventa.factura_numero & "', '" & vclass_login.NombreUsuario & "',?)"
            ComandoODBC.CommandText = query_hist
            ComandoODBC.Parameters.Add(TextoParametro(mensaje1))
            ComandoODBC.ExecuteNonQuery()
            ComandoODBC.Parameters.Clear()

            'elimino detalle en la tabla 
            query_detalle = "DELETE FROM factura_detalle where fact_id='" & vVentaEDICION_ID & "' "
            ComandoODBC.CommandText = query_detalle
            ComandoODBC.ExecuteNonQuery()

            ' Each grid row becomes one factura_detail row. By the mapping below, column 0 is the
            ' product code, 1 the description, 2 the quantity, 3 the unit price, 5 the IVA by
            ' quantity, 6 the price without IVA and 7 the cost.
            For i = 0 To (grilla.Rows.Count - 1)
                nota_descrip_att = CStr(grilla.Item(0, i).Value)

                ' Loads the product within the same transaction to get its category, brand,
                ' supplier and unit texts.
                vProducto.BUSCO_PRODUCTO_TRANSACTION(nota_descrip_att, vclass_login.VPS_ID, transaccion)

                'leo lo cargado en la grilla para mandar a la tabla
                query_detalle = "INSERT INTO factura_detalle (fact_id, prod_id, prod_desc,prod_cant,prod_preciou,prod_preciou_sin_iva,prod_iva_xcant, prod_precos, iva,rubro, marca, proveedor, vps_desc, unidad, prod_prov_id, subrubro, prod_att_id, att1, att1_desc, att2, att2_desc,  vps_id) " &
                        "  VALUES( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? ) "
                ' There are 22 markers and 22 Add calls, matched by position. Adding or removing a
                ' column means changing both lists in step.
                ComandoODBC.CommandText = query_detalle
                ComandoODBC.Parameters.Add(TextoParametro(vventa.factura_numero))
                ComandoODBC.Parameters.Add(TextoParametro(nota_descrip_att))
                ComandoODBC.Parameters.Add(TextoParametro(grilla.Item(1, i).Value))
                ComandoODBC.Parameters.Add(TextoParametro(Convertir(grilla.Item(2, i).Value)))
                ComandoODBC.Parameters.Add(TextoParametro(Convertir(grilla.Item(3, i).Value)))
                ComandoODBC.Parameters.Add(TextoParametro(Convertir(grilla.Item(6, i).Value)))
                ComandoODBC.Parameters.Add(TextoParametro(Convertir(grilla.Item(5, i).Value)))
                ComandoODBC.Parameters.Add(TextoParametro(Convertir(grilla.Item(7, i).Value)))
                ComandoODBC.Parameters.Add(TextoParametro(Convertir(grilla.Item(vcol_ivapro, i).Value)))
                ComandoODBC.Parameters.Add(TextoParametro(vProducto.rubro_desc_producto))
                ComandoODBC.Parameters.Add(TextoParametro(vProducto.marca_desc_producto))
                ComandoODBC.Parameters.Add(TextoParametro(vProducto.proveedor_desc_producto))
                ComandoODBC.Parameters.Add(TextoParametro(vclass_login.VPS_DESC))
                ComandoODBC.Parameters.Add(TextoParametro(vProducto.unidad))
                ComandoODBC.Parameters.Add(TextoParametro(vProducto.proveedor_id_producto))
                ComandoODBC.Parameters.Add(TextoParametro(vProducto.subrubro_desc_producto))
                ComandoODBC.Parameters.Add(TextoParametro(Convertir(grilla.Item(vcol_codatrib, i).Value)))
                ComandoODBC.Parameters.Add(TextoParametro(grilla.Item(vcol_att1, i).Value))
                ComandoODBC.Parameters.Add(TextoParametro(grilla.Item(vcol_att1_desc, i).Value))
                ComandoODBC.Parameters.Add(TextoParametro(grilla.Item(vcol_att2, i).Value))
                ComandoODBC.Parameters.Add(TextoParametro(grilla.Item(vcol_att2_desc, i).Value))
                ComandoODBC.Parameters.Add(TextoParametro(vclass_login.VPS_ID))
                ComandoODBC.ExecuteNonQuery()
                ComandoODBC.Parameters.Clear()

                ' A positive quantity is logged as a sale. Zero or a negative quantity is logged
                ' as a return.
                If grilla.Item(2, i).Value > 0 Then
                    query_nota1 = "Venta de Producto (Modificacion) "
                Else
                    query_nota1 = "Devolucion de Producto (Modificacion)"
                End If

                If vventa.venta_tipo <> "PRESUPUESTO" Then
                    'actualizo el stock del producto (SOLO SI NO ES PRESUPUESTO)
                    query_nota2 = query_nota1 & " INT Nro " & vventa.factura_numero.ToString
                    ' The stock change is the negated quantity. A row with 3 units gives -3, and a
                    ' return row with -2 gives +2.
                    stockx_att = grilla.Item(2, i).Value * -1

                    Call ALTERO_STOCK_PRODUCTO_O_Atributo(grilla.Item(vcol_codatrib, i).Value, nota_descrip_att, stockx_att, query_nota2, CDbl(vventa.factura_numero), transaccion)

                    ' Sub-products are handled only when the sys_subprod setting is 1 and the
                    ' product has them. The raw grid quantity is passed, not the negated value.
                    If inicioCentral.sys_subprod = 1 Then
                        'agnadido dic 2018
                        If Recupero_TIENE_SUBPRODUCTO_UN_PRODUCTO(grilla.Item(0, i).Value, transaccion) = True Then
                            QuitarSTOCK_SUBPRODUCTOS(grilla.Item(0, i).Value, transaccion, grilla.Item(2, i).Value, CDbl(vventa.factura_numero), 0)

                        End If
                    End If
                End If
            Next

            'cta ctes ---------solo en rele 1.5
            If vventa.forma_de_pago = "CUENTA CORRIENTE" Then
                ' The full total is recorded as debt. When part of it was paid, a PAGO row
                ' follows. For a total of 1000 with 300 paid, the rows are DEUDA 1000 and PAGO
                ' 300, and the log below reports 700 on account.
                query_HCta = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha, negocio) " &
                               "VALUES ('DEUDA','" & Convertir(vventa.total_venta().ToString) & "','" & vventa.cliente_id_venta & "','" & vventa.factura_numero & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & inicioCentral.sys_negocio & "') "
                ComandoODBC.CommandText = query_HCta
                ComandoODBC.ExecuteNonQuery()


                If vventa.abona_ctacte_monto > 0 Then
                    query_HCta_pago = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha,comision_vendedor, negocio) " &
                                   "VALUES ('PAGO','" & Convertir(vventa.abona_ctacte_monto) & "','" & vventa.cliente_id_venta & "','" & vventa.factura_numero & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','SI','" & inicioCentral.sys_negocio & "') "
                    ComandoODBC.CommandText = query_HCta_pago
                    ComandoODBC.ExecuteNonQuery()

                End If
            End If


            'si llega a este punto todo salio bien confirmo la transaccion
            transaccion.Commit()


            Dim mensaje_venta As String
            mensaje_venta = "Modificacion Venta Resto: " & vventa.factura_numero & " | Monto $ " & vventa.total_venta().ToString & " | FormaPago " & vventa.forma_de_pago.ToString & " | Cliente: " & vventa.cliente_id_venta & "  " & vventa.cliente_desc_venta & "  | Mesa: " & vMESA_ACTUAL_DESC

            ' The logs are written after the commit, so they run only for a saved modification.
            CargoEventoLogQuery("Venta Resto", mensaje_venta, query_cabecera)

            If vventa.forma_de_pago = "CUENTA CORRIENTE" Then
                mensaje_venta = "Cuenta Corriente de factura nro: " & vventa.factura_numero & " | Monto a cuenta $ " & (vventa.total_venta() - vventa.abona_ctacte_monto).ToString
                CargoEventoLogQuery("Cta Cte Cliente - Alta", mensaje_venta, query_HCta)
            End If

        Catch ex As Exception
            ' If something fails after the commit, such as logging, Rollback throws. The empty
            ' Catch swallows that so the user sees only the first error.
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            Try
                transaccion.Rollback()
            Catch
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string and sends every value as text. ODBC
    ''' binds ? markers by position, so the name "?" plays no part.
    ''' </summary>
    Private Function TextoParametro(ByVal valor As Object) As OdbcParameter
        Return New OdbcParameter("?", CStr("" & valor))
    End Function

    ''' <summary>
    ''' The close button and the F12 and Ctrl+A keys share this path.
    ''' </summary>
    Private Sub bcerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcerrar.Click
        Cerrar_Venta_Completa()
    End Sub
    ''' <summary>
    ''' Runs the checks in order. The first one that fails shows its message (the s/d address check
    ''' opens the customer dialog instead), returns focus to the product combo and stops. If every
    ''' check passes, the sale is closed.
    ''' </summary>
    Private Sub Cerrar_Venta_Completa()
        'VERIFICACIONES DE DATOS 
        If inicioCentral.caja_estado = "CERRADA" And inicioCentral.sys_control_caja <> "NO" Then
            MsgBox("No se puede procesar la venta, inicie caja para continuar." & vbNewLine & vbNewLine &
                      "La caja no fue abierta." & vbNewLine & vbNewLine &
                      "Por directivas del administrador, se debe iniciar la caja, puede configurarlo desde el menu de Configuracion de Sistema" & vbNewLine & vbNewLine &
                      "Para abrir la caja haga click sobre el menu Gestion / Apertura de Caja", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()

            Exit Sub
        End If

        ' A sale with no rows cannot be closed.
        If grilla.RowCount = 0 Then
            MsgBox("Error, no es posible cerrar una venta vacia." & vbNewLine & vbNewLine &
                      "Verifique los productos ingresados.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If

        'si tipo de venta es cuenta corriente y es presupuesto
        If vventa.forma_de_pago = "CUENTA CORRIENTE" And vventa.venta_tipo = "PRESUPUESTO" Then
            MsgBox("Error, no es posible aplicar CUENTA CORRIENTE a un PRESUPUESTO." & vbNewLine & vbNewLine &
                      "Seleccione otra forma de pago.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If

        ' A current-account sale needs a positive total, so a total of 0 is rejected too.
        If vventa.forma_de_pago = "CUENTA CORRIENTE" And vventa.total_venta() <= 0 Then
            MsgBox("Error, no es posible generar una Cuenta Corriente con saldo negativo." & vbNewLine & vbNewLine &
                      "Modifique la forma de pago o revea el importe.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If

        ' "Consumidor Final" is the default customer that the reset routines set, so it means no
        ' customer was chosen.
        If vventa.forma_de_pago = "CUENTA CORRIENTE" And vventa.cliente_desc_venta = "Consumidor Final" Then
            MsgBox("Error, no es posible cerrar una venta de Cuenta Corriente sino selecciona un Cliente." & vbNewLine & vbNewLine &
                      "Seleccione un cliente o modifique la forma de pago.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If

        If vventa.forma_de_pago = "CUENTA CORRIENTE" And Recupero_CLIENTE_HAB_CTA(vventa.cliente_id_venta) = False Then
            MsgBox("ATENCION, la cuenta corriente del cliente se encuentra BLOQUEADA." & vbNewLine & vbNewLine &
                      "El Cliente NO puede operar con Cta Cte.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If

        If vventa.entrega_forma_venta = "Envio a Domicilio" And vventa.cliente_desc_venta = "Consumidor Final" Then
            MsgBox("Error, no es posible hacer envio a domicilio sin seleccionar un cliente." & vbNewLine & vbNewLine &
                      "Seleccione un cliente.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If

        If lventa.Text = "FACTURA A" And vventa.cliente_desc_venta = "Consumidor Final" Then
            MsgBox("Error, para generar una Factura A necesita asignarla a un cliente." & vbNewLine & vbNewLine &
                      "Seleccione un cliente.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If

        ' The CUIT must be exactly 11 characters. When it is not, the customer dialog opens so it
        ' can be corrected before trying again.
        If lventa.Text = "FACTURA A" And (Not Len(vventa.cliente_cuit) = 11) Then
            MsgBox("Error, el numero de cuit ingresado contiene menos de 11 caracteres" & vbNewLine & vbNewLine &
                      "Ingrese un numero de cuit válido.", MsgBoxStyle.Critical, vsistema_nombre)
            ModificoDatosClientes()
            cdescrip.Focus()
            Exit Sub
        End If

        ' The check-digit validation runs only when the sys_val_cuit setting is 1.
        If inicioCentral.sys_val_cuit = 1 Then
            If lventa.Text = "FACTURA A" And Not mkf_validacuit(vventa.cliente_cuit) Then
                MsgBox("Error, el numero de cuit ingresado es incorrecto." & vbNewLine & vbNewLine &
                          "Ingrese un numero de cuit válido.", MsgBoxStyle.Critical, vsistema_nombre)
                ModificoDatosClientes()
                cdescrip.Focus()
                Exit Sub
            End If
        End If

        ' An address of "s/d" opens the customer dialog without a message, so the address can be
        ' filled in.
        If lventa.Text = "FACTURA A" And vventa.cliente_dir_venta = "s/d" Then
            ModificoDatosClientes()
            cdescrip.Focus()
            Exit Sub
        End If

        If lventa.Text = "FACTURA A" And (Not vventa.cliente_iva_venta = "Resp. Inscripto") Then
            MsgBox("Error, el tipo de IVA del cliente no corresponde con Factura A." & vbNewLine & vbNewLine &
                      "Ingrese un cliente válido.", MsgBoxStyle.Critical, vsistema_nombre)
            cdescrip.Focus()
            Exit Sub
        End If


        ' The order matters. The state is set before the table is closed and printed.
        ' InicializoMESA comes last because it deletes the table's mesas_temp rows using
        ' vMESA_ACTUAL_DESC and then clears that value. It also needs a current row in
        ' GrillaMesas.
        Me.Cursor = Cursors.WaitCursor
        'MODIFICO ESTADO VENTA SEGUN DEFAULT O SELECCION DE CLIENTE

        VerificoEstadoVenta()

        'modifico MESA YA COMPLETADA
        CerrarMESA()

        'preguntto la configuracion de impresion
        VerificoConfiguracionImpresionVenta()

        'INICIALIZO LA MESA PARA NUEVA ENTRADA y BLANQUEAR PANTALLA 
        InicializoMESA()


        Me.Cursor = Cursors.Default

        'limpio la seleccion
        GrillaMesas.ClearSelection()
        ' After a close the table waits for the next step, so the charge button is shown and the
        ' close button is hidden.
        bCobrar.Visible = True
        bcerrar.Visible = False

    End Sub

    ''' <summary>
    ''' Only the address and the CUIT are read back from the dialog. They are copied into vventa and
    ''' the labels however the dialog was closed.
    ''' </summary>
    Private Sub ModificoDatosClientes()
        Dim frm As New Ventas_DATOS_CLIENTE

        frm.ClienteID = vventa.cliente_id_venta
        frm.Nombre_y_Apellido = vventa.cliente_desc_venta
        frm.Direccion = vventa.cliente_dir_venta
        frm.Cuit = vventa.cliente_cuit

        frm.ShowDialog()


        vventa.cliente_dir_venta = frm.Direccion
        vventa.cliente_cuit = frm.Cuit

        lclie_dir.Text = frm.Direccion
        lclie_cuit.Text = frm.Cuit

        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Any delivery text other than these two leaves estado_de_venta unchanged.
    ''' </summary>
    Private Sub VerificoEstadoVenta()
        'modifico ESTADO ACTUAL 'Envio a Domicilio'
        Select Case lentrega.Text
            Case "Envio a Domicilio"
                vventa.estado_de_venta = "A Enviar"
            Case "Retira en Comercio"
                vventa.estado_de_venta = inicioCentral.ven_est_def

        End Select

    End Sub

End Class
