' Part of the sales form that validates products and grid rows against stock, recalculates grid
' prices for VAT or a percentage increase, refreshes the sale totals on screen, and imports an
' order from an Excel sheet. An import runs from the menu handler into Cargar, which reads the
' sheet and sends each row to AgregoImportProducto; that method prepares the product, sets the
' quantity and adds it to the grid only if VerificoALERTA_STOCK passes. The methods share the
' form's grid, the vventa sale object, the quantity box tcan and vVentaEDICION_ID, which marks an
' edit of an existing sale. PRESUPUESTO and NOTA DE CREDITO sales skip both stock checks, but the
' enable checks in VerificoALERTA_STOCK still apply to them.
Imports System.Data.Odbc
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports HasarLibreriaFiscal3561
Imports System.IO
Imports System.IO.Ports

Partial Public Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the checks in order: product disabled, scale product whose code in tcod does not have
    ''' length vcol_smodelo, HABILITADO_ATT_PRODUCTO equal to NO, and then stock. The first failure
    ''' shows a message and returns False. Stock passes only when OtorgoStock returns exactly OKA.
    ''' Company code 1251 gets the MSGBOX_PRODUCTO dialog instead of MsgBox.
    ''' </summary>
    Private Function VerificoALERTA_STOCK(ByVal unProd As Productos_CLASS, ByVal vStockSolicitado As Double) As Boolean
        'SI ES PRESUPUESTO NO CONTROLA STOCK
        Dim vStockActual As Double
        Dim vMSG_Ret As String
        Dim vConsulto_Stock_Nube As Double
        vStockActual = 0
        vMSG_Ret = ""
        ' The default is True, so the early Exit Function for credit notes and quotes reports
        ' success.
        VerificoALERTA_STOCK = True


        If unProd.habilitado_producto = False Then
            If inicioCentral.com_empcodigo = 1251 Then
                MSGBOX_PRODUCTO.Label4.Text = "Error, el producto NO esta Habilitado para la venta"
                MSGBOX_PRODUCTO.ShowDialog()
            Else
                MsgBox("Error, el producto NO esta Habilitado para la venta.", MsgBoxStyle.Critical, vsistema_nombre)
            End If
            VerificoALERTA_STOCK = False
        Else
            If unProd.balanza = "SI" And Len(tcod.Text) <> vcol_smodelo Then
                MsgBox("Error, el codigo de barras del pesable es incorrecto.", MsgBoxStyle.Critical, vsistema_nombre)
                VerificoALERTA_STOCK = False
            Else
                If unProd.HABILITADO_ATT_PRODUCTO = "NO" Then
                    MsgBox("Error, el producto no esta habilitado para la venta..", MsgBoxStyle.Critical, vsistema_nombre)
                    VerificoALERTA_STOCK = False
                Else

                    ' The enable checks above still run for these sale types, but their stock is
                    ' not checked.
                    If vventa.venta_tipo = "NOTA DE CREDITO" Or vventa.venta_tipo = "PRESUPUESTO" Then Exit Function
                    ' On an edit, the remito quantity for this product and sale is passed to
                    ' OtorgoStock as its third argument; a new sale passes 0.
                    If vVentaEDICION_ID <> 0 Then vConsulto_Stock_Nube = Cantidad_En_Remitoo_de_Un_Producto(unProd.codigo_producto, vVentaEDICION_ID) Else vConsulto_Stock_Nube = 0
                    ' This is the column 2 (quantity) sum for the product across the grid, the
                    ' same figure ControloStockGrilla treats as the requested quantity, even
                    ' though the variable is named as current stock.
                    vStockActual = SumoColumna_Producto(2, unProd.codigo_producto)
                    vMSG_Ret = unProd.OtorgoStock(vStockActual, vStockSolicitado, vConsulto_Stock_Nube)
                    If vMSG_Ret <> "OKA" Then
                        VerificoALERTA_STOCK = False
                        If inicioCentral.com_empcodigo = 1251 Then
                            MSGBOX_PRODUCTO.Label4.Text = vMSG_Ret
                            MSGBOX_PRODUCTO.ShowDialog()
                        Else
                            MsgBox(vMSG_Ret, MsgBoxStyle.Critical, vsistema_nombre)
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Checks every row rather than stopping at the first shortage, so all short rows are painted.
    ''' Because vStockPedido is the product's total across the grid, rows that share a product get
    ''' the same result. For example, rows of 3 and 4 units with stock 5 give 7 against 5, and both
    ''' rows turn salmon.
    ''' </summary>
    Private Function ControloStockGrilla() As Boolean
        Dim vStockActual As Double
        Dim vStockPedido As Double
        vStockActual = 0
        vStockPedido = 0
        ControloStockGrilla = True

        If vventa.venta_tipo = "PRESUPUESTO" Or vventa.venta_tipo = "NOTA DE CREDITO" Then
            Exit Function
        End If

        Dim regGrilla As Integer
        For regGrilla = 0 To grilla.Rows.Count - 1
            vStockPedido = SumoColumna_Producto(2, grilla.Item(0, regGrilla).Value)
            ' The remito quantity of the edited sale is added back only when the previous type in
            ' vTipoVentaAnt was not PRESUPUESTO.
            If vVentaEDICION_ID <> 0 Then ' si es edicion le suma el stock tomado del remitooo original
                If vTipoVentaAnt = "PRESUPUESTO" Then
                    vStockActual = Stock_Producto_Alerta(grilla.Item(0, regGrilla).Value, vclass_login.VPS_ID)
                Else
                    vStockActual = Stock_Producto_Alerta(grilla.Item(0, regGrilla).Value, vclass_login.VPS_ID) + Cantidad_En_Remitoo_de_Un_Producto(grilla.Item(0, regGrilla).Value, vVentaEDICION_ID)
                End If
            Else ' obtiene el stock actual
                vStockActual = Stock_Producto_Alerta(grilla.Item(0, regGrilla).Value, vclass_login.VPS_ID)
            End If

            If vStockActual < vStockPedido Then
                grilla.Rows(regGrilla).DefaultCellStyle.BackColor = Color.Salmon
                ControloStockGrilla = False
            Else
                grilla.Rows(regGrilla).DefaultCellStyle.BackColor = Color.White
            End If
        Next
    End Function

    Private Sub bCantManual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bCantManual.Click
        AbroCantidadManual()
    End Sub

    ''' <summary>
    ''' RetornoCantidad and the anchor checkbox are read before Dispose. Focus then returns to the
    ''' code box for the next entry.
    ''' </summary>
    Private Sub AbroCantidadManual()
        Dim wCantMan As New Ventas_Cant_Man
        wCantMan.ShowDialog()
        tcan.Text = wCantMan.RetornoCantidad
        vAnclarCantidad = wCantMan.cAnclarCantidad.Checked
        wCantMan.Dispose()
        tcod.Focus()
    End Sub

    ''' <summary>
    ''' Treats column vcol_preman as the price without VAT and writes the VAT-inclusive figures into
    ''' columns 3 to 6. Suppose CalculoIVA_Producto_SIN_IVA returns 21 for 100 at 21 and the
    ''' quantity is 2. The result is unit 121, line total 242, VAT 42 (quantity times unit VAT,
    ''' unrounded) and neto 100 (per unit). An exception stops the loop, leaves earlier rows
    ''' changed, and skips the refresh and the confirmation.
    ''' </summary>
    Private Sub APLICO_IVA_A_GRILLA()
        Dim fila_grilla As Integer = 0
        Dim vSinIVA As Double = 0
        Dim vConIVA As Double = 0
        Dim vIVA As Double = 0
        Try
            For i As Integer = 0 To grilla.Rows.Count() - 1
                fila_grilla = i

                vSinIVA = grilla.Item(vcol_preman, fila_grilla).Value ' propiedad SINIVA

                vIVA = Producto_IVA(grilla.Item(0, fila_grilla).Value)  'CODIGO producto
                vConIVA = CalculoIVA_Producto_SIN_IVA(vSinIVA, vIVA)
                ' vConIVA holds the VAT amount, and from here vSinIVA holds the price including
                ' VAT.
                vSinIVA = vSinIVA + vConIVA


                grilla.Item(3, fila_grilla).Value = Math.Round(vSinIVA, inicioCentral.sys_cant_dec)
                grilla.Item(4, fila_grilla).Value = Math.Round(vSinIVA * grilla.Item(2, fila_grilla).Value, inicioCentral.sys_cant_dec) ' MONTO con IVA
                grilla.Item(5, fila_grilla).Value = vConIVA * grilla.Item(2, fila_grilla).Value 'iva
                ' Subtracting the unit VAT again restores the original vcol_preman value,
                ' unrounded.
                grilla.Item(6, fila_grilla).Value = vSinIVA - vConIVA 'neto

            Next
            ActualizoDatosEnPantalla()
            MsgBox("Se aplico el IVA a la Factura A", MsgBoxStyle.Information, vsistema_nombre)
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
        End Try
    End Sub

    ''' <summary>
    ''' Raises each row's vcol_preman price by unPorcentaje and rewrites columns 3 to 6. Column
    ''' vcol_preman itself is not changed, so repeated calls start from the same base instead of
    ''' compounding. Column 5 is the VAT on the rounded line total, and column 6 is the unit price
    ''' minus the VAT on the rounded unit price. Unlike APLICO_IVA_A_GRILLA, this method does not
    ''' refresh the on-screen totals.
    ''' </summary>
    Private Sub ActualizoListaPrecios_MOVIL_EnGrilla(ByVal unPorcentaje As Double)
        Dim fila_grilla As Integer = 0
        Dim vPrecioManual As Double = 0
        Dim vIvaProducto As Double = 0
        Try
            For i As Integer = 0 To grilla.Rows.Count() - 1
                fila_grilla = i
                vPrecioManual = PorcentajeCalculo(grilla.Item(vcol_preman, fila_grilla).Value, unPorcentaje, "Incremento")
                vIvaProducto = Producto_IVA(grilla.Item(0, fila_grilla).Value)
                'FORMATOS
                grilla.Item(3, fila_grilla).Value = Math.Round(vPrecioManual, inicioCentral.sys_cant_dec)
                grilla.Item(4, fila_grilla).Value = Math.Round(vPrecioManual * grilla.Item(2, fila_grilla).Value, inicioCentral.sys_cant_dec)
                grilla.Item(5, fila_grilla).Value = CalculoIVA_Producto(grilla.Item(4, fila_grilla).Value, vIvaProducto)
                grilla.Item(6, fila_grilla).Value = vPrecioManual - CalculoIVA_Producto(grilla.Item(3, fila_grilla).Value, vIvaProducto)
            Next
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
        End Try
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.Click
        CambioVendedor()
    End Sub

    ''' <summary>
    ''' RecuperoConf_Caja is called first so that caja_estado is current. A closed cash box stops
    ''' the handler before the password is asked.
    ''' </summary>
    Private Sub VisualizarCierreDeCajaTemporalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VisualizarCierreDeCajaTemporalToolStripMenuItem.Click
        RecuperoConf_Caja()

        If inicioCentral.caja_estado = "CERRADA" Then
            MsgBox("La caja ya se encuentra cerrada", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If

        Dim ConfPassword As New Password_CONF
        ConfPassword.ShowDialog()
        If Not ConfPassword.ConfirmacionCorrecta Then
            ConfPassword.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ConfPassword.Dispose()

        Caja_Cierre_Temporal.ShowDialog()
        Caja_Cierre_Temporal.Dispose()
    End Sub

    Private Sub cneg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        tcod.Focus()
    End Sub

    ''' <summary>
    ''' If the ODBC connection is closed, it is reopened and a notice is shown before any column
    ''' sums run. The sale totals are then rebuilt from the grid: quantity from column 2, subtotal
    ''' from column 4, and cost and internal taxes as per-unit columns times quantity.
    ''' </summary>
    Public Sub ActualizoDatosEnPantalla()
        If class_ConexionODBC.CONN.State = ConnectionState.Closed Then

            NofiticacionReconexion()
            class_ConexionODBC.CrearConexion()
        End If

        vventa.cantitems_venta = SumoColumna(2)
        vventa.subtotal_venta = SumoColumna(4)

        ' VAT buckets are keyed by the rate as text. CStr uses the current culture, so the key for
        ' 10.5 follows the machine's decimal separator. The third bucket's rate comes from
        ' vcol_att2.
        vventa.venta_IVA0 = SumoColumna_iva(vcol_importeconIVA, CStr(0))
        vventa.venta_IVA10 = SumoColumna_iva(vcol_importeconIVA, CStr(10.5))
        vventa.venta_IVA21 = SumoColumna_iva(vcol_importeconIVA, CStr(vcol_att2))
        vventa.venta_IVA27 = SumoColumna_iva(vcol_importeconIVA, CStr(27))

        vventa.total_costo = SumoColumna_x_CANT(7, 2)

        vventa.venta_total_imp_interno = SumoColumna_x_CANT(vcol_impint, 2)

        lcantidad.Text = "Cant. Items: " & vventa.cantitems_venta.ToString
        ltotal.Text = "$" & vventa.total_venta_CALC.ToString
        lcuenta.Text = ""
        ' On a cuenta corriente sale the main total shows the amount paid now, and lcuenta shows
        ' the remainder. For example, a total of 1000 with 300 paid shows A Cuenta Corriente $700
        ' and $300.
        If vventa.forma_de_pago = "CUENTA CORRIENTE" Then
            lcuenta.Text = "A Cuenta Corriente $" & (vventa.total_venta_CALC - vventa.abona_ctacte_monto).ToString
            ltotal.Text = "$" & vventa.abona_ctacte_monto.ToString
        End If

        lint.Text = vventa.intereses_pesos()
        ldes.Text = vventa.descuentos_pesos()
        lImpuestoInterno.Text = vventa.venta_total_imp_interno

        lsub.Text = vventa.subtotal_venta
        liva.Text = vventa.total_iva_venta

        ' The flag is set by menuOPTICA_Click, so the prescription label appears after the optics
        ' module has been opened.
        If wOptica.vCargaModuloOptica = True Then
            lreceta.Visible = True
        Else
            lreceta.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Optics data requires a client, and the client's fields are copied into the optics form.
    ''' wOptica is not disposed, so its flag and fields persist for later refreshes.
    ''' </summary>
    Private Sub menuOPTICA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuOPTICA.Click
        If vventa.cliente_id_venta = 0 Then
            MsgBox("Ingrese un Cliente para cargar el Modulo de Optica", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If
        wOptica.vCargaModuloOptica = True
        wOptica.tclie_dni.Text = vventa.cliente_cuit
        wOptica.tclie_mail.Text = vventa.cliente_MAIL
        wOptica.tclie_nom.Text = vventa.cliente_desc_venta
        wOptica.tclie_tel.Text = vventa.cliente_tel_venta
        wOptica.ShowDialog()
        ActualizoDatosEnPantalla()
    End Sub

    Private Sub ImportarPedidoDeXLSToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportarPedidoDeXLSToolStripMenuItem.Click
        Dim vImportar As MsgBoxResult
        vImportar = MessageBox.Show("¿Al importar articulos desde XLS se perderan los datos del pedido actual!" & vbNewLine & vbNewLine & "El formato del XLS debe contener una columna con el codigo del articulo (existente en el sistema) y la cantidad.", vsistema_nombre,
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        ' MessageBox.Show returns a DialogResult. The comparison works because DialogResult.No and
        ' MsgBoxResult.No share the same numeric value. No is the default button.
        If vImportar = MsgBoxResult.No Then Exit Sub

        OpenFileDialog1.Title = "Seleccione un Archivo a Importar"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Archivos de Excel (*.xls)|*.xls;*.xlsx"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim pathArchivo As String = OpenFileDialog1.FileName
            ' The sheet name is fixed, so the workbook must contain a sheet named Importacion.
            Cargar(grilla, pathArchivo, "Importacion")
        End If
    End Sub

    ''' <summary>
    ''' InicializoGrilla runs before the file check, so its reset happens even when the file is
    ''' missing or unreadable. The ACE OLE DB provider reads the sheet with HDR=YES, so the first
    ''' row is treated as headers, and IMEX=1, so mixed columns are read as text. Column 0 must hold
    ''' the product code and column 1 the quantity. On both success and failure, tcan is reset to 1.
    ''' </summary>
    Public Sub Cargar(ByVal dgView As DataGridView, ByVal SLibro As String, ByVal sHoja As String)

        Dim sConexion As String = ""

        InicializoGrilla()

        Try

            ' Compruebo la existencia del Libro
            If System.IO.File.Exists(SLibro) = False Then
                MsgBox("No se encontró el Libro: " & SLibro, MsgBoxStyle.Critical, "Ruta inválida")
                Return
            End If

            Dim extension As String = Path.GetExtension(SLibro)

            ' The extension is compared in lower case, so ".XLS" is accepted. Other extensions fall
            ' to Case Else, and the exception is caught below.
            Select Case extension.ToLowerInvariant()

                Case ".xls"
                    sConexion += "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + SLibro + ";Extended Properties=""Excel 8.0;HDR=YES;IMEX=1;"""


                Case ".xlsx"
                    sConexion += "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + SLibro + ";Extended Properties=""Excel 12.0;HDR=YES;IMEX=1;"""


                Case Else
                    Throw New ArgumentException("La extensión " & extension & " del archivo no está permitida.")

            End Select

            Dim ConnExcel As New OleDbConnection(sConexion)
            Dim AdaptExcel As New OleDbDataAdapter( _
                                    "Select  * From [" & sHoja & "$]  ", _
                                    sConexion)
            Dim DTS_Excel As New DataSet

            ' Rellenamos nuestro DataSet con el contenido de la Hoja Excel
            AdaptExcel.Fill(DTS_Excel)

            ' Insertamos la información del DataSet en el DataGridView
            Dim row As DataRow

            For Each row In DTS_Excel.Tables(0).Rows()
                ' An empty cell cannot convert to String or Double and raises an exception. The
                ' catch then stops the import, and rows added before it stay in the grid.
                Me.AgregoImportProducto(row(0), row(1))
            Next

            tcan.Text = "1"

        Catch ex As Exception
            tcan.Text = "1"
            MsgBox("Error, el archivo no contiene el formato de Archivo de Importacion de Productos, utilice la plantilla" & Err.Description, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the product for the current VPS_ID and applies the list-price, manual-price and
    ''' bulk-code steps before the stock check. The quantity is placed in tcan before
    ''' VerificoALERTA_STOCK and AgregoGrilla run.
    ''' </summary>
    Private Sub AgregoImportProducto(ByVal unCodigo As String, ByVal unaCant As Double)
        Dim prod_item As Productos_CLASS
        prod_item = New Productos_CLASS(unCodigo, vclass_login.VPS_ID, 0)

        VerificoListaPrecios(prod_item)
        VerificoPrecioManual(prod_item)
        VerificoCodigoBultos(prod_item)
        tcan.Text = unaCant
        If VerificoALERTA_STOCK(prod_item, unaCant) Then
            AgregoGrilla(prod_item)
        End If
    End Sub

    ''' <summary>
    ''' Uses the product code in column 0 of the current row. An empty grid is ignored.
    ''' </summary>
    Private Sub mConsultarSucursal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mConsultarSucursal.Click
        If grilla.RowCount = 0 Then Exit Sub
        PRODUCTOS_CONSULTA_SUCURSALES.RECUPERO_DATOS_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
        PRODUCTOS_CONSULTA_SUCURSALES.ShowDialog()
        PRODUCTOS_CONSULTA_SUCURSALES.Dispose()
    End Sub

    Private Sub menuVerDescripcionProducto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuVerDescripcionProducto.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        Dim wDes As New Ventas_PRODUCTO_OBS

        wDes.lObservacion.Text = RECUPERO_PRODUCTO_OBSERVACIONES(grilla.Item(0, grilla.CurrentRow.Index).Value)
        wDes.ShowDialog()
        wDes.Dispose()
    End Sub

    ''' <summary>
    ''' Reuses the NotStockCrit tray icon for the reconnection notice, with a balloon timeout of
    ''' 10000 milliseconds.
    ''' </summary>
    Private Sub NofiticacionReconexion()
        NotStockCrit.Icon = System.Drawing.SystemIcons.Information
        NotStockCrit.BalloonTipTitle = "Reconexion a Nube"
        NotStockCrit.BalloonTipText = "Se efectuo la reconexion a Nube "
        NotStockCrit.BalloonTipIcon = ToolTipIcon.Info
        NotStockCrit.Visible = True
        NotStockCrit.ShowBalloonTip(10000)
    End Sub

    ''' <summary>
    ''' Internal tax is removed first, and VAT is then computed on what remains. CalculoNeto and
    ''' CalculoIVA share that base, so before rounding they add up to the price minus internal tax.
    ''' For example, if CalculoIVA_Producto gives 210 on 1210 at 21 with no internal tax, neto is
    ''' 1000.
    ''' </summary>
    Private Function CalculoNeto(ByVal vPrecioVenta As Double, ByVal vIVA As Double, ByVal vImpInt As Double) As Double
        Dim montoneto As Double = 0
        montoneto = vPrecioVenta - vImpInt
        montoneto = montoneto - CalculoIVA_Producto(montoneto, vIVA)
        Return Math.Round(montoneto, 2)
    End Function

    Private Function CalculoIVA(ByVal vPrecioVenta As Double, ByVal vIVA As Double, ByVal vImpInt As Double) As Double
        Dim montoIva As Double = 0
        montoIva = vPrecioVenta - vImpInt
        montoIva = CalculoIVA_Producto(montoIva, vIVA)
        Return Math.Round(montoIva, 2)
    End Function

    ''' <summary>
    ''' After a confirmed password, both the label and vventa.venta_tipo change. NOTA DE DEBITO is
    ''' not among the types that skip the stock checks, so those checks still run for it.
    ''' </summary>
    Private Sub GenerarTipoNotaDebitoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GenerarTipoNotaDebitoToolStripMenuItem.Click

        ' PIDO CLAVE PARA CAMBIAR TIPO VENTA
        Dim vUsu As String = ""
        Dim ConfPassword As New Password_CONF
        ConfPassword.ShowDialog()
        If Not ConfPassword.ConfirmacionCorrecta Then
            ConfPassword.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos de Administrador", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        vUsu = ConfPassword.RecuperoUsuario
        ConfPassword.Dispose()

        lventa.Text = "NOTA DE DEBITO"
        vventa.venta_tipo = "NOTA DE DEBITO"
        lventa_help.Text = "No altera stock. Debe vincularse con una factura una vez realizada"

    End Sub


End Class
