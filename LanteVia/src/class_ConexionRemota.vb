' Connects over ODBC to a remote store database and moves product data from the local database to
' it, using the module-level CONN and CONN_STRING for the local side. Product changes are first
' staged in the local actualizacion_remota table, one product at a time by
' Agrego_Producto_Actualizacion or all at once by Inicializo_Tabla_Actualizacion_Remota.
' Enviar_Productos_OS_COMMERCE then loads the staged rows into the shared vDataTable through
' Llenar_Datos_Actualizar and writes them to products, products_description and
' products_to_categories in one remote transaction. It empties the staging table after the commit.
' AbrirConexion_Remota must run before the send, because it sets both CONN_REMOTA and the
' vConected flag that the send checks, and vProductoID decides whether one product or every staged
' row is sent.
Imports System.Data.Odbc
Module class_ConexionRemota
    Public CONN_REMOTA As OdbcConnection
    Public COMM_REMOTA As OdbcCommand
    ''' <summary>
    ''' Recupero_Descripcion_REMOTA builds its own adapter from this string, so that lookup does not
    ''' need CONN_REMOTA to be open.
    ''' </summary>
    Public CONN_STRING_REMOTA As String
    ''' <summary>
    ''' Only the two AbrirConexion_Remota variants set this flag. It is False before each attempt
    ''' and True only after Open succeeds, and ProbarConexionREMOTA does not change it.
    ''' </summary>
    Private vConected As Boolean
    ''' <summary>
    ''' Recupero_Descripcion_REMOTA and Llenar_Datos_Actualizar both clear this table before filling
    ''' it, so it always holds the result of whichever one ran last.
    ''' </summary>
    Public vDataTable As New DataTable
    ''' <summary>
    ''' An empty value means all staged rows. A product id limits Llenar_Datos_Actualizar to that
    ''' prod_id and makes Elimino_Productos_Tabla_Actualizacion delete nothing.
    ''' </summary>
    Public vProductoID As String = ""
    ''' <summary>
    ''' Returns the result of the last open attempt, not the live state of CONN_REMOTA, so a
    ''' connection that drops later still reports True.
    ''' </summary>
    Public Function EstaConectadaBaseRemota() As Boolean
        EstaConectadaBaseRemota = vConected
    End Function

    ''' <summary>
    ''' Opens a connection built from the arguments and closes it at once, reporting the outcome
    ''' only by message box. Only OdbcException is caught, so any other exception reaches the
    ''' caller, and CONN_REMOTA is left pointing at the closed connection.
    ''' </summary>
    Public Sub ProbarConexionREMOTA(ByVal vUser As String, ByVal vPAS As String, ByVal vHost As String, ByVal vDB As String, ByVal vPort As String)
        Dim strDSN, usuario, password, servername, db As String
        usuario = vUser
        password = vPAS
        servername = vHost
        db = vDB
        strDSN = "sccprof"
        ' The fixed DSN is combined with the user, password, server, database and port, in that
        ' order, each part ending in a semicolon.
        CONN_REMOTA = New OdbcConnection("dsn=" & strDSN & ";uid=" & usuario & ";pwd=" & password & ";SERVER=" & servername & ";DATABASE=" & db & ";PORT=" & vPort & ";")
        CONN_STRING_REMOTA = CONN_REMOTA.ConnectionString & "pwd=" & password
        Try
            CONN_REMOTA.Open()
            isConnected = True
            MsgBox("Prueba de Configuracion de Conexion Remota: " & vbCrLf + vbCrLf + "Conexion Exitosa", MsgBoxStyle.Information, vsistema_nombre)
            CONN_REMOTA.Close()

        Catch ex As OdbcException
            ' The error is shown but not rethrown, so a caller cannot tell a failed test from a
            ' successful one.
            MsgBox("Error en la Conexion " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Builds the same connection string as the test but leaves the connection open for the send
    ''' routines. On failure it only logs the error, so callers must check EstaConectadaBaseRemota
    ''' afterwards.
    ''' </summary>
    Public Sub AbrirConexion_Remota(ByVal vUser As String, ByVal vPAS As String, ByVal vHost As String, ByVal vDB As String, ByVal vPort As String)
        Dim strDSN, usuario, password, servername, db As String
        usuario = vUser
        password = vPAS
        servername = vHost
        db = vDB
        strDSN = "sccprof"
        ' The flag is reset before the attempt, so a failed reconnect cannot leave True from an
        ' earlier success.
        vConected = False
        CONN_REMOTA = New OdbcConnection("dsn=" & strDSN & ";uid=" & usuario & ";pwd=" & password & ";SERVER=" & servername & ";DATABASE=" & db & ";PORT=" & vPort & ";")
        CONN_STRING_REMOTA = CONN_REMOTA.ConnectionString
        Try
            CONN_REMOTA.Open()
            vConected = True
        Catch ex As OdbcException
            CargoEventoLogQuery("Conexion a BD Remota", "No se pudo conectar a BD Remota: " & inicioCentral.com_host & " - " & db, Err.Description)
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Takes its credentials from the inicioCentral fields and adds no PORT entry, so the port
    ''' comes from whatever the DSN or the driver supplies.
    ''' </summary>
    Public Sub AbrirConexion_RemotaXX()
        Dim strDSN, usuario, password, servername, db As String
        usuario = inicioCentral.com_host_usu
        password = inicioCentral.com_host_pas
        servername = inicioCentral.com_host
        db = inicioCentral.com_host_db
        strDSN = "sccprof"
        vConected = False
        CONN_REMOTA = New OdbcConnection("dsn=" & strDSN & ";uid=" & usuario & ";pwd=" & password & ";SERVER=" & servername & ";DATABASE=" & db & ";")
        CONN_STRING_REMOTA = CONN_REMOTA.ConnectionString
        Try
            CONN_REMOTA.Open()
            vConected = True
        Catch ex As OdbcException
            CargoEventoLogQuery("Conexion a BD Remota", "No se pudo conectar a BD Remota: " & inicioCentral.com_host & " - " & db, Err.Description)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' There is no null check, so calling this before any open method has assigned CONN_REMOTA
    ''' throws a NullReferenceException.
    ''' </summary>
    Public Sub CerrarConexion_Remota()
        Call CONN_REMOTA.Close()
    End Sub
    ''' <summary>
    ''' Stages one product inside the caller's local transaction: it deletes any staging row for
    ''' prod_id and then inserts a new one, so this path keeps at most one row per product. tran
    ''' must belong to CONN, because the command runs on that connection.
    ''' </summary>
    Public Sub Agrego_Producto_Actualizacion(ByVal vProdID As String, ByVal vProdDesc As String, ByVal vStock As Double, ByVal unTipo As String, ByVal tran As OdbcTransaction, ByVal vCodAlt As String)
        Dim unaTransaccion As New OdbcCommand
        Dim vPrecio1 As Double
        Dim codrem1, codrem2, codrem3 As String
        ' The price is read through the same transaction, so it reflects changes the caller has
        ' made but not yet committed.
        vPrecio1 = Recupero_PRECIO_PRODUCTO(vProdID, tran)
        unaTransaccion.Connection = CONN
        unaTransaccion.Transaction = tran

        unaTransaccion.CommandText = " DELETE FROM actualizacion_remota WHERE prod_id = ?  "
        ' If(x, "") turns Nothing into an empty string, so the parameter is never bound as null.
        unaTransaccion.Parameters.Add("prod_id", If(vProdID, ""))
        unaTransaccion.ExecuteNonQuery()

        codrem1 = Recupero_Producto_CodRemoto(vProdID, "codrem1", tran)
        codrem2 = Recupero_Producto_CodRemoto(vProdID, "codrem2", tran)
        codrem3 = Recupero_Producto_CodRemoto(vProdID, "codrem3", tran)

        ' ODBC binds ? markers by position, in the order the parameters were added. The delete's
        ' parameter must therefore be cleared, and the Add calls below must follow the column list
        ' exactly.
        unaTransaccion.Parameters.Clear()
        unaTransaccion.CommandText = " INSERT INTO actualizacion_remota (prod_id, prod_desc, prod_pre1, prod_cant, tipo_act, cod_alt,cat1,cat2,cat3)  " & _
        " VALUES (?,?,?,?,?,?,?,?,?) "
        unaTransaccion.Parameters.Add("prod_id", If(vProdID, ""))
        unaTransaccion.Parameters.Add("prod_desc", If(vProdDesc, ""))
        unaTransaccion.Parameters.Add("prod_pre1", If(Convertir(vPrecio1), ""))
        ' CStr follows the current culture, so a stock of 2.5 becomes "2,5" where the decimal
        ' separator is a comma.
        unaTransaccion.Parameters.Add("prod_cant", CStr(vStock))
        unaTransaccion.Parameters.Add("tipo_act", If(unTipo, ""))
        unaTransaccion.Parameters.Add("cod_alt", If(vCodAlt, ""))
        unaTransaccion.Parameters.Add("cat1", If(codrem1, ""))
        unaTransaccion.Parameters.Add("cat2", If(codrem2, ""))
        unaTransaccion.Parameters.Add("cat3", If(codrem3, ""))

        unaTransaccion.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Fill opens and closes its own connection from CONN_STRING_REMOTA. The loop keeps the last
    ''' row's name, so the function returns "" when there is no row, and the last name when several
    ''' rows share the products_id.
    ''' </summary>
    Public Function Recupero_Descripcion_REMOTA(ByVal vCod As String) As String
        Dim strConsulta As String = "SELECT products_name from products_description WHERE products_id = ?  "
        vDataTable.Clear()
        Dim COMM = New System.Data.Odbc.OdbcDataAdapter(strConsulta, CONN_STRING_REMOTA)
        COMM.SelectCommand.Parameters.AddWithValue("products_id", If(vCod, ""))
        COMM.Fill(vDataTable)

        Dim vDesc As String = ""
        For Each fila As DataRow In vDataTable.Rows
            ' Item returns an Object, so a DBNull name fails the implicit conversion to String.
            vDesc = fila.Item("products_name")
        Next

        Recupero_Descripcion_REMOTA = vDesc
    End Function

    ''' <summary>
    ''' Rebuilds the staging table from every local product that has an alternative code. The delete
    ''' runs outside the Try, so its errors reach the caller, and because there is no transaction, a
    ''' failed insert leaves the table empty.
    ''' </summary>
    Public Sub Inicializo_Tabla_Actualizacion_Remota()
        Dim unaTransaccion As New OdbcCommand
        Dim strOBS As String = ""
        unaTransaccion.Connection = CONN
        Call Elimino_Productos_Tabla_Actualizacion()
        Try
            ' A missing rubro or subrubro becomes 0. Llenar_Datos_Actualizar and the send both
            ' treat cat values of 0 as "no category". Products with an empty prod_cod_alternativo
            ' are left out, because that code becomes the remote products_id.
            unaTransaccion.CommandText = " INSERT INTO actualizacion_remota (prod_id,prod_desc,prod_pre1,prod_cant,tipo_act, fecha, cod_alt, cat1,cat2,cat3)  SELECT prod_id,prod_descrip, prod_pre1, prod_stock_act,'UPDATE',now(),prod_cod_alternativo, " & _
            " IF(r.cod_remoto is null,0,r.cod_remoto),IF(r2.cod_remoto is null,0,r2.cod_remoto), IF(r3.cod_remoto is null,0,r3.cod_remoto)  " & _
            " FROM productos p  LEFT JOIN rubros r ON p.rubro_id=r.id  LEFT JOIN subrubros r2 ON p.subrubro_id=r2.id  LEFT JOIN subrubros3 r3 ON p.subrubro3_id=r3.id  " & _
            " WHERE prod_cod_alternativo <> ''  "
            unaTransaccion.ExecuteNonQuery()
            CargoEventoLog("Inicializacion Tabla Remota", "Se inicializa la tabla actualizacion remota, eliminando e insertando todos los items. " & inicioCentral.com_host & " - " & inicioCentral.com_host_db)
        Catch ex As Exception
            ' Every failure here, including errors from this local insert, is shown and then
            ' logged under the remote-connection heading.
            MsgBox(Err.Description)
            CargoEventoLogQuery("Conexion a BD Remota", "No se pudo conectar a BD Remota: " & inicioCentral.com_host & " - " & inicioCentral.com_host_db, Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the text only from the inicioCentral fields and never checks vConected, so it reads
    ''' "Conectado" even when no connection is open.
    ''' </summary>
    Public Function DatosDeConexion_Remota() As String
        DatosDeConexion_Remota = "Conectado a " & inicioCentral.com_host & " / " & inicioCentral.com_host_db & " / Host: " & inicioCentral.com_host
    End Function
    ''' <summary>
    ''' Reads the local staging table through CONN_STRING. With no product selected, rows with a
    ''' zero price or a zero cat1 are left out. Example: rows A (price 0, cat1 5), B (10, 0) and C
    ''' (0, 0) are all skipped, while TotalErroresPrecio and TotalErroresRubro count 2 each, 4 in
    ''' total, because C is counted twice.
    ''' </summary>
    Public Sub Llenar_Datos_Actualizar()
        Dim strConsulta As String = ""
        Dim strConsultas As String
        If vProductoID = "" Then
            strConsultas = "SELECT * from actualizacion_remota WHERE  prod_pre1<>0 and cat1<>0  " '  Uso esto para no actualizar los productos en los que no se eligieron las categorias para publicar en caracteristicas
        Else
            ' The single-product query applies no price or category filter, so that product is
            ' sent even when its price or cat1 is 0.
            strConsultas = "SELECT * from actualizacion_remota WHERE prod_id = ? "
        End If

        vDataTable.Clear()
        Dim COMM = New System.Data.Odbc.OdbcDataAdapter(strConsultas, CONN_STRING)
        If vProductoID <> "" Then
            COMM.SelectCommand.Parameters.AddWithValue("prod_id", vProductoID)
        End If
        COMM.Fill(vDataTable)
    End Sub
    ''' <summary>
    ''' Does nothing unless the last open attempt succeeded. Each staged row is keyed by cod_alt,
    ''' which becomes the remote products_id. The row is updated or inserted, then its category link
    ''' is rewritten, all inside one transaction. Any error shows a message, logs it and attempts a
    ''' rollback.
    ''' </summary>
    Public Sub Enviar_Productos_OS_COMMERCE()
        Dim unaTransaccion As New OdbcCommand
        Dim tran As OdbcTransaction
        Dim vCantidadItems As Double = 0
        Dim codigoalternativo, unProdID As String
        codigoalternativo = ""
        unProdID = ""
        If Not vConected Then
            Exit Sub
        End If
        ' The staging rows are read before the transaction starts, through the separate local
        ' connection string, so the read is not part of the remote transaction.
        Call Llenar_Datos_Actualizar()
        unaTransaccion.Connection = CONN_REMOTA
        tran = CONN_REMOTA.BeginTransaction
        Try
            unaTransaccion.Connection = CONN_REMOTA
            unaTransaccion.Transaction = tran
            vCantidadItems = vDataTable.Rows.Count
            For Each fila As DataRow In vDataTable.Rows
                codigoalternativo = fila.Item("cod_alt")
                ' Existe_Producto runs inside the same transaction, so it sees products inserted
                ' earlier in this loop. A second staged row with the same cod_alt therefore takes
                ' the update branch.
                If Existe_Producto(codigoalternativo, tran) Then
                    unaTransaccion.Parameters.Clear()
                    unaTransaccion.CommandText = "UPDATE products " & _
                    " SET products_quantity=?," & _
                    " products_price=?," & _
                    " products_model=? " & _
                     "     WHERE products_id =? "
                    unaTransaccion.Parameters.Add("products_quantity", fila.Item("prod_cant"))
                    unaTransaccion.Parameters.Add("products_price", If(Convertir(fila.Item("prod_pre1")), ""))
                    ' products_model holds the local prod_id, which is how a remote row points
                    ' back to its local product.
                    unaTransaccion.Parameters.Add("products_model", fila.Item("prod_id"))
                    unaTransaccion.Parameters.Add("products_id", codigoalternativo)
                    unaTransaccion.ExecuteNonQuery()

                    unaTransaccion.Parameters.Clear()
                    ' The update has no language_id filter, so it renames every description row
                    ' for that products_id.
                    unaTransaccion.CommandText = "UPDATE products_description SET products_name= ? " & _
                    "WHERE products_id =? "
                    ' The name is cut to its first 64 characters. A 70-character description, for
                    ' example, loses its last 6.
                    unaTransaccion.Parameters.Add("products_name", Microsoft.VisualBasic.Left(fila.Item("prod_desc"), 64))
                    unaTransaccion.Parameters.Add("products_id", codigoalternativo)
                    unaTransaccion.ExecuteNonQuery()
                Else
                    unaTransaccion.Parameters.Clear()
                    ' New products get weight 0, status 1 and tax class 0, fixed in the SQL. The
                    ' date is sent as "yyyy-MM-dd HH:mm:ss" text on a 24-hour clock.
                    unaTransaccion.CommandText = "INSERT INTO products(products_id,products_quantity,products_price,products_date_added,products_weight, products_status, products_tax_class_id, products_model) " & _
                    "VALUES( ?,?,?,?,0,1,0,? ) "
                    unaTransaccion.Parameters.Add("products_id", codigoalternativo)
                    unaTransaccion.Parameters.Add("products_quantity", fila.Item("prod_cant"))
                    unaTransaccion.Parameters.Add("products_price", If(Convertir(fila.Item("prod_pre1")), ""))
                    unaTransaccion.Parameters.Add("products_date_added", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                    unaTransaccion.Parameters.Add("products_model", fila.Item("prod_id"))
                    unaTransaccion.ExecuteNonQuery()

                    unaTransaccion.Parameters.Clear()
                    unaTransaccion.CommandText = "INSERT INTO products_description(products_id,products_name,language_id) " & _
                                  "VALUES( ?,?,2) "
                    unaTransaccion.Parameters.Add("products_id", codigoalternativo)
                    unaTransaccion.Parameters.Add("products_name", Microsoft.VisualBasic.Left(fila.Item("prod_desc"), 64))
                    unaTransaccion.ExecuteNonQuery()
                End If
                'Hago perfil de producto
                If fila.Item("cat1") <> 0 Then
                    unaTransaccion.Parameters.Clear()
                    ' Each level deletes all of the product's links before inserting its own, so
                    ' only the last nonzero level survives. With cat1=5, cat2=12 and cat3=0 the
                    ' product ends linked only to 12. With cat1=5, cat2=0 and cat3=30 it ends
                    ' linked only to 30.
                    unaTransaccion.CommandText = "DELETE FROM products_to_categories WHERE products_id= ? "
                    unaTransaccion.Parameters.Add("products_id", codigoalternativo)
                    unaTransaccion.ExecuteNonQuery()
                    unaTransaccion.Parameters.Clear()
                    unaTransaccion.CommandText = "INSERT INTO products_to_categories(products_id,categories_id) " & _
                                  "VALUES (?,?)  "
                    unaTransaccion.Parameters.Add("products_id", codigoalternativo)
                    unaTransaccion.Parameters.Add("categories_id", fila.Item("cat1"))
                    unaTransaccion.ExecuteNonQuery()
                    'SUBRUBROS
                    If fila.Item("cat2") <> 0 Then
                        unaTransaccion.Parameters.Clear()
                        unaTransaccion.CommandText = "DELETE FROM products_to_categories WHERE products_id= ? "
                        unaTransaccion.Parameters.Add("products_id", codigoalternativo)
                        unaTransaccion.ExecuteNonQuery()
                        unaTransaccion.Parameters.Clear()
                        unaTransaccion.CommandText = "INSERT INTO products_to_categories(products_id,categories_id) " & _
                                      "VALUES (?,?)  "
                        unaTransaccion.Parameters.Add("products_id", codigoalternativo)
                        unaTransaccion.Parameters.Add("categories_id", fila.Item("cat2"))
                        unaTransaccion.ExecuteNonQuery()
                    End If
                    'SUBRUBROS 3
                    If fila.Item("cat3") <> 0 Then
                        unaTransaccion.Parameters.Clear()
                        unaTransaccion.CommandText = "DELETE FROM products_to_categories WHERE products_id= ? "
                        unaTransaccion.Parameters.Add("products_id", codigoalternativo)
                        unaTransaccion.ExecuteNonQuery()
                        unaTransaccion.Parameters.Clear()
                        unaTransaccion.CommandText = "INSERT INTO products_to_categories(products_id,categories_id) " & _
                                      "VALUES (?,?)  "
                        unaTransaccion.Parameters.Add("products_id", codigoalternativo)
                        unaTransaccion.Parameters.Add("categories_id", fila.Item("cat3"))
                        unaTransaccion.ExecuteNonQuery()
                    End If
                End If
            Next

            ' The in-memory rows are cleared before the commit. If the commit fails, the staging
            ' table still holds the rows, because it is only emptied afterwards.
            vDataTable.Clear()
            tran.Commit()
            ' The staging table is emptied only after the remote commit succeeds, and only when no
            ' single product is selected. If this delete throws, the Catch runs against an already
            ' committed transaction, and the rollback error it raises is swallowed.
            Elimino_Productos_Tabla_Actualizacion()

            ' The success entry is logged after Commit. A commit failure goes to the Catch, which
            ' logs a failure.
            CargoEventoLog("Actualizacion osCommerce", "Se conecto y transfirieron los datos exitosamente " & vCantidadItems.ToString & " items | " & inicioCentral.com_host & " - " & inicioCentral.com_host_db)
        Catch
            ' A bare Catch has no exception variable, so Err.Description supplies the message.
            MsgBox(Err.Description)
            CargoEventoLogQuery("Conexion a BD Remota", "No se pudo conectar a BD Remota: " & inicioCentral.com_host & " - " & inicioCentral.com_host_db, Err.Description)
            Try
                tran.Rollback()
            Catch
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' When a product is selected, nothing is deleted, so that product's staging row stays for the
    ''' next run.
    ''' </summary>
    Public Sub Elimino_Productos_Tabla_Actualizacion()
        Dim unaTransaccion As New OdbcCommand
        unaTransaccion.Connection = CONN
        If vProductoID = "" Then
            unaTransaccion.CommandText = " DELETE FROM actualizacion_remota  "
            unaTransaccion.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' The command must carry tran, because an ODBC command on a connection with a pending local
    ''' transaction has to be enlisted in it. The reader is closed before returning, so the caller's
    ''' next command on the same connection does not find it still open.
    ''' </summary>
    Public Function Existe_Producto(ByVal unProdID As String, ByVal tran As OdbcTransaction) As Boolean
        Dim comando As OdbcCommand
        Dim unaConsulta As String
        Dim dr As OdbcDataReader
        unaConsulta = "SELECT products_id from products WHERE products_id  = ? "
        comando = New OdbcCommand(unaConsulta, CONN_REMOTA)
        comando.Transaction = tran
        comando.Parameters.Add("products_id", If(unProdID, ""))
        dr = comando.ExecuteReader
        If dr.Read Then
            Existe_Producto = True
        Else
            Existe_Producto = False
        End If
        dr.Close()
    End Function


    ''' <summary>
    ''' COUNT always returns one row. The Else branch would return 0, converted to "0" by the String
    ''' return type.
    ''' </summary>
    Public Function TotalProductosActualizar() As String
        Dim unaConsulta As String = "SELECT count(prod_id) FROM actualizacion_remota "
        Dim comando As OdbcCommand = New OdbcCommand(unaConsulta, CONN)
        Dim dr As OdbcDataReader
        dr = comando.ExecuteReader
        If dr.Read Then
            TotalProductosActualizar = dr.GetString(0)
        Else
            TotalProductosActualizar = 0
        End If
        dr.Close()
    End Function
    ''' <summary>
    ''' Counts the staged rows that Llenar_Datos_Actualizar skips for having no main category. It
    ''' counts rows, not distinct products.
    ''' </summary>
    Public Function TotalErroresRubro() As String
        Dim unaConsulta As String = "SELECT count(prod_id) FROM actualizacion_remota WHERE cat1=0 "
        Dim comando As OdbcCommand = New OdbcCommand(unaConsulta, CONN)
        Dim dr As OdbcDataReader
        dr = comando.ExecuteReader
        If dr.Read Then
            TotalErroresRubro = dr.GetString(0)
        Else
            TotalErroresRubro = 0
        End If
        dr.Close()
    End Function

    Public Function TotalErroresPrecio() As String
        Dim unaConsulta As String = "SELECT count(prod_id) FROM actualizacion_remota WHERE prod_pre1=0 "
        Dim comando As OdbcCommand = New OdbcCommand(unaConsulta, CONN)
        Dim dr As OdbcDataReader
        dr = comando.ExecuteReader
        If dr.Read Then
            TotalErroresPrecio = dr.GetString(0)
        Else
            TotalErroresPrecio = 0
        End If
        dr.Close()
    End Function

    ''' <summary>
    ''' Counts "PEDIDO (X)" orders that are still 'Inicial' and have not returned stock, with a
    ''' fecha_caduca before today. Today is sent as 'yyyy-MM-dd' text, so only the date part
    ''' matters, and the string result is implicitly converted to Double.
    ''' </summary>
    Public Function Cantidad_de_Registros_a_Caducar() As Double
        Dim unaConsulta As String = "SELECT count(numero) FROM view_ventas where fecha_caduca < '" & Format(Now, "yyyy-MM-dd") & "' and devol_stock='NO'   and fact_estado='Inicial' and fact_tipo='PEDIDO (X)'  "
        Dim comando As OdbcCommand = New OdbcCommand(unaConsulta, CONN)
        Dim dr As OdbcDataReader
        dr = comando.ExecuteReader
        If dr.Read Then
            Cantidad_de_Registros_a_Caducar = dr.GetString(0)
        Else
            Cantidad_de_Registros_a_Caducar = 0
        End If
        dr.Close()
    End Function

    ''' <summary>
    ''' Reads only the first row of conf_sistema. If the table is empty it returns "SI".
    ''' </summary>
    Public Function Proceso_Estado_Bloqueado() As String
        Dim unaConsulta As String = "SELECT proc_blq FROM conf_sistema  "
        Dim comando As OdbcCommand = New OdbcCommand(unaConsulta, CONN)
        Dim dr As OdbcDataReader
        dr = comando.ExecuteReader
        If dr.Read Then
            Proceso_Estado_Bloqueado = dr.GetString(0)
        Else
            Proceso_Estado_Bloqueado = "SI"
        End If
        dr.Close()
    End Function

    '**************************************'
    'Proceso de venta_directa_sobre tablas remotas'
    '**************************************'
    Public Sub INSERTAR_VENTA_EN_SERVIDOR_REMOTO(ByVal unaFACT_ID As Double)
        ' Copies one invoice's header, customer row and detail rows into the scc_obsabex tables
        ' with INSERT … SELECT on the local connection. All three copies run in one transaction.
        Dim strSQL As String = ""
        Dim unaTransaccion As New OdbcCommand
        Dim tran As OdbcTransaction
        Dim unaFACT As Double
        Dim unaConsulta As String = ""
        unaTransaccion.Connection = CONN
        ' The copy runs on the local connection into the scc_obsabex schema, so the header and
        ' all detail rows commit or roll back together.
        tran = CONN.BeginTransaction()
        Try
            unaTransaccion.Connection = CONN
            unaTransaccion.Transaction = tran
            '**************************************************************************************************************************************************
            unaConsulta = "INSERT INTO scc_obsabex.factura (ent_id, fact_fecha,fact_total,fact_subtotal,fact_items,fact_desc,fact_costo,fact_iva,fact_recargo,fact_fpago,fact_fpago_det,fact_cuotas,fact_envio,fact_estado,fact_responsable,fact_host, fact_ctacte, fact_tipo,fact_vendedor,fact_talonario, comision_vendedor, fact_obs,  negocio,postnet, tarjeta,combinado_efe,combinado_tar, iva0, iva10, iva21, iva27, pto_venta, ent_forma_stock)" & _
                          " SELECT ent_id, fact_fecha,fact_total,fact_subtotal,fact_items,fact_desc,fact_costo,fact_iva,fact_recargo,fact_fpago,fact_fpago_det,fact_cuotas,fact_envio,fact_estado,fact_responsable,fact_host, fact_ctacte, fact_tipo,fact_vendedor,fact_talonario, comision_vendedor, fact_obs,  negocio,postnet, tarjeta,combinado_efe,combinado_tar, iva0, iva10, iva21, iva27, pto_venta, ent_forma_stock FROM factura where fact_id = '" & unaFACT_ID & "' "
            ' The source fact_id is placed in the SQL as quoted text. A value of 1520, for
            ' example, becomes '1520'.
            unaTransaccion.CommandText = unaConsulta
            unaTransaccion.ExecuteNonQuery()
            ' LastInsertID must be read right after the header insert and before any other insert,
            ' because the customer and detail copies use it as their fact_id.
            unaFACT = LastInsertID(tran)

            '**************************************************************************************************************************************************
            unaConsulta = "INSERT INTO scc_obsabex.factura_cliente (fact_id, clie_id, clie_nomyape, clie_direccion, clie_telefono,clie_localidad,clie_iva,clie_cuit, clie_tipo_doc,clie_transport,clie_telefono2, clie_mail, clie_cp) " & _
                        "SELECT '" & unaFACT & "', clie_id, clie_nomyape, clie_direccion, clie_telefono,clie_localidad,clie_iva,clie_cuit, clie_tipo_doc,clie_transport,clie_telefono2, clie_mail, clie_cp FROM factura_cliente WHERE fact_id = '" & unaFACT_ID & "'  "
            ' unaFACT is a constant in the SELECT list, so every copied customer row points to the
            ' new header instead of the source invoice.
            unaTransaccion.CommandText = unaConsulta
            unaTransaccion.ExecuteNonQuery()
            '**************************************************************************************************************************************************

            '**************************************************************************************************************************************************
            unaConsulta = "INSERT INTO scc_obsabex.factura_detalle (fact_id, prod_id, prod_desc,prod_cant,prod_preciou,prod_preciou_sin_iva,prod_iva_xcant, prod_precos, iva,serv_tipo, serv_modelo, serv_serie, serv_obs, es_servicio ,rubro, marca, proveedor, vps_desc, unidad, prod_prov_id, subrubro,prod_att_id, att1, att1_desc, att2, att2_desc, vps_id) " & _
            "      SELECT '" & unaFACT & "', prod_id, prod_desc,prod_cant,prod_preciou,prod_preciou_sin_iva,prod_iva_xcant, prod_precos, iva,serv_tipo, serv_modelo, serv_serie, serv_obs, es_servicio ,rubro, marca, proveedor, vps_desc, unidad, prod_prov_id, subrubro,prod_att_id, att1, att1_desc, att2, att2_desc, vps_id FROM factura_detalle WHERE fact_id = '" & unaFACT_ID & "'  "
            ' Every detail line of the source invoice is copied. If it has none, the header and
            ' customer rows are still committed on their own.
            unaTransaccion.CommandText = unaConsulta
            unaTransaccion.ExecuteNonQuery()


            '*************************************************************************************************************************************************

            tran.Commit()
            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                ' The rollback has its own Try, so a failed rollback does not throw a second error
                ' after the first one has already been shown.
                tran.Rollback()
            Catch

            End Try
        End Try
    End Sub
End Module
