' Runs a restaurant order screen with two grids: a list of tables (GrillaMesas) loaded from the
' mesas and mesas_temp tables, and an item grid (grilla) holding the order of the selected table.
' Products come in through BuscoProducto or BuscoProducto_EXTERNO, pass the price-list,
' manual-price, bulk-code and stock checks, and then reach the item grid. Every change to the item
' grid ends in ActualizoDatosEnPantalla, which rebuilds the sale totals in vventa from the grid
' columns, writes the total back to mesas_temp and copies it into the table list. Columns 0 to 9
' follow the order that InicializoGrilla adds them, and the vcol_* fields must match that order.
' Most actions refuse to run until vMESA_ACTUAL_DESC names a table.
Imports System.Drawing.Printing
Imports System.Data.Odbc

Partial Public Class RESTO_ABM
    Inherits System.Windows.Forms.Form

#Region "PRODUCTOS"

    ''' <summary>
    ''' Shows a tray balloon when the product's critical level is at or above the quantity this
    ''' product already has in the grid plus the quantity being entered. For example, with a
    ''' critical level of 5, 3 units in the grid and tcan set to "2", vstock is 5 and the alert
    ''' shows.
    ''' </summary>
    Private Sub VerificoALERTA_STOCK_CRITICO(ByVal unProd As Productos_CLASS)
        Dim vstock As Double = 0
        ' A critical level of 0 turns the check off.
        If unProd.stock_critico_producto = 0 Then Exit Sub

        ' tcan.Text is turned into a number here, so text in tcan that is not numeric raises an
        ' error.
        vstock = SumoColumna_Producto(2, unProd.codigo_producto) + tcan.Text
        If unProd.stock_critico_producto >= vstock Then
            NotStockCrit.Icon = System.Drawing.SystemIcons.Exclamation
            NotStockCrit.BalloonTipTitle = "Alerta de Stock Critico"
            NotStockCrit.BalloonTipText = "El Stock Critico del Producto: " & unProd.descrip_producto & vbCrLf & vbCrLf & " Se encuentra por debajo del Stock Configurado "
            NotStockCrit.BalloonTipIcon = ToolTipIcon.Warning
            NotStockCrit.Visible = True
            NotStockCrit.ShowBalloonTip(10000)
        End If
    End Sub

    ''' <summary>
    ''' Takes unaCant off a row's quantity. If the row holds no more than that, the whole row is
    ''' removed: quantity 3 minus 1 leaves 2, and quantity 1 minus 1 removes the row.
    ''' </summary>
    Private Sub ElimitoItem(ByVal unaFila As Integer, ByVal unaCant As Double)

        ' -1 means the product was not found in the grid. The method then returns before
        ' ModoEliminacion and the totals refresh.
        If unaFila = -1 Then Exit Sub

        If grilla(2, unaFila).Value > unaCant Then
            grilla(2, unaFila).Value = CDbl(grilla(2, unaFila).Value) - unaCant
            ' The row total is recomputed from the unit price in column 3 times the new quantity,
            ' and the IVA in column 5 from that total and the row's stored rate.
            grilla(4, unaFila).Value = Math.Round(grilla(3, unaFila).Value * CDbl(grilla(2, unaFila).Value), inicioCentral.sys_cant_dec)
            grilla(5, unaFila).Value = CalculoIVA_Producto(grilla(4, unaFila).Value, CDbl(grilla(Me.vcol_ivapro, unaFila).Value))
        Else
            grilla.Rows.Remove(grilla.Rows(unaFila))
        End If
        ' Runs after both branches, and then the screen totals and the table amount are refreshed.
        Me.ModoEliminacion()
        ActualizoDatosEnPantalla()
    End Sub

    ''' <summary>
    ''' Reprices every row for the current price list vlista_precio. Unit price, row total, IVA and
    ''' the price without IVA are all fetched again for each product code.
    ''' </summary>
    Private Sub ActualizoListaPreciosEnGrilla()
        Dim unaFila As Integer = 0
        Dim vPrecio As Double = 0
        Dim vIVA As Double = 0
        Dim i As Integer
        Try
            For i = 0 To grilla.Rows.Count - 1
                unaFila = i
                vPrecio = Producto_PRECIO_SEGUN_LISTA(grilla(0, unaFila).Value, vlista_precio)
                vIVA = Producto_IVA(grilla(0, unaFila).Value)
                grilla(3, unaFila).Value = Math.Round(vPrecio, inicioCentral.sys_cant_dec)
                grilla(4, unaFila).Value = Math.Round(vPrecio * CDbl(grilla(2, unaFila).Value), inicioCentral.sys_cant_dec)
                grilla(5, unaFila).Value = CalculoIVA_Producto(grilla(4, unaFila).Value, vIVA)
                ' Column 6 holds the unit price minus the IVA on that unit price.
                grilla(6, unaFila).Value = vPrecio - CalculoIVA_Producto(grilla(3, unaFila).Value, vIVA)
            Next
        Catch ex As Exception
            ' When an error happens, the loop stops at the failing row and the rows before it keep
            ' their new prices. This method does not refresh the screen totals, so the caller must
            ' do that.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a product to the item grid, or takes it off when removal mode is on. unDetID goes into
    ''' the hidden DET_ID column.
    ''' </summary>
    Private Sub AgregoGrilla(ByVal unProd As Productos_CLASS, ByVal unDetID As Double)

        Dim unArt As Integer = -1

        ' An empty description means the product lookup found nothing.
        If unProd.descrip_producto = "" Then
            MsgBox("El codigo de Producto ingresado NO EXISTE. Ingrese un Codigo de Producto válido", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If

        Dim i As Integer
        ' The loop does not exit early, so when a code appears on several rows the last matching
        ' row wins.
        For i = 0 To grilla.Rows.Count - 1
            If unProd.codigo_producto = grilla(0, i).Value Then
                unArt = i
            End If
        Next

        'MODO ELIMINACION
        If Me.vModoEliminacion = True Then
            ' In removal mode the quantity in tcan is taken off the matching row, and nothing is
            ' added.
            Me.ElimitoItem(unArt, tcan.Text)
            Exit Sub
        End If

        'MODO NORMAL
        unArt = -1
        ' unArt was set back to -1 just above, so normal mode always adds a new row and never
        ' merges with an existing row of the same code.
        If unArt = -1 Then
            grilla.Rows.Add(1)
            unArt = grilla.RowCount - 1
        End If

        grilla(0, unArt).Value = unProd.codigo_producto
        grilla(1, unArt).Value = unProd.descrip_producto
        ' The new cell is empty and converts to 0, so the quantity is simply the value in tcan.
        grilla(2, unArt).Value = CDbl(grilla(2, unArt).Value) + CDbl(tcan.Text)
        grilla(3, unArt).Value = Math.Round(unProd.precio_utilizado, inicioCentral.sys_cant_dec)
        ' Row total = unit price × quantity, rounded to the system's decimal places. For example,
        ' 100 × 2 gives 200.
        grilla(4, unArt).Value = Math.Round(unProd.precio_utilizado * CDbl(grilla(2, unArt).Value), inicioCentral.sys_cant_dec)
        grilla(5, unArt).Value = LIBRERIAS.CalculoIVA_Producto(grilla(4, unArt).Value, unProd.iva_valor_producto)
        ' Unit price without IVA: the unit price minus the IVA on one unit.
        grilla(6, unArt).Value = unProd.precio_utilizado - LIBRERIAS.CalculoIVA_Producto(grilla(3, unArt).Value, unProd.iva_valor_producto)
        grilla(9, unArt).Value = unDetID
        grilla(7, unArt).Value = unProd.precosto_producto
        grilla(8, unArt).Value = unProd.codigo_alternativo_producto
        grilla(vcol_codatrib, unArt).Value = unProd.codigo_attributo_producto
        grilla(vcol_att1, unArt).Value = unProd.Att1
        grilla(vcol_att2, unArt).Value = unProd.Att2
        grilla(vcol_att1_desc, unArt).Value = unProd.Att1_DESC
        grilla(vcol_att2_desc, unArt).Value = unProd.Att2_DESC
        grilla(vcol_ivapro, unArt).Value = unProd.iva_valor_producto

        'MUEVE LA GRILLA HACIA ABAJO
        grilla.FirstDisplayedScrollingRowIndex = grilla.RowCount - 1
        ' Brings the totals, the stored table amount and the table list up to date after the row
        ' is added.
        ActualizoDatosEnPantalla()

    End Sub

    ''' <summary>
    ''' Rebuilds the four columns of the table list and then fills it. The hidden column 0 keeps the
    ''' table id.
    ''' </summary>
    Private Sub InicializoGrillaMesas()
        Dim alternateCellStyle As DataGridViewCellStyle = New DataGridViewCellStyle()
        GrillaMesas.Font = New Font("Arial ", 12, FontStyle.Regular)
        GrillaMesas.Rows.Clear()
        GrillaMesas.Columns.Clear()
        GrillaMesas.Columns.Add("Codigo", "Codigo")
        GrillaMesas.Columns.Add("Mesa", "Mesa")
        GrillaMesas.Columns.Add("Importe", "Importe")
        GrillaMesas.Columns.Add("Estado", "Estado")

        'DEFINO ANCHOS
        GrillaMesas.Columns(0).Width = 40
        GrillaMesas.Columns(0).ReadOnly = True
        GrillaMesas.Columns(0).Visible = False
        GrillaMesas.Columns(1).Width = 170
        GrillaMesas.Columns(1).ReadOnly = True
        GrillaMesas.Columns(2).Width = 80
        GrillaMesas.Columns(2).ReadOnly = True
        GrillaMesas.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GrillaMesas.Columns(3).Width = 100
        GrillaMesas.Columns(3).ReadOnly = True
        ' Loads the rows only after the columns exist, because the loader adds four values per
        ' row.
        InicializoGrillaConMesas()

    End Sub

    ''' <summary>
    ''' Fills the table list from mesas, filtered by the text in tmesas, and updates the grand total
    ''' shown for all tables.
    ''' </summary>
    Public Sub InicializoGrillaConMesas()
        Dim vSQL As String


        Dim unCom As OdbcCommand
        Dim unLec As OdbcDataReader

        ' For each table, the amount and state come from the first mesas_temp row whose mesa_id
        ' equals the table's description. With no such row they default to 0 and 'INICIAL'.
        ' vFiltroMesas is joined straight into the SQL text, so it must hold a valid SQL fragment.
        vSQL = "SELECT id,descrip,pos, if ((select total from mesas_temp where mesa_id=mesas.descrip limit 1 ) is null,0,(select total from mesas_temp where mesa_id=mesas.descrip limit 1 )) as Importe, " & _
" if ((select estado from mesas_temp where mesa_id=mesas.descrip limit 1 ) is null,'INICIAL',(select estado from mesas_temp where mesa_id=mesas.descrip limit 1 )) as estado " & _
" from mesas WHERE mesas.descrip like ? " & vFiltroMesas & " order by pos "
        unCom = New OdbcCommand(vSQL, CONN)
        ' The search text is wrapped in % signs, so any table whose description contains it
        ' matches. An empty box matches all tables.
        unCom.Parameters.Add(New OdbcParameter("@descrip", "%" & tmesas.Text & "%"))
        unLec = unCom.ExecuteReader()

        GrillaMesas.Rows.Clear()
        While unLec.Read
            ' Reader columns 0, 1, 3 and 4 are used. Column 2, pos, only sets the sort order.
            Me.GrillaMesas.Rows.Add(unLec.GetString(0), unLec.GetString(1), unLec.GetString(3), unLec.GetString(4))
        End While
        ' The reader is closed before the column sum, so the connection is free for the next
        ' command.
        unLec.Close()

        vTotalMesas = Me.SumoColumna_MESAS(2)
        lTotalMesas.Text = "Total en Mesas $ " & vTotalMesas.ToString

        ' Colours the table rows by state.
        ColoresTexto_A_COBRAR()

    End Sub

    ''' <summary>
    ''' Creates the item grid. The order of the Columns.Add calls sets the indexes that every other
    ''' method here reads and writes.
    ''' </summary>
    Private Sub InicializoGrilla()

        Dim alternateCellStyle As New DataGridViewCellStyle
        grilla.Font = New Font("Arial ", 12, FontStyle.Regular)

        grilla.Rows.Clear()
        grilla.Columns.Clear()

        grilla.Columns.Add("Codigo", "Cod")
        grilla.Columns.Add("Producto", "Producto")
        grilla.Columns.Add("Cant", "Cant")
        grilla.Columns.Add("P. Unit", "P. Unit")
        grilla.Columns.Add("P. Total", "P. Total")
        grilla.Columns.Add("Iva Unit", "Iva Unit")
        grilla.Columns.Add("PreSIVA", "PreSIVA")
        grilla.Columns.Add("PreCosto", "PreCosto")
        grilla.Columns.Add("CodAlt", "CodAlt")
        grilla.Columns.Add("DET_ID", "DET_ID")
        grilla.Columns.Add("vCodAt", "vCodAt")
        grilla.Columns.Add("vATT1", "vATT1")
        grilla.Columns.Add("vATT1_D", "vATT1_D")
        grilla.Columns.Add("vATT2", "vATT2")
        grilla.Columns.Add("vATT2_D", "vATT2_D")
        grilla.Columns.Add("IvaProd", "IvaProd")

        ' Every other row gets a light blue background.
        alternateCellStyle.BackColor = Color.AliceBlue
        grilla.AlternatingRowsDefaultCellStyle = alternateCellStyle

        'DEFINO ANCHOS

        grilla.Columns(0).Width = 50
        grilla.Columns(0).ReadOnly = True
        grilla.Columns(1).Width = 260
        grilla.Columns(1).ReadOnly = True
        grilla.Columns(2).Width = 70
        grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(2).ReadOnly = True
        grilla.Columns(3).Width = 90
        grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(3).ReadOnly = True
        grilla.Columns(4).Width = 90
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(4).ReadOnly = True
        ' Columns 5 to 9 are hidden but still hold the IVA, price without IVA, cost, alternate
        ' code and detail id that the totals use.
        grilla.Columns(5).Width = 5
        grilla.Columns(5).Visible = False
        grilla.Columns(6).Width = 5
        grilla.Columns(6).Visible = False
        grilla.Columns(7).Width = 5
        grilla.Columns(7).Visible = False
        grilla.Columns(8).Width = 5
        grilla.Columns(8).Visible = False
        grilla.Columns(9).Width = 5
        grilla.Columns(9).Visible = False

        ' The attribute and product-IVA columns are found through the vcol_* fields, not through
        ' fixed numbers.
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

        grilla.Columns(vcol_ivapro).Width = 5
        grilla.Columns(vcol_ivapro).Visible = False

    End Sub

    ''' <summary>
    ''' Clicking the grid sends focus back to the search box and clears it, so the next thing typed
    ''' is a new search.
    ''' </summary>
    Private Sub grilla_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grilla.MouseClick
        cdescrip.Focus()
        cdescrip.Text = ""
    End Sub


    ''' <summary>
    ''' Opens the product search dialog, limited to 50 results, and sends the chosen product to the
    ''' table through the stock check.
    ''' </summary>
    Private Sub BuscoProducto()
        If vMESA_ACTUAL_DESC = "" Then
            MsgBox("Seleccione una Mesa", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim mBUS As New Productos_BUS_OBJ
        mBUS.vLlamado_por = "Ventas"
        mBUS.vlimite = " limit 50 "
        mBUS.ShowDialog()

        'VERIFICO
        Dim miprod As Productos_CLASS
        ' The product object is built before the dialog's selection flag is checked.
        miprod = New Productos_CLASS(mBUS.RetornoProducto(), vclass_login.VPS_ID, mBUS.Retorno_ATT_ID)

        mBUS.Dispose()
        ' A cancelled dialog exits here, before any of the price or stock checks run.
        If mBUS.vseleccion = False Then Exit Sub
        Me.VerificoListaPrecios(miprod)
        Me.VerificoPrecioManual(miprod)
        Me.VerificoCodigoBultos(miprod)
        Me.VerificoALERTA_STOCK_CRITICO(miprod)

        ' The item goes to the table's temporary records only when VerificoALERTA_STOCK allows the
        ' quantity in tcan.
        If Me.VerificoALERTA_STOCK(miprod, tcan.Text) = True Then
            Me.ENVIO_PRODUCTO_A_TABLA_MESA_TEMP(miprod)
        End If
        ' The code box is cleared and the quantity goes back to 1 for the next item.
        tcod.Text = ""
        tcan.Text = "1"
    End Sub

    ''' <summary>
    ''' Adds a product chosen outside this form, by id and attribute id. It runs the same price
    ''' checks but skips both stock checks, and it writes straight into the grid with detail id 0.
    ''' </summary>
    Public Sub BuscoProducto_EXTERNO(ByVal unProdID As String, ByVal vProdAttID As Double)
        If vMESA_ACTUAL_DESC = "" Then
            MsgBox("Seleccione una Mesa", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim miprod As New Productos_CLASS(unProdID, vclass_login.VPS_ID, vProdAttID)
        Me.VerificoListaPrecios(miprod)
        Me.VerificoPrecioManual(miprod)
        Me.VerificoCodigoBultos(miprod)
        Me.AgregoGrilla(miprod, 0)

        tcod.Text = ""
        tcan.Text = "1"
    End Sub

#End Region

#Region "CLIENTES"

    ''' <summary>
    ''' Opens the client search. A cancel resets the labels to a final consumer but leaves the
    ''' client fields in vventa as they are.
    ''' </summary>
    Private Sub BuscoCliente()
        If vMESA_ACTUAL_DESC = "" Then
            MsgBox("Seleccione una Mesa", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim mBUS As New Clientes_BUS
        mBUS.vedicion_cliente = False
        mBUS.ShowDialog()

        'VERIFICO
        Dim miclie As Clientes_CLASS
        miclie = New Clientes_CLASS(mBUS.RetornoProducto())
        mBUS.Dispose()

        If mBUS.vseleccion = False Then
            Me.lclie_dir.Text = "Sin Datos"
            Me.lclie_nom.Text = "Consumidor Final"
            Me.lclie_tel.Text = "Sin Datos"
            Me.lclie_cuit.Text = "Sin Datos"
            Me.lsaldo.Text = ""
        Else
            ' A chosen client is copied into the sale, saved to the table record and the totals
            ' are refreshed.
            Me.AgregoCliente(miclie)
            Me.ActualizoDatosGrillaMesa()
            ActualizoDatosEnPantalla()
        End If

    End Sub

    ''' <summary>
    ''' Copies the client's data into the sale, shows it on screen and switches the price list to
    ''' the client's list.
    ''' </summary>
    Private Sub AgregoCliente(ByVal unClie As Clientes_CLASS)
        Me.vventa.cliente_desc_venta = unClie.nombre_cliente
        Me.vventa.cliente_id_venta = unClie.codigo_cliente
        Me.vventa.cliente_dir_venta = unClie.direccion_cliente
        Me.vventa.cliente_tel_venta = unClie.telefono_cliente
        Me.vventa.cliente_loc_venta = unClie.direccion_localidad
        Me.vventa.cliente_iva_venta = unClie.cliente_iva
        Me.vventa.cliente_tel_venta2 = unClie.telefono2_cliente
        ' The seller is replaced only when the client has one, so an empty value keeps the seller
        ' already on the sale.
        If unClie.cliente_vendedor <> "" Then Me.vventa.Vendedor = unClie.cliente_vendedor
        Me.vventa.cliente_lista_precio = unClie.cliente_lista_precio
        Me.vventa.cliente_cuit = unClie.cliente_cuit
        Me.vventa.cliente_tipo_doc = unClie.cliente_tipo_doc

        'POPULO
        Me.lclie_nom.Text = vventa.cliente_desc_venta
        Me.lclie_dir.Text = vventa.cliente_dir_venta
        Me.lclie_tel.Text = vventa.cliente_tel_venta
        Me.lclie_cuit.Text = vventa.cliente_cuit

        ' A zero balance shows nothing. Any other balance is shown rounded to the system's decimal
        ' places.
        If unClie.saldo_cliente = 0 Then
            lsaldo.Text = ""
        Else
            lsaldo.Text = "CtaCte $" & Math.Round(unClie.saldo_cliente, inicioCentral.sys_cant_dec).ToString
        End If

        ' A blocked current account replaces the balance text.
        If unClie.habilitado_cta_cte = False Then lsaldo.Text = "Cta Cte Bloqueada"
        ' Only the list selection changes here. Prices already in the grid are not recalculated.
        ListaPrecioCliente()
    End Sub

    ''' <summary>
    ''' Resets the client labels to a final consumer. Of the client fields in vventa, only the
    ''' description changes.
    ''' </summary>
    Private Sub InicalizoDatosCLientePantalla()
        Me.vventa.cliente_desc_venta = "Consumidor Final"
        'POPULO
        Me.lclie_nom.Text = vventa.cliente_desc_venta
        Me.lclie_dir.Text = "Sin Datos"
        Me.lclie_tel.Text = "Sin Datos"
        Me.lclie_cuit.Text = "Sin Datos"
    End Sub

#End Region

#Region "HERRAMIENTAS"

    ''' <summary>
    ''' Maps the client's list name to vlista_precio and to the list label. A value other than the
    ''' three lists leaves vlista_precio and the menu text unchanged.
    ''' </summary>
    Private Sub ListaPrecioCliente()
        Select Case vventa.cliente_lista_precio
            Case "Lista 1"
                vlista_precio = "1"
                menuListaPrecios.Text = inicioCentral.ven_lista1
                llistas.Visible = True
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
        End Select

        ' The label always ends up matching the menu text, whatever the branch did to it.
        llistas.Text = menuListaPrecios.Text
    End Sub

    ''' <summary>
    ''' Each button handler sends focus back to the search box after its action.
    ''' </summary>
    Private Sub bproducto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bproducto.Click
        BuscoProducto()
        Me.cdescrip.Focus()
    End Sub

    Private Sub bcliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bcliente.Click
        BuscoCliente()
        Me.cdescrip.Focus()
    End Sub

    Private Sub bentrega_domicilio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bentrega_dom.Click
        EntregaDomicilio()
        Me.cdescrip.Focus()
    End Sub

    ''' <summary>
    ''' Switches delivery between pickup and home delivery. The delivery-person controls show only
    ''' when the switch goes to home delivery.
    ''' </summary>
    Private Sub EntregaDomicilio()
        If vMESA_ACTUAL_DESC = "" Then
            MsgBox("Seleccione una Mesa", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Me.bRepartidor.Visible = False
        Me.lRepartidor.Visible = False
        ' The current label text decides the next value. Any other text leaves vventa unchanged,
        ' and the label is reset to it.
        Select Case lentrega.Text
            Case "Retira en Comercio"
                vventa.entrega_forma_venta = "Envio a Domicilio"
                Me.bRepartidor.Visible = True
                Me.lRepartidor.Visible = True
            Case "Envio a Domicilio"
                vventa.entrega_forma_venta = "Retira en Comercio"
        End Select

        lentrega.Text = vventa.entrega_forma_venta
        ' Saves the new delivery form to the table's record.
        Me.ActualizoDatosGrillaMesa()
    End Sub

    ''' <summary>
    ''' Moves the sale type in a cycle: PEDIDO (X) → FACTURA A → FACTURA B → PEDIDO (X). From
    ''' PRESUPUESTO the type does not change.
    ''' </summary>
    Private Sub TipoVenta()
        If vMESA_ACTUAL_DESC = "" Then
            MsgBox("Seleccione una Mesa", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Select Case lventa.Text
            Case "PEDIDO (X)"
                vventa.venta_tipo = "FACTURA A"
                lventa_help.Text = "Impresion sobre factura preimpresa A"
            Case "FACTURA A"
                vventa.venta_tipo = "FACTURA B"
                lventa_help.Text = "Impresion sobre factura preimpresa B"
            Case "FACTURA B"
                vventa.venta_tipo = "PEDIDO (X)"
                lventa_help.Text = "Genera remito y altera stock"
        End Select
        lventa.Text = vventa.venta_tipo
        Me.ActualizoDatosGrillaMesa()
    End Sub

    ''' <summary>
    ''' Works the other way from TipoVenta: the label is taken as the truth, its help text is set,
    ''' and the type is copied into vventa. PRESUPUESTO is recognised only here.
    ''' </summary>
    Private Sub VERIFICO_TipoVenta()

        Select Case lventa.Text
            Case "PEDIDO (X)"
                lventa_help.Text = "Genera remito y altera stock"
            Case "PRESUPUESTO"
                lventa_help.Text = "No altera stock"
            Case "FACTURA A"
                lventa_help.Text = "Impresion sobre factura preimpresa A"
            Case "FACTURA B"
                lventa_help.Text = "Impresion sobre factura preimpresa B"

        End Select
        vventa.venta_tipo = lventa.Text
    End Sub


    ''' <summary>
    ''' Rebuilds the sale totals from the item grid, shows them, and saves the table's total.
    ''' </summary>
    Public Sub ActualizoDatosEnPantalla()

        ' The row totals in column 4 are summed for each IVA rate: 0, 10.5, 21 and 27.
        vventa.venta_IVA0 = SumoColumna_iva(4, 0)
        vventa.venta_IVA10 = SumoColumna_iva(4, 10.5)
        vventa.venta_IVA21 = SumoColumna_iva(4, 21)
        vventa.venta_IVA27 = SumoColumna_iva(4, 27)

        ' Cost total, worked out from the cost column 7 and the quantity column 2.
        vventa.total_costo = SumoColumna_x_CANT(7, 2)

        vventa.cantitems_venta = SumoColumna(2)
        vventa.subtotal_venta = SumoColumna(4)

        vventa.total_costo = SumoColumna_x_CANT(7, 2)

        lcantidad.Text = "Cant. Items: " & vventa.cantitems_venta.ToString

        ltotal.Text = "$" & vventa.total_venta_CALC.ToString

        lcuenta.Text = ""
        ' On a current account, the label shows the part that goes to the account and the total
        ' shows only the amount paid now.
        If vventa.forma_de_pago = "CUENTA CORRIENTE" Then
            lcuenta.Text = "A Cuenta Corriente $" & (vventa.total_venta_CALC - vventa.abona_ctacte_monto).ToString
            ltotal.Text = "$" & vventa.abona_ctacte_monto.ToString
        End If

        ' Interest and discount are shown as percentages of the subtotal.
        lint.Text = Porcentaje(vventa.subtotal_venta, vventa.intereses_porc)

        ldes.Text = Porcentaje(vventa.subtotal_venta, vventa.descuentos_porc)

        lsub.Text = vventa.subtotal_venta
        liva.Text = vventa.total_iva_venta


        'ACTUALIZO EL IMPORTE DE LA MESA
        Dim unCom As OdbcCommand
        unCom = New OdbcCommand
        unCom.Connection = CONN
        ' Saves the current total into the table's temporary record in mesas_temp.
        unCom.CommandText = "UPDATE mesas_temp set  total=? where mesa_id=? "
        unCom.Parameters.Add(New OdbcParameter("@total", Convertir(vventa.total_venta)))
        unCom.Parameters.Add(New OdbcParameter("@mesa_id", vMESA_ACTUAL_DESC))
        unCom.ExecuteNonQuery()
        ' Needs a current row in the table list. Its amount cell is updated in place, so the list
        ' does not have to reload.
        Me.GrillaMesas(2, GrillaMesas.CurrentRow.Index).Value = vventa.total_venta().ToString

        vTotalMesas = Me.SumoColumna_MESAS(2)
        lTotalMesas.Text = "Total en Mesas $ " & vTotalMesas.ToString

        ColoresTexto_A_COBRAR()

    End Sub

    ''' <summary>
    ''' Sums column unaColPrecio over the rows whose stored product IVA matches unIVA, rounded to 2
    ''' decimals. An empty grid gives the default 0.
    ''' </summary>
    Private Function SumoColumna_iva(ByVal unaColPrecio As Integer, ByVal unIVA As String) As Double
        Dim iiii As Integer
        Dim unaFila As DataGridViewRow
        Dim msuma As Double
        If grilla.RowCount <> 0 Then
            iiii = grilla.CurrentCell.ColumnIndex

            For Each unaFila In grilla.Rows
                If unIVA = unaFila.Cells(Me.vcol_ivapro).Value Then
                    ' Val turns a value that is not numeric into 0, so it adds nothing to the sum.
                    msuma = msuma + Val(unaFila.Cells(unaColPrecio).Value)
                End If
            Next
            msuma = Math.Round(msuma, 2)
            Return msuma
        End If
    End Function

    ''' <summary>
    ''' Sums column unaCol over the rows whose code in column 0 equals unProd, rounded to the
    ''' system's decimal places. An empty grid gives 0.
    ''' </summary>
    Private Function SumoColumna_Producto(ByVal unaCol As Integer, ByVal unProd As String) As Double
        Dim iiii As Integer
        Dim unaFila As DataGridViewRow
        Dim msuma As Double
        If grilla.RowCount <> 0 Then
            iiii = grilla.CurrentCell.ColumnIndex

            For Each unaFila In grilla.Rows
                If unProd = unaFila.Cells(0).Value Then
                    msuma = msuma + Val(unaFila.Cells(unaCol).Value)
                End If
            Next
            msuma = Math.Round(msuma, inicioCentral.sys_cant_dec)
            Return msuma
        End If
    End Function

#End Region


End Class
