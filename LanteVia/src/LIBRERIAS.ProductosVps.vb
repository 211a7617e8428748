' Helpers for a product database keyed by vps_id, using the shared ODBC connection CONN and the
' session data in vclass_login. The stock routine and the product-copy routine do several
' statements in sequence on one command object inside the caller's transaction: data changes
' first, then a productos_hist row. Errors are shown in a MsgBox and reported by returning True,
' so the caller must check the result and roll back. The remaining members are single-query
' lookups, a bundle-price recalculation, overdue-account checks and price-history inserts.
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.Odbc
Imports System.Drawing.Imaging




Partial Module LIBRERIAS

#Region "STOCKS PRODUCTOS VPS ID y ATTRIBUTOS "
    ''' <summary>
    ''' Adds vStockAlt, which may be negative, to one attribute row or to the product row of site
    ''' unVPS, and returns True on failure and False on success. The product is loaded from the
    ''' login's site, vclass_login.VPS_ID, so any price columns copied into unVPS come from that
    ''' site.
    ''' </summary>
    Public Function ALTERO_STOCK_PRODUCTO_O_Atributo_TO_VPS(ByVal vProdAttID As Double, ByVal vProdID As String, ByVal vStockAlt As Double, ByVal vLogHist As String, ByVal fact_id As Double, ByVal tran As OdbcTransaction, ByVal unVPS As Double, ByVal unQueActualizo As String) As Boolean
        Dim CONS, unaDescrip, unCodigoSku As String
        Dim cmd As New OdbcCommand
        Dim errores As Boolean = False
        Dim pre1, pre2, pre3, pre4, pre5 As Double
        Dim vClassProducto As Productos_CLASS
        Dim precostos, CostosProv As Double
        precostos = 0
        CostosProv = 0

        errores = False
        Dim StockViejoProd As Double = 0
        Dim StockNuevoProd As Double = 0
        Dim vSQL_PRECIOS As String = ""

        vClassProducto = New Productos_CLASS


        cmd.Connection = CONN
        cmd.Transaction = tran

        Try

            ' The loaded fields are used only in the product-row branch. The call passes tran, so
            ' the read runs inside the caller's transaction.
            Call vClassProducto.BUSCO_PRODUCTO_TRANSACTION(vProdID, vclass_login.VPS_ID, tran)

            ' This is the value that Stock_Producto_VPS returns for attribute 0, read before the
            ' update. For example, an old value of 10 and vStockAlt of -3 give a logged new stock
            ' of 7, even when only an attribute row changes.
            StockViejoProd = Stock_Producto_VPS(vProdID, 0, tran, unVPS)
            StockNuevoProd = vStockAlt + StockViejoProd

            ' An attribute change updates only productos_att.stock by row id. No prices are copied
            ' and no ? parameter is bound.
            If vProdAttID <> 0 Then
                CONS = "UPDATE productos_att SET  stock=stock+'" & Convertir(vStockAlt) & "'   WHERE  id = '" & vProdAttID & "' "
            Else

                precostos = vClassProducto.precosto_producto
                CostosProv = vClassProducto.Costo_Prov

                ' Chooses which price columns are overwritten together with the stock. An
                ' unmatched unQueActualizo leaves vSQL_PRECIOS empty, so only the stock changes.
                ' The "TODAS" case also copies prod_precos and costo_prov.
                Select Case unQueActualizo
                    Case "STOCK y LISTA 1"
                        pre1 = vClassProducto.precio1_producto
                        vSQL_PRECIOS = ", prod_pre1 = '" & Convertir(pre1) & "' "
                    Case "STOCK y LISTA 2"
                        pre2 = vClassProducto.precio2_producto
                        vSQL_PRECIOS = ", prod_pre2 = '" & Convertir(pre2) & "' "
                    Case "STOCK y LISTA 3"
                        pre3 = vClassProducto.precio3_producto
                        vSQL_PRECIOS = ", prod_pre3 = '" & Convertir(pre3) & "' "
                    Case "STOCK y LISTA 4"
                        pre4 = vClassProducto.precio4_producto
                        vSQL_PRECIOS = ", prod_pre4 = '" & Convertir(pre4) & "' "
                    Case "STOCK y LISTA 5"
                        pre5 = vClassProducto.precio5_producto
                        vSQL_PRECIOS = ", prod_pre5 = '" & Convertir(pre5) & "' "

                    Case "STOCK y TODAS LAS LISTAS"
                        pre1 = vClassProducto.precio1_producto
                        pre2 = vClassProducto.precio2_producto
                        pre3 = vClassProducto.precio3_producto
                        pre4 = vClassProducto.precio4_producto
                        pre5 = vClassProducto.precio5_producto


                        vSQL_PRECIOS = ", prod_pre1 = '" & Convertir(pre1) & "' , prod_pre2 = '" & Convertir(pre2) & "', prod_pre3 = '" & Convertir(pre3) & "', prod_pre4 = '" & Convertir(pre4) & "', prod_pre5 = '" & Convertir(pre5) & "', prod_precos= '" & Convertir(precostos) & "' , costo_prov= '" & Convertir(CostosProv) & "' "

                    Case "COMPLETA"
                        pre1 = vClassProducto.precio1_producto
                        pre2 = vClassProducto.precio2_producto
                        pre3 = vClassProducto.precio3_producto
                        pre4 = vClassProducto.precio4_producto
                        pre5 = vClassProducto.precio5_producto
                        unaDescrip = vClassProducto.descrip_producto
                        unCodigoSku = vClassProducto.codigo_alternativo_producto
                        Dim unCodigoSKUPROVEEDOR As String = vClassProducto.codigo_sku
                        Dim unRent As String = IIf(vClassProducto.usar_rentabilidad = True, "SI", "NO")

                        ' ODBC binds ? placeholders by position. The three parameters added below
                        ' must be added before the prod_id parameter at the WHERE clause, because
                        ' their placeholders come first in the final text.
                        vSQL_PRECIOS = " ,prod_descrip = ? , prod_cod_alternativo = ?, usar_rentabilidad= '" & unRent & "' ,codigo_sku = ?" _
                        & ",tp1='" & Convertir(vClassProducto.TP1) & "',tp2='" & Convertir(vClassProducto.TP2) & "',tp3='" & Convertir(vClassProducto.TP3) & "', costo_flete='" & Convertir(vClassProducto.Costo_Flete) _
                        & "' ,prod_rent1='" & Convertir(vClassProducto.rentabilidad1_producto) & "',prod_rent2='" & Convertir(vClassProducto.rentabilidad2_producto) _
                        & "',prod_rent3='" & Convertir(vClassProducto.rentabilidad3_producto) & "',prod_rent4='" & Convertir(vClassProducto.rentabilidad4_producto) _
                        & "',prod_rent5='" & Convertir(vClassProducto.rentabilidad5_producto) & "', prod_pre1 = '" & Convertir(pre1) _
                        & "' , prod_pre2 = '" & Convertir(pre2) & "', prod_pre3 = '" & Convertir(pre3) & "', prod_pre4 = '" & Convertir(pre4) & "', prod_pre5 = '" & Convertir(pre5) & "', prod_precos= '" & Convertir(precostos) _
                        & "' , costo_prov= '" & Convertir(CostosProv) & "', rubro_id =  '" & vClassProducto.rubro_id_producto & "' , marca_id =  '" & vClassProducto.marca_id_producto & "' "
                        cmd.Parameters.Add(New OdbcParameter("prod_descrip", If(unaDescrip, "")))
                        cmd.Parameters.Add(New OdbcParameter("prod_cod_alternativo", If(unCodigoSku, "")))
                        cmd.Parameters.Add(New OdbcParameter("codigo_sku", If(vClassProducto.codigo_sku, "")))
                End Select

                ' Stock is incremented in SQL relative to the stored value rather than set to
                ' StockNuevoProd, so the value written does not depend on the earlier read.
                CONS = "UPDATE productos     SET  prod_stock_act=prod_stock_act+'" & Convertir(vStockAlt) & "'  " & vSQL_PRECIOS & " WHERE  prod_id = ? AND vps_id = '" & unVPS & "' "
                cmd.Parameters.Add(New OdbcParameter("prod_id", If(vProdID, "")))
            End If
            cmd.CommandText = CONS
            cmd.ExecuteNonQuery()

            ' The command object is reused, so the update's parameters must be cleared before the
            ' four history parameters are bound in order: prod_id, forma_act, usuario, host.
            cmd.Parameters.Clear()
            ' prod_att_id records vProdAttID, which is 0 for product-level changes. fact_id ties
            ' the movement to the document that caused it.
            cmd.CommandText = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id, prod_att_id, fact_id) " _
                                & " VALUES (?, ?, '" & Convertir(StockViejoProd) & "', '" & Convertir(StockNuevoProd) & "', ?, ? , " & unVPS & ", '" & vProdAttID & "', '" & fact_id & "' ) "
            cmd.Parameters.Add(New OdbcParameter("prod_id", If(vProdID, "")))
            cmd.Parameters.Add(New OdbcParameter("forma_act", If(vLogHist, "")))
            cmd.Parameters.Add(New OdbcParameter("usuario", If(vclass_login.NombreUsuario, "")))
            cmd.Parameters.Add(New OdbcParameter("host", If(vclass_login.HostUsuario, "")))
            cmd.ExecuteNonQuery()

            ' Runs only after an attribute-row change, within the same transaction, so both
            ' changes commit or roll back together.
            If vProdAttID <> 0 Then
                CalculoStockGeneral(vProdID, unVPS, tran)
            End If

        Catch ex As Exception

            ' The exception is not rethrown. The transaction stays open, and the caller decides
            ' whether to roll back based on the True result.
            errores = True


            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")

        End Try

        Return errores

    End Function

#End Region
#Region "ALTA PRODUCTOS VPS"
    ''' <summary>
    ''' Returns the id of the first rubros row in site unVPS whose descrip matches. If no row
    ''' matches, it returns 0, the Integer default. The column is read as text and converted
    ''' implicitly to Integer.
    ''' </summary>
    Public Function Recupero_RUBRO_ID_VPS(ByVal unaDescrip As String, ByVal unVPS As Double, ByVal tran As OdbcTransaction) As Integer

        Dim Rs As OdbcDataReader
        Dim Respuesta As Integer
        Dim Consulta As String

        Dim cmd As OdbcCommand
        Consulta = "SELECT id from rubros WHERE descrip =?  and vps_id = '" & unVPS & "' "
        cmd = New OdbcCommand(Consulta, CONN)
        cmd.Parameters.Add(New OdbcParameter("descrip", If(unaDescrip, "")))
        cmd.Transaction = tran
        Rs = cmd.ExecuteReader
        If Rs.Read Then
            Respuesta = Rs.GetString(0)

        End If
        ' The reader is closed before returning, which frees the connection for the next command
        ' in the same transaction.
        Rs.Close()

        Return Respuesta


    End Function
    ''' <summary>
    ''' Works the same way as the rubros lookup but against marcas. It returns 0 when no description
    ''' matches in site unVPS.
    ''' </summary>
    Public Function Recupero_MARCA_ID_VPS(ByVal unaDescrip As String, ByVal unVPS As Double, ByVal tran As OdbcTransaction) As Integer

        Dim Rs As OdbcDataReader
        Dim Respuesta As Integer
        Dim Consulta As String

        Dim cmd As OdbcCommand
        Consulta = "SELECT id from marcas WHERE descrip =? and vps_id = '" & unVPS & "' "
        cmd = New OdbcCommand(Consulta, CONN)
        cmd.Parameters.Add(New OdbcParameter("descrip", If(unaDescrip, "")))
        cmd.Transaction = tran
        Rs = cmd.ExecuteReader
        If Rs.Read Then
            Respuesta = Rs.GetString(0)

        End If
        Rs.Close()

        Return Respuesta


    End Function

    ''' <summary>
    ''' Copies a product and all its attribute rows from the login's site into site unVPS, with
    ''' stock set to unaCant. Rubro and marca ids are remapped to that site's rows. The routine
    ''' returns True on failure.
    ''' </summary>
    Public Function INSERTO_PRODUCTO_VPS(ByVal vProdID As String, ByVal unVPS As Double, ByVal unaCant As Double, ByVal unRemitoID As Double, ByVal vCodigoATT As String, ByVal unRubro As String, ByVal unaMarca As String, ByVal tran As OdbcTransaction) As Boolean


        Dim unRubroID, unaMarcaID As Double
        Dim cmd_alta As New OdbcCommand
        Dim errores As Boolean = False
        Dim CONS As String

        CONS = ""
        errores = False

        Dim StockViejoProd As Double = 0
        Dim StockNuevoProd As Double = 0

        cmd_alta.Connection = CONN
        cmd_alta.Transaction = tran


        Try

            StockViejoProd = Stock_Producto_VPS(vProdID, 0, tran, vclass_login.VPS_ID)
            StockNuevoProd = unaCant - StockViejoProd
            ' Missing rubro or marca rows are created in the target site first, so the id lookups
            ' below find a row instead of returning 0.
            If Existe_DatoEnTabla_VPS_REMOTO(unRubro, "rubros", "descrip", unVPS, tran) = False Then
                AgregoRubro(unRubro, unVPS, tran)
            End If
            If Existe_DatoEnTabla_VPS_REMOTO(unaMarca, "marcas", "descrip", unVPS, tran) = False Then
                AgregoMarca(unaMarca, unVPS, tran)
            End If


            unRubroID = Recupero_RUBRO_ID_VPS(unRubro, unVPS, tran)
            unaMarcaID = Recupero_MARCA_ID_VPS(unaMarca, unVPS, tran)

            ' INSERT ... SELECT relies on the two column lists staying aligned by position. Stock,
            ' rubro_id, marca_id and vps_id are replaced by literals, and every other column is
            ' copied. If the product does not exist in the login's site, zero rows are inserted
            ' and no error is raised.
            CONS = "INSERT INTO productos(prod_id, prod_descrip , prod_precos, iva_id ,prod_pre1,prod_pre2,prod_pre3,prod_pre4,prod_pre5, prod_ubicacion, usar_rentabilidad, " _
                 & "   prod_rent1, prod_rent2, prod_rent3,prod_rent4,prod_rent5, prod_stock_act, " _
                 & "  rubro_id, marca_id, subrubro_id, cant_ponderada, costo_prov, tp1,tp2,tp3, " _
                 & " prov_id, fecha_alta, prod_cod_alternativo, prod_observaciones, prod_stock_cri, prod_stock_ped, mon_id, tipo_id, ver_att_desc, vps_id, prod_balanza, codigo_sku  )  " _
                 & " SELECT prod_id, prod_descrip , prod_precos, iva_id ,prod_pre1,prod_pre2,prod_pre3,prod_pre4,prod_pre5, prod_ubicacion, usar_rentabilidad, " _
                 & "   prod_rent1, prod_rent2, prod_rent3,prod_rent4,prod_rent5, '" & unaCant & "',  " _
                 & " '" & unRubroID & "', '" & unaMarcaID & "', subrubro_id, cant_ponderada, costo_prov, tp1,tp2,tp3, " _
                 & " prov_id, fecha_alta, prod_cod_alternativo, prod_observaciones, prod_stock_cri, prod_stock_ped, mon_id, tipo_id, ver_att_desc, '" & unVPS & "', prod_balanza , codigo_sku  " _
                 & " FROM productos where prod_id = ? and vps_id = '" & vclass_login.VPS_ID & "' "
            cmd_alta.CommandText = CONS
            cmd_alta.Parameters.Add(New OdbcParameter("prod_id", If(vProdID, "")))
            cmd_alta.ExecuteNonQuery()

            ' Each attribute row copied gets the full unaCant as its stock. For example, three
            ' source attribute rows and unaCant 5 give three rows with stock 5 each.
            CONS = "INSERT INTO productos_att( prod_id, vps_id, att1,att1_desc, att2, att2_desc, stock, id_int, hab_venta )  " _
               & " SELECT prod_id, '" & unVPS & "', att1,att1_desc, att2, att2_desc, '" & unaCant & "', id_int, hab_venta  " _
               & " FROM productos_att where prod_id = ? and vps_id = '" & vclass_login.VPS_ID & "' "
            cmd_alta.CommandText = CONS
            ' The parameters are cleared before rebinding the single prod_id parameter for this
            ' statement.
            cmd_alta.Parameters.Clear()
            cmd_alta.Parameters.Add(New OdbcParameter("prod_id", If(vProdID, "")))
            cmd_alta.ExecuteNonQuery()


            cmd_alta.Parameters.Clear()
            ' The history row for the new product records a previous stock of 0, a new stock of
            ' unaCant, attribute 0, and the remito id as fact_id.
            cmd_alta.CommandText = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id, prod_att_id, fact_id) " _
                                & " VALUES (?, 'Alta de Producto desde Entregas', '" & 0 & "', '" & Convertir(unaCant) & "', ?, ? , " & unVPS & ", '" & 0 & "', '" & unRemitoID & "' ) "
            cmd_alta.Parameters.Add(New OdbcParameter("prod_id", If(vProdID, "")))
            cmd_alta.Parameters.Add(New OdbcParameter("usuario", If(vclass_login.NombreUsuario, "")))
            cmd_alta.Parameters.Add(New OdbcParameter("host", If(vclass_login.HostUsuario, "")))
            cmd_alta.ExecuteNonQuery()


        Catch ex As Exception

            errores = True
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try


        Return errores
    End Function
#End Region

#Region "SERIAL"

    ''' <summary>
    ''' Returns whatever the server function sp_registro_cuenta yields. There is no error handling
    ''' here, so exceptions reach the caller.
    ''' </summary>
    Public Function Recupero_SERIAL_VALIDO() As String
        Dim respuesta As String

        respuesta = 0
        Dim cmd As New OdbcCommand("SELECT sp_registro_cuenta() ", CONN)
        respuesta = cmd.ExecuteScalar

        Return respuesta


    End Function
    ''' <summary>
    ''' Looks up the seguridad_pc value stored for this machine's host name. Any error jumps to L0
    ''' and yields "". When no row matches, ExecuteScalar returns Nothing and the function returns
    ''' Nothing.
    ''' </summary>
    Public Function Recupero_SEGURIDAD_PC() As String
        On Error GoTo L0
        Dim respuesta As String


        respuesta = 0
        Dim cmd As New OdbcCommand("SELECT seguridad_pc FROM conf_local WHERE host= '" & vclass_login.HostUsuario & "' ", CONN)
        Return cmd.ExecuteScalar

L0:
        Return ""
    End Function


#End Region

#Region "PRODUCTOS PARAMETRIZACION TICKET"

    ''' <summary>
    ''' Reads the observations of a product in the login's site. A NULL column becomes "". A missing
    ''' product makes ExecuteScalar return Nothing, which is returned as is.
    ''' </summary>
    Public Function RECUPERO_PRODUCTO_OBSERVACIONES(ByVal unProdID As String) As String

        Dim cmd_CONF As OdbcCommand
        Dim respuesta As String

        respuesta = ""

        cmd_CONF = New OdbcCommand("SELECT prod_observaciones  FROM productos WHERE prod_id = ? and vps_id = '" & vclass_login.VPS_ID & "' ", CONN)
        cmd_CONF.Parameters.Add(New OdbcParameter("prod_id", If(unProdID, "")))
        Dim valor As Object = cmd_CONF.ExecuteScalar
        respuesta = If(IsDBNull(valor), "", valor)
        Return respuesta

    End Function
#End Region

#Region "EXISTE FACTURA"

    ''' <summary>
    ''' Returns the fiscal number when an invoice of that type and number exists. It returns Nothing
    ''' when none exists; in VB string comparison, Nothing equals "".
    ''' </summary>
    Public Function RECUPERO_EXISTENCIA_FACTURA(ByVal unTipo As String, ByVal unNumero As Double) As String

        Dim cmd_CONF As OdbcCommand
        Dim respuesta As String

        respuesta = ""

        cmd_CONF = New OdbcCommand("SELECT fiscal_numero  FROM factura where fact_tipo = ? AND fiscal_numero = '" & unNumero & "' ", CONN)
        cmd_CONF.Parameters.Add(New OdbcParameter("fact_tipo", If(unTipo, "")))
        respuesta = cmd_CONF.ExecuteScalar
        Return respuesta

    End Function

#End Region

#Region "FECHA Y HORA DEL SERVIDOR"

    ''' <summary>
    ''' Reconnects first if CONN is closed. The optional tran lets the call run inside or outside a
    ''' transaction. The database's now() value is converted to a string using the current culture.
    ''' </summary>
    Public Function Fecha_Servidor(Optional ByVal tran As OdbcTransaction = Nothing) As String
        'luego de controlar que nunca se reinicio la pc, si se reinicio la pc, el objeto conn, pasa a connection.state.close, porque con el reboot se cerro la conexión
        If CONN.State = ConnectionState.Closed Then
            CrearConexion()
        End If

        Dim cmd As New OdbcCommand("SELECT now() ", CONN)
        cmd.Transaction = tran
        Return cmd.ExecuteScalar

    End Function
#End Region


#Region "ACTUALIZO PRODUCTOS_BULTO"

    ''' <summary>
    ''' Sets each bundle price of the product to the parent's prod_precos * (1 + prod_rent / 100),
    ''' using the parent row of the login's site. For example, a cost of 200 and prod_rent of 25
    ''' give 250. Rows with prod_rent 0 are left unchanged, and no transaction is used.
    ''' </summary>
    Public Sub ActualizoPreciosBulto(ByVal unProd As String)

        Dim cmd As New OdbcCommand
        cmd.Connection = CONN

        Try

            cmd.CommandText = "UPDATE productos_bulto set prod_pre = (select (prod_precos* ((prod_rent/100)+1)) from productos where productos.prod_id = productos_bulto.prod_id AND vps_id = " & vclass_login.VPS_ID & " )  WHERE prod_id= ? and prod_rent <> 0 "
            cmd.Parameters.Add(New OdbcParameter("prod_id", If(unProd, "")))
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
#End Region

#Region "CtaCte Bloqueo post impago"
    ''' <summary>
    ''' Returns the fact_id of the client's oldest sale-type invoice, excluding quotes, credit
    ''' notes, deliveries, defect write-offs and rentals, when f_dias_ultimo_pago exceeds the
    ''' seg_bloq_ctacte threshold. When no row qualifies, ExecuteScalar returns Nothing, which
    ''' converts to 0, so a non-zero result means the condition is met.
    ''' </summary>
    Public Function Verifico_Estado_CtaCte_UltimoPagoGenerado(ByVal unClieID As Double) As Double

        Dim cmd As New OdbcCommand
        cmd.Connection = CONN
        Dim fact_i As Double = 0
        Dim cons As String
        cons = "SELECT f.fact_id  FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id    WHERE clie_id = '" & unClieID & "' AND fact_tipo not in ('PRESUPUESTO', 'NOTA DE CREDITO','ENTREGA SUCURSAL','ENTREGA','ENTREGAS','BAJA POR DEFECTO','ALQUILER') and fact_estado <> 'Eliminado'   AND f_dias_ultimo_pago(clie_id) > '" & inicioCentral.seg_bloq_ctacte & "'   ORDER BY fact_fecha asc limit 1   "
        Dim cmdX As OdbcCommand
        cmdX = New OdbcCommand(cons, CONN)
        fact_i = cmdX.ExecuteScalar

        Return fact_i


    End Function
    ''' <summary>
    ''' Returns the oldest qualifying invoice whose unpaid balance is above 1 and whose age in days
    ''' exceeds seg_bloq_ctacte_fa. Otherwise it returns 0. For example, a total of 1000 with 999.5
    ''' paid leaves 0.5, which does not count.
    ''' </summary>
    Public Function Verifico_Estado_CtaCte_FacturaImpagaAntigua(ByVal unClieID As Double) As Double

        Dim cmd As New OdbcCommand
        cmd.Connection = CONN
        Dim fact_i As Double = 0
        Dim cons As String
        cons = "SELECT f.fact_id  FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id    WHERE clie_id = '" & unClieID & "' AND fact_tipo not in ('PRESUPUESTO', 'NOTA DE CREDITO','ENTREGA SUCURSAL','ENTREGA','ENTREGAS','BAJA POR DEFECTO','ALQUILER') and fact_estado <> 'Eliminado'   AND  (fact_total - f_pagos_cliente(clie_id,f.fact_id)) >1 AND datediff(curdate(), fact_fecha) > '" & inicioCentral.seg_bloq_ctacte_fa & "'   ORDER BY fact_fecha asc limit 1   "
        Dim cmdX As OdbcCommand
        cmdX = New OdbcCommand(cons, CONN)
        fact_i = cmdX.ExecuteScalar

        Return fact_i
    End Function
    ''' <summary>
    ''' Logs a new cost for a product with the current user, host and site. It runs outside any
    ''' transaction, and errors are shown but not rethrown.
    ''' </summary>
    Public Sub INSERTO_HISTORICO_CAMBIO_PRECIO_COSTO(ByVal unProdID As String, ByVal unNuevoCosto As Double)

        Dim cmd As New OdbcCommand

        cmd.Connection = CONN
        Try
            cmd.CommandText = " INSERT INTO productos_prehis (prod_id, nuevo_precio, usuario,host, vps_id) " _
                                & " VALUES ( ?, '" & Convertir(unNuevoCosto) & "', ? , ?,  " & vclass_login.VPS_ID & " )"
            cmd.Parameters.Add(New OdbcParameter("prod_id", If(unProdID, "")))
            cmd.Parameters.Add(New OdbcParameter("usuario", If(vclass_login.NombreUsuario, "")))
            cmd.Parameters.Add(New OdbcParameter("host", If(vclass_login.HostUsuario, "")))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Same as above but enlisted in tran, so the log row commits or rolls back together with the
    ''' caller's changes. Here errors are shown and then rethrown.
    ''' </summary>
    Public Sub INSERTO_HISTORICO_CAMBIO_PRECIO_COSTO(ByVal unProdID As String, ByVal unNuevoCosto As Double, ByVal tran As OdbcTransaction)

        Dim cmd As New OdbcCommand

        cmd.Connection = CONN
        ' Enlisting the command in tran is what ties this insert to the caller's commit or
        ' rollback.
        cmd.Transaction = tran
        Try
            cmd.CommandText = " INSERT INTO productos_prehis (prod_id, nuevo_precio, usuario,host, vps_id) " _
                                & " VALUES ( ?, '" & Convertir(unNuevoCosto) & "', ? , ?,  " & vclass_login.VPS_ID & " )"
            cmd.Parameters.Add(New OdbcParameter("prod_id", If(unProdID, "")))
            cmd.Parameters.Add(New OdbcParameter("usuario", If(vclass_login.NombreUsuario, "")))
            cmd.Parameters.Add(New OdbcParameter("host", If(vclass_login.HostUsuario, "")))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            ' Throw without an argument keeps the original stack trace when the exception goes
            ' back to the caller.
            Throw
        End Try
    End Sub
#End Region

End Module
