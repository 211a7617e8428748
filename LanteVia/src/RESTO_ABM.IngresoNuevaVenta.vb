Imports System.Data.Odbc
Partial Public Class RESTO_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column indexes into grilla for the attribute code, the two attribute value/description pairs
    ''' and the line IVA. They are read when each factura_detalle row is built, so they must match
    ''' the grid's column layout.
    ''' </summary>
    Private Const vcol_codatrib As Integer = 10
    Private Const vcol_att1 As Integer = 11
    Private Const vcol_att1_desc As Integer = 12
    Private Const vcol_att2 As Integer = 13
    Private Const vcol_att2_desc As Integer = 14
    Private Const vcol_ivapro As Integer = 15


    ''' <summary>
    ''' Adds up column unaCol over every row of grilla, reading each cell with Val, so only the
    ''' leading numeric part of a cell counts and unreadable text counts as 0. The total is rounded
    ''' to inicioCentral.sys_cant_dec decimals, and an empty grid gives 0. Example: cells "10.5",
    ''' "abc" and "3" with 2 decimals give 13.5.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double

        Dim r As DataGridViewRow
        Dim Col As Integer

        SumoColumna = 0
        ' The row count check keeps the CurrentCell read and the loop from running on an empty
        ' grid.
        If grilla.RowCount <> 0 Then
            Col = grilla.CurrentCell.ColumnIndex
            For Each r In grilla.Rows
                SumoColumna = SumoColumna + Val(r.Cells(unaCol).Value)
            Next r

            SumoColumna = Math.Round(SumoColumna, inicioCentral.sys_cant_dec)


        End If

    End Function

    ''' <summary>
    ''' Same summation and rounding as SumoColumna, but over GrillaMesas. It also returns 0 when
    ''' that grid has no rows.
    ''' </summary>
    Private Function SumoColumna_MESAS(ByVal unaCol As Integer) As Double

        Dim r As DataGridViewRow
        Dim Col As Integer

        SumoColumna_MESAS = 0
        If GrillaMesas.RowCount <> 0 Then
            Col = GrillaMesas.CurrentCell.ColumnIndex
            For Each r In GrillaMesas.Rows
                SumoColumna_MESAS = SumoColumna_MESAS + Val(r.Cells(unaCol).Value)
            Next r

            SumoColumna_MESAS = Math.Round(SumoColumna_MESAS, inicioCentral.sys_cant_dec)


        End If

    End Function

    ''' <summary>
    ''' For each row of grilla, multiplies the Val of column unaCol by the Val of column otraCol and
    ''' adds the products, then rounds to sys_cant_dec decimals. Example: rows (2, 150) and (1, 40)
    ''' give 2*150 + 1*40 = 340.
    ''' </summary>
    Private Function SumoColumna_x_CANT(ByVal unaCol As Integer, ByVal otraCol As Integer) As Double

        Dim r As DataGridViewRow
        Dim Col As Integer

        SumoColumna_x_CANT = 0
        If grilla.RowCount <> 0 Then
            Col = grilla.CurrentCell.ColumnIndex
            For Each r In grilla.Rows
                SumoColumna_x_CANT = SumoColumna_x_CANT + (Val(r.Cells(unaCol).Value) * Val(r.Cells(otraCol).Value))
            Next r

            SumoColumna_x_CANT = Math.Round(SumoColumna_x_CANT, inicioCentral.sys_cant_dec)


        End If

    End Function


    ''' <summary>
    ''' The button only delegates to the confirmation flow, so clearing a table always asks the user
    ''' first.
    ''' </summary>
    Private Sub binicializo_venta_Click(sender As Object, e As EventArgs) Handles binicializo_venta.Click
        InicializoMesaConMensaje()
    End Sub


    ''' <summary>
    ''' Asks before discarding the current table without invoicing it. The default button is the
    ''' second one (No), so pressing Enter keeps the table. Only a Yes answer calls InicializoMESA,
    ''' but cdescrip is focused and cleared in either case.
    ''' </summary>
    Private Sub InicializoMesaConMensaje()

        Dim res As MsgBoxResult

        res = MessageBox.Show("¿Esta seguro que deseea inicializar la mesa sin facturarla?," & Chr(13) & _
                              " Se perderan los datos de la mesa actual", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If res = MsgBoxResult.Yes Then
            InicializoMESA()
        End If

        cdescrip.Focus()
        cdescrip.Text = ""


    End Sub

    ''' <summary>
    ''' Builds the SQL fragment for fecha_caduca. Starting from now, it adds
    ''' inicioCentral.ven_dias_cad days one at a time, and each step that lands on a weekend is
    ''' pushed forward, so Saturdays and Sundays are not counted. It returns an already quoted
    ''' 'yyyy-MM-dd' literal, or an unquoted Null, ready to be concatenated into the INSERT.
    ''' Example: on a Thursday with 2 days, step 1 gives Friday and step 2 gives Saturday, then
    ''' Sunday, then Monday.
    ''' </summary>
    Private Function calculo_fecha_caduca() As String
        Dim i As Integer
        Dim fechacad As Date

        fechacad = Now

        For i = 1 To inicioCentral.ven_dias_cad 'Para establecer la fecha de vencimiento de la seña (en este caso es una semana)
            fechacad = DateAdd("d", 1, fechacad) 'Por defecto le sumo un día a la fecha actual
            ' The Saturday check comes before the Sunday check, so a Saturday is moved to Sunday
            ' and then straight on to Monday in the same step.
            If fechacad.DayOfWeek = 6 Then 'Si el día resultante es sabado (6) una extension mas (en total 2)
                fechacad = DateAdd("d", 1, fechacad)
            End If
            If fechacad.DayOfWeek = 0 Then 'Idem anterior pero para domingo (0)
                fechacad = DateAdd("d", 1, fechacad)
            End If
        Next


        ' With 0 days the loop never runs, so the column gets Null instead of today's date. A
        ' negative count also skips the loop, but it falls to the Else branch and yields today's
        ' date.
        If inicioCentral.ven_dias_cad = 0 Then
            calculo_fecha_caduca = " Null "
        Else
            calculo_fecha_caduca = " '" & Format(fechacad, "yyyy-MM-dd") & "' "
        End If

    End Function

    ''' <summary>
    ''' A vVentaEDICION_ID of 0 means no existing sale is being edited, so the table becomes a new
    ''' sale. Any other value updates that sale through MODIFICO_VENTA.
    ''' </summary>
    Private Sub CerrarMESA()

        If vVentaEDICION_ID = 0 Then
            'NUEVO
            INGRESO_NUEVA_VENTA()
        Else
            'MODIFICO
            MODIFICO_VENTA()
        End If

    End Sub

    ''' <summary>
    ''' Saves the current table as a new sale inside one ODBC transaction. It reserves the talonario
    ''' number, then inserts the factura header, the client snapshot, two history rows, one detail
    ''' row per grid row with its stock movements and, for CUENTA CORRIENTE, the account entries.
    ''' Last, it deletes the table's mesas_temp rows. The commit comes only after all of these run,
    ''' and the event log entries are written after the commit.
    ''' </summary>
    Private Sub INGRESO_NUEVA_VENTA()

        Dim cmd As New OdbcCommand
        Dim VSql_Insert, VSql_Insert_cta_cte, VSql_Insert_det, VSql_sinseña, VSql_Delete, vsql_update As String
        Dim vsql_inser As String
        Dim transaccion As OdbcTransaction
        Dim vdesc_log, VDESC_TIPO_MOV, VFECHA_CADUCA, vdesc_log_detalle As String
        Dim varticulos_desc As String = ""
        Dim vproducto_class As Productos_CLASS = Nothing
        Dim total_unitario As Double = 0
        Dim producto_id As String = ""
        Dim ventab As String
        Dim fac_nro As Double
        Dim VSql_Update_cta_cte As String
        Dim mesa_id As String

        vdesc_log_detalle = ""

        vproducto_class = New Productos_CLASS

        'modalidad restound 
        'calculo la fecha de caducidad de acuerdo a la cantidad de dias a sumar establecida en la configuracion del sistema. 
        VFECHA_CADUCA = calculo_fecha_caduca()

        'Cargo la MESA_ID para la venta 
        If vMESA_ACTUAL_DESC = "" Then
            ' Without a selected table the method returns before any transaction is opened, so
            ' nothing is written.
            MsgBox("Seleccione una Mesa", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        Else
            mesa_id = vMESA_ACTUAL_DESC
        End If


        ventab = ""


        cmd.Connection = class_ConexionODBC.CONN
        ' Every statement below runs through this transaction, including the numbering call and
        ' the product lookups. This way they see the uncommitted rows of this sale and are undone
        ' with it.
        transaccion = class_ConexionODBC.CONN.BeginTransaction()

        Try

            cmd.Connection = class_ConexionODBC.CONN
            cmd.Transaction = transaccion
            ' The talonario is identified by lventa's text. The transaction is passed in so that
            ' taking the number is committed or undone together with the sale.
            fac_nro = NumeracionTalonario(lventa.Text, transaccion)

            Dim TIENECTACTE As String
            ' TIENECTACTE is "SI" for every payment form except CUENTA CORRIENTE and empty for
            ' that one. A presupuesto always gets an empty value. It is stored in the
            ' comision_vendedor column.
            TIENECTACTE = IIf(vventa.forma_de_pago <> "CUENTA CORRIENTE", "SI", "")

            If vventa.venta_tipo = "PRESUPUESTO" Then
                'al presupuesto no le mando ctacte
                TIENECTACTE = ""
            End If


            ' Done before the header SQL is built, so the presupuesto is saved already as
            ' Finalizado.
            If vventa.venta_tipo = "PRESUPUESTO" Then
                'finalizo el presupuesto para que no se pueda facturar el mismo numeroz
                vventa.estado_de_venta = "Finalizado"
            End If


            ' System-generated and numeric values are concatenated into the text, while the
            ' free-text fields use ? placeholders. ODBC binds those placeholders by position, so
            ' the five parameters added next must stay in this order: fact_fpago, fact_fpago_det,
            ' fact_envio, fact_vendedor, fact_obs. fact_cuotas is fixed at 0. VFECHA_CADUCA goes
            ' in without extra quotes because it already carries them or is Null.
            VSql_sinseña = "INSERT INTO factura (fact_fecha,fact_total,fact_subtotal,fact_items,fact_desc,fact_costo,fact_iva,fact_recargo,fact_fpago,fact_fpago_det,fact_cuotas,fact_envio,fact_estado,fact_responsable,fact_host, fact_ctacte, fact_tipo,fact_vendedor,fact_talonario, comision_vendedor, fact_obs, fecha_caduca, negocio, mesa_id, lista_precio) " & _
                            " VALUES('" & Format(Now, "yyyy-MM-dd HH:mm:ss") & _
                            "','" & Convertir(vventa.total_venta()) & _
                            "','" & Convertir(vventa.subtotal_venta) & _
                            "','" & vventa.cantitems_venta & _
                            "','" & Convertir((Porcentaje(vventa.subtotal_venta, vventa.descuentos_porc))) & _
                            "','" & Convertir(vventa.total_costo) & _
                            "','" & Convertir(vventa.total_iva_venta) & _
                            "','" & Convertir(vventa.intereses_porc) & _
                            "', ?, ?, 0, ?, '" & vventa.estado_de_venta & _
                            "','" & vclass_login.NombreUsuario & _
                            "','" & vclass_login.HostUsuario & _
                            "','" & Convertir(vventa.abona_ctacte_monto) & _
                            "','" & vventa.venta_tipo & _
                            "', ?, '" & fac_nro & _
                            "','" & TIENECTACTE & _
                            "', ?, " & VFECHA_CADUCA & _
                            ", '" & inicioCentral.sys_negocio & _
                            "', '" & mesa_id & _
                            "', '" & vlista_precio & _
                            "' )"


            cmd.CommandText = VSql_sinseña
            cmd.Parameters.Add(TextoParametro(vventa.forma_de_pago))
            cmd.Parameters.Add(TextoParametro(vventa.forma_de_pago_det))
            cmd.Parameters.Add(TextoParametro(vventa.entrega_forma_venta))
            cmd.Parameters.Add(TextoParametro(vventa.Vendedor))
            cmd.Parameters.Add(TextoParametro(vventa.Observacion))
            cmd.ExecuteNonQuery()
            ' The same command object is reused for every statement, so its parameters are cleared
            ' after each execution. Otherwise they would be bound to the next statement's
            ' placeholders.
            cmd.Parameters.Clear()
            ' The id of the header just inserted is read through the transaction and used as
            ' fact_id in every following insert.
            vventa.factura_numero = LIBRERIAS.LastInsertID(transaccion)

            ' Copies the client's data as it stands at sale time. The nine placeholders are filled
            ' in order by the nine parameters below.
            VSql_Insert = "INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_direccion, clie_telefono,clie_localidad,clie_iva,clie_cuit, clie_tipo_doc,clie_transport,clie_telefono2) " & _
                          " VALUES('" & vventa.factura_numero & "', '" & vventa.cliente_id_venta & "', ?, ?, ?, ?, ?, ?, ?, ?, ?)"


            cmd.CommandText = VSql_Insert
            cmd.Parameters.Add(TextoParametro(vventa.cliente_desc_venta))
            cmd.Parameters.Add(TextoParametro(vventa.cliente_dir_venta))
            cmd.Parameters.Add(TextoParametro(vventa.cliente_tel_venta))
            cmd.Parameters.Add(TextoParametro(vventa.cliente_loc_venta))
            cmd.Parameters.Add(TextoParametro(vventa.cliente_iva_venta))
            cmd.Parameters.Add(TextoParametro(vventa.cliente_cuit))
            cmd.Parameters.Add(TextoParametro(vventa.cliente_tipo_doc))
            cmd.Parameters.Add(TextoParametro(vventa.Transporte))
            cmd.Parameters.Add(TextoParametro(vventa.cliente_tel_venta2))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' History text records the talonario, the sale state and the table.
            VDESC_TIPO_MOV = "Alta de " & Me.lventa.Text & " Estado: " & vventa.estado_de_venta & " Mesa: " & vMESA_ACTUAL_DESC

            VSql_Insert = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion) " & _
                          " VALUES('" & vventa.factura_numero & "', '" & vclass_login.NombreUsuario & _
                          "','" & VDESC_TIPO_MOV & "')"
            cmd.CommandText = VSql_Insert
            cmd.ExecuteNonQuery()

            ' A second history row records the vendor assigned to the client.
            vdesc_log = "Vendedor Asignado: " & vventa.cliente_vendedor_venta
            VSql_Insert = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion) " & _
                          " VALUES('" & vventa.factura_numero & "', '" & vclass_login.NombreUsuario & _
                          "','" & vdesc_log & "')"
            cmd.CommandText = VSql_Insert
            cmd.ExecuteNonQuery()

            Dim ii As Integer
            ' Each grid row becomes one factura_detalle row, and cells are read by fixed index: 0
            ' id, 1 description, 2 quantity, 3 unit price, 5 IVA by quantity, 6 unit price without
            ' IVA, 7 cost. Reordering the grid columns changes what gets stored.
            For ii = 0 To Me.grilla.Rows.Count - 1
                producto_id = Me.grilla(0, ii).Value
                ' Fills vproducto_class with the rubro, marca, proveedor, unidad and subrubro
                ' copied into the detail row. The same instance is reused on every pass, so these
                ' values come from the latest lookup.
                vproducto_class.BUSCO_PRODUCTO_TRANSACTION(producto_id, vclass_login.VPS_ID, transaccion)
                VSql_Insert_det = "INSERT INTO factura_detalle (fact_id, prod_id, prod_desc,prod_cant,prod_preciou,prod_preciou_sin_iva,prod_iva_xcant, prod_precos, iva,rubro, marca, proveedor, vps_desc, unidad, prod_prov_id, subrubro, prod_att_id, att1, att1_desc, att2, att2_desc,  vps_id)  " & _
                                  " VALUES( '" & vventa.factura_numero & _
                                  "'   ,'" & producto_id & "','" & Me.grilla(1, ii).Value & "', '" & Convertir(Me.grilla(2, ii).Value) & "', '" & Convertir(Me.grilla(3, ii).Value) & "', '" & Convertir(Me.grilla(6, ii).Value) & "' ,'" & Convertir(Me.grilla(5, ii).Value) & "','" & Convertir(Me.grilla(7, ii).Value) & _
                                  "', '" & Convertir(Me.grilla(vcol_ivapro, ii).Value) & _
                                   "' , '" & vproducto_class.rubro_desc_producto & _
                                  "', '" & vproducto_class.marca_desc_producto & "',  '" & vproducto_class.proveedor_desc_producto & _
                                  "', '" & vclass_login.VPS_DESC & _
                                  "', '" & vproducto_class.unidad & _
                                  "', '" & vproducto_class.proveedor_id_producto & _
                                   "', '" & vproducto_class.subrubro_desc_producto & _
                                  "', '" & Convertir(Me.grilla(vcol_codatrib, ii).Value) & _
                                 "','" & Me.grilla(vcol_att1, ii).Value & _
                                  "','" & Me.grilla(vcol_att1_desc, ii).Value & _
                                  "','" & Me.grilla(vcol_att2, ii).Value & _
                                  "','" & Me.grilla(vcol_att2_desc, ii).Value & _
                                 "','" & vclass_login.VPS_ID & _
                                  "' ) "
                cmd.CommandText = VSql_Insert_det
                cmd.ExecuteNonQuery()

                ' A positive quantity is labelled a sale; zero or a negative quantity is labelled
                ' a return.
                If Me.grilla(2, ii).Value > 0 Then
                    VDESC_TIPO_MOV = "Venta de Producto"
                Else
                    VDESC_TIPO_MOV = "Devolucion de Producto"
                End If

                ' Stock changes only for sale types other than PRESUPUESTO and NOTA DE CREDITO.
                If vventa.venta_tipo <> "PRESUPUESTO" And vventa.venta_tipo <> "NOTA DE CREDITO" Then
                    'ademas actualizo el stock
                    vdesc_log_detalle = VDESC_TIPO_MOV & " INT Nro " & vventa.factura_numero.ToString
                    ' Example: selling 2 passes -2 to the stock update, while a return line of -1
                    ' passes +1.
                    total_unitario = Me.grilla(2, ii).Value * -1     ' por un tema de signo (si vende 2 first le descuento 2 al stock, si es devolucion queda +2)
                    ALTERO_STOCK_PRODUCTO_O_Atributo(grilla(vcol_codatrib, ii).Value, producto_id, total_unitario, vdesc_log_detalle, vventa.factura_numero, transaccion)

                    ' When sys_subprod is 1 and the product has components, their stock is also
                    ' reduced. This call gets the original, un-negated quantity.
                    If inicioCentral.sys_subprod = 1 Then
                        'si es subproducto descargo tb STOCK de los productos que lo componen
                        If Recupero_TIENE_SUBPRODUCTO_UN_PRODUCTO(Me.grilla(0, ii).Value, transaccion) = True Then
                            QuitarSTOCK_SUBPRODUCTOS(Me.grilla(0, ii).Value, transaccion, Me.grilla(2, ii).Value, vventa.factura_numero, 0)
                        End If
                    End If
                End If
            Next


            ' A current-account sale records a DEUDA for the full total and, if part is paid now,
            ' a PAGO marked comision_vendedor SI. Example: total 1000 with 300 paid gives DEUDA
            ' 1000 and PAGO 300, and the log shows 700 on account.
            If vventa.forma_de_pago = "CUENTA CORRIENTE" Then
                VSql_Insert_cta_cte = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha, negocio) VALUES ('DEUDA','" & Convertir(vventa.total_venta) & "','" & vventa.cliente_id_venta & "','" & vventa.factura_numero & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & inicioCentral.sys_negocio & "') "
                cmd.CommandText = VSql_Insert_cta_cte
                cmd.ExecuteNonQuery()
                'lo que abona en la compra
                If vventa.abona_ctacte_monto > 0 Then
                    'Antes de guardar el resto, guardo el cobro de la seña. Por lo tanto pongo SI en comision_vendedor para que no genere deuda al vendedor y guardo el usuario y la fecha
                    VSql_Update_cta_cte = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha,comision_vendedor, negocio) VALUES ('PAGO','" & Convertir(vventa.abona_ctacte_monto) & "','" & vventa.cliente_id_venta & "','" & vventa.factura_numero & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','SI','" & inicioCentral.sys_negocio & "') "
                    cmd.CommandText = VSql_Update_cta_cte
                    cmd.ExecuteNonQuery()
                End If

            End If


            ' Because the delete runs inside the transaction, the table is cleared only if the
            ' sale commits.
            vsql_inser = " DELETE FROM mesas_temp where mesa_id ='" & vMESA_ACTUAL_DESC & "' "
            cmd.CommandText = vsql_inser
            cmd.ExecuteNonQuery()


            transaccion.Commit()


            ventab = "Nueva Venta Resto: " & vventa.factura_numero & " | Monto $ " & vventa.total_venta.ToString & " | FormaPago " & vventa.forma_de_pago.ToString & " | Cliente: " & vventa.cliente_id_venta & "  " & vventa.cliente_desc_venta & "  | Mesa: " & vMESA_ACTUAL_DESC
            ' The event log is written after the commit and outside the transaction. It stores the
            ' header SQL text with a summary line.
            class_ConexionODBC.CargoEventoLogQuery("Venta Resto", ventab, VSql_sinseña)

            If vventa.forma_de_pago = "CUENTA CORRIENTE" Then
                ventab = "Cuenta Corriente de factura nro: " & vventa.factura_numero & " | Monto a cuenta $ " & (vventa.total_venta - vventa.abona_ctacte_monto).ToString
                class_ConexionODBC.CargoEventoLogQuery("Cta Cte Cliente - Alta", ventab, VSql_Insert_cta_cte)
            End If

        Catch ex As Exception
            ' Any failure shows the message and rolls back, so neither the sale nor the table
            ' clearing is kept. The rollback has its own Try so that a failing rollback does not
            ' raise a second error.
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            Try
                transaccion.Rollback()
            Catch

            End Try
        End Try

    End Sub


End Class
