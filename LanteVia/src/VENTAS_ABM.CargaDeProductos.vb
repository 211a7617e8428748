' Adds products to the sale grid, one at a time. Products come from a barcode or code typed into
' tcod, from the product search dialog, or from outside callers through BuscoProducto_EXTERNO.
' Each path builds a Productos_CLASS and runs it through VerificoListaPrecios,
' VerificoPrecioManual, VerificoCodigoBultos and the stock checks, in that order, before
' AgregoGrilla writes it to the grid. Those checks change the product object and the quantity box
' tcan in place, so a later step can override the price or quantity set by an earlier one.
' AgregoGrilla either appends a row or adds to an existing row for the same code, and in
' elimination mode it subtracts instead. Grid cells are addressed by fixed indices and vcol_
' fields that must match the column order built in InicializoGrilla.
Partial Public Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

    '##########################################################################################
    '### DEFINICIONES #########################################################################
    '##########################################################################################
    'COLUMNAS de GRILLA *****************************************************
    '************************************************************************

    '##########################################################################################
    '### CARGA DE PRODUCTOS *******************************************************************
    '##########################################################################################
    Private Sub CAPTURO_PRESION_TECLAS_EN_FORMULARIO(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Any error in this handler jumps to L0, including CDbl on a non-numeric quantity. L0 drops
        ' a new grid row left without a price, reopens the connection and shows the error, so the
        ' rest of the keystroke handling is skipped.
        On Error GoTo L0
        Dim lProducto As Productos_CLASS
        Dim wProd_busco As New Productos_BUS_OBJ
        Dim vEsAtributo As Boolean = False

        ' Every typed apostrophe is replaced by an acute accent before anything else sees the
        ' keystroke.
        If CStr(e.KeyChar) = "'" Then e.KeyChar = "´"

        ' Enter (character 13) submits the code in tcod. Marking it handled stops the key from
        ' being processed any further.
        If e.KeyChar = Chr(13) Then
            e.Handled = True

            ' An empty code does nothing, so Enter on a blank box never opens a dialog or adds a
            ' row.
            If tcod.Text = "" Then Exit Sub


            ' Products with attributes are sent to the search dialog in "VentasAtrib" mode so a
            ' variant can be picked. BuscoProducto then runs the checks and adds the row itself,
            ' so this path only resets the inputs and returns.
            If ProductoID_TieneAtributo(tcod.Text, vclass_login.VPS_ID) <> 0 Then
                BuscoProducto("VentasAtrib")
                tcod.Text = ""
                ' When vAnclarCantidad is set, the typed quantity carries over to the next
                ' product. Otherwise it goes back to 1.
                If vAnclarCantidad = False Then tcan.Text = "1"
                lmodo.Text = ""
                Exit Sub
            End If

            ' Attribute id 0 is passed for a product entered directly by code.
            lProducto = New Productos_CLASS(tcod.Text, vclass_login.VPS_ID, 0)

            ' The order matters. The price list sets precio_utilizado and converts the cost first,
            ' and the manual-price dialog and bulk codes may then overwrite the price or tcan. The
            ' stock checks therefore see the final quantity.
            VerificoListaPrecios(lProducto)
            VerificoPrecioManual(lProducto)
            VerificoCodigoBultos(lProducto)
            VerificoALERTA_STOCK_CRITICO(lProducto)

            ' The stock check gets the quantity text and decides whether the row is added at all.
            ' The inputs below are reset either way.
            If VerificoALERTA_STOCK(lProducto, tcan.Text) Then
                AgregoGrilla(lProducto)
            End If

            tcod.Text = ""
            If vAnclarCantidad = False Then tcan.Text = "1"
            lmodo.Text = ""

        End If
        ' The quick-quantity keys only work when this setting holds exactly that text. From tcan =
        ' 3, "+" gives 4, "*" gives 8 and "/" gives 2.
        If inicioCentral.cant_boton_def = "Tecla + para sumar y / para restar" _
            Then
            If e.KeyChar = "+" _
                Then
                e.Handled = True
                tcan.Text = CDbl(tcan.Text) + 1
            End If

            If e.KeyChar = "/" _
                Then
                ' A value of 1 or less is left unchanged. Above 1 it drops by one, so 1.5 becomes
                ' 0.5.
                If CDbl(tcan.Text) > 1 Then
                    tcan.Text = IIf(CDbl(tcan.Text) > 1, CDbl(tcan.Text) - 1, 1)
                End If
                ' The "/" key is marked handled even when no decrement happens, so it never
                ' reaches the text.
                e.Handled = True
            End If

            If e.KeyChar = "*" _
                Then
                e.Handled = True
                tcan.Text = CDbl(tcan.Text) + 5
            End If
        End If

        Exit Sub
L0:
        If grilla.RowCount > 0 AndAlso grilla.Item(3, grilla.RowCount - 1).Value Is Nothing Then grilla.Rows.RemoveAt(grilla.RowCount - 1)
        CrearConexion()
        MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf _
               & Err.Description, MsgBoxStyle.Critical, vsistema_nombre)
        Exit Sub
    End Sub

    '##########################################################################################
    '### COMUN JOIN ***********************************************************************
    '##########################################################################################
    Private Sub VerificoListaPrecios(ByVal unProd As Productos_CLASS)
        ' vlista_precio "1" to "5" picks the matching price and multiplies it by moneda_valor. For
        ' example, precio2 10 with moneda_valor 3 gives 30. Any other value leaves
        ' precio_utilizado as it was.
        Select Case vlista_precio
            Case "1"
                unProd.precio_utilizado = unProd.precio1_producto * unProd.moneda_valor
                ' The cost is multiplied by moneda_valor on every call, so each product object
                ' must go through this method only once. Each caller here builds a fresh object
                ' before calling it.
                unProd.precosto_producto = CDbl(unProd.precosto_producto) * unProd.moneda_valor 'Motor1
            Case "2"
                unProd.precio_utilizado = unProd.precio2_producto * unProd.moneda_valor
                unProd.precosto_producto = CDbl(unProd.precosto_producto) * unProd.moneda_valor 'Motor1
            Case "3"
                unProd.precio_utilizado = unProd.precio3_producto * unProd.moneda_valor
                unProd.precosto_producto = CDbl(unProd.precosto_producto) * unProd.moneda_valor 'Motor1
            Case "4"
                unProd.precio_utilizado = unProd.precio4_producto * unProd.moneda_valor
                unProd.precosto_producto = CDbl(unProd.precosto_producto) * unProd.moneda_valor 'Motor1
            Case "5"
                unProd.precio_utilizado = unProd.precio5_producto * unProd.moneda_valor
                unProd.precosto_producto = CDbl(unProd.precosto_producto) * unProd.moneda_valor 'Motor1
        End Select

        ' For scale products, a code whose length equals vcol_smodelo carries the weight inside
        ' it.
        If unProd.balanza = "SI" And Len(tcod.Text) = vcol_smodelo Then
            ' Mid is 1-based, so characters 8 to 12 are read. For example, "01250" becomes 1250 /
            ' 1000 = 1.25.
            tcan.Text = CDbl(Mid(tcod.Text, 8, 5)) / 1000 'Corrige la Cantidad
        End If
    End Sub


    ''' <summary>
    ''' The dialog opens with the quantity, the list price and the description, and all three are
    ''' read back after it closes. This can replace tcan as well as the price. The form is disposed
    ''' only after its values are read.
    ''' </summary>
    Private Sub VerificoPrecioManual(ByVal unProd As Productos_CLASS)
        If unProd.precio_manual = True Then
            Dim wPrecio_Man As New Ventas_PRE_Man
            wPrecio_Man.tcantidad.Text = tcan.Text
            wPrecio_Man.tprecio.Text = unProd.precio_utilizado
            wPrecio_Man.tdes.Text = unProd.descrip_producto
            wPrecio_Man.ShowDialog()

            unProd.precio_utilizado = wPrecio_Man.RetornoPrecio
            unProd.descrip_producto = wPrecio_Man.RetornoDescripcion
            tcan.Text = wPrecio_Man.RetornoCantidad
            wPrecio_Man.Dispose()
        End If
    End Sub

    Private Sub VerificoCodigoBultos(ByVal unProd As Productos_CLASS)
        ' Accumulated bulk products are priced by quantity tier. The quantity already in grid
        ' column 2 for this code is added to the typed quantity. For example, 4 in the grid plus 2
        ' typed gives a tier price looked up for 6.
        If unProd.BULTO_CANTIDAD_ACTUMULADA = "SI" Then
            Dim lCantidad As Double
            Dim lPrecio As Double

            lCantidad = SumoColumna_Producto(2, unProd.codigo_producto) + CDbl(tcan.Text)
            lPrecio = unProd.BUSCO_PRECIO_BULTO_CANTIDAD_ACUMULADA(lCantidad)
            ' A tier price of 0 means no tier applies, and the price-list price is kept.
            If lPrecio <> 0 _
                Then
                unProd.precio_utilizado = lPrecio
            End If
        Else
            'Verifico Codigo de Promociones --------------------------------------------------------
            If Me.tcod.Text = "" Then Exit Sub
            ' A code equal to the product's bulk code sets only the quantity, and the price stays
            ' per unit.
            If unProd.codigo_bulto_producto = Me.tcod.Text _
            Then
                tcan.Text = unProd.cantidad_bulto_producto
            End If
            ' A code equal to CodigoBulto replaces the quantity, the description and the price. If
            ' both codes match, this later assignment wins for tcan.
            If unProd.CodigoBulto = Me.tcod.Text _
            Then
                tcan.Text = unProd.CantidadBulto
                unProd.descrip_producto = unProd.DescripBulto
                unProd.precio_utilizado = unProd.PrecioBulto
            End If
            '-------------------------------------------------------------------------------------------
        End If
    End Sub

    Private Sub VerificoALERTA_STOCK_CRITICO(ByVal unProd As Productos_CLASS)
        Dim lstock_critico As Double = 0
        ' A critical level of 0 turns the alert off for the product.
        If unProd.stock_critico_producto = 0 Then Exit Sub
        ' For example, stock 20, 5 already in the grid and 1 typed gives 14, and the alert shows
        ' when the critical level is 14 or more.
        lstock_critico = CDbl(unProd.stock_actual_producto) - SumoColumna_Producto(2, unProd.codigo_producto) - CDbl(tcan.Text)
        ' The balloon only warns. Nothing here stops the product from being added.
        If CDbl(unProd.stock_critico_producto) >= lstock_critico Then
            NotStockCrit.Icon = SystemIcons.Exclamation

            NotStockCrit.BalloonTipTitle = "Alerta de Stock Critico"
            NotStockCrit.BalloonTipText = "El Stock Critico del Producto: " & unProd.descrip_producto & Chr(13) & Chr(10) & Chr(13) & Chr(10) & " Se encuentra por debajo del Stock Configurado "
            NotStockCrit.BalloonTipIcon = ToolTipIcon.Warning
            NotStockCrit.Visible = True
            ' The argument is the balloon's timeout in milliseconds.
            NotStockCrit.ShowBalloonTip(10000)
        End If
    End Sub

    '##########################################################################################
    '### COMUN GRILLA ***********************************************************************
    '##########################################################################################
    Private Sub ElimitoItem(ByVal unaFila As Integer, ByVal unaCant As Double)
        ' A row of -1 means the code is not in the grid, so nothing is removed and no refresh
        ' runs.
        If unaFila = -1 Then Exit Sub
        ' If the row holds more than the amount removed, the quantity drops and the row's totals
        ' are recomputed. Otherwise the whole row is deleted. With 5 in the row, removing 2 leaves
        ' 3, and removing 5 or more deletes it.
        If grilla.Item(2, unaFila).Value > unaCant Then
            grilla.Item(2, unaFila).Value = CDbl(grilla.Item(2, unaFila).Value) - unaCant
            ' The line total is the unit price times the new quantity, rounded to sys_cant_dec
            ' decimals, the same formula AgregoGrilla uses.
            grilla.Item(4, unaFila).Value = Math.Round(grilla.Item(3, unaFila).Value * CDbl(grilla.Item(2, unaFila).Value), inicioCentral.sys_cant_dec)
            grilla.Item(5, unaFila).Value = CalculoIVA_Producto(grilla.Item(4, unaFila).Value, grilla.Item(vcol_ivapro, unaFila).Value)
            ' The amount column is (unit price − internal tax) × quantity, kept consistent with
            ' AgregoGrilla and ActualizoListaPreciosEnGrilla.
            grilla.Item(vcol_importeconIVA, unaFila).Value = (grilla.Item(3, unaFila).Value - grilla.Item(vcol_impint, unaFila).Value) * grilla.Item(2, unaFila).Value
        Else
            grilla.Rows.Remove(grilla.Rows(unaFila))
        End If
        ModoEliminacion()
        ActualizoDatosEnPantalla()
    End Sub

    '##########################################################################################
    '### ACTUALIZO PRECIOS EN GRILLA **********************************************************
    '##########################################################################################
    Private Sub ActualizoListaPreciosEnGrilla()
        Dim dbl_ImpInt As Double
        Dim precio_unitario As Double = 0
        Dim producto_neto As Double = 0


        Dim a As Integer = 0

        Try
            ' Every row is recomputed from the current vlista_precio. An exception stops the loop
            ' and shows a message, leaving earlier rows updated and later rows unchanged.
            For a = 0 To grilla.Rows.Count - 1
                ' Products not flagged for manual price take the list price, which is also stored
                ' in vcol_preman. Manual-price products reuse the price saved in vcol_preman when
                ' they were added.
                If Producto_Precio_Manual(grilla.Item(0, a).Value) = "NO" Then 'codigo manual
                    precio_unitario = Producto_PRECIO_SEGUN_LISTA(grilla.Item(0, a).Value, vlista_precio)
                    grilla.Item(vcol_preman, a).Value = precio_unitario
                Else
                    precio_unitario = grilla.Item(vcol_preman, a).Value
                End If
                ' producto_neto holds what Producto_IVA returns, and it is passed as the rate to
                ' CalculoIVA_Producto for both the line IVA and the per-unit price without IVA.
                producto_neto = Producto_IVA(grilla.Item(0, a).Value)

                grilla.Item(3, a).Value = Math.Round(precio_unitario, inicioCentral.sys_cant_dec)
                grilla.Item(4, a).Value = Math.Round(precio_unitario * CDbl(grilla.Item(2, a).Value), inicioCentral.sys_cant_dec)
                grilla.Item(5, a).Value = CalculoIVA_Producto(grilla.Item(4, a).Value, producto_neto)
                grilla.Item(6, a).Value = precio_unitario - CalculoIVA_Producto(grilla.Item(3, a).Value, producto_neto)
                ' Any per-item discount on the row is reset to "0" whenever prices are recomputed.
                grilla.Item(vcol_descuento, a).Value = "0"

                ' A full Productos_CLASS is built for each row just to read its internal-tax
                ' percentage. For example, price 100 at 10% gives 10, and with quantity 2 the
                ' amount column becomes (100 − 10) × 2 = 180.
                dbl_ImpInt = precio_unitario * (New Productos_CLASS(grilla.Item(0, a).Value, vclass_login.VPS_ID, 0)).impuesto_interno_producto / 100
                grilla.Item(vcol_impint, a).Value = dbl_ImpInt
                grilla.Item(vcol_importeconIVA, a).Value = (grilla.Item(3, a).Value - dbl_ImpInt) * grilla.Item(2, a).Value
            Next a

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf _
                   & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
        End Try
    End Sub


    '##########################################################################################
    '### CARGO GRILLA *********************************************************************
    '##########################################################################################
    Private Sub AgregoGrilla(ByVal unProd As Productos_CLASS)
        Dim Rec_tipoServi As String = ""
        Dim Rec_marcServi As String = ""
        Dim Rec_serieServi As String = ""
        Dim Rec_obsServi As String = ""
        Dim vEsServicio As String = ""  'Agregado para procesamiento de Servicios.
        Dim iva_neto As Double = 0
        Dim iva_unit As Double = 0
        Dim ImpInt As Double = 0
        Dim lfila_producto As Integer = -1
        Dim a As Integer = 0

        ' An empty description is taken to mean that the code was not found.
        If unProd.descrip_producto = "" Then
            MsgBox("El codigo de Producto " & unProd.codigo_producto & " NO EXISTE. Ingrese un Codigo de Producto válido", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If
        ' Optical products need a client first, because the optical form is filled from the sale's
        ' client data.
        If vventa.cliente_id_venta = 0 And unProd.EsOPTICA Then
            MsgBox("Ingrese un Cliente para cargar el Modulo de Optica", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If


        'verifico si producto se encuentra ya cargado.

        For a = 0 To grilla.Rows.Count - 1
            If unProd.codigo_producto = grilla.Item(0, a).Value Then
                lfila_producto = a
            End If
        Next

        ' In elimination mode the typed quantity is taken off the matching row and nothing is
        ' added. This runs before the merge rules below.
        If vModoEliminacion = True Then
            ElimitoItem(lfila_producto, CDbl(tcan.Text))
            Exit Sub
        End If

        'aqui comprueba si el producto es un bulto y le agrega el bulto sin unificar con el producto original
        If unProd.BULTO_CANTIDAD_ACTUMULADA = "NO" Then
            If inicioCentral.unifico_prod_venta = 0 Then
                lfila_producto = -1
            End If
        End If

        'Permite la carga de productos
        If lfila_producto = -1 Then
            ' A new row is added before the price is set. If a dialog below fails on the keystroke
            ' path, the L0 handler finds this row with an empty price column and removes it.
            grilla.Rows.Add(1)
            lfila_producto = grilla.RowCount - 1
        End If

        'Funcionalidad para marcar Servicios a Productos.
        If unProd.EsServicio Then
            Dim wServicio As New Ventas_ABM_SERVICIOS
            wServicio.ShowDialog()
            Rec_tipoServi = wServicio.Recupero_Tipo
            Rec_marcServi = wServicio.Recupero_Marca
            Rec_serieServi = wServicio.Recupero_Serie
            Rec_obsServi = wServicio.Recupero_Obs

            unProd.precio_utilizado = wServicio.Recupero_Precio()

            vEsServicio = "SI"
            unProd.descrip_producto = unProd.descrip_producto & " " & Rec_tipoServi & " " & Rec_marcServi & " " & Rec_serieServi
            wServicio.Dispose()
        End If

        'Modulo de Optica
        If unProd.EsOPTICA Then
            ' wOptica is a form-level instance that is shown here but not disposed, prefilled with
            ' the client's data. Its total text sets the price through CDbl, so a non-numeric
            ' total raises an error.
            wOptica.vCargaModuloOptica = True
            wOptica.tclie_dni.Text = vventa.cliente_cuit
            wOptica.tclie_mail.Text = vventa.cliente_MAIL
            wOptica.tclie_nom.Text = vventa.cliente_desc_venta
            wOptica.tclie_tel.Text = vventa.cliente_tel_venta
            wOptica.ShowDialog()
            unProd.precio_utilizado = CDbl(wOptica.ttotal.Text)
            vEsServicio = "OP"
            lreceta.Visible = True

        End If

        'Carga de la fila de la Grilla
        grilla.Item(0, lfila_producto).Value = unProd.codigo_producto
        If unProd.VER_ATTRIBUTO_DESCRIP = "SI" _
            Then
            ' When VER_ATTRIBUTO_DESCRIP is "SI", descripcionUnicaProducto is shown instead of the
            ' plain description.
            grilla.Item(1, lfila_producto).Value = unProd.descripcionUnicaProducto
        Else
            grilla.Item(1, lfila_producto).Value = unProd.descrip_producto 'agrego desc.prod
        End If
        ' The quantity adds to what the row already holds. An empty new cell converts to 0, so 2
        ' existing plus 3 typed gives 5, and a new row gets just the typed amount.
        grilla.Item(2, lfila_producto).Value = CDbl(grilla.Item(2, lfila_producto).Value) + CDbl(tcan.Text)
        ' On a merged row the unit price is replaced by this product's price, so the whole
        ' quantity is priced at the newest value, including a recomputed tier price.
        grilla.Item(3, lfila_producto).Value = Math.Round(unProd.precio_utilizado, inicioCentral.sys_cant_dec)

        ' The internal tax per unit is a percentage of the unrounded price. For example, 200 at 5%
        ' gives 10.
        ImpInt = unProd.precio_utilizado * unProd.impuesto_interno_producto / 100
        grilla.Item(vcol_impint, lfila_producto).Value = ImpInt

        ' Both IVA helpers take the rounded unit price from column 3, the product's IVA rate and
        ' the internal tax.
        iva_unit = CalculoIVA(grilla.Item(3, lfila_producto).Value, unProd.iva_valor_producto, ImpInt)
        iva_neto = CalculoNeto(grilla.Item(3, lfila_producto).Value, unProd.iva_valor_producto, ImpInt)

        grilla.Item(vcol_importeconIVA, lfila_producto).Value = (grilla.Item(3, lfila_producto).Value - ImpInt) * grilla.Item(2, lfila_producto).Value

        ' The line total uses the unrounded price times the accumulated quantity, and only then
        ' rounds.
        grilla.Item(4, lfila_producto).Value = Math.Round(unProd.precio_utilizado * CDbl(grilla.Item(2, lfila_producto).Value), inicioCentral.sys_cant_dec)
        ' Column 5 holds the IVA for the whole line, while column 6 stays per unit.
        grilla.Item(5, lfila_producto).Value = iva_unit * grilla.Item(2, lfila_producto).Value 'IVA TOTAL * CANTIDAD
        grilla.Item(6, lfila_producto).Value = iva_neto
        grilla.Item(vcol_ivapro, lfila_producto).Value = unProd.iva_valor_producto 'IVA PRODUCTO
        grilla.Item(7, lfila_producto).Value = unProd.precosto_producto 'Motor1
        grilla.Item(8, lfila_producto).Value = unProd.codigo_alternativo_producto
        grilla.Item(9, lfila_producto).Value = unProd.envio_web
        ' The price is saved in vcol_preman so ActualizoListaPreciosEnGrilla can keep it for
        ' manual-price products.
        grilla.Item(vcol_preman, lfila_producto).Value = Math.Round(unProd.precio_utilizado, inicioCentral.sys_cant_dec)
        '**********************************************
        grilla.Item(vcol_stipo, lfila_producto).Value = Rec_tipoServi    'SERVICIOS
        grilla.Item(vcol_smodelo, lfila_producto).Value = Rec_marcServi    'SERVICIOS
        grilla.Item(vcol_sserie, lfila_producto).Value = Rec_serieServi    'SERVICIOS
        grilla.Item(vcol_sobs, lfila_producto).Value = Rec_obsServi    'SERVICIOS
        grilla.Item(16, lfila_producto).Value = vEsServicio    'SERVICIOS
        '**********************************************
        grilla.Item(vcol_codatrib, lfila_producto).Value = unProd.codigo_attributo_producto
        grilla.Item(vcol_att1, lfila_producto).Value = unProd.Att1
        grilla.Item(vcol_att2, lfila_producto).Value = unProd.Att2
        grilla.Item(vcol_att1_desc, lfila_producto).Value = unProd.Att1_DESC
        grilla.Item(vcol_att2_desc, lfila_producto).Value = unProd.Att2_DESC
        ' The item discount is reset to "0", including on a merged row.
        grilla.Item(vcol_descuento, lfila_producto).Value = "0"
        grilla.Item(vcol_cantponderada, lfila_producto).Value = unProd.Cantidad_Ponderada
        ' The grid scrolls to the last row, so the newest entry stays visible.
        grilla.FirstDisplayedScrollingRowIndex = grilla.RowCount - 1 ' EN ESTA VERSION ADELANTE SE ELIMINA ORDENAMIENTO DE FILAS EN LA VENTA.

        ActualizoDatosEnPantalla()
    End Sub

    '##########################################################################################
    '#### INICIALISO LA GRILLA ****************************************************************
    '##########################################################################################
    Private Sub InicializoGrilla()
        Dim fila_estilo_gris As New DataGridViewCellStyle

        ' Clearing rows and columns and adding these columns in this exact order fixes the indices
        ' used everywhere else. The order is 0 code, 1 description, 2 quantity, 3 unit price, 4
        ' total, 5 IVA, 6 price without IVA, 7 cost, 8 alternate code, 9 web flag and 16 service
        ' flag, 26 columns in all. Each vcol_ field must equal the position of its header.
        grilla.Font = New Font("Arial ", 12, FontStyle.Regular) 'Achicamos la letra para que entren mas lineas

        grilla.Rows.Clear()
        grilla.Columns.Clear()
        grilla.Columns.Add("Codigo", "Codigo")
        grilla.Columns.Add("Producto", "Producto")
        grilla.Columns.Add("Cant", "Cant")
        grilla.Columns.Add("P. Unit", "P. Unit")
        grilla.Columns.Add("P. Total", "P. Total")
        grilla.Columns.Add("Iva Unit", "Iva Unit")
        grilla.Columns.Add("PreSIVA", "PreSIVA")
        grilla.Columns.Add("PreCosto", "PreCosto")      'MOTOR1
        grilla.Columns.Add("CodAlt", "CodAlt")
        grilla.Columns.Add("EnvioWEB", "EnvioWEB")
        grilla.Columns.Add("IvaProd", "IvaProd")
        grilla.Columns.Add("PreMan", "PreMan")
        grilla.Columns.Add("ServTipo", "ServTipo")      'SERVICIOS
        grilla.Columns.Add("ServModelo", "ServModelo")  'SERVICIOS
        grilla.Columns.Add("ServSerie", "ServSerie")    'SERVICIOS
        grilla.Columns.Add("ServObs", "ServObs")        'SERVICIOS
        grilla.Columns.Add("EsServ", "EsServ")          'SERVICIOS
        grilla.Columns.Add("ImpInt", "ImpInt")          'IMPUESTO INTERNO
        grilla.Columns.Add("vCodAt", "vCodAt")          'ATTRIBUTOS
        grilla.Columns.Add("vATT1", "vATT1")            'ATTRIBUTOS
        grilla.Columns.Add("vATT1_D", "vATT1_D")        'ATTRIBUTOS
        grilla.Columns.Add("vATT2", "vATT2")            'ATTRIBUTOS
        grilla.Columns.Add("vATT2_D", "vATT2_D")        'ATTRIBUTOS
        grilla.Columns.Add("descuento", "descuento")    'DESCUENTO MANUAL POR ITEM
        grilla.Columns.Add("cantPond", "cantPond")      'CANTIDAD PONDERADA
        grilla.Columns.Add("ImpIntConIVA", "ImpIntConIVA") 'aplica sobre la linea, el precio sin IVA

        fila_estilo_gris.BackColor = Color.AliceBlue
        grilla.AlternatingRowsDefaultCellStyle = fila_estilo_gris
        ' Only the first five columns are shown, all read-only, so quantities and prices can't be
        ' edited in the cells.
        grilla.Columns(0).Width = 160
        grilla.Columns(0).ReadOnly = True
        grilla.Columns(1).Width = 450
        grilla.Columns(1).ReadOnly = True
        grilla.Columns(2).Width = 80
        grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(2).ReadOnly = True
        grilla.Columns(3).Width = 100
        grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(3).ReadOnly = True
        grilla.Columns(4).Width = 100
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(4).ReadOnly = True
        ' The remaining columns stay hidden and only carry values used in recomputation. The last
        ' column is the one hidden column that is made visible.
        grilla.Columns(5).Width = 60
        grilla.Columns(5).Visible = False
        grilla.Columns(6).Width = 5
        grilla.Columns(6).Visible = False
        grilla.Columns(7).Width = 5
        grilla.Columns(7).Visible = False
        grilla.Columns(8).Width = 5
        grilla.Columns(8).Visible = False
        grilla.Columns(9).Width = 5
        grilla.Columns(9).Visible = False
        grilla.Columns(vcol_ivapro).Width = 5
        grilla.Columns(vcol_ivapro).Visible = False
        grilla.Columns(vcol_preman).Width = 5
        grilla.Columns(vcol_preman).Visible = False
        grilla.Columns(vcol_stipo).Width = 5
        grilla.Columns(vcol_stipo).Visible = False
        grilla.Columns(vcol_smodelo).Width = 5
        grilla.Columns(vcol_smodelo).Visible = False
        grilla.Columns(vcol_sserie).Width = 5
        grilla.Columns(vcol_sserie).Visible = False
        grilla.Columns(vcol_sobs).Width = 5
        grilla.Columns(vcol_sobs).Visible = False
        grilla.Columns(16).Width = 110
        grilla.Columns(16).Visible = False
        grilla.Columns(vcol_impint).Width = 5
        grilla.Columns(vcol_impint).Visible = False
        grilla.Columns(vcol_codatrib).Width = 50
        grilla.Columns(vcol_codatrib).Visible = False
        grilla.Columns(vcol_att1).Width = 50
        grilla.Columns(vcol_att1).Visible = False
        grilla.Columns(vcol_att1_desc).Width = 50
        grilla.Columns(vcol_att1_desc).Visible = False
        grilla.Columns(vcol_att2).Width = 50
        grilla.Columns(vcol_att2).Visible = False
        grilla.Columns(vcol_att2_desc).Width = 50
        grilla.Columns(vcol_att2_desc).Visible = False
        grilla.Columns(vcol_descuento).Width = 70
        grilla.Columns(vcol_descuento).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(vcol_descuento).Visible = False
        grilla.Columns(vcol_cantponderada).Width = 70
        grilla.Columns(vcol_cantponderada).Visible = False
        grilla.Columns(vcol_importeconIVA).Width = 70
        grilla.Columns(vcol_importeconIVA).Visible = True

    End Sub

    Private Sub grilla_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grilla.MouseClick
        ' Clicking the grid returns focus to the code box, so scanning can go on.
        tcod.Focus()

    End Sub

    Private Sub BuscoProducto(ByVal unTipo As String)
        Dim wprod As Productos_CLASS
        ' A closed connection is reopened before the search dialog is shown.
        If CONN.State = ConnectionState.Closed Then
            NofiticacionReconexion()
            CrearConexion()
        End If

        Dim wProd_busco As New Productos_BUS_OBJ
        ' vLlamado_por tells the dialog which caller mode it is in, vlimite caps the result count,
        ' and tbus starts the search with whatever is in tcod.
        wProd_busco.vLlamado_por = unTipo
        wProd_busco.vlimite = " limit 50 "
        wProd_busco.tbus.Text = tcod.Text
        wProd_busco.ShowDialog()

        ' The product is built from the dialog's return values before checking whether anything
        ' was selected.
        wprod = New Productos_CLASS(wProd_busco.RetornoProducto, vclass_login.VPS_ID, wProd_busco.Retorno_ATT_ID)
        wProd_busco.Dispose()

        ' Only a confirmed selection goes through the same check sequence as the keystroke path.
        If wProd_busco.vseleccion = True _
            Then
            VerificoListaPrecios(wprod)
            VerificoPrecioManual(wprod)
            VerificoCodigoBultos(wprod)
            VerificoALERTA_STOCK_CRITICO(wprod)

            If VerificoALERTA_STOCK(wprod, tcan.Text) _
            Then
                AgregoGrilla(wprod)
            End If
            tcod.Text = ""
            If vAnclarCantidad = False Then tcan.Text = "1"

        End If

    End Sub
    '-------------------------------------------------------------
    'LLAMADO A ESTE METODO POR EXTERNO SIN PASAR POR LIMITES. ESTOS MODULOS O BOTONES DEBERAN SER CONTROLADOS PREVIO POR CODIGO
    Public Sub BuscoProducto_EXTERNO(ByVal unProdID As String, ByVal vProdAttID As Double)
        ' This path skips the critical-stock alert. The stock check is given 1, while
        ' VerificoCodigoBultos and AgregoGrilla use whatever tcan holds.
        Dim wprod As Productos_CLASS
        wprod = New Productos_CLASS(unProdID, vclass_login.VPS_ID, vProdAttID)

        VerificoListaPrecios(wprod)
        VerificoPrecioManual(wprod)
        VerificoCodigoBultos(wprod)

        If VerificoALERTA_STOCK(wprod, 1) Then
            AgregoGrilla(wprod)
        End If
        tcod.Text = ""
        If vAnclarCantidad = False Then tcan.Text = "1"
    End Sub
    '-------------------------------------------------------------


    Private Sub BuscoCliente()
        Dim wprod As Clientes_CLASS
        ' A closed connection is reopened before the client search dialog is shown.
        If CONN.State = ConnectionState.Closed Then
            NofiticacionReconexion()
            CrearConexion()
        End If

        Dim wcliente_busco As New Clientes_BUS
        wcliente_busco.vedicion_cliente = False
        wcliente_busco.ShowDialog()
        wprod = New Clientes_CLASS(wcliente_busco.RetornoProducto)
        wcliente_busco.Dispose()

        ' Cancelling the search resets the client labels to the "Consumidor Final" defaults and
        ' clears the sale's client. A selection is passed to AgregoCliente.
        If wcliente_busco.vseleccion = False Then

            lclie_dir.Text = "Sin Datos"
            lclie_nom.Text = "Consumidor Final"
            lclie_tel.Text = "Sin Datos"
            lclie_cuit.Text = "Sin Datos"
            lsaldo.Text = ""
            vventa.InicializoCliente()

        Else
            AgregoCliente(wprod)
        End If

    End Sub


End Class
