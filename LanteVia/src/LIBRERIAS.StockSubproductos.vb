' Reads and updates product, sub-product, sale, purchase and configuration rows through the shared
' ODBC connection in class_ConexionODBC.CONN. Most queries also filter on the logged-in session's
' VPS_ID, so their results are limited to that value. The stock routines first load a product's
' component rows. Then, for each component, they write a productos_hist entry with the previous
' and new stock and adjust prod_stock_act, all on the transaction the caller passes in, so the
' caller commits or rolls back the whole batch. Lookup functions open a reader, use the first row
' if there is one, close the reader and fall back to a default when nothing matches.
Imports System.Data.Odbc

Partial Module LIBRERIAS

#Region "BASE DE DATOS - FACTURAS - NOTAS DE CREDITO - PEDIDOS"

    ''' <summary>
    ''' Returns True when at least one productos row has this prod_id and the session's VPS_ID. The
    ''' query runs inside tran, so it sees rows written earlier in the same transaction.
    ''' </summary>
    Public Function Existe_Producto_(ByVal unProdID As String, ByVal tran As OdbcTransaction) As Boolean
        Dim cmd As OdbcCommand
        Dim existe As Boolean
        Dim reader As OdbcDataReader
        Dim sql As String
        ' VPS_ID is concatenated into the text while prod_id is bound to the ? placeholder. ODBC
        ' binds parameters by position, not by the name given to OdbcParameter.
        sql = "SELECT prod_id from productos WHERE prod_id =?  and vps_id=" & mod_declaraciones.vclass_login.VPS_ID & "  "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        ' ADO.NET requires every command on a connection with an open local transaction to carry
        ' that transaction. Without this, ExecuteReader throws when called mid-transaction.
        cmd.Transaction = tran
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            existe = True
        Else
            existe = False
        End If
        reader.Close()
        Return existe
    End Function

    ''' <summary>
    ''' Adds up prod_cant over every factura_detalle line for the product on the given fact_id. For
    ''' example, lines of 2 and 3.5 return 5.5. IFNULL makes "no lines" come back as 0 instead of
    ''' NULL.
    ''' </summary>
    Public Function Cantidad_En_Remitoo_de_Un_Producto(ByVal unProd_id As String, ByVal unRemito As Double) As Double
        Dim cantidad As Double
        Dim cmd As OdbcCommand
        Dim reader As OdbcDataReader
        Dim sql As String
        sql = "SELECT IFNULL(sum(prod_cant),0) as cant FROM factura_detalle WHERE prod_id = ? and fact_id= '" & CStr(unRemito) & "'  "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", unProd_id))
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            cantidad = reader.GetDouble(0)
        Else
            cantidad = 0
        End If
        reader.Close()
        Return cantidad
    End Function

    ''' <summary>
    ''' Looks up the unidades id for an exact description match. When no row matches, unidadID keeps
    ''' its Integer default and the function returns 0.
    ''' </summary>
    Public Function Recupero_UNIDAD_ID(ByVal unaDescrip As String) As Integer
        Dim cmd As OdbcCommand
        Dim reader As OdbcDataReader
        Dim sql As String = "SELECT id from unidades WHERE descrip =? "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New OdbcParameter("descrip", unaDescrip))
        reader = cmd.ExecuteReader()
        Dim unidadID As Integer
        If reader.Read() Then
            ' The id is read with GetString and converted with CInt, so a value that cannot be
            ' parsed as an integer raises an exception here.
            unidadID = CInt(reader.GetString(0))
        End If
        reader.Close()
        Return unidadID
    End Function

    ''' <summary>
    ''' Deducts raw-material stock when unProdID is produced. Each productos_matprim row gives a
    ''' matprim_id and a per-unit cant, and unaCant units are made. For example, cant 0.25 and
    ''' unaCant 8 remove 2, and a stock of 10 is logged as 10 → 8. A product with no rows changes
    ''' nothing.
    ''' </summary>
    Public Sub QuitarSTOCK_de_PRODUCCION(ByVal unProdID As String, ByVal unAttID As Double, ByVal tran As OdbcTransaction, ByVal unaCant As Double)
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        Dim adapter As System.Data.Odbc.OdbcDataAdapter
        Dim tabla As DataTable
        Dim sqlSelect As String
        Dim sql As String = ""
        Dim matPrimID, formaAct As String
        Dim cantidad As Double
        Dim stockAnterior As Double = 0
        Dim stockNuevo As Double = 0
        Dim fila As DataRow
        sqlSelect = "SELECT * FROM productos_matprim where prod_id= ? and vps_id=" & mod_declaraciones.vclass_login.VPS_ID & " "
        formaAct = ""
        ' The adapter is built from the connection string, so Fill opens its own connection. It
        ' reads the component list without tran, before any update in the loop runs.
        adapter = New System.Data.Odbc.OdbcDataAdapter(sqlSelect, class_ConexionODBC.CONN_STRING)
        adapter.SelectCommand.Parameters.AddWithValue("prod_id", unProdID)
        tabla = New DataTable
        adapter.Fill(tabla)
        ' The same command is reused for every insert and update in the loop, and each one runs
        ' inside tran.
        cmd.Transaction = tran
        For Each fila In tabla.Rows
            matPrimID = CStr(fila("matprim_id"))
            cantidad = CDbl(fila("cant") * unaCant)
            ' Stock_Producto is called with tran before this row's UPDATE, so the history row
            ' records the value before this deduction.
            stockAnterior = Stock_Producto(matPrimID, unAttID, tran)
            stockNuevo = stockAnterior - cantidad
            formaAct = "Stock por Produccion de Producto Codigo: " & unProdID.ToString()
            ' The two ? placeholders are filled in order, prod_id first and then forma_act. The
            ' stock values, user, host and VPS_ID are concatenated into the text.
            sql = " INSERT INTO productos_hist (prod_id, forma_act,stock_ant, stock_nue, usuario, host, vps_id)  VALUES (?, ?, '" & mod_declaraciones.Convertir(CStr(stockAnterior)) & "', '" & mod_declaraciones.Convertir(CStr(stockNuevo)) & "'   ,'" & mod_declaraciones.vclass_login.NombreUsuario & "', '" & mod_declaraciones.vclass_login.HostUsuario & "' , " & mod_declaraciones.vclass_login.VPS_ID & ") "
            cmd.CommandText = sql
            ' Parameters are cleared before each statement because the command is reused. Leftover
            ' parameters would shift the positional binding.
            cmd.Parameters.Clear()
            cmd.Parameters.Add(New OdbcParameter("prod_id", matPrimID))
            cmd.Parameters.Add(New OdbcParameter("forma_act", formaAct))
            cmd.ExecuteNonQuery()
            ' The UPDATE subtracts from the stored column instead of writing stockNuevo, so the
            ' database applies the change to its current value.
            sql = "UPDATE productos set prod_stock_act= prod_stock_act - '" & mod_declaraciones.Convertir(CStr(cantidad)) & "' where prod_id= ? AND vps_id = '" & mod_declaraciones.vclass_login.VPS_ID & "' "
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.Add(New OdbcParameter("prod_id", matPrimID))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Checks whether the parent/sub-product pair exists in productos_subprod for the session's
    ''' VPS_ID. Unlike the transactional lookups, it runs without a transaction.
    ''' </summary>
    Public Function Existe_Producto_en_SubProducto(ByVal unProdID As String, ByVal unSubCod As String) As Boolean
        Dim cmd As OdbcCommand
        Dim existe As Boolean
        Dim reader As OdbcDataReader
        Dim sql As String
        sql = "SELECT prod_id from productos_subprod WHERE prod_id =? and subprod_id =? and vps_id=" & mod_declaraciones.vclass_login.VPS_ID & " "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        cmd.Parameters.Add(New OdbcParameter("subprod_id", unSubCod))
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            existe = True
        Else
            existe = False
        End If
        reader.Close()
        Return existe
    End Function

    ''' <summary>
    ''' Reads the tiene_subprod flag. The result is True only when the text parses to the number 1.
    ''' A missing product returns False, and text that is not numeric makes CDbl throw.
    ''' </summary>
    Public Function Recupero_TIENE_SUBPRODUCTO_UN_PRODUCTO(ByVal unProdID As String, ByVal tran As OdbcTransaction) As Boolean
        Dim cmd As OdbcCommand
        Dim reader As OdbcDataReader
        Dim sql As String
        Dim tieneSubProducto As Boolean
        sql = "SELECT tiene_subprod from productos WHERE prod_id =? and vps_id=" & mod_declaraciones.vclass_login.VPS_ID & " "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        cmd.Transaction = tran
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            tieneSubProducto = CBool(IIf(CDbl(reader.GetString(0)) = 1, True, False))
        Else
            tieneSubProducto = False
        End If
        reader.Close()
        Return tieneSubProducto
    End Function

    ''' <summary>
    ''' Deducts sub-product stock for a sale of unProdID. Each productos_subprod row is scaled by
    ''' unaCant and logged with a label carrying the sale id and the parent product. Example: cant 2
    ''' and unaCant 3 remove 6.
    ''' </summary>
    Public Sub QuitarSTOCK_SUBPRODUCTOS(ByVal unProdID As String, ByVal tran As OdbcTransaction, ByVal unaCant As Double, ByVal unaVentaID As Double, ByVal unAttID As Double)
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        Dim adapter As System.Data.Odbc.OdbcDataAdapter
        Dim tabla As DataTable
        Dim sqlSelect As String
        Dim sql As String = ""
        Dim subProdID, formaAct As String
        Dim cantidad As Double
        Dim stockAnterior As Double = 0
        Dim stockNuevo As Double = 0
        Dim fila As DataRow
        sqlSelect = "SELECT * FROM productos_subprod where prod_id= ?  and vps_id=" & mod_declaraciones.vclass_login.VPS_ID & " "
        formaAct = ""
        adapter = New System.Data.Odbc.OdbcDataAdapter(sqlSelect, class_ConexionODBC.CONN_STRING)
        adapter.SelectCommand.Parameters.AddWithValue("prod_id", unProdID)
        tabla = New DataTable
        adapter.Fill(tabla)
        cmd.Transaction = tran
        For Each fila In tabla.Rows
            subProdID = CStr(fila("subprod_id"))
            ' cant comes from the row as Object and is multiplied before conversion, so a NULL
            ' cant fails here.
            cantidad = CDbl(fila("cant") * unaCant)
            stockAnterior = Stock_Producto(subProdID, unAttID, tran)
            stockNuevo = stockAnterior - cantidad
            formaAct = "Venta de Sub Producto Remito Nro: " & unaVentaID.ToString() & " | Producto: " & unProdID
            sql = " INSERT INTO productos_hist (prod_id, forma_act,stock_ant, stock_nue, usuario, host, vps_id)  VALUES (?, ?, '" & mod_declaraciones.Convertir(CStr(stockAnterior)) & "', '" & mod_declaraciones.Convertir(CStr(stockNuevo)) & "'   ,'" & mod_declaraciones.vclass_login.NombreUsuario & "', '" & mod_declaraciones.vclass_login.HostUsuario & "' , " & mod_declaraciones.vclass_login.VPS_ID & ") "
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.Add(New OdbcParameter("prod_id", subProdID))
            cmd.Parameters.Add(New OdbcParameter("forma_act", formaAct))
            cmd.ExecuteNonQuery()
            sql = "UPDATE productos set prod_stock_act= prod_stock_act - '" & mod_declaraciones.Convertir(CStr(cantidad)) & "' where prod_id= ? AND vps_id =  '" & mod_declaraciones.vclass_login.VPS_ID & "' "
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.Add(New OdbcParameter("prod_id", subProdID))
            cmd.ExecuteNonQuery()
        Next
        ' Runs once after the loop, with the parent product and VPS_ID converted to Double, inside
        ' the same transaction. It runs even when the product has no sub-product rows.
        SET_Stock_Automatico_SubProducto(unProdID, CDbl(mod_declaraciones.vclass_login.VPS_ID), tran)
    End Sub

    ''' <summary>
    ''' Reverses QuitarSTOCK_SUBPRODUCTOS for an edited sale. It adds cant × unaCant back to each
    ''' sub-product. For example, cant 2 and unaCant 3 add 6, so a stock of 4 is logged as 4 → 10.
    ''' Unlike the deducting routine, it does not call SET_Stock_Automatico_SubProducto afterwards.
    ''' </summary>
    Public Sub ReestablecerSTOCK_SUBPRODUCTOS(ByVal unProdID As String, ByVal tran As OdbcTransaction, ByVal unaCant As Double, ByVal unaVentaID As Double, ByVal unAttID As Double)
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        Dim adapter As System.Data.Odbc.OdbcDataAdapter
        Dim tabla As DataTable
        Dim sqlSelect As String
        Dim sql As String = ""
        Dim subProdID, formaAct As String
        Dim cantidad As Double
        Dim stockAnterior As Double = 0
        Dim stockNuevo As Double = 0
        Dim fila As DataRow
        sqlSelect = "SELECT * FROM productos_subprod where prod_id= ? and vps_id=" & mod_declaraciones.vclass_login.VPS_ID & " "
        formaAct = ""
        adapter = New System.Data.Odbc.OdbcDataAdapter(sqlSelect, class_ConexionODBC.CONN_STRING)
        adapter.SelectCommand.Parameters.AddWithValue("prod_id", unProdID)
        tabla = New DataTable
        adapter.Fill(tabla)
        cmd.Transaction = tran
        For Each fila In tabla.Rows
            subProdID = CStr(fila("subprod_id"))
            cantidad = CDbl(fila("cant") * unaCant)
            stockAnterior = Stock_Producto(subProdID, unAttID, tran)
            stockNuevo = stockAnterior + cantidad
            formaAct = "Carga de Stock en Sub Producto por Edicion de Remito " & unaVentaID.ToString()
            sql = " INSERT INTO productos_hist (prod_id, forma_act,stock_ant, stock_nue, usuario, host,vps_id)  VALUES (?, ?, '" & mod_declaraciones.Convertir(CStr(stockAnterior)) & "', '" & mod_declaraciones.Convertir(CStr(stockNuevo)) & "'   ,'" & mod_declaraciones.vclass_login.NombreUsuario & "', '" & mod_declaraciones.vclass_login.HostUsuario & "' , " & mod_declaraciones.vclass_login.VPS_ID & ") "
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.Add(New OdbcParameter("prod_id", subProdID))
            cmd.Parameters.Add(New OdbcParameter("forma_act", formaAct))
            cmd.ExecuteNonQuery()
            sql = "UPDATE productos set prod_stock_act= prod_stock_act + '" & mod_declaraciones.Convertir(CStr(cantidad)) & "' where prod_id= ?  AND vps_id = " & mod_declaraciones.vclass_login.VPS_ID & " "
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.Add(New OdbcParameter("prod_id", subProdID))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Returns the prod_precio_manual text as stored. It falls back to "NO" when the product has no
    ''' row for the session's VPS_ID.
    ''' </summary>
    Public Function Producto_Precio_Manual(ByVal unCodigo As String) As String
        Dim cmd As OdbcCommand
        Dim reader As OdbcDataReader
        Dim sql, precioManual As String
        sql = "SELECT prod_precio_manual from productos where prod_id= ? and vps_id=" & mod_declaraciones.vclass_login.VPS_ID & " "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", unCodigo))
        precioManual = "NO"
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            precioManual = reader.GetString(0)
        End If
        reader.Close()
        Return precioManual
    End Function

    ''' <summary>
    ''' True when view_ventas has a row for this client and numero. Both ids are turned into text
    ''' with CStr, so 15 is compared as '15'.
    ''' </summary>
    Public Function ExisteRemitoCliente(ByVal unClieID As Double, ByVal unRemitoID As Double) As Boolean
        Dim cmd As OdbcCommand
        Dim existe As Boolean
        Dim reader As OdbcDataReader
        Dim sql As String
        sql = "SELECT numero FROM view_ventas where clie_id='" & CStr(unClieID) & "' and numero='" & CStr(unRemitoID) & "' "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            existe = True
        Else
            existe = False
        End If
        reader.Close()
        Return existe
    End Function

    ''' <summary>
    ''' True when compras holds a row with both this prov_id and this compra_id. The ids are
    ''' compared as text in the same way as for sales.
    ''' </summary>
    Public Function ExisteRemitoProveedor(ByVal unProvID As Double, ByVal unRemitoID As Double) As Boolean
        Dim cmd As OdbcCommand
        Dim existe As Boolean
        Dim reader As OdbcDataReader
        Dim sql As String
        sql = "SELECT compra_id FROM compras where prov_id='" & CStr(unProvID) & "' and compra_id='" & CStr(unRemitoID) & "' "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            existe = True
        Else
            existe = False
        End If
        reader.Close()
        Return existe
    End Function

    ''' <summary>
    ''' Returns the days between today and last_backup, computed by the server. A backup three days
    ''' ago gives 3. A NULL last_backup makes CDbl fail on DBNull and jumps to the handler, which
    ''' returns 99. A missing sys_id 1 row makes ExecuteScalar return Nothing, which CDbl turns into
    ''' 0.
    ''' </summary>
    Public Function Recupero_Dias_Ultimo_Backup() As Double
        On Error GoTo ErrorHandler
        Dim cmd As OdbcCommand
        Dim dias As Double = 99
        cmd = New OdbcCommand("SELECT DATEDIFF(CURDATE(), last_backup) FROM conf_sistema c WHERE sys_id=1 ", class_ConexionODBC.CONN)
        Return CDbl(cmd.ExecuteScalar())
ErrorHandler:
        Return 99
    End Function

    ''' <summary>
    ''' Same calculation as the backup check, but on last_listpre in the conf_local row for the
    ''' current host. Any error returns 99.
    ''' </summary>
    Public Function Recupero_Dias_Ultima_Descarga_ListPrecios() As Double
        On Error GoTo ErrorHandler
        Dim cmd As OdbcCommand
        Dim dias As Double = 99
        cmd = New OdbcCommand("SELECT DATEDIFF(CURDATE(), last_listpre) FROM conf_local c WHERE host= '" & mod_declaraciones.vclass_login.HostUsuario & "' ", class_ConexionODBC.CONN)
        Return CDbl(cmd.ExecuteScalar())
ErrorHandler:
        Return 99
    End Function

    ''' <summary>
    ''' Stamps last_backup with the current local time. After this call, Recupero_Dias_Ultimo_Backup
    ''' returns 0. Errors are shown in a message box and are not rethrown.
    ''' </summary>
    Public Sub ActualizoFechaBackup()
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        Try
            cmd.CommandText = "UPDATE conf_sistema set last_backup = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE sys_id=1 "
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Stamps last_listpre for the current host's conf_local row.
    ''' Recupero_Dias_Ultima_Descarga_ListPrecios reads this column. If no row exists for the host,
    ''' the UPDATE changes nothing and raises no error.
    ''' </summary>
    Public Sub ActualizoListPre()
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        Try
            With cmd
                .CommandText = "UPDATE conf_local set last_listpre = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE host= '" & mod_declaraciones.vclass_login.HostUsuario & "' "
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the vendor's comision as text. When no vendor matches, ExecuteScalar gives Nothing
    ''' and CStr turns it into an empty string.
    ''' </summary>
    Public Function Recupero_Comision_Vendedor(ByVal unVendedor As Double) As String
        Dim cmd As OdbcCommand
        Dim comision As String = CStr(0)
        cmd = New OdbcCommand("SELECT comision FROM vendedores v where id= '" & CStr(unVendedor) & "' ", class_ConexionODBC.CONN)
        comision = CStr(cmd.ExecuteScalar())
        Return comision
    End Function

    ''' <summary>
    ''' Convert.ToString maps both Nothing and DBNull to an empty string, so a missing sale or a
    ''' NULL operacion_tp returns "".
    ''' </summary>
    Public Function Recupero_Operacion_TP(ByVal unaVentaID As Double) As String
        Dim cmd As OdbcCommand
        Dim operacion As String = ""
        cmd = New OdbcCommand("SELECT operacion_tp FROM factura v where fact_id= '" & CStr(unaVentaID) & "' ", class_ConexionODBC.CONN)
        operacion = Convert.ToString(cmd.ExecuteScalar())
        Return operacion
    End Function

    ''' <summary>
    ''' Returns the first non-empty pto_venta from any conf_local row, whatever the host, or "" when
    ''' none is set. With no ORDER BY, the row chosen is whichever the server returns first.
    ''' </summary>
    Public Function ExistePtoVenta() As String
        Dim cmd As OdbcCommand
        Dim ptoVenta As String
        Dim reader As OdbcDataReader
        Dim sql As String = "select pto_venta from conf_local where pto_venta  <>'' limit 1 "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            ptoVenta = reader.GetString(0)
        Else
            ptoVenta = ""
        End If
        reader.Close()
        Return ptoVenta
    End Function

    ''' <summary>
    ''' Fills the combo with the pto_venta values of the given tipo for the session's ent_id. Items
    ''' are cleared only after the query succeeds, so a failing query leaves the earlier list in
    ''' place, and repeat calls do not duplicate entries.
    ''' </summary>
    Public Sub LlenoCombo_PUNTOS_DE_VENTA(ByRef unCombo As ComboBox, ByVal unTIPO As String)
        Dim cmd As OdbcCommand
        Dim reader As OdbcDataReader
        Dim sql As String
        sql = "SELECT pto_venta FROM puntos_venta WHERE tipo = ? AND ent_id =  " & mod_declaraciones.vclass_login.ent_id & "  "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New OdbcParameter("tipo", unTIPO))
        reader = cmd.ExecuteReader()
        unCombo.Items.Clear()
        While reader.Read()
            unCombo.Items.Add(reader.GetString(0))
        End While
        reader.Close()
    End Sub

    ''' <summary>
    ''' True when the sub-category description already exists under the given rubro_id. The query
    ''' runs inside tran so it sees inserts made earlier in the same transaction.
    ''' </summary>
    Public Function Existe_SubRubroEnTabla(ByVal unDato As String, ByVal unRubroID As Double, ByVal tran As OdbcTransaction) As Boolean
        Dim cmd As OdbcCommand
        Dim existe As Boolean
        Dim reader As OdbcDataReader
        Dim sql As String
        sql = "SELECT descrip from subrubros WHERE descrip  =? and rubro_id = '" & CStr(unRubroID) & "' "
        cmd = New OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New OdbcParameter("descrip", unDato))
        cmd.Transaction = tran
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            existe = True
        Else
            existe = False
        End If
        reader.Close()
        Return existe
    End Function

#End Region

End Module
