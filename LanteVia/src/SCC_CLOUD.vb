' Copies product rows in both directions between the local database reached through CONN and a
' remote database reached over ODBC with the credentials given to the constructor. Each direction
' selects the products whose fecha_ult_act is at or after the single moment stored in conf_remoto
' and loads them into the shared vDataTable. It then deletes and reinserts each of them by prod_id
' on the other side inside one transaction. Enviar_Productos_SCC_Cloud reads locally and writes
' remotely, and RECUPERAR_Productos_SCC_Cloud reads remotely and writes locally. After a commit,
' conf_remoto gets a fresh date from Fecha_Servidor, so the next run starts from that moment.
Imports System.Data.Odbc

Public Class SCC_CLOUD
    Private db As String
    Private user As String
    Private pass As String
    Private host As String
    Private port As String
    ''' <summary>
    ''' Replaced by every Probar or Abrir call. AbrirConexionRemota, CerrarConexionRemota, the send
    ''' loop and GeneroDataTableRecuperados all use whichever connection was created last.
    ''' </summary>
    Private vConn As OdbcConnection
    ''' <summary>
    ''' Only ever holds "Conectado" or "Desconectado". It reflects the outcome of the last open or
    ''' close, not whether vConn is open right now.
    ''' </summary>
    Private estado As String = "Desconectado"
    ''' <summary>
    ''' Reused by both directions across runs. Each generator clears it before filling, because an
    ''' adapter Fill adds rows to those already present.
    ''' </summary>
    Private vDataTable As New DataTable

    ''' <summary>
    ''' Has no declared return type, so the caller receives the text of estado as an Object.
    ''' </summary>
    Public Function get_estado()
        Return estado
    End Function

    ''' <summary>
    ''' Only stores the five values. No connection is attempted until ProbarConexionRemota or
    ''' AbrirConexionRemota builds one from them.
    ''' </summary>
    Public Sub New(ByVal vdb As String, ByVal vuser As String, ByVal vpass As String, ByVal vhost As String, ByVal vport As String)
        'constructor
        db = vdb
        user = vuser
        pass = vpass
        host = vhost
        port = vport
    End Sub


    ''' <summary>
    ''' Opens a fresh connection, reports success in a message box, closes it and returns True. An
    ''' OdbcException is shown instead and gives False. estado is left unchanged either way, and
    ''' exceptions of other types are not caught here.
    ''' </summary>
    Public Function ProbarConexionRemota() As Boolean

        ' The DSN sccprof supplies the driver. The remaining keys are concatenated from the stored
        ' values exactly as given.
        Try
            'conectar a la base
            vConn = New OdbcConnection("dsn=sccprof;uid=" & user & ";pwd=" & pass &
               ";SERVER=" & host & ";DATABASE=" & db & ";PORT=" & port & ";")
            vConn.Open()
            MsgBox("Prueba de Configuracion de Conexion Remota: " _
                   & vbCrLf & vbCrLf & "Conexion Exitosa", MsgBoxStyle.Information, vsistema_nombre)
            vConn.Close()
            Return True

        Catch ex As OdbcException
            MsgBox("Error en la Conexion " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Return False
        Finally

        End Try

    End Function
    ''' <summary>
    ''' On success vConn stays open and estado becomes "Conectado". On an OdbcException the failure
    ''' is logged and estado becomes "Desconectado", but nothing is thrown, so a caller learns of
    ''' the failure only through estado or when it next uses vConn.
    ''' </summary>
    Public Sub AbrirConexionRemota()
        Try

            'conectar a la base
            vConn = New OdbcConnection("dsn=sccprof;uid=" & user & ";pwd=" & pass &
               ";SERVER=" & host & ";DATABASE=" & db & ";PORT=" & port & ";")
            vConn.Open()
            estado = "Conectado"


        Catch ex As OdbcException
            estado = "Desconectado"
            CargoEventoLogQuery("Conexion a BD Remota", "No se pudo conectar a BD Remota: " & inicioCentral.com_host & " - " & vdb, Err.Description)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' vConn must already exist from an earlier Probar or Abrir call. Both the success path and the
    ''' OdbcException path leave estado "Desconectado".
    ''' </summary>
    Public Sub CerrarConexionRemota()
        Try
            vConn.Close()
            estado = "Desconectado"
        Catch ex As OdbcException
            estado = "Desconectado"
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Fills vDataTable from the local database through CONN_STRING. The comparison is &gt;=, so a
    ''' product stamped at exactly the stored second is selected again on the next run.
    ''' </summary>
    Private Sub GeneroDataTable()
        Dim fecha_ult_act As Date = get_fecha_ult_act()

        'genero sql
        Dim vsqlString As String
        vsqlString = "SELECT * FROM productos WHERE fecha_ult_act >= '" & Format(fecha_ult_act, "yyyy-MM-dd HH:mm:ss") & "'  "
        vDataTable.Clear()

        Dim vDataAdapter As New System.Data.Odbc.OdbcDataAdapter(vsqlString, CONN_STRING)
        vDataAdapter.Fill(vDataTable)
    End Sub

    ''' <summary>
    ''' Names run p0, p1, p2 and so on from the current count, so the 52nd parameter of the insert
    ''' is p51. ODBC binds "?" markers by position, so the names only keep the parameters distinct.
    ''' Concatenating with "" turns the value into text before it is bound.
    ''' </summary>
    Private Sub AgregarParametro(ByVal comm As OdbcCommand, ByVal valor As Object)
        comm.Parameters.Add(New OdbcParameter("p" & comm.Parameters.Count.ToString, valor & ""))
    End Sub

    ''' <summary>
    ''' The local changes are read before the remote connection is opened, so the local query runs
    ''' even when the remote side is unreachable. The Finally closes the remote connection on every
    ''' path through the Try.
    ''' </summary>
    Public Sub Enviar_Productos_SCC_Cloud()
        Dim comm As New OdbcCommand
        Dim trans As OdbcTransaction
        Dim recordCount As Double = 0
        Dim prod_id As String = ""
        Dim fecha_ult_act As Date

        Dim result As String = ""


        If estado = "Desonectado" Then
            Exit Sub

        End If

        GeneroDataTable()
        AbrirConexionRemota()
        ' The delete and the insert in the loop both run on the remote connection opened just
        ' above.
        comm.Connection = vConn


        Try
            ' All remote deletes and inserts of this run share one transaction, so an exception inside
            ' the loop rolls back every row sent so far. A failed open makes BeginTransaction throw,
            ' and the Catch below shows and logs it.
            trans = vConn.BeginTransaction
            ' One date is taken before the loop and bound as fecha_ult_act of every inserted
            ' remote row, so all rows sent in one run carry the same stamp.
            fecha_ult_act = Fecha_Servidor()

            comm.Transaction = trans
            ' Taken from the rows read, before any is sent, and used only in the success log.
            recordCount = vDataTable.Rows.Count

            For Each row As DataRow In vDataTable.Rows
                prod_id = row("prod_id")
                ' Parameters are cleared before each statement so that the DELETE receives only p0
                ' and the INSERT numbering starts again at p0.
                comm.Parameters.Clear()
                ' Deleting first and then inserting replaces the remote product whether or not it
                ' already existed there.
                comm.CommandText = "DELETE FROM productos WHERE prod_id = ? "
                AgregarParametro(comm, prod_id)
                comm.ExecuteNonQuery()
                comm.Parameters.Clear()


                ' This statement lists 52 columns with 52 markers. ODBC binds "?" by position
                ' only, so the parameters below must follow the marker order, with fecha_alta
                ' bound between usar_rentabilidad and talle_id. Adding a column needs its marker
                ' and its call at the same position.
                comm.CommandText = "INSERT INTO productos (prod_id, prod_descrip , prod_precos, iva_id ,prod_pre1,prod_pre2,prod_pre3, prod_alerta_on, tiene_subprod, prod_oferta, costo_prov, tp1, tp2, tp3, " & _
                                                      "                                             prod_rent1, prod_rent2, prod_rent3, prod_stock_act, prod_stock_cri, prod_stock_ped, rubro_id, marca_id, prod_balanza, tipo_id, cant_ponderada, " & _
                                                      "                                             prod_cod_alternativo, prod_ubicacion, prov_id, prod_habilitado,prod_observaciones, prod_alerta, prod_precio_manual, usar_rentabilidad, fecha_alta, " & _
                                                      "                                             talle_id,color_id, envio_web, subrubro_id,subrubro3_id, mon_id, es_matprim, es_produccion, " & _
                                                      "                                             prod_pre4,prod_rent4, prod_pre5,prod_rent5, unidad_id,es_servicio, prod_impint,costo_flete, fecha_ult_act,vps_id) " & _
                                                      "                                  VALUES    (? ,? , ?, ? ,?,?,?, " & _
                                                      "                                             ?,  ?,  ?, ?, ?, ?, ?,  " & _
                                                      "                                             ?, ?, ?, ?, ?, ?, ?, ?, " & _
                                                      "                                             ?,  ?, ?, " & _
                                                      "                                             ?, ?, ?, " & _
                                                      "                                             ?,?, ?, ?, ?, ?, " & _
                                                      "                                             ?,?, ?, ?,?, ?,  ?,  ?, " & _
                                                      "                                             ?,?, ?,?, ?," & _
                                                      "?,?,?, ? ,?)"
                AgregarParametro(comm, prod_id)
                AgregarParametro(comm, row("prod_descrip"))
                AgregarParametro(comm, row("prod_precos"))
                AgregarParametro(comm, row("iva_id"))
                AgregarParametro(comm, row("prod_pre1"))
                AgregarParametro(comm, row("prod_pre2"))
                AgregarParametro(comm, row("prod_pre3"))
                AgregarParametro(comm, row("prod_alerta_on"))
                AgregarParametro(comm, row("tiene_subprod"))
                AgregarParametro(comm, row("prod_oferta"))
                AgregarParametro(comm, row("costo_prov"))
                AgregarParametro(comm, row("tp1"))
                AgregarParametro(comm, row("tp2"))
                AgregarParametro(comm, row("tp3"))
                AgregarParametro(comm, row("prod_rent1"))
                AgregarParametro(comm, row("prod_rent2"))
                AgregarParametro(comm, row("prod_rent3"))
                AgregarParametro(comm, row("prod_stock_act"))
                AgregarParametro(comm, row("prod_stock_cri"))
                AgregarParametro(comm, row("prod_stock_ped"))
                AgregarParametro(comm, row("rubro_id"))
                AgregarParametro(comm, row("marca_id"))
                AgregarParametro(comm, row("prod_balanza"))
                AgregarParametro(comm, row("tipo_id"))
                AgregarParametro(comm, row("cant_ponderada"))
                AgregarParametro(comm, row("prod_cod_alternativo"))
                AgregarParametro(comm, row("prod_ubicacion"))
                AgregarParametro(comm, row("prov_id"))
                AgregarParametro(comm, row("prod_habilitado"))
                AgregarParametro(comm, row("prod_observaciones"))
                AgregarParametro(comm, row("prod_alerta"))
                AgregarParametro(comm, row("prod_precio_manual"))
                AgregarParametro(comm, row("usar_rentabilidad"))
                ' fecha_alta is added directly rather than through AgregarParametro, so it is
                ' bound with the row's own value instead of being turned into text.
                comm.Parameters.Add(New OdbcParameter("p" & comm.Parameters.Count.ToString, row("fecha_alta")))
                AgregarParametro(comm, row("talle_id"))
                AgregarParametro(comm, row("color_id"))
                AgregarParametro(comm, row("envio_web"))
                AgregarParametro(comm, row("subrubro_id"))
                AgregarParametro(comm, row("subrubro3_id"))
                AgregarParametro(comm, row("mon_id"))
                AgregarParametro(comm, row("es_matprim"))
                AgregarParametro(comm, row("es_produccion"))
                AgregarParametro(comm, row("prod_pre4"))
                AgregarParametro(comm, row("prod_rent4"))
                AgregarParametro(comm, row("prod_pre5"))
                AgregarParametro(comm, row("prod_rent5"))
                AgregarParametro(comm, row("unidad_id"))
                AgregarParametro(comm, row("es_servicio"))
                AgregarParametro(comm, row("prod_impint"))
                AgregarParametro(comm, row("costo_flete"))
                AgregarParametro(comm, Format(fecha_ult_act, "yyyy-MM-dd  HH:mm:ss"))
                ' vps_id always receives inicioCentral.com_empcodigo, never a value from the row.
                AgregarParametro(comm, inicioCentral.com_empcodigo)
                comm.ExecuteNonQuery()
                ' Runs on the local CONN with no transaction, separately from the remote
                ' transaction. It reads its own fresh date, so the local stamp can differ from the
                ' one just sent.
                Set_fecha_ult_act_to_product(prod_id)

            Next

            ' Leaves the shared table empty once every row has been sent.
            vDataTable.Clear()

            trans.Commit()

            ' Set_fecha_ult_act catches its own errors and shows them, so a failure there does not
            ' reach the Catch below.
            Set_fecha_ult_act()
            ' recordCount is the number of rows read, which equals the number sent, because any
            ' failure in the loop jumps to the Catch.
            CargoEventoLog("Envio de Productos a SCC Cloud", "Se enviaron  " & recordCount.ToString & " items | " &
                          inicioCentral.com_host & " - " & inicioCentral.com_host_db)

        Catch ex As Exception
            ' Catches every exception type. The error is shown and logged, and then the remote
            ' transaction is rolled back.
            MsgBox(Err.Description)
            CargoEventoLogQuery("Conexion a SCC Cloud", "No se pudo conectar a SCC Cloud: " & inicioCentral.com_host & " - " & inicioCentral.com_host_db, Err.Description)
            ' trans is Nothing when BeginTransaction itself failed. The inner Try swallows the
            ' resulting error so that the Finally can still run.
            Try
                trans.Rollback()
            Catch
            End Try

        Finally
            CerrarConexionRemota()
        End Try
    End Sub


    ''' <summary>
    ''' Stamps one local product with a fresh date from Fecha_Servidor(tran). tran is Nothing when
    ''' sending and is the local transaction when recovering. The date is written into the SQL text,
    ''' and only prod_id is bound. Errors are shown and swallowed, so the caller's loop continues
    ''' and its transaction is not rolled back because of them.
    ''' </summary>
    Private Sub Set_fecha_ult_act_to_product(ByVal codigProducto As Object, Optional ByVal tran As OdbcTransaction = Nothing)
        Dim comm As New OdbcCommand
        comm.Connection = CONN
        ' The recovery passes its transaction on CONN, which every command on CONN must join.
        comm.Transaction = tran
        Dim fecha_ult_act As Date = Fecha_Servidor(tran)
        Try

            comm.CommandText = "UPDATE productos SET fecha_ult_act ='" & Format(fecha_ult_act, "yyyy-MM-dd  HH:mm:ss") & "' where prod_id = ?  "
            AgregarParametro(comm, codigProducto)
            comm.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Has no WHERE, so every row of conf_remoto gets the new date. This is the moment
    ''' get_fecha_ult_act returns on the next run, so it decides which products both directions
    ''' select next time. Errors are shown and swallowed.
    ''' </summary>
    Private Sub Set_fecha_ult_act()
        Dim comm As New OdbcCommand
        comm.Connection = CONN
        Dim fecha_ult_act As Date = Fecha_Servidor()
        Try

            comm.CommandText = "UPDATE conf_remoto SET fec_ult_act='" & Format(fecha_ult_act, "yyyy-MM-dd  HH:mm:ss") & "'  "
            comm.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' ExecuteScalar returns the first column of the first row of conf_remoto, read through CONN.
    ''' When the table has no rows it returns Nothing, which converts to the default Date value, so
    ''' the later query selects products from the earliest possible date.
    ''' </summary>
    Public Function get_fecha_ult_act() As Date
        Dim sql As String
        Dim ultima As String = " "

        sql = "SELECT fec_ult_act FROM conf_remoto "
        Dim Comando As New OdbcCommand(sql, CONN)
        Dim vFec_Ult_Act As Date = Comando.ExecuteScalar()
        Return vFec_Ult_Act
    End Function

    ''' <summary>
    ''' Fills vDataTable from the remote database, selecting products stamped at or after the moment
    ''' stored locally in conf_remoto. The remote connection is opened only to read back its
    ''' connection string. The adapter opens its own connection from that string with the password
    ''' added, and vConn is closed in the Finally even when Fill throws.
    ''' </summary>
    Private Sub GeneroDataTableRecuperados()
        Dim fecha_ult_act As Date = get_fecha_ult_act()

        'genero conexion string para abrir recuperados. NUNCA MODIFICAR PWD y DB
        Dim vConnString As String
        AbrirConexionRemota()
        vConnString = vConn.ConnectionString & "pwd=" & pass

        'genero sql
        Dim vsqlString As String
        vsqlString = "SELECT * FROM productos WHERE fecha_ult_act >= '" & Format(fecha_ult_act, "yyyy-MM-dd HH:mm:ss") & "'  "
        ' Cleared before the fill so rows left from an earlier send or recovery are not inserted
        ' twice.
        vDataTable.Clear()

        Try
            Dim vDataAdapter As New System.Data.Odbc.OdbcDataAdapter(vsqlString, vConnString)
            vDataAdapter.Fill(vDataTable)
        Finally
            CerrarConexionRemota()
        End Try
    End Sub


    ''' <summary>
    ''' The status check and Fecha_Servidor run before the Try, so an exception from that date call
    ''' reaches the caller without being shown or logged.
    ''' </summary>
    Public Sub RECUPERAR_Productos_SCC_Cloud()

        Dim comm As New OdbcCommand
        Dim trans As OdbcTransaction
        Dim recordCount As Double = 0
        Dim prod_id As String = ""
        Dim fecha_ult_act As Date

        Dim result As String = ""


        If estado = "Desonectado" Then
            Exit Sub

        End If
        ' One date for every row inserted locally in this run. Each of these stamps is then
        ' overwritten inside the loop.
        fecha_ult_act = Fecha_Servidor()

        ' The local connection. The transaction opened inside the Try belongs to it, and every
        ' command on it must join that transaction.
        comm.Connection = CONN

        Try
            GeneroDataTableRecuperados()
            ' All local deletes and inserts of this run share one transaction, so an exception inside
            ' the loop rolls back every row recovered so far and no product is left deleted.
            trans = CONN.BeginTransaction
            comm.Transaction = trans

            ' The number of rows read from the remote side, used only in the success log.
            recordCount = vDataTable.Rows.Count

            For Each row As DataRow In vDataTable.Rows
                prod_id = row("prod_id")
                comm.Parameters.Clear()
                ' Deleting before inserting replaces the local product whether or not it already
                ' existed locally.
                comm.CommandText = "DELETE FROM productos WHERE prod_id = ? "
                AgregarParametro(comm, prod_id)
                comm.ExecuteNonQuery()
                comm.Parameters.Clear()


                ' This must stay the same as the statement in Enviar_Productos_SCC_Cloud: 52
                ' columns, 52 markers, with fecha_alta bound in place. The parameters below
                ' follow the marker order.
                comm.CommandText = "INSERT INTO productos (prod_id, prod_descrip , prod_precos, iva_id ,prod_pre1,prod_pre2,prod_pre3, prod_alerta_on, tiene_subprod, prod_oferta, costo_prov, tp1, tp2, tp3, " & _
                                                      "                                             prod_rent1, prod_rent2, prod_rent3, prod_stock_act, prod_stock_cri, prod_stock_ped, rubro_id, marca_id, prod_balanza, tipo_id, cant_ponderada, " & _
                                                      "                                             prod_cod_alternativo, prod_ubicacion, prov_id, prod_habilitado,prod_observaciones, prod_alerta, prod_precio_manual, usar_rentabilidad, fecha_alta, " & _
                                                      "                                             talle_id,color_id, envio_web, subrubro_id,subrubro3_id, mon_id, es_matprim, es_produccion, " & _
                                                      "                                             prod_pre4,prod_rent4, prod_pre5,prod_rent5, unidad_id,es_servicio, prod_impint,costo_flete, fecha_ult_act,vps_id) " & _
                                                      "                                  VALUES    (? ,? , ?, ? ,?,?,?, " & _
                                                      "                                             ?,  ?,  ?, ?, ?, ?, ?,  " & _
                                                      "                                             ?, ?, ?, ?, ?, ?, ?, ?, " & _
                                                      "                                             ?,  ?, ?, " & _
                                                      "                                             ?, ?, ?, " & _
                                                      "                                             ?,?, ?, ?, ?, ?, " & _
                                                      "                                             ?,?, ?, ?,?, ?,  ?,  ?, " & _
                                                      "                                             ?,?, ?,?, ?," & _
                                                      "?,?,?, ? ,?)"
                AgregarParametro(comm, prod_id)
                AgregarParametro(comm, row("prod_descrip"))
                AgregarParametro(comm, row("prod_precos"))
                AgregarParametro(comm, row("iva_id"))
                AgregarParametro(comm, row("prod_pre1"))
                AgregarParametro(comm, row("prod_pre2"))
                AgregarParametro(comm, row("prod_pre3"))
                AgregarParametro(comm, row("prod_alerta_on"))
                AgregarParametro(comm, row("tiene_subprod"))
                AgregarParametro(comm, row("prod_oferta"))
                AgregarParametro(comm, row("costo_prov"))
                AgregarParametro(comm, row("tp1"))
                AgregarParametro(comm, row("tp2"))
                AgregarParametro(comm, row("tp3"))
                AgregarParametro(comm, row("prod_rent1"))
                AgregarParametro(comm, row("prod_rent2"))
                AgregarParametro(comm, row("prod_rent3"))
                AgregarParametro(comm, row("prod_stock_act"))
                AgregarParametro(comm, row("prod_stock_cri"))
                AgregarParametro(comm, row("prod_stock_ped"))
                AgregarParametro(comm, row("rubro_id"))
                AgregarParametro(comm, row("marca_id"))
                AgregarParametro(comm, row("prod_balanza"))
                AgregarParametro(comm, row("tipo_id"))
                AgregarParametro(comm, row("cant_ponderada"))
                AgregarParametro(comm, row("prod_cod_alternativo"))
                AgregarParametro(comm, row("prod_ubicacion"))
                AgregarParametro(comm, row("prov_id"))
                AgregarParametro(comm, row("prod_habilitado"))
                AgregarParametro(comm, row("prod_observaciones"))
                AgregarParametro(comm, row("prod_alerta"))
                AgregarParametro(comm, row("prod_precio_manual"))
                AgregarParametro(comm, row("usar_rentabilidad"))
                comm.Parameters.Add(New OdbcParameter("p" & comm.Parameters.Count.ToString, row("fecha_alta")))
                AgregarParametro(comm, row("talle_id"))
                AgregarParametro(comm, row("color_id"))
                AgregarParametro(comm, row("envio_web"))
                AgregarParametro(comm, row("subrubro_id"))
                AgregarParametro(comm, row("subrubro3_id"))
                AgregarParametro(comm, row("mon_id"))
                AgregarParametro(comm, row("es_matprim"))
                AgregarParametro(comm, row("es_produccion"))
                AgregarParametro(comm, row("prod_pre4"))
                AgregarParametro(comm, row("prod_rent4"))
                AgregarParametro(comm, row("prod_pre5"))
                AgregarParametro(comm, row("prod_rent5"))
                AgregarParametro(comm, row("unidad_id"))
                AgregarParametro(comm, row("es_servicio"))
                AgregarParametro(comm, row("prod_impint"))
                AgregarParametro(comm, row("costo_flete"))
                AgregarParametro(comm, Format(fecha_ult_act, "yyyy-MM-dd  HH:mm:ss"))
                ' vps_id is set to inicioCentral.com_empcodigo, replacing whatever value the
                ' remote row carried.
                AgregarParametro(comm, inicioCentral.com_empcodigo)
                comm.ExecuteNonQuery()
                ' Passes trans so the update joins the pending local transaction. It writes a
                ' second fresh date over the stamp inserted just above, and its own errors do not
                ' stop the loop.
                Set_fecha_ult_act_to_product(prod_id, trans)

            Next

            ' Leaves the shared table empty once every recovered row has been written.
            vDataTable.Clear()

            ' As in Enviar_Productos_SCC_Cloud, the commit comes before the date and the log, which
            ' run on CONN outside the transaction.
            trans.Commit()

            Set_fecha_ult_act()

            ' Logged only after the commit and the conf_remoto update, with the count of rows read
            ' from the remote side.
            CargoEventoLog("Recepcion de productos SCC Cloud", "Se conecto y transfirieron los datos exitosamente " & recordCount.ToString & " items | " &
                          inicioCentral.com_host & " - " & inicioCentral.com_host_db)

        Catch ex As Exception
            ' The rollback comes first: CONN refuses the log insert below while the transaction is
            ' pending, and the recovered rows stay locked while the message is shown.
            Try
                trans.Rollback()
            Catch
            End Try
            ' Uses ex.Message, so the text shown matches the text logged below.
            MsgBox(ex.Message)
            CargoEventoLogQuery("Conexion a BD Remota", "No se pudo conectar a BD Remota: " & inicioCentral.com_host & " - " & inicioCentral.com_host_db, ex.Message)

        End Try
    End Sub

End Class
