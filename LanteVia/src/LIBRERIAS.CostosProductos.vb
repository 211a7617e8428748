' Reads and recalculates product costs and selling prices in a product table keyed by prod_id plus
' vps_id (the branch), and copies products out to the other branches. Cost lookups and kit
' aggregations over productos_subprod feed ACTUALIZO_PRECIOS_segun_costo_proveedor, which derives
' a cost and five price levels from a provider price. ASIGNACION_PRECIO_PROV_A_SUBPRODUCTOS runs
' that repricing for each automatically costed kit that contains a changed component.
' ENVIAR_PRODUCTO_A_SUCURSALES updates or inserts the product in every other branch. Apart from
' one data adapter, commands run on the shared CONN, mostly inside a caller-supplied
' OdbcTransaction.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System
Imports System.Drawing.Printing
Imports System.Net.Mail

Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Security.Cryptography
Imports System.Data.Odbc
Partial Module LIBRERIAS

   
    ''' <summary>
    ''' Writes one price-history row for the product in the given branch, stamped with the logged-in
    ''' user name and host. Errors are shown in a message box and swallowed, so the caller's
    ''' transaction carries on as if the insert had succeeded.
    ''' </summary>
    Public Sub INSERTO_HISTORICO_CAMBIO_PRECIO_COSTO_VPS(ByVal unProdID As String, ByVal unNuevoCosto As Double, ByVal unvps As Integer, ByVal tran As OdbcTransaction)
        Dim cBuscar As New OdbcCommand
        cBuscar.Connection = CONN
        cBuscar.Transaction = tran
        Try
            cBuscar.CommandText = " INSERT INTO productos_prehis (prod_id, nuevo_precio, usuario,host, vps_id) " & _
                                    " VALUES ( ?, '" & _
                                    Convertir(unNuevoCosto) & "', " & _
                                    "? , ?,  " & unvps & " )"
            ' ODBC binds ? markers by position, not by name, so these three Add calls must stay in
            ' prod_id, usuario, host order to match the VALUES list.
            cBuscar.Parameters.Add(New OdbcParameter("prod_id", unProdID))
            cBuscar.Parameters.Add(New OdbcParameter("usuario", vclass_login.NombreUsuario))
            cBuscar.Parameters.Add(New OdbcParameter("host", vclass_login.HostUsuario))
            cBuscar.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the stored cost (prod_precos) of the product in the logged-in branch, outside any
    ''' transaction. When no row matches, the Double default of 0 is returned. The two overloads
    ''' below differ only in running inside tran and, in the last one, taking the branch explicitly.
    ''' </summary>
    Public Function Recupero_COSTO_PRODUCTO(ByVal unProd_id As String) As Double
        Dim sSql As String = "SELECT prod_precos " & _
                                     " FROM productos where prod_id = ? and vps_id = " & _
                                     vclass_login.VPS_ID & "  "
        Dim cBuscar As New OdbcCommand(sSql, CONN)
        cBuscar.Parameters.Add(New OdbcParameter("prod_id", unProd_id))
        Dim rsBuscar As OdbcDataReader = cBuscar.ExecuteReader
        Dim unprecio As Double
        If rsBuscar.Read Then
            unprecio = Convert.ToDouble(rsBuscar.Item("prod_precos"))
        End If
        rsBuscar.Close()
        Return unprecio
    End Function

    ''' <summary>
    ''' Same lookup as the overload above, but run inside tran. Inside that transaction it sees that
    ''' transaction's own uncommitted cost changes.
    ''' </summary>
    Public Function Recupero_COSTO_PRODUCTO(ByVal unProd_id As String, ByVal tran As OdbcTransaction) As Double
        Dim sSql As String = "SELECT prod_precos " & _
                                     " FROM productos where prod_id = ? and vps_id = " & _
                                     vclass_login.VPS_ID & "  "
        Dim cBuscar As New OdbcCommand(sSql, CONN)
        cBuscar.Transaction = tran
        cBuscar.Parameters.Add(New OdbcParameter("prod_id", unProd_id))
        Dim rsBuscar As OdbcDataReader = cBuscar.ExecuteReader
        Dim unprecio As Double
        If rsBuscar.Read Then
            unprecio = Convert.ToDouble(rsBuscar.Item("prod_precos"))
        End If
        rsBuscar.Close()
        Return unprecio
    End Function
    ''' <summary>
    ''' Lets the caller pick the branch, so a cost can be read for a branch other than the logged-in
    ''' one.
    ''' </summary>
    Public Function Recupero_COSTO_PRODUCTO(ByVal unProd_id As String, ByVal unVPS As Integer, ByVal tran As OdbcTransaction) As Double
        Dim sSql As String = "SELECT prod_precos " & _
                                     " FROM productos where prod_id = ? and vps_id = " & _
                                     unVPS & "  "
        Dim cBuscar As New OdbcCommand(sSql, CONN)
        cBuscar.Transaction = tran
        cBuscar.Parameters.Add(New OdbcParameter("prod_id", unProd_id))
        Dim rsBuscar As OdbcDataReader = cBuscar.ExecuteReader
        Dim unprecio As Double
        If rsBuscar.Read Then
            unprecio = Convert.ToDouble(rsBuscar.Item("prod_precos"))
        End If
        rsBuscar.Close()
        Return unprecio
    End Function
    ''' <summary>
    ''' Returns the usar_rentabilidad flag of the product in the logged-in branch as text. When no
    ''' row exists the result is Nothing. A NULL column becomes an empty string through
    ''' Convert.ToString.
    ''' </summary>
    Public Function Recupero_Conf_Rentabilidad_PRODUCTO(ByVal unProd_id As String, ByVal tran As OdbcTransaction) As String
        Dim sSql As String = "SELECT usar_rentabilidad " & _
                                     " FROM productos where prod_id = ? and vps_id = " & _
                                     vclass_login.VPS_ID & "  "
        Dim cBuscar As New OdbcCommand(sSql, CONN)
        cBuscar.Transaction = tran
        cBuscar.Parameters.Add(New OdbcParameter("prod_id", unProd_id))
        Dim rsBuscar As OdbcDataReader = cBuscar.ExecuteReader
        Dim unprecio As String
        If rsBuscar.Read Then
            unprecio = Convert.ToString(rsBuscar.Item("usar_rentabilidad"))
        End If
        rsBuscar.Close()
        Return unprecio
    End Function
    ''' <summary>
    ''' Fills the combo with "Seleccione" at index 0, followed by the payment-form descriptions of
    ''' the logged-in entity in alphabetical order, then selects index 0. A selected index i
    ''' therefore maps to the (i-1)th description, and index 0 means nothing was chosen.
    ''' </summary>
    Public Sub LlenoCombo_Formas_de_Pago_Seleccione(ByRef unCombo As ComboBox)
        Dim sSql As String = "SELECT descrip FROM formas_pago WHERE ent_id = " & vclass_login.ent_id & " order by descrip "
        Dim cBuscar As New OdbcCommand(sSql, CONN)
        Dim rsBuscar As OdbcDataReader = cBuscar.ExecuteReader()
        unCombo.Items.Clear()
        unCombo.Items.Add("Seleccione")
        While rsBuscar.Read
            unCombo.Items.Add(rsBuscar.GetString(0))
        End While
        unCombo.SelectedIndex = 0
        rsBuscar.Close()
    End Sub
    ''' <summary>
    ''' Reads the product's iva_valor from view_productos for the logged-in branch inside tran. When
    ''' the view has no row for the product, it falls back to 21.
    ''' </summary>
    Function Recupero_PRODUCTO_IVA_VALOOR(ByVal unProdID As String, ByVal tran As OdbcTransaction) As Double
        Dim SQL As String = "SELECT iva_valor from view_productos WHERE prod_id =? AND vps_id= " & vclass_login.VPS_ID & " "
        Dim cBuscar As New OdbcCommand(SQL, CONN)
        cBuscar.Transaction = tran
        cBuscar.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        Dim rsBuscar As OdbcDataReader = cBuscar.ExecuteReader
        Dim iva_valor As Double
        If rsBuscar.Read Then
            iva_valor = Convert.ToDouble(rsBuscar.Item("iva_valor"))
        Else : iva_valor = 21
        End If
        rsBuscar.Close()
        Return iva_valor
    End Function

    ''' <summary>
    ''' Returns the product's location, matching on prod_id alone with no branch filter, so
    ''' ExecuteScalar yields the first matching row's value (Nothing if none). Any error jumps to
    ''' errHandler, which calls CrearConexion and returns "Sin ubicacion".
    ''' </summary>
    Public Function Recupero_Ubicacion(ByVal unProdID As String) As String
        On Error GoTo errHandler
        Dim Ubicacion As String = "Sin ubicacion"
        Dim SQL As New OdbcCommand("SELECT prod_ubicacion " & _
                                     " FROM productos where prod_id = ? ", CONN)
        SQL.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        Return SQL.ExecuteScalar
errHandler:
        CrearConexion()
        Return Ubicacion
    End Function
    ''' <summary>
    ''' Returns the product's gestion_cos_subprod setting in the logged-in branch.
    ''' ASIGNACION_PRECIO_PROV_A_SUBPRODUCTOS compares the result with "AUTOMATICO" to decide
    ''' whether a kit is repriced.
    ''' </summary>
    Public Function Recupero_Producto_Configuracion_Costos_AUTOMATICA(ByVal unProdID As String, ByVal tran As OdbcTransaction) As String
        Dim unNombre As String = ""
        Dim SQL As New OdbcCommand("SELECT gestion_cos_subprod" & _
                                   " FROM productos p " & _
                                    " WHERE p.prod_id = ? AND p.vps_id= " & vclass_login.VPS_ID & " ", CONN)
        SQL.Transaction = tran
        SQL.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        unNombre = SQL.ExecuteScalar
        Return unNombre
    End Function
    ''' <summary>
    ''' Computes a kit's cost as the sum of each component's prod_precos times its cant in branch
    ''' unVPS. For example, components costing 10 (cant 2) and 5 (cant 3) give 10*2 + 5*3 = 35. The
    ''' join also requires component and kit rows to share the same vps_id.
    ''' </summary>
    Public Function Recupero_Costo_Automatico_SubProducto(ByVal unProdID As String, ByVal tran As OdbcTransaction, ByVal unVPS As Double) As Double
        Dim unCosto As Double = "0"
        Dim SQL As New OdbcCommand("SELECT sum(p.prod_precos*cant) as PCosto FROM productos_subprod s " & _
                                   "INNER JOIN productos p ON s.subprod_id = p.prod_id AND s.vps_id = p.vps_id WHERE s.prod_id = ? AND s.vps_id= " & unVPS & " ", CONN)
        SQL.Transaction = tran
        SQL.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        unCosto = SQL.ExecuteScalar
        Return unCosto
    End Function
    ''' <summary>
    ''' Same kit-cost sum without a transaction, limited to the logged-in branch.
    ''' </summary>
    Public Function Recupero_Costo_Automatico_SubProducto(ByVal unProdID As String) As Double
        Dim unCosto As Double = "0"
        Dim SQL As New OdbcCommand("SELECT sum(p.prod_precos*cant) as PCosto FROM productos_subprod s " & _
                                   "INNER JOIN productos p ON s.subprod_id = p.prod_id AND s.vps_id = p.vps_id WHERE s.prod_id = ? AND s.vps_id= " & vclass_login.VPS_ID & " ", CONN)
        SQL.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        unCosto = SQL.ExecuteScalar
        Return unCosto
    End Function

    ''' <summary>
    ''' Returns the lowest prod_stock_act among the kit's components in branch unVPS, by ordering
    ''' ascending and taking one row. Negative values are clamped to 0, so stocks 4, -2 and 7 give
    ''' -2 and then 0. The component quantity cant is not applied.
    ''' </summary>
    Public Function Recupero_Stock_Automatico_SubProducto(ByVal unProdID As String, ByVal unVPS As Double) As Double
        Dim unStock As Double = "0"
        Dim SQL As New OdbcCommand("SELECT  p.prod_stock_act as Stock FROM productos_subprod s " & _
                                   " INNER JOIN productos p ON s.subprod_id = p.prod_id AND s.vps_id = p.vps_id " & _
                                   " WHERE s.prod_id = ? AND s.vps_id = " & unVPS & _
                                   " ORDER BY p.prod_stock_act asc limit 1", CONN)
        SQL.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        unStock = SQL.ExecuteScalar
        If unStock < 0 Then unStock = 0
        Return unStock
    End Function
    ''' <summary>
    ''' Computes the same clamped minimum component stock as Recupero_Stock_Automatico_SubProducto,
    ''' then writes it as the kit's own prod_stock_act in branch unVPS, with both statements inside
    ''' tran.
    ''' </summary>
    Public Sub SET_Stock_Automatico_SubProducto(ByVal unProdID As String, ByVal unVPS As Double, ByVal tran As OdbcTransaction)
        Dim sSQl As String = "SELECT  p.prod_stock_act as Stock FROM productos_subprod s " & _
                                  " INNER JOIN productos p ON s.subprod_id = p.prod_id AND s.vps_id = p.vps_id " & _
                                  " WHERE s.prod_id = ? AND s.vps_id = " & unVPS & _
                                  " ORDER BY p.prod_stock_act asc limit 1"
        Dim SQL As New OdbcCommand(sSQl, CONN)
        SQL.Transaction = tran
        SQL.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        Dim unStock As Double = SQL.ExecuteScalar
        If unStock < 0 Then unStock = 0
        sSQl = "UPDATE productos set prod_stock_act = '" & unStock & "' " & _
               "  WHERE prod_id = ? AND vps_id = " & unVPS & ""
        SQL.CommandText = sSQl
        ' The command object is reused for the UPDATE, so the earlier parameter is cleared first.
        ' Without this, two values would be bound against a single ? marker.
        SQL.Parameters.Clear()
        SQL.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        SQL.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Reprices a product from a provider price. The tp1..tp3 surcharges compound on that price,
    ''' costo_flete is added to give the cost, and each nonzero margin prod_rentN sets price N from
    ''' the cost. For example, with sys_cant_dec 2: provider price 100, tp1 10 and tp2 5 give 110
    ''' then 115.5; flete 2 gives cost 117.5; rent1 30 gives pre1 152.75. A price whose margin is 0
    ''' keeps its stored value.
    ''' </summary>
    Public Sub ACTUALIZO_PRECIOS_segun_costo_proveedor(ByVal unProdID As String, ByVal unPrecioProv As Double, ByVal tran As OdbcTransaction, ByVal unVPS As Double)
        Dim vPrecio_Final As Double = unPrecioProv
        ' A unVPS of 0 means the logged-in branch. The values are always read from the logged-in
        ' branch, while the UPDATE below targets unVPS.
        If unVPS = 0 Then unVPS = vclass_login.VPS_ID
        Dim sSql As String = "SELECT costo_flete,tp1,tp2,tp3, prod_rent1, prod_rent2, prod_rent3, prod_rent4, prod_rent5,prod_pre1,prod_pre2,prod_pre3,prod_pre4,prod_pre5" & _
                                   " from productos " & _
                                   "  WHERE prod_id = ? AND vps_id = '" & vclass_login.VPS_ID & "' "
        Dim cBuscar As New OdbcCommand(sSql, CONN)
        cBuscar.Transaction = tran
        cBuscar.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        Dim rsBuscar As OdbcDataReader = cBuscar.ExecuteReader
        Dim unCF As Double, unTP1 As Double, unTP2 As Double, unTP3 As Double, unR1 As Double, unR2 As Double, unR3 As Double, unR4 As Double, unR5 As Double
        Dim unP1 As Double, unP2 As Double, unP3 As Double, unP4 As Double, unP5 As Double, unPrecio_Costo As Double
        ' When the logged-in branch has no row, every field stays 0. The cost then equals the
        ' provider price, and all five prices are written as 0.
        If rsBuscar.Read Then
            unCF = Convert.ToDouble(rsBuscar.Item("costo_flete"))
            unTP1 = Convert.ToDouble(rsBuscar.Item("tp1"))
            unTP2 = Convert.ToDouble(rsBuscar.Item("tp2"))
            unTP3 = Convert.ToDouble(rsBuscar.Item("tp3"))
            unR1 = Convert.ToDouble(rsBuscar.Item("prod_rent1"))
            unR2 = Convert.ToDouble(rsBuscar.Item("prod_rent2"))
            unR3 = Convert.ToDouble(rsBuscar.Item("prod_rent3"))
            unR4 = Convert.ToDouble(rsBuscar.Item("prod_rent4"))
            unR5 = Convert.ToDouble(rsBuscar.Item("prod_rent5"))
            unP1 = Convert.ToDouble(rsBuscar.Item("prod_pre1"))
            unP2 = Convert.ToDouble(rsBuscar.Item("prod_pre2"))
            unP3 = Convert.ToDouble(rsBuscar.Item("prod_pre3"))
            unP4 = Convert.ToDouble(rsBuscar.Item("prod_pre4"))
            unP5 = Convert.ToDouble(rsBuscar.Item("prod_pre5"))
        End If
        rsBuscar.Close()
        ' The Double fields are compared with the string "0" through VB's implicit conversion,
        ' which has the same effect as comparing with 0. get_porcentaje rounds after each
        ' surcharge, so rounding happens at each step rather than once at the end.
        If unTP1 <> "0" Then vPrecio_Final = get_porcentaje(vPrecio_Final, unTP1)
        If unTP2 <> "0" Then vPrecio_Final = get_porcentaje(vPrecio_Final, unTP2)
        If unTP3 <> "0" Then vPrecio_Final = get_porcentaje(vPrecio_Final, unTP3)
        unPrecio_Costo = vPrecio_Final + unCF
        If unR1 <> 0 Then unP1 = get_porcentaje(unPrecio_Costo, unR1)
        If unR2 <> 0 Then unP2 = get_porcentaje(unPrecio_Costo, unR2)
        If unR3 <> 0 Then unP3 = get_porcentaje(unPrecio_Costo, unR3)
        If unR4 <> 0 Then unP4 = get_porcentaje(unPrecio_Costo, unR4)
        If unR5 <> 0 Then unP5 = get_porcentaje(unPrecio_Costo, unR5)

        Dim SQL As New OdbcCommand

        SQL.Connection = CONN
        SQL.Transaction = tran
        Dim cSQL As String = "   UPDATE productos set costo_prov = '" & Convertir(unPrecioProv) & "',prod_precos = '" & Convertir(unPrecio_Costo) & "' " & _
                                  " ,prod_pre1 = '" & Convertir(unP1) & "' " & _
                                  ",prod_pre2 = '" & Convertir(unP2) & "' " & _
                                  ",prod_pre3 = '" & Convertir(unP3) & "' " & _
                                  " ,prod_pre4 = '" & Convertir(unP4) & "' " & _
                                  ",prod_pre5 = '" & Convertir(unP5) & "' " & _
                                  "   WHERE prod_id = ? AND vps_id = '" & unVPS & "' "
        ' The cost history is recorded inside tran before the UPDATE executes. A later failure
        ' that rolls back tran therefore removes both changes together.
        INSERTO_HISTORICO_CAMBIO_PRECIO_COSTO(unProdID, unPrecio_Costo, tran)
        SQL.CommandText = cSQL
        SQL.Parameters.Add(New OdbcParameter("prod_id", unProdID))
        SQL.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Raises unMonto by unPorc percent and rounds to inicioCentral.sys_cant_dec decimals. For
    ''' example, 200 at 15 gives 200 + 30 = 230, and a negative percentage lowers the amount. A
    ''' percentage of 0 returns the amount, still rounded.
    ''' </summary>
    Private Function get_porcentaje(ByVal unMonto As Double, ByVal unPorc As Double) As Double
        Dim precio_calculado As Double
        If unPorc = 0 Then
            precio_calculado = unMonto
        Else : precio_calculado = (unMonto + ((unMonto * unPorc) / 100))
        End If
        Return Math.Round(precio_calculado, inicioCentral.sys_cant_dec)
    End Function
    ''' <summary>
    ''' Finds every kit that lists vCod as a component in branch unVPSid. Each kit whose cost mode
    ''' is "AUTOMATICO" is recosted from its component sum and repriced through
    ''' ACTUALIZO_PRECIOS_segun_costo_proveedor. The mode check uses the logged-in branch, not
    ''' unVPSid.
    ''' </summary>
    Public Sub ASIGNACION_PRECIO_PROV_A_SUBPRODUCTOS(ByVal vCod As String, ByVal tran As OdbcTransaction, ByVal unVPSid As Double)
        Dim SQL As New OdbcCommand
        SQL.Connection = CONN
        SQL.Transaction = tran
        ' The adapter opens its own connection from CONN_STRING, so this read does not run inside
        ' tran.
        Dim disp As New Odbc.OdbcDataAdapter("SELECT * FROM productos_subprod where subprod_id = ? AND vps_id = '" & unVPSid & "' ", CONN_STRING)
        disp.SelectCommand.Parameters.AddWithValue("subprod_id", vCod)
        ' vDataTable is shared module state; clearing it here discards whatever another caller had
        ' loaded into it.
        vDataTable.Clear()
        disp.Fill(vDataTable)
        Dim unprod_id As String = ""
        Dim unCosto As Double = 0
        For Each prodrow As DataRow In vDataTable.Rows
            unprod_id = prodrow.Item("prod_id")
            If Recupero_Producto_Configuracion_Costos_AUTOMATICA(unprod_id, tran) = "AUTOMATICO" Then
                unCosto = Recupero_Costo_Automatico_SubProducto(unprod_id, tran, unVPSid)
                ' The repricing is written to the kit in branch unVPSid.
                ACTUALIZO_PRECIOS_segun_costo_proveedor(unprod_id, unCosto, tran, unVPSid)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pushes the product from the logged-in branch to every other branch inside tran. Branches
    ''' that already hold it are updated, and the rest get an insert. ALTA_PRODUCTO_EN_SUCURSAL
    ''' returns True on failure, which is turned into an exception here so the whole loop is rolled
    ''' back.
    ''' </summary>
    Public Sub ENVIAR_PRODUCTO_A_SUCURSALES(ByVal unProdID As String, ByVal tran As OdbcTransaction)
        Dim SQL As New OdbcCommand
        SQL.Connection = CONN
        SQL.Transaction = tran
        Dim ArraySucursales As List(Of Integer)
        ArraySucursales = get_array_sucursales(vclass_login.VPS_ID, tran)
        Try
            For Each unaSucu As Integer In ArraySucursales
                If Existe_Producto_En_Deposito(unProdID, unaSucu, tran) Then
                    UPDATE_PRODUCTO_EN_SUCURSAL(unProdID, unaSucu, tran)
                Else
                    If ALTA_PRODUCTO_EN_SUCURSAL(unProdID, unaSucu, tran) Then
                        Throw New Exception("No se pudo dar de alta el producto en la sucursal " & unaSucu)
                    End If
                End If
            Next
        Catch ex As Exception
            ' tran is rolled back here and cannot be committed; the exception is rethrown to the
            ' caller.
            tran.Rollback()
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Returns the vps_id of every branch except vps_origen, in the order the reader yields them.
    ''' With a single branch the list is empty, and callers loop zero times.
    ''' </summary>
    Public Function get_array_sucursales(ByVal vps_origen As Double, ByVal tran As OdbcTransaction) As List(Of Integer)
        Dim arraySucursales As New List(Of Integer)
        Dim SQL As String = "SELECT vps_id FROM vps where vps_id <>'" & vps_origen & "' ;"
        Dim cBuscar As New OdbcCommand(SQL, CONN)
        cBuscar.Transaction = tran
        Dim rsBuscar As OdbcDataReader = cBuscar.ExecuteReader
        Dim uvps As Integer
        Do While rsBuscar.Read
            uvps = rsBuscar.Item("vps_id")
            arraySucursales.Add(uvps)
        Loop
        rsBuscar.Close()
        Return arraySucursales
    End Function
    ''' <summary>
    ''' Creates the product in branch unVPS by copying the logged-in branch's row with INSERT ...
    ''' SELECT. Stock is set to 0, and the rubro and marca IDs are remapped to the target branch's
    ''' own IDs. The attribute rows are copied the same way, also with stock 0, and a history row is
    ''' added. It returns False on success and True on any error, after showing the message.
    ''' </summary>
    Public Function ALTA_PRODUCTO_EN_SUCURSAL(ByVal vProdID As String, ByVal unVPS As Double, ByVal tran As OdbcTransaction) As Boolean
        Dim cmdbuscar As OdbcCommand
        Dim sSql As String = ""
        ALTA_PRODUCTO_EN_SUCURSAL = False
        cmdbuscar = New OdbcCommand()
        cmdbuscar.Connection = CONN
        cmdbuscar.Transaction = tran
        Dim unStock As Double = 0
        Dim unRubro As String = ""
        Dim unMarca As String = ""
        Try
            unRubro = Recupero_Rubro_de_Producto(vProdID, tran)
            unMarca = Recupero_Marca_de_Producto(vProdID, tran)
            ' Rubros and marcas are matched by description, and IDs are local to each branch.
            ' Missing ones are therefore created in the target branch before their IDs are looked
            ' up for the copied row.
            If Not Existe_DatoEnTabla_VPS_REMOTO(unRubro, "rubros", "descrip", unVPS, tran) Then
                AgregoRubro(unRubro, unVPS, tran)
            End If
            If Not Existe_DatoEnTabla_VPS_REMOTO(unMarca, "marcas", "descrip", unVPS, tran) Then
                AgregoMarca(unMarca, unVPS, tran)
            End If
            Dim unrubroID As Double = Recupero_RUBRO_ID_VPS(unRubro, unVPS, tran)
            Dim unmarcaId As Double = Recupero_MARCA_ID_VPS(unMarca, unVPS, tran)

            sSql = "INSERT INTO productos(prod_id, prod_descrip , prod_precos, iva_id ,prod_pre1,prod_pre2,prod_pre3,prod_pre4,prod_pre5, prod_ubicacion, usar_rentabilidad," & _
                    "    prod_rent1, prod_rent2, prod_rent3,prod_rent4,prod_rent5, prod_stock_act,  " & _
                    " rubro_id, marca_id, subrubro_id, cant_ponderada, costo_prov, tp1,tp2,tp3,  prov_id, fecha_alta, prod_cod_alternativo, prod_observaciones, prod_stock_cri, prod_stock_ped, mon_id, tipo_id, ver_att_desc, vps_id, prod_balanza, codigo_sku " & _
                    " )  " & _
                    " SELECT prod_id, prod_descrip , prod_precos, iva_id ,prod_pre1,prod_pre2,prod_pre3,prod_pre4,prod_pre5, prod_ubicacion, usar_rentabilidad," & _
                    "    prod_rent1, prod_rent2, prod_rent3,prod_rent4,prod_rent5, '" & unStock & "',   " & _
                    "'" & unrubroID & "', '" & unmarcaId & "', subrubro_id, cant_ponderada, costo_prov, tp1,tp2,tp3, " & _
                    " prov_id, fecha_alta, prod_cod_alternativo, prod_observaciones, prod_stock_cri, prod_stock_ped, mon_id, tipo_id, ver_att_desc, '" & unVPS & "', prod_balanza , codigo_sku  " & _
                    " FROM productos where prod_id = ? and vps_id = '" & vclass_login.VPS_ID & "' "
            cmdbuscar.CommandText = sSql
            cmdbuscar.Parameters.Clear()
            cmdbuscar.Parameters.Add(New OdbcParameter("prod_id", vProdID))
            cmdbuscar.ExecuteNonQuery()
            sSql = "INSERT INTO productos_att( prod_id, vps_id, att1,att1_desc, att2, att2_desc, stock, id_int, hab_venta ) " & _
                   "  SELECT prod_id, '" & unVPS & "', att1,att1_desc, att2, att2_desc, '" & unStock & "', id_int, hab_venta " & _
                   "  FROM productos_att where prod_id = ? and vps_id = '" & vclass_login.VPS_ID & "' "
            cmdbuscar.CommandText = sSql
            cmdbuscar.Parameters.Clear()
            cmdbuscar.Parameters.Add(New OdbcParameter("prod_id", vProdID))
            cmdbuscar.ExecuteNonQuery()
            cmdbuscar.CommandText = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id, prod_att_id, fact_id) " & _
                                    " VALUES (?, 'Alta de Producto desde Ficha de Producto Remoto', '0', '" & _
                                    Convertir(unStock) & "', ?, ? , " & unVPS & ", '0', 0 ) "
            cmdbuscar.Parameters.Clear()
            cmdbuscar.Parameters.Add(New OdbcParameter("prod_id", vProdID))
            cmdbuscar.Parameters.Add(New OdbcParameter("usuario", vclass_login.NombreUsuario))
            cmdbuscar.Parameters.Add(New OdbcParameter("host", vclass_login.HostUsuario))
            cmdbuscar.ExecuteNonQuery()
        Catch EX_Alta_Producto_Suc As Exception
            ' The error is swallowed here, so tran is neither rolled back nor rethrown by this
            ' method. The True result is the only failure signal the caller receives.
            ALTA_PRODUCTO_EN_SUCURSAL = True
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & EX_Alta_Producto_Suc.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
        Return ALTA_PRODUCTO_EN_SUCURSAL
    End Function

End Module
