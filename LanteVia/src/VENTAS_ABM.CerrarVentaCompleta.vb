' Validates and closes the sale on the sales form, and handles the form's related actions.
' Cerrar_Venta_Completa runs a chain of guard checks against the shared vventa object, the
' inicioCentral settings and the lventa label. The first check that fails shows a message and
' returns, and the sale stays open. Only when every check passes does it optionally show the
' change dialog, set the delivery state, check stock, and then call CerrarVenta and
' InicializoVenta. The other methods update vventa through modal dialogs, cycle the price list,
' switch entry modes, send printing by document type, and reload a stored sale into the form.
Imports System.Data.Odbc
Imports System.Math
Imports System.Data.SqlClient
Partial Public Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run top to bottom and the first failure exits, so a sale with several problems
    ''' reports only one of them. Most exits return focus to tcod so entry can continue. Several
    ''' FACTURA A checks open ModificoDatosClientes and still exit, so after editing the customer
    ''' the user must start the close again.
    ''' </summary>
    Private Sub Cerrar_Venta_Completa()
        RecuperoConf_Caja()
        ' FACTURA_TIPO is the type stored for the sale being edited (vVentaEDICION_ID). It is
        ' compared with the type now requested in vventa.venta_tipo. For a new sale,
        ' Cargar_Items_Venta sets vVentaEDICION_ID to 0.
        Dim FACTURA_TIPO = Recupero_FACTURA_TIPO_ACTUAL(vVentaEDICION_ID)

        ' The parentheses are needed because And binds tighter than Or. Without them, a stored
        ' FACTURA A would be rejected whatever the new type was. Example: a stored FACTURA B
        ' re-saved as PRESUPUESTO stops here.
        If (FACTURA_TIPO = "PEDIDO (X)" Or FACTURA_TIPO = "FACTURA A" Or FACTURA_TIPO = "FACTURA B") And vventa.venta_tipo = "PRESUPUESTO" Then
            MsgBox("NO SE PUEDE CONVERTIR UN PEDIDO / FACTURA EN UN PRESUPUESTO", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If (FACTURA_TIPO = "PEDIDO (X)" Or FACTURA_TIPO = "FACTURA A" Or FACTURA_TIPO = "FACTURA B") And vventa.venta_tipo = "NOTA DE CREDITO" Then
            MsgBox("NO SE PUEDE CONVERTIR UN PEDIDO / FACTURA EN UN NOTA DE CREDITO", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' The check blocks only when the register is CERRADA and sys_control_caja is anything
        ' other than "NO".
        If inicioCentral.caja_estado = "CERRADA" And inicioCentral.sys_control_caja <> "NO" Then
            MsgBox("No se puede procesar la venta, inicie caja para continuar." & vbNewLine & vbNewLine & _
                    "La caja no fue abierta." & vbNewLine & vbNewLine & _
                    "Por directivas del administrador, se debe iniciar la caja, puede configurarlo desde el menu de Configuracion de Sistema" & vbNewLine & vbNewLine & _
                    "Para abrir la caja haga click sobre el menu Gestion / Apertura de Caja", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()

            Exit Sub
        End If

        If grilla.RowCount = 0 Then
            MsgBox("Error, no es posible cerrar una venta vacia." & vbNewLine & vbNewLine & _
                   "Verifique los productos ingresados.", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()
            Exit Sub
        End If

        If vventa.forma_de_pago = "CUENTA CORRIENTE" And vventa.venta_tipo = "PRESUPUESTO" Then
            MsgBox("Error, no es posible aplicar CUENTA CORRIENTE a un PRESUPUESTO." & vbNewLine & vbNewLine & _
                   "Seleccione otra forma de pago.", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()
            Exit Sub
        End If
        ' A total of zero is rejected here as well as a negative one.
        If vventa.forma_de_pago = "CUENTA CORRIENTE" And vventa.total_venta <= 0 Then
            MsgBox("Error, no es posible generar una Cuenta Corriente con saldo negativo." & vbNewLine & vbNewLine & _
                   "Modifique la forma de pago o revea el importe.", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()
            Exit Sub
        End If
        If vventa.forma_de_pago = "CUENTA CORRIENTE" And vventa.cliente_desc_venta = "Consumidor Final" Then
            MsgBox("Error, no es posible cerrar una venta de Cuenta Corriente sino selecciona un Cliente." & vbNewLine & vbNewLine & _
                   "Seleccione un cliente o modifique la forma de pago.", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()
            Exit Sub
        End If
        ' A False result from Recupero_CLIENTE_HAB_CTA means the customer's account is blocked.
        If vventa.forma_de_pago = "CUENTA CORRIENTE" And Not Recupero_CLIENTE_HAB_CTA(vventa.cliente_id_venta) Then
            MsgBox("ATENCION, la cuenta corriente del cliente se encuentra BLOQUEADA." & vbNewLine & vbNewLine & _
                   "El Cliente NO puede operar con Cta Cte.", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()
            Exit Sub
        End If
        ' vLimiteCtaCte is the remaining headroom: the maximum plus payments minus debt. Example:
        ' max 10000, paid 3000, owed 5000 gives 8000. A total_venta_CALC of 9000 less
        ' abona_ctacte_monto of 500 gives 8500, which is above 8000, so the close is rejected. The
        ' figures are fetched whenever cLimiteCtaCte is 1, even for other payment types, because
        ' the payment test sits inside this block.
        If inicioCentral.cLimiteCtaCte = 1 Then
            Dim vPago, vDeuda, vLimiteCtaCte As Double
            vPago = Cliente_Pago(CDbl(vventa.cliente_id_venta))
            vDeuda = Cliente_Deuda(CDbl(vventa.cliente_id_venta))
            vLimiteCtaCte = CDbl(vventa.cliente_importe_maximo_cta) + (vPago - vDeuda)
            ' Both sides are rounded to 2 decimals so that tiny floating-point differences do not
            ' decide the comparison.
            If vventa.forma_de_pago = "CUENTA CORRIENTE" And Math.Round(vventa.total_venta_CALC - vventa.abona_ctacte_monto, 2) > Math.Round(vLimiteCtaCte, 2) Then
                MsgBox("ATENCION, el cliente supera el importe de cuenta corriente." & vbNewLine & vbNewLine & _
                       "El Cliente NO puede operar con Cta Cte.", MsgBoxStyle.Critical, vsistema_nombre)
                tcod.Focus()
                Exit Sub
            End If
        End If
        If vventa.entrega_forma_venta = "Envio a Domicilio" And vventa.cliente_desc_venta = "Consumidor Final" Then
            MsgBox("Error, no es posible hacer envio a domicilio sin seleccionar un cliente." & vbNewLine & vbNewLine & _
                   "Seleccione un cliente.", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()
            Exit Sub
        End If
        ' These invoice checks read the lventa label, not vventa.venta_tipo.
        If lventa.Text = "FACTURA A" And vventa.cliente_desc_venta = "Consumidor Final" Then
            MsgBox("Error, para generar una Factura A debera seleccionar un cliente Resp. Inscripto o Monotributo" & vbNewLine & vbNewLine & _
                   "Seleccione un cliente.", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()
            Exit Sub
        End If
        ' The CUIT length must equal vcol_preman exactly. Otherwise the customer data dialog opens
        ' and the close stops.
        If lventa.Text = "FACTURA A" And Not (Len(vventa.cliente_cuit) = vcol_preman) Then
            MsgBox("Error, el numero de cuit ingresado contiene menos de 11 caracteres" & vbNewLine & vbNewLine & _
                   "Ingrese un numero de cuit válido.", MsgBoxStyle.Critical, vsistema_nombre)
            ModificoDatosClientes()
            tcod.Focus()
            Exit Sub
        End If
        If lventa.Text = "FACTURA A" And vventa.cliente_iva_venta = "Consumidor Final" Then
            MsgBox("Error, no puede generar una FACTURA A a un Consumidor Final" & vbNewLine & vbNewLine & _
                   "Seleccione un cliente.", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()
            Exit Sub
        End If
        ' The checksum check with mkf_validacuit runs only when sys_val_cuit is 1.
        If inicioCentral.sys_val_cuit = 1 Then
            If lventa.Text = "FACTURA A" And Not mkf_validacuit(vventa.cliente_cuit) Then
                MsgBox("Error, el numero de cuit ingresado es incorrecto." & vbNewLine & vbNewLine & _
                       "Ingrese un numero de cuit válido.", MsgBoxStyle.Critical, vsistema_nombre)
                ModificoDatosClientes()
                tcod.Focus()
                Exit Sub
            End If
        End If
        ' An address of "s/d" opens the data dialog with no message and stops. The next attempt
        ' checks the edited values again.
        If lventa.Text = "FACTURA A" And vventa.cliente_dir_venta = "s/d" Then
            ModificoDatosClientes()
            tcod.Focus()
            Exit Sub
        End If
        ' Once ModificoDatosClientes has run, the category is the one returned by the dialog,
        ' and this check applies to it on the next attempt.
        If lventa.Text = "FACTURA A" And vventa.cliente_iva_venta <> "Resp. Inscripto" And vventa.cliente_iva_venta <> "Monotributo" Then
            MsgBox("Error, la categoria IVA del cliente no corresponde con Factura A." & vbNewLine & vbNewLine & _
                   "Ingrese un cliente válido.", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()
            Exit Sub
        End If
        If lventa.Text = "FACTURA B" And vventa.cliente_iva_venta = "Resp. Inscripto" Then
            MsgBox("Error, para un cliente Responsable Inscripto debe generar una Factura A" & vbNewLine & vbNewLine & _
                   "Ingrese una factura valida.", MsgBoxStyle.Critical, vsistema_nombre)
            tcod.Focus()
            Exit Sub
        End If
        ' For FACTURA B at or above vIMPORTE_MAXIMO_AFIP with no document, the document dialog
        ' opens. If it leaves cliente_cuit empty, the close stops silently. Otherwise the close
        ' goes on in the same run, with no second attempt needed.
        If lventa.Text = "FACTURA B" And vventa.total_venta() >= inicioCentral.vIMPORTE_MAXIMO_AFIP And vventa.cliente_cuit = "" Then
            ModificoDNIClientes()
            If vventa.cliente_cuit = "" Then
                Exit Sub
            End If
        End If

        ' A nonzero result from either optional check blocks account credit, and the returned
        ' number is shown as the remito with debt.
        If vventa.forma_de_pago = "CUENTA CORRIENTE" And inicioCentral.seg_bloq_ctacte_fa <> 0 Then
            Dim vVerifo_CCTE_FA As Double
            vVerifo_CCTE_FA = Verifico_Estado_CtaCte_FacturaImpagaAntigua(vventa.cliente_id_venta)
            If vVerifo_CCTE_FA <> 0 Then
                MsgBox("Error, El cliente no puede operar en cuenta corriente" + vbNewLine + vbNewLine + _
                       "Remito con Deuda: " + vVerifo_CCTE_FA.ToString, MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If
        End If

        If vventa.forma_de_pago = "CUENTA CORRIENTE" And inicioCentral.seg_bloq_ctacte <> 0 Then
            Dim vVerifo_CCTE As Double
            vVerifo_CCTE = Verifico_Estado_CtaCte_UltimoPagoGenerado(vventa.cliente_id_venta)
            If vVerifo_CCTE <> 0 Then
                MsgBox("Error, El cliente no puede operar en cuenta corriente" + vbNewLine + vbNewLine + _
                       "Remito con Deuda: " + vVerifo_CCTE.ToString, MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If
        End If
        If vventa.total_venta < 0 Then
        End If
        ' The amount paid defaults to the full total. With cVuelto set to 1 and a cash payment,
        ' the change dialog gets the total and item count. A Retorno_Tipo_Salida of 0 cancels the
        ' close.
        vventa.abona_con = vventa.total_venta()
        If inicioCentral.cVuelto = 1 And vventa.forma_de_pago = "EFECTIVO" Then
            VENTAS_VUELTO_CALCULO.lItems.Text = "Cantidad de Items: " + vventa.cantitems_venta.ToString
            VENTAS_VUELTO_CALCULO.tImporte.Text = vventa.total_venta
            VENTAS_VUELTO_CALCULO.ShowDialog()
            If VENTAS_VUELTO_CALCULO.Retorno_Tipo_Salida = 0 Then
                Exit Sub
            End If
            VENTAS_VUELTO_CALCULO.Dispose()
        End If

        ' VerificoEstadoVenta runs before the stock check, so the delivery state is set even when
        ' stock fails. The stock failure path restores the cursor before exiting.
        Cursor = Cursors.WaitCursor
        VerificoEstadoVenta()
        If Not ControloStockGrilla() Then
            MsgBox("ATENCION, No dispone de Stock de algunos productos", MsgBoxStyle.Critical, vsistema_nombre)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' InicializoVenta runs after CerrarVenta to reset the form for the next sale.
        CerrarVenta()
        InicializoVenta()
        Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Shows the document dialog and stores the value it returns. The document type is taken from
    ''' the length: a value at least vcol_preman long is recorded as "CUIT", and a shorter one as
    ''' "DNI".
    ''' </summary>
    Private Function ModificoDNIClientes() As Boolean
        Dim vOKCI As New Ventas_DNI_CLIENTE
        vOKCI.ShowDialog()
        vventa.cliente_cuit = vOKCI.ReturnDNI()
        vventa.cliente_tipo_doc = IIf(Len(vventa.cliente_cuit) >= vcol_preman, "CUIT", "DNI")
        vOKCI.Dispose()
    End Function
    ''' <summary>
    ''' Copies the customer fields into the dialog and shows it modally. Afterwards it copies back
    ''' only the address, CUIT and tax category, and refreshes the address and CUIT labels. The name
    ''' and document type are not read back.
    ''' </summary>
    Private Sub ModificoDatosClientes()
        Dim vOK As New Ventas_DATOS_CLIENTE
        vOK.ClienteID = vventa.cliente_id_venta
        vOK.Nombre_y_Apellido = vventa.cliente_desc_venta
        vOK.Direccion = vventa.cliente_dir_venta
        vOK.Cuit = vventa.cliente_cuit
        vOK.DocumentoTipo = vventa.cliente_tipo_doc
        vOK.TipoIVA = vventa.cliente_iva_venta
        vOK.ShowDialog()
        vventa.cliente_dir_venta = vOK.Direccion
        vventa.cliente_cuit = vOK.Cuit
        lclie_dir.Text = vOK.Direccion
        lclie_cuit.Text = vOK.Cuit
        ' The tax category is taken from the dialog.
        vventa.cliente_iva_venta = vOK.TipoIVA
        vOK.Dispose()
    End Sub
    ''' <summary>
    ''' The state comes from the lentrega label text. Any other text leaves estado_de_venta
    ''' unchanged.
    ''' </summary>
    Private Sub VerificoEstadoVenta()
        Select Case lentrega.Text
            Case "Envio a Domicilio"
                vventa.estado_de_venta = "A Enviar"
            Case "Retira en Comercio"
                vventa.estado_de_venta = inicioCentral.ven_est_def
        End Select
    End Sub

    Private Sub VerificoConfiguracionImpresionVenta()
        ' Orders and quotes go to the kitchen ticket only when rem_format is that format. Every
        ' other case takes the Select below.
        If inicioCentral.rem_format = "Ticket Comandera 80mm" And (lventa.Text = "PEDIDO (X)" Or lventa.Text = "PRESUPUESTO") Then
            Imprimir_TICKET_COMANDERA("Todo", grilla, vventa)
        Else
            ' The server date is fetched once and passed to document generation, so generation
            ' does not use the local clock.
            Dim fechaJusta As Date = Fecha_Servidor()
            Select Case lventa.Text
                Case "PEDIDO (X)"
                    If inicioCentral.ven_imp_ped Then
                        ' An order is generated as "REMITO", and only when ven_imp_ped is set.
                        GENERACION_DE_FACTURA("REMITO", vventa, grilla, fechaJusta, "Todo", inicioCentral.vWSDL_PTO_VTA, 0)
                    End If
                Case "PRESUPUESTO"
                    If inicioCentral.ven_imp_pre Then
                        ImpresionPresupuesto(vventa.factura_numero, "Imp", "", "")
                    End If
                Case "FACTURA A"
                    ' Invoices are always generated. They are printed only when ven_imp_fac is set
                    ' and CAE_Nro_BD is not empty, so an invoice with no stored CAE is generated
                    ' but not printed.
                    GENERACION_DE_FACTURA("FACTURA A", vventa, grilla, fechaJusta, "Todo", inicioCentral.vWSDL_PTO_VTA, 0)
                    If inicioCentral.ven_imp_fac And Not vventa.CAE_Nro_BD() = "" Then
                        ImpresionFacturaElectronicaA(vventa.factura_numero, "imp", "", "A")
                    End If
                Case "FACTURA B"
                    GENERACION_DE_FACTURA("FACTURA B", vventa, grilla, fechaJusta, "Todo", inicioCentral.vWSDL_PTO_VTA, 0)
                    If inicioCentral.ven_imp_fac And Not vventa.CAE_Nro_BD() = "" Then
                        ImpresionFacturaElectronicaB(vventa.factura_numero, "imp", "", "B")
                    End If
                Case "FACTURA C"
                    GENERACION_DE_FACTURA("FACTURA C", vventa, grilla, fechaJusta, "Todo", inicioCentral.vWSDL_PTO_VTA, 0)
                    If inicioCentral.ven_imp_fac And Not vventa.CAE_Nro_BD() = "" Then
                        ImpresionFacturaElectronicaC(vventa.factura_numero, "imp", "", "C")
                    End If

            End Select
        End If
    End Sub

    Private Sub bformaspago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bformaspago.Click
        FormasDePago()
    End Sub
    Private Sub FormasDePago()
        ' A closed ODBC connection is recreated before the payment dialog opens.
        If class_ConexionODBC.CONN.State = ConnectionState.Closed Then
            NofiticacionReconexion()
            class_ConexionODBC.CrearConexion()
        End If

        Dim fventa_formapago As VENTAS_FORMA_PAGO = New VENTAS_FORMA_PAGO
        fventa_formapago.INCIALIZO_COMBOS()
        ' The dialog's fields are set from vventa before CARGO_VALORES_INICIALES runs, so it can
        ' start from the sale's current payment data.
        fventa_formapago.vFormaPago = vventa.forma_de_pago
        fventa_formapago.vFormaPagoDet = vventa.forma_de_pago_det
        fventa_formapago.tdesc.Text = vventa.descuentos_porc
        fventa_formapago.vPosnet = vventa.POSTNET
        fventa_formapago.vTarjeta = vventa.tarjeta
        fventa_formapago.vCombinadoEfectivo = vventa.combinado_efectivo
        fventa_formapago.CARGO_VALORES_INICIALES()

        fventa_formapago.ShowDialog()
        fventa_formapago.Dispose()
        ' After the dialog closes, the label is refreshed from vventa and ActualizoDatosEnPantalla
        ' runs.
        lformapago.Text = vventa.forma_de_pago
        ActualizoDatosEnPantalla()
        tcod.Focus()
    End Sub

    ''' <summary>
    ''' Returns unMonto times unPorc divided by 100, rounded to sys_cant_dec decimals. Example: 250
    ''' at 10 gives 25. A zero percentage returns 0 without multiplying.
    ''' </summary>
    Private Function Porcentaje(ByVal unMonto As Double, ByVal unPorc As Double) As Double
        If unPorc = 0 Then
            Porcentaje = 0
        Else
            Porcentaje = (unMonto * unPorc) / 100
        End If
        Porcentaje = Round(Porcentaje, inicioCentral.sys_cant_dec)
    End Function

    ''' <summary>
    ''' Cycles the list 1→2→3→4→5→1 and shows the configured name for the new list. Any other value
    ''' leaves vlista_precio as it is, but it is still copied to vventa.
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
                vlista_precio = "4"
                menuListaPrecios.Text = inicioCentral.ven_lista4
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista4
            Case "4"
                vlista_precio = "5"
                menuListaPrecios.Text = inicioCentral.ven_lista5
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista5
            Case "5"
                vlista_precio = "1"
                menuListaPrecios.Text = inicioCentral.ven_lista1
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista1
        End Select
        vventa.Lista_de_Precio = vlista_precio

        ' Prices already in the grid are recalculated only when ven_act_pre is set. Otherwise the
        ' new list applies only to items added later.
        If inicioCentral.ven_act_pre Then
            ActualizoListaPreciosEnGrilla()
            ActualizoDatosEnPantalla()
        End If
    End Sub

    Private Sub menuListaPrecios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuListaPrecios.Click
        CambioListaPrecios()
    End Sub


    Private Sub menuDevolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDevolucion.Click
        Configuracion_de_Modos("Devolucion")
    End Sub

    ''' <summary>
    ''' "Devolucion" toggles return mode. Turning it on negates the quantity (3 becomes -3) and ends
    ''' removal mode. Turning it off resets the quantity to 1 unless vAnclarCantidad keeps it.
    ''' "EliminacionINI" does the same reset when it turns removal mode on.
    ''' </summary>
    Private Sub Configuracion_de_Modos(ByVal unTipo As String)
        Select Case unTipo
            Case "EliminacionINI"
                lmodo.Text = "Modo Eliminacion"
                If Not vAnclarCantidad Then
                    tcan.Text = "1"
                End If
                vModoEliminacion = True
            Case "EliminacionFIN"
                lmodo.Text = ""
                vModoEliminacion = False
            Case "Devolucion"
                If lmodo.Text <> "Modo Devolucion" Then
                    tcan.Text = CDbl(tcan.Text) * -1
                    vModoEliminacion = False
                    lmodo.Text = "Modo Devolucion"
                Else
                    lmodo.Text = ""
                    If Not vAnclarCantidad Then
                        tcan.Text = "1"
                    End If
                End If
        End Select
    End Sub

    Private Sub menuTipoVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTipoVenta.Click
        TipoVenta()
        tcod.Focus()
    End Sub

    ''' <summary>
    ''' InicializoVenta clears the form first. Only then are the customer, type and dates loaded.
    ''' </summary>
    Public Sub Cargar_Items_Venta(ByVal unaVenta As Double, ByVal vClie As Double, ByVal vFEntrega As String, ByVal vTipoVenta As String, ByVal vedito As Boolean, ByVal unaFormaPago As String, ByVal Vfecha_presup As String, ByVal vFechaRemito As Date, ByVal unTalonario As Double)
        InicializoVenta()
        ' When vedito is False, the sale is treated as new, with ID 0. unaVenta is still passed to
        ' AgregoEnGrilla at the end.
        If vedito Then
            vVentaEDICION_ID = unaVenta
        Else
            vVentaEDICION_ID = 0
        End If

        Dim vClientico As New Clientes_CLASS(vClie)

        AgregoCliente(vClientico)

        vventa.forma_de_pago = unaFormaPago
        lventa.Text = vTipoVenta
        ' vTipoVentaAnt is set to the loaded type before VERIFICO_TipoVenta runs.
        vTipoVentaAnt = vTipoVenta
        VERIFICO_TipoVenta()

        vventa.entrega_forma_venta = vFEntrega
        vventa.fecha_presupuesto = Vfecha_presup
        vventa.fecha_venta = vFechaRemito
        vventa.TALONARIO = unTalonario
        AgregoEnGrilla(unaVenta)

    End Sub

End Class
