' Handles the sale form's client, document-type and totals logic. Picking a client copies its data
' into the shared vventa record and the on-screen labels, then selects the client's price list.
' Buttons cycle the document type and the delivery mode, and helper functions total grid columns.
' The document type sequence depends on inicioCentral.com_IVA, and lventa.Text and
' vventa.venta_tipo are kept in step because these methods read one and write the other. Resetting
' a sale is gated by a prompt or password dialog chosen by configuration, and CerrarVenta adjusts
' the grid before saving a new or edited sale.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

#Region " VARIABLES SYSTEMA VENTAS ABM"


#End Region

    ''' <summary>
    ''' Copies the chosen client into vventa, shows it on the form, and applies the account status,
    ''' optional forced current-account payment and price list, in that order.
    ''' </summary>
    Private Sub AgregoCliente(ByVal unClie As Clientes_CLASS)
        ' cargo attributos de la venta igualando a los del cliente
        vventa.cliente_desc_venta = IIf(unClie.nombre_cliente = "", "Consumidor Final", unClie.nombre_cliente)
        ' Empty name, address and IVA condition are replaced with display defaults, so later code
        ' and printouts never see them blank; the other fields are copied as they are.
        vventa.cliente_id_venta = unClie.codigo_cliente
        vventa.cliente_dir_venta = IIf(unClie.direccion_cliente = "", "s/d", unClie.direccion_cliente)
        vventa.cliente_tel_venta = unClie.telefono_cliente
        vventa.cliente_loc_venta = unClie.direccion_localidad ' Localidad
        vventa.cliente_iva_venta = IIf(unClie.cliente_iva = "", "Consumidor Final", unClie.cliente_iva) 'RESPONSABLIDAD FRENTE AL IVA
        vventa.Transporte = unClie.cliente_transporte ' Transporte
        vventa.cliente_tel_venta2 = unClie.telefono2_cliente ' telefono2
        vventa.cliente_CP = unClie.cliente_CP ' CP
        vventa.cliente_MAIL = unClie.mail_cliente ' MAIL
        vventa.cliente_categoria = unClie.categoria_cliente ' Categoria
        vventa.cliente_importe_maximo_cta = unClie.cliente_importe_max_cta ' Importe Limite CTA Cte

        ' The sale's seller is overwritten only when the client has one assigned; otherwise the
        ' seller already on the sale is kept.
        If unClie.cliente_vendedor <> "" Then vventa.Vendedor = unClie.cliente_vendedor


        'VALIDACION ESPECIALES PARA PODER EXPORTAR A GRILLAS  -USO NOMBRES CORTOS-
        vventa.cliente_lista_precio = unClie.cliente_lista_precio
        ' CUIT and document type are copied here and the CUIT label below is read back from
        ' vventa, so both show the same value.
        vventa.cliente_cuit = unClie.cliente_cuit
        vventa.cliente_tipo_doc = unClie.cliente_tipo_doc
        'muestro los datos del cliente
        lclie_nom.Text = vventa.cliente_desc_venta
        lclie_dir.Text = vventa.cliente_dir_venta
        lclie_tel.Text = vventa.cliente_tel_venta
        lclie_cuit.Text = vventa.cliente_cuit

        ' A zero balance hides the label; otherwise it is rounded to sys_cant_dec, e.g. 1234.567
        ' with 2 decimals shows "CtaCte $1234.57".
        If unClie.saldo_cliente = 0 Then
            lsaldo.Text = ""
        Else
            lsaldo.Text = "CtaCte $" & Math.Round(unClie.saldo_cliente, inicioCentral.sys_cant_dec).ToString
        End If
        ' Runs after the balance check so a blocked account always replaces any balance text.
        If unClie.habilitado_cta_cte = False Then
            lsaldo.Text = "Cta Cte Bloqueada"
        End If

        'Cta Cte para Clientes - Cuenta Clientes - Gestion del Cliente
        If inicioCentral.ven_clie_ctacte Then
            ' When configured, every client sale defaults to current-account payment, and
            ' ActualizoDatosEnPantalla refreshes the screen with it.
            vventa.forma_de_pago = "CUENTA CORRIENTE"
            lformapago.Text = "CUENTA CORRIENTE"
            ActualizoDatosEnPantalla()
        End If

        ' Lista Precio 
        ListaPrecioCliente()

    End Sub
    ''' <summary>
    ''' Maps the client's list name to the digit kept in vlista_precio and shows the configured list
    ''' caption in the menu and label.
    ''' </summary>
    Private Sub ListaPrecioCliente()
        'muestro las listas de precios del cliente                    
        Select Case vventa.cliente_lista_precio

            ' "Lista 1" sets vlista_precio to "1" and shows the caption in
            ' inicioCentral.ven_lista1; the other cases follow the same pattern.
            Case "Lista 1"
                vlista_precio = "1"
                menuListaPrecios.Text = inicioCentral.ven_lista1
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista1

            Case "Lista 2"
                vlista_precio = "2"
                menuListaPrecios.Text = inicioCentral.ven_lista2
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista2

            Case "Lista 3"
                vlista_precio = "3"
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista3
                menuListaPrecios.Text = inicioCentral.ven_lista3

            Case "Lista 4"
                vlista_precio = "4"
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista4
                menuListaPrecios.Text = inicioCentral.ven_lista4

            Case "Lista 5"
                vlista_precio = "5"
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista5
                ' Any value other than "Lista 1" to "Lista 5", including empty, matches no case,
                ' so vlista_precio and both labels keep their previous state.
                menuListaPrecios.Text = inicioCentral.ven_lista5


        End Select

    End Sub

#Region " ---- VENTAS ABM - VARIOS Botones "

    ''' <summary>
    ''' After each button action, focus goes back to tcod so the user can keep typing codes.
    ''' </summary>
    Private Sub bproducto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bproducto.Click

        BuscoProducto("Ventas")
        tcod.Focus()

    End Sub
    Private Sub bcliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcliente.Click

        BuscoCliente()
        tcod.Focus()

    End Sub
    Private Sub bentrega_domicilio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bentrega_dom.Click
        EntregaDomicilio()
        tcod.Focus()
    End Sub

    ''' <summary>
    ''' Toggles between the two delivery modes, using the label as the current state.
    ''' </summary>
    Private Sub EntregaDomicilio()
        'ponemos control de entrega
        Select Case lentrega.Text
            Case "Retira en Comercio"
                vventa.entrega_forma_venta = "Envio a Domicilio"
            Case "Envio a Domicilio"
                vventa.entrega_forma_venta = "Retira en Comercio"
        End Select
        ' If the label held any other text, no case matched and the label is overwritten with
        ' whatever vventa already had.
        lentrega.Text = vventa.entrega_forma_venta
    End Sub

    ''' <summary>
    ''' Advances the document type one step per call, reading the current type from lventa.Text. For
    ''' a Responsable Inscripto company the cycle is PEDIDO (X), PRESUPUESTO, FACTURA A, FACTURA B,
    ''' NOTA DE CREDITO and back; for a Monotributista it is PEDIDO (X), PRESUPUESTO, FACTURA C,
    ''' NOTA DE CREDITO and back, so Factura A never appears there.
    ''' </summary>
    Private Sub TipoVenta()
        'Tipo de venta> Factura A- factura B-Remito-Presupuesto
        'ojo si la empresa es Monotributo, no permitir factura A- filtro
        If inicioCentral.com_IVA = "Responsable Inscripto" Then
            Select Case lventa.Text
                Case "PEDIDO (X)"
                    vventa.venta_tipo = "PRESUPUESTO"
                    lventa_help.Text = "No altera stock"
                Case "PRESUPUESTO"
                    vventa.venta_tipo = "FACTURA A"
                    lventa_help.Text = "Generacion de Factura A Fiscal/Electronica"
                Case "FACTURA A"
                    vventa.venta_tipo = "FACTURA B"
                    lventa_help.Text = "Generacion de Factura B Fiscal/Electronica"
                Case "FACTURA B"
                    vventa.venta_tipo = "NOTA DE CREDITO"
                    lventa_help.Text = "No altera el stock hasta no procesar la NC desde Gestion (F4)"
                Case "NOTA DE CREDITO"
                    vventa.venta_tipo = "PEDIDO (X)"
                    lventa_help.Text = "Genera remito y altera stock"

            End Select
            ' The label is rewritten from vventa, so an unmatched label text is replaced by the
            ' type already stored.
            lventa.Text = vventa.venta_tipo
            ' When sys_iva_fa is 1, Factura A help warns that IVA will be added; CerrarVenta
            ' checks the same condition to call APLICO_IVA_A_GRILLA.
            If inicioCentral.sys_iva_fa = 1 And lventa.Text = "FACTURA A" Then
                lventa_help.Text = "Generacion de Factura A Fiscal/Electronica. Se le aplicara el IVA"
            End If
        End If
        'reviso que tipo de factura estoy utilizanzo
        If inicioCentral.com_IVA = "Monotributista" Then
            Select Case lventa.Text
                Case "PEDIDO (X)"
                    vventa.venta_tipo = "PRESUPUESTO"
                    lventa_help.Text = "No altera stock"

                Case "PRESUPUESTO"
                    vventa.venta_tipo = "FACTURA C"
                    lventa_help.Text = "Generacion de Factura C Fiscal/Electronica"

                Case "FACTURA C"
                    vventa.venta_tipo = "NOTA DE CREDITO"
                    lventa_help.Text = "No altera el stock hasta no procesar la NC desde Gestion (F4)"

                Case "NOTA DE CREDITO"
                    vventa.venta_tipo = "PEDIDO (X)"
                    lventa_help.Text = "Genera remito y altera stock"

            End Select
            lventa.Text = vventa.venta_tipo
        End If
        ' A NOTA DE DEBITO is not part of either cycle, so it is reset to PEDIDO (X) with matching
        ' label and help text.
        If vventa.venta_tipo = "NOTA DE DEBITO" Then
            lventa.Text = "PEDIDO (X)"
            lventa_help.Text = "Genera remito y altera stock"
            vventa.venta_tipo = "PEDIDO (X)"
        End If


    End Sub
    ''' <summary>
    ''' Quick toggle between PEDIDO (X) and the company's consumer invoice, FACTURA B for
    ''' Responsable Inscripto or FACTURA C for Monotributista; any other current type is left as
    ''' vventa already has it.
    ''' </summary>
    Private Sub CambioFacturaBC()
        If inicioCentral.com_IVA = "Responsable Inscripto" Then
            Select Case lventa.Text
                Case "PEDIDO (X)"
                    vventa.venta_tipo = "FACTURA B"
                    lventa_help.Text = "Generacion de Factura B Fiscal/Electronica"
                Case "FACTURA B"
                    vventa.venta_tipo = "PEDIDO (X)"
                    lventa_help.Text = "Genera remito y altera stock"
            End Select
            lventa.Text = vventa.venta_tipo
            If inicioCentral.sys_iva_fa = 1 And lventa.Text = "FACTURA A" Then
                lventa_help.Text = "Generacion de Factura A Fiscal/Electronica. Se le aplicara el IVA"
            End If
        End If
        'reviso que tipo de factura estoy utilizanzo
        If inicioCentral.com_IVA = "Monotributista" Then
            Select Case lventa.Text
                Case "PEDIDO (X)"
                    vventa.venta_tipo = "FACTURA C"
                    lventa_help.Text = "Generacion de Factura C Fiscal/Electronica"
                Case "FACTURA C"
                    vventa.venta_tipo = "PEDIDO (X)"
                    lventa_help.Text = "Genera remito y altera stock"
            End Select
            lventa.Text = vventa.venta_tipo
        End If
    End Sub
    ''' <summary>
    ''' Only refreshes the help text for the type already shown, without advancing it, then copies
    ''' the label into vventa.venta_tipo, the reverse direction from TipoVenta.
    ''' </summary>
    Private Sub VERIFICO_TipoVenta()
        'Verifico que tipo de venta utilizo para mostrar la AYUDA de como se actualiza el stock
        'ojo si la empresa es Monotributo, no permitir factura A- filtro
        If inicioCentral.com_IVA = "Responsable Inscripto" Then
            Select Case lventa.Text
                Case "PEDIDO (X)"
                    lventa_help.Text = "Genera remito y altera stock"
                Case "PRESUPUESTO"
                    lventa_help.Text = "No altera stock"
                Case "FACTURA A"
                    lventa_help.Text = "Generacion de Factura A Fiscal/Electronica"
                Case "FACTURA B"
                    lventa_help.Text = "Generacion de Factura B Fiscal/Electronica"
                Case "NOTA DE CREDITO"
                    lventa_help.Text = "No altera el stock hasta no procesar la NC desde Gestion (F4)"
            End Select
        End If
        'reviso que tipo de factura estoy utilizanzo
        If inicioCentral.com_IVA = "Monotributista" Then
            Select Case lventa.Text
                Case "PEDIDO (X)"
                    lventa_help.Text = "Genera remito y altera stock"
                Case "PRESUPUESTO"
                    lventa_help.Text = "No altera stock"

                Case "FACTURA C"
                    lventa_help.Text = "Generacion de Factura C Fiscal/Electronica"
                Case "NOTA DE CREDITO"
                    lventa_help.Text = "No altera el stock hasta no procesar la NC desde Gestion (F4)"

            End Select
        End If
        'aqui actualizo la variable de control en bandera de tipo
        vventa.venta_tipo = lventa.Text
    End Sub

    ''' <summary>
    ''' Sums column unaCol over the rows whose IVA cell (vcol_ivapro) equals unIVA, rounded to 2
    ''' decimals. For example, rows ("21", 100.5), ("10.5", 50) and ("21", 20.25) with unIVA "21"
    ''' give 120.75.
    ''' </summary>
    Private Function SumoColumna_iva(ByVal unaCol As Integer, ByVal unIVA As String) As Double

        'SOLO SUMA UN MISMO IVA - FILTRO IVA  
        Dim laColumna As Integer
        Dim total As Double

        ' With an empty grid no Return runs, so the function yields 0, the Double default; the
        ' same holds for the other SumoColumna functions.
        If Me.grilla.RowCount <> 0 Then

            laColumna = Me.grilla.CurrentCell.ColumnIndex

            For Each row As DataGridViewRow In grilla.Rows
                If unIVA = row.Cells(vcol_ivapro).Value Then
                    ' Val reads the leading numeric part of the cell, so text that is not numeric
                    ' counts as 0.
                    total += Val(row.Cells(unaCol).Value)
                End If
            Next

            Return Math.Round(total, 2)
        End If


    End Function
    ''' <summary>
    ''' Like SumoColumna_iva but filters on the product code in column 0 and rounds to sys_cant_dec,
    ''' giving one product's total across repeated lines.
    ''' </summary>
    Private Function SumoColumna_Producto(ByVal unaCol As Integer, ByVal unProd As String) As Double

        'PARA TOTALIZAR LOS PRODUCTOS SELECCIONADOS EN COD_INTER POR CLIENTE
        'SOLO SUMA UN MISMO PRODUCTO

        Dim laColumna As Integer
        Dim total As Double

        If Me.grilla.RowCount <> 0 Then

            laColumna = Me.grilla.CurrentCell.ColumnIndex

            For Each row As DataGridViewRow In grilla.Rows
                If unProd = row.Cells(0).Value Then
                    total += Val(row.Cells(unaCol).Value)
                End If
            Next

            Return Math.Round(total, inicioCentral.sys_cant_dec)
        End If


    End Function
    ''' <summary>
    ''' Unfiltered column total rounded to the system's configured number of decimals.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        Dim laColumna As Integer
        Dim total As Double

        If Me.grilla.RowCount <> 0 Then

            laColumna = Me.grilla.CurrentCell.ColumnIndex

            For Each row As DataGridViewRow In grilla.Rows
                total += Val(row.Cells(unaCol).Value)
            Next

            Return Math.Round(total, inicioCentral.sys_cant_dec)
        End If

    End Function
    ''' <summary>
    ''' Same total as SumoColumna but always rounded to 2 decimals whatever the system setting is.
    ''' </summary>
    Private Function SumoColumna_2_decimales(ByVal unaCol As Integer) As Double
        If Me.grilla.RowCount <> 0 Then
            Dim laColumna As Integer
            Dim total As Double

            laColumna = Me.grilla.CurrentCell.ColumnIndex

            For Each row As DataGridViewRow In grilla.Rows
                total += Val(row.Cells(unaCol).Value)
            Next

            Return Math.Round(total, 2)
        End If
    End Function
    ''' <summary>
    ''' Sums the row-by-row product of two columns, e.g. price 10 by quantity 3 plus price 4.5 by
    ''' quantity 2 gives 39, rounded to sys_cant_dec.
    ''' </summary>
    Private Function SumoColumna_x_CANT(ByVal unaCol As Integer, ByVal otraCol As Integer) As Double
        Dim laColumna As Integer
        Dim total As Double

        If Me.grilla.RowCount <> 0 Then

            laColumna = Me.grilla.CurrentCell.ColumnIndex

            For Each row As DataGridViewRow In grilla.Rows
                ' CDbl converts the first column's value to Double, while Val reads the leading
                ' number of the second.
                total += CDbl(row.Cells(unaCol).Value) * Val(row.Cells(otraCol).Value)
            Next

            Return Math.Round(total, inicioCentral.sys_cant_dec)
        End If
    End Function

    Private Sub binicializo_venta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles binicializo_venta.Click
        InicializoVentaConMensaje()
    End Sub
    ''' <summary>
    ''' Chooses how a sale reset is authorised from init_venta_forma: a Yes/No prompt, the admin
    ''' password dialog or the user password dialog; any other setting does nothing.
    ''' </summary>
    Private Sub InicializoVentaConMensaje()
        'Pregunto si ofrece mensaje o pass admin
        If inicioCentral.init_venta_forma = "Mensaje" Then
            Dim bandera As MsgBoxResult
            ' The default button is No, so pressing Enter keeps the sale; DialogResult.Yes and
            ' MsgBoxResult.Yes share the value 6, which lets the comparison below work.
            bandera = MessageBox.Show("¿Esta seguro que deseea inicializar la venta?," & vbCr & " Se perderan los datos de la venta actual", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If bandera = MsgBoxResult.Yes Then
                InicializoVenta()
            End If
            tcod.Focus()
        End If

        If inicioCentral.init_venta_forma = "Contraseña Admin" Then
            'me pide clave y usuario
            Dim unUsuario As String = ""
            Dim admin_pass As New Password_CONF
            admin_pass.ShowDialog()
            ' On a failed password the dialog is disposed and the method exits before
            ' InicializoVenta, so the sale stays intact.
            If Not admin_pass.ConfirmacionCorrecta Then
                admin_pass.Dispose()
                MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos de Administrador", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                unUsuario = admin_pass.RecuperoUsuario
            End If
            admin_pass.Dispose()
            InicializoVenta()
            tcod.Focus()
        End If

        If inicioCentral.init_venta_forma = "Contraseña User" Then
            'me pide cod y pass
            Dim unUsuario As String = ""
            Dim user_pass As New Password_CONF_USER
            user_pass.ShowDialog()
            If Not user_pass.ConfirmacionCorrecta Then
                user_pass.Dispose()
                MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                unUsuario = user_pass.RecuperoUsuario
            End If
            user_pass.Dispose()
            InicializoVenta()
            tcod.Focus()
        End If


    End Sub

#End Region

    ''' <summary>
    ''' Builds the expiry date as an SQL fragment: ven_dias_cad working days after the server date,
    ''' returned as a quoted yyyy-MM-dd literal padded with spaces, or " Null " when the setting is
    ''' 0.
    ''' </summary>
    Private Function calculo_fecha_caduca() As String
        Dim vfecha As DateTime = LIBRERIAS.Fecha_Servidor()
        Dim fecha As DateTime = vfecha
        Dim k As Integer

        ' Each step adds one day, and a landing on Saturday moves on through Sunday to Monday, so
        ' weekend days are not counted. For example, from a Friday with ven_dias_cad = 1 the
        ' result is the following Monday.
        For k = 1 To inicioCentral.ven_dias_cad
            fecha = DateAdd("d", 1, fecha)
            If fecha.DayOfWeek = DayOfWeek.Saturday Then
                fecha = DateAdd("d", 1, fecha)
            End If
            If fecha.DayOfWeek = DayOfWeek.Sunday Then
                fecha = DateAdd("d", 1, fecha)
            End If
        Next

        ' With 0 days the loop never runs, and Null is returned instead of today's date.
        If inicioCentral.ven_dias_cad = 0 Then Return " Null "
        Return " '" & Format(fecha, "yyyy-MM-dd") & "' "

    End Function

    ''' <summary>
    ''' Finalises the sale: first any interest surcharge, then Factura A IVA, then insert or update,
    ''' an order that makes the saved grid carry both adjustments.
    ''' </summary>
    Private Sub CerrarVenta()
        'uso la variable vventa para guardar la info de la venta
        'si es factura A que se le agregue el IVA al producto

        ' Si tienen Recargo por Interes
        If inicioCentral.tven_recargo And vventa.intereses_porc > 0 Then
            ' The percentage is applied to the grid and then zeroed so a later close does not
            ' apply it again; the screen totals are refreshed afterwards.
            ActualizoListaPrecios_MOVIL_EnGrilla(vventa.intereses_porc)
            vventa.intereses_porc = 0
            ActualizoDatosEnPantalla()
        End If

        If inicioCentral.sys_iva_fa = 1 And lventa.Text = "FACTURA A" Then
            APLICO_IVA_A_GRILLA()
        End If

        ' An edit ID of 0 means a new sale; any other value updates the sale being edited.
        If vVentaEDICION_ID = 0 Then
            INGRESO_NUEVA_VENTA()
        Else
            MODIFICO_VENTA()
        End If

    End Sub


End Class
