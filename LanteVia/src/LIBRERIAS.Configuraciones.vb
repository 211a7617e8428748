' Loads per-entity configuration, fills combo boxes and looks up ids through the shared ODBC
' connection class_ConexionODBC.CONN. The loaders copy one row, filtered by vclass_login.ent_id,
' into fields on inicioCentral that other code reads later. Most methods here open a data reader
' on that shared connection and close it before returning, because the next command on the same
' connection needs it free. The list fillers bound through CONN_STRING instead let the adapter
' open and close its own connection. Error handling differs: some methods have none, some
' reconnect and return a default, and the transaction overloads close the reader and rethrow.
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.Text
Imports System.Security.Cryptography

Partial Module LIBRERIAS
#Region "Configuraciones"
    ''' <summary>
    ''' Only the first matching row is read. If the entity has no row, the inicioCentral fields keep
    ''' whatever they held before. Convert.ToString turns NULL text columns into empty strings, but
    ''' Convert.ToBoolean throws on NULL.
    ''' </summary>
    Sub RecuperoConf_Ventas()
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT * from conf_ventas  WHERE ent_id= ? "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        ' ODBC binds "?" placeholders by position, so the parameter name is ignored and only the
        ' order of Add calls matters.
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@ent_id", vclass_login.ent_id))
        rs = cmd.ExecuteReader()

        If rs.Read Then

            inicioCentral.ven_tipo = Convert.ToString(rs.Item("ven_tipo"))
            inicioCentral.ven_entrega = Convert.ToString(rs.Item("ven_entrega"))
            inicioCentral.ven_imp_ped = Convert.ToBoolean(rs.Item("ven_imp_ped"))
            inicioCentral.ven_imp_pre = Convert.ToBoolean(rs.Item("ven_imp_pre"))
            inicioCentral.ven_imp_fac = Convert.ToBoolean(rs.Item("ven_imp_fac"))
            inicioCentral.ven_conserva_lista = Convert.ToBoolean(rs.Item("ven_conserva_listas"))
            inicioCentral.ven_lista1 = Convert.ToString(rs.Item("ven_lista1"))
            inicioCentral.ven_lista2 = Convert.ToString(rs.Item("ven_lista2"))
            inicioCentral.ven_lista3 = Convert.ToString(rs.Item("ven_lista3"))
            inicioCentral.ven_lista4 = Convert.ToString(rs.Item("ven_lista4"))
            inicioCentral.ven_lista5 = Convert.ToString(rs.Item("ven_lista5"))
            inicioCentral.ven_act_pre = Convert.ToBoolean(rs.Item("ven_act_pre"))
            inicioCentral.ven_est_def = Convert.ToString(rs.Item("ven_est_def"))
            inicioCentral.ven_est_dev = Convert.ToString(rs.Item("ven_est_dev"))
            inicioCentral.ven_dias_cad = Convert.ToString(rs.Item("ven_dias_cad"))
            inicioCentral.ven_clie_ctacte = Convert.ToString(rs.Item("ven_clie_ctacte"))
            inicioCentral.cant_boton_def = Convert.ToString(rs.Item("cant_boton_def"))
            inicioCentral.tven_recargo = Convert.ToString(rs.Item("tven_recargo"))
            inicioCentral.tven_lprec = Convert.ToString(rs.Item("tven_lprec"))
            inicioCentral.unifico_prod_venta = Convert.ToString(rs.Item("unifica_prods"))
            inicioCentral.ven_bus_stock_posit = Convert.ToString(rs.Item("ven_bus_stock_posit"))
            inicioCentral.init_venta_forma = Convert.ToString(rs.Item("init_venta_forma"))
        End If
        ' Closes the reader so the shared connection can run the next command.
        rs.Close()

    End Sub
    ''' <summary>
    ''' Copies the first config_tickets row for the current entity into the ticket, label and format
    ''' fields of inicioCentral, and leaves them unchanged when there is no row.
    ''' </summary>
    Sub RecuperoConf_Etiquetas()
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT * from config_tickets WHERE ent_id= ?  "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@ent_id", vclass_login.ent_id))
        rs = cmd.ExecuteReader()
        If rs.Read Then

            ' These four values are read by column position from SELECT *, so they depend on the
            ' table's column order, unlike the fields below, which are read by name.
            inicioCentral.ctic_imp_eti = rs.GetString(1)
            inicioCentral.ctic_enc_rem = rs.GetString(2)
            inicioCentral.ctic_def = rs.GetString(3)
            inicioCentral.rem_format = rs.GetString(4)
            inicioCentral.ctic_enc_tic = Convert.ToString(rs.Item("ctic_enc_tic"))
            inicioCentral.fac_format = Convert.ToString(rs.Item("fac_format"))
            inicioCentral.ctic_pie_tic = Convert.ToString(rs.Item("ctic_pie_tic"))
            inicioCentral.ctic_balanza = Convert.ToString(rs.Item("ctic_balanza"))
            inicioCentral.ttick_desc = Convert.ToString(rs.Item("ttick_desc"))
            inicioCentral.ttick_rec = Convert.ToString(rs.Item("ttick_rec"))
            inicioCentral.imp_um = Convert.ToString(rs.Item("imp_um"))

        End If
        rs.Close()



    End Sub
    ''' <summary>
    ''' Copies the remote-host and mail settings of the current entity into inicioCentral as
    ''' strings, including numeric columns such as conf_tiempo and tmail_port. A NULL column becomes
    ''' an empty string.
    ''' </summary>
    Sub RecuperoConf_REMOTA()
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String
        ''recupero hash
        sql = "SELECT * from conf_remoto WHERE ent_id= ? "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@ent_id", vclass_login.ent_id))
        rs = cmd.ExecuteReader()
        If rs.Read Then
            inicioCentral.BD_hash = Convert.ToString(rs.Item("conf_hash"))
            inicioCentral.BD_uso = Convert.ToString(rs.Item("conf_uso"))
            inicioCentral.BD_host_url = Convert.ToString(rs.Item("conf_url"))
            inicioCentral.BD_host_pas = Convert.ToString(rs.Item("conf_pass"))
            inicioCentral.BD_host_usu = Convert.ToString(rs.Item("conf_user"))
            inicioCentral.BD_tiempoMin = Convert.ToString(rs.Item("conf_tiempo"))
            inicioCentral.BD_confHostAct = Convert.ToString(rs.Item("conf_host_act"))
            inicioCentral.vmail_host = Convert.ToString(rs.Item("tmail_host"))
            inicioCentral.vmail_from = Convert.ToString(rs.Item("tmail_from"))
            inicioCentral.vmail_pas = Convert.ToString(rs.Item("tmail_pas"))
            inicioCentral.vmail_user = Convert.ToString(rs.Item("tmail_user"))
            inicioCentral.vmail_port = Convert.ToString(rs.Item("tmail_port"))
            inicioCentral.vmail_cc = Convert.ToString(rs.Item("tmail_cc"))
            inicioCentral.vmail_cuerpo = Convert.ToString(rs.Item("tmail_cuerpo"))
            inicioCentral.vmail_firma = Convert.ToString(rs.Item("tmail_firma"))

        End If
        rs.Close()

    End Sub

    ''' <summary>
    ''' This query does not filter by entity. It reads the single modulos_scc row named 'licencias'
    ''' and sets SCC_LICENCIAS_HAB from it.
    ''' </summary>
    Sub RecuperoConf_LICENCIA()
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String
        ''recupero hash

        sql = "SELECT  CAST(password(mod_code) AS CHAR) as mod_code from modulos_scc WHERE mod_name = 'licencias' "
        ' MySQL's password() is applied to mod_code in the query, so only that digest, cast to
        ' text, reaches the client and is compared below.
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        rs = cmd.ExecuteReader()
        If rs.Read Then
            ' The four comparisons are independent and at most one can match. With no match or no
            ' row, SCC_LICENCIAS_HAB keeps its previous value.
            If Convert.ToString(rs.Item("mod_code")) = "*581B5573DBC9111CD02CB694895977C37917A782" Then
                inicioCentral.SCC_LICENCIAS_HAB = 4
            End If
            If Convert.ToString(rs.Item("mod_code")) = "*7D3C10E16B7D67B855FF76C719DE74CE2E180A3F" Then
                inicioCentral.SCC_LICENCIAS_HAB = 5
            End If
            If Convert.ToString(rs.Item("mod_code")) = "*55E2554F6A3A83B01BEE325AFB25266A1D196BB3" Then
                inicioCentral.SCC_LICENCIAS_HAB = 6
            End If
            If Convert.ToString(rs.Item("mod_code")) = "*ED88CC0725B31E1987FF9210324D27B3B900B417" Then
                inicioCentral.SCC_LICENCIAS_HAB = 7
            End If

        End If
        rs.Close()

    End Sub
    ''' <summary>
    ''' Decides whether a cash register is open for the current entity, stores "ABIERTA" or
    ''' "CERRADA" in inicioCentral.caja_estado, and then runs the menu check. It is the only method
    ''' here that reopens the connection when it finds it closed.
    ''' </summary>
    Sub RecuperoConf_Caja()
        If class_ConexionODBC.CONN.State = ConnectionState.Closed Then
            class_ConexionODBC.CrearConexion()
        End If

        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String
        Dim condCip As String = ""
        ''si es caja multiple verifica que la caja este disponible para este subnegocio
        If inicioCentral.sys_control_caja = "MULTIPLE" Then
            condCip = " AND negocio= ?  "
        Else
            condCip = ""
        End If
        ' With MULTIPLE control the SQL ends in "ent_id= ? AND negocio= ?", so it needs two
        ' parameters; otherwise it needs only the first.
        sql = "SELECT * from caja WHERE caja_estado='ABIERTA' AND ent_id= ?  " & condCip & ""
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@ent_id", vclass_login.ent_id))
        ' The negocio parameter is added after ent_id to match its position in the SQL text.
        If condCip <> "" Then
            cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@negocio", inicioCentral.sys_negocio))
        End If
        rs = cmd.ExecuteReader()
        ' Any open row at all counts as open; the number of open registers is not checked.
        If rs.Read Then
            inicioCentral.caja_estado = "ABIERTA"
        Else
            inicioCentral.caja_estado = "CERRADA"
        End If
        ' The reader is closed before ControloMenuAperturaCaja runs, and that call sees the
        ' caja_estado just set.
        rs.Close()
        ' verifica control de caja
        inicioCentral.ControloMenuAperturaCaja()

    End Sub

#End Region

    ''' <summary>
    ''' MySQL's last_insert_id() is kept per connection, so this must run on the same CONN right
    ''' after the INSERT whose generated id is wanted. MySQL returns 0 when that connection has made
    ''' no such insert.
    ''' </summary>
    Public Function LastInsertID() As Double
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT last_insert_id() "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        rs = cmd.ExecuteReader()
        If rs.Read Then
            ' The text value is implicitly converted to Double. If no row is read, the function
            ' returns 0.
            LastInsertID = rs.GetString(0)
        End If
        rs.Close()

    End Function
    ''' <summary>
    ''' Counts the MySQL server threads whose current database is the schema named in the query,
    ''' including this connection's own thread. Without the PROCESS privilege, MySQL lists only the
    ''' account's own threads.
    ''' </summary>
    Public Function Cantidad_Conexiones_Abiertas() As Double
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        ' COUNT without GROUP BY always returns one row, so the Else branch is reached only if
        ' Read fails.
        sql = "SELECT count(ID) FROM INFORMATION_SCHEMA.PROCESSLIST where db='sccprofesional' "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        rs = cmd.ExecuteReader()
        If rs.Read Then
            Cantidad_Conexiones_Abiertas = rs.GetString(0)
        Else
            Cantidad_Conexiones_Abiertas = 0
        End If
        rs.Close()

    End Function
    ''' <summary>
    ''' Same as the overload above, but it can run while a transaction is pending on CONN.
    ''' </summary>
    Public Function LastInsertID(ByVal tran As System.Data.Odbc.OdbcTransaction) As Double
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT last_insert_id() "

        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        ' ADO.NET refuses to run a command on a connection with a pending local transaction unless
        ' the command's Transaction is set to it.
        cmd.Transaction = tran
        rs = cmd.ExecuteReader()
        If rs.Read Then
            LastInsertID = rs.GetString(0)
        End If
        rs.Close()

    End Function

    Public Sub LlenoCombo_TipoSucesos(ByRef unCombo As ComboBox)
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT distinct log_tipo FROM logs WHERE ent_id= ? "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@ent_id", vclass_login.ent_id))
        rs = cmd.ExecuteReader()
        unCombo.Items.Clear()
        unCombo.Items.Add("TODOS")
        Do While rs.Read()
            unCombo.Items.Add(rs.GetString(0))
        Loop
        unCombo.SelectedIndex = 0
        rs.Close()
    End Sub

    ''' <summary>
    ''' The adapter is built from the connection string, so Fill opens and closes its own connection
    ''' and leaves the shared CONN untouched. Both DisplayMember and ValueMember are descrip, so
    ''' SelectedValue returns the text itself.
    ''' </summary>
    Public Sub LlenoCombo_LOCALIDADES(ByRef unCombo As ComboBox)
        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim sql As String
        sql = "SELECT descrip FROM localidades order by descrip "
        da = New Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
        dt = New DataTable
        da.Fill(dt)
        unCombo.DisplayMember = "descrip"
        unCombo.ValueMember = "descrip"
        unCombo.DataSource = dt
        ' If localidades is empty, setting SelectedIndex to 0 raises an exception, and this method
        ' has no handler.
        unCombo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Same pattern as LlenoCombo_LOCALIDADES, over clientes_cat. An empty table makes the
    ''' SelectedIndex assignment throw.
    ''' </summary>
    Public Sub LlenoCombo_CategoriasClientes(ByRef unCombo As ComboBox)
        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim sql As String
        sql = "SELECT descrip FROM clientes_cat order by descrip "
        da = New Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
        dt = New DataTable
        da.Fill(dt)
        unCombo.DisplayMember = "descrip"
        unCombo.ValueMember = "descrip"
        unCombo.DataSource = dt
        unCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Items are plain strings, so item i+1 is row i because "SIN ESPECIFICAR" is placed first. No
    ''' item is selected here.
    ''' </summary>
    Public Sub LlenoCombo_SUBRUBROS(ByRef unCombo As ComboBox, vrub_id As Integer)
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT descrip,id FROM subrubros where rubro_id= '" & vrub_id & "' order by descrip "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        rs = cmd.ExecuteReader()
        unCombo.Items.Clear()
        unCombo.Items.Add("SIN ESPECIFICAR")
        Do While rs.Read()

            unCombo.Items.Add(rs.GetString(0))
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Fills the combo with connection names in id order. On any error it closes the reader if one
    ''' was opened and shows the error text instead of reconnecting.
    ''' </summary>
    Public Sub LlenoCombo_CONEXIONES(ByRef unCombo As ComboBox)
        On Error GoTo CASO_ERROR
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT name FROM conexiones  order by id "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        rs = cmd.ExecuteReader()
        unCombo.Items.Clear()
        Do While rs.Read()

            unCombo.Items.Add(rs.GetString(0))
        Loop
        ' With no rows, this assignment raises an error, and control jumps to the handler below.
        unCombo.SelectedIndex = 0

        rs.Close()
        Exit Sub
CASO_ERROR:
        ' rs is still Nothing if the failure happened before ExecuteReader returned.
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        MsgBox("Se produjo el siguiente error: " & Err.Description, MsgBoxStyle.Critical, vsistema_nombre)
    End Sub


    ''' <summary>
    ''' Same as LlenoCombo_SUBRUBROS, but for subrubros3 filtered by subrubro_id.
    ''' </summary>
    Public Sub LlenoCombo_SUBRUBROS3(ByRef unCombo As ComboBox, vrub2_id As Integer)
        On Error GoTo CASO_ERROR
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT descrip,id FROM subrubros3 where subrubro_id= '" & vrub2_id & "' order by descrip "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        rs = cmd.ExecuteReader()
        unCombo.Items.Clear()
        unCombo.Items.Add("SIN ESPECIFICAR")
        Do While rs.Read()

            unCombo.Items.Add(rs.GetString(0))
        Loop
        rs.Close()
        Exit Sub
CASO_ERROR:
        ' On error the connection is recreated and the method returns normally. The combo keeps
        ' the items added before the failure.
        class_ConexionODBC.CrearConexion()
    End Sub

    ''' <summary>
    ''' Fills the combo with enabled supplier names and leaves "Sin Especificar" in the text box. On
    ''' error it reconnects silently.
    ''' </summary>
    Public Sub LlenoCombo_PROVEEDORES(ByRef unCombo As ComboBox)
        On Error GoTo CASO_ERROR
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        ' The first branch takes the current entity's enabled suppliers. The second adds enabled
        ' suppliers of any entity whose permisos is 'Solo Lectura' or 'Publico'. UNION drops
        ' duplicate names, so a supplier that appears in both branches is listed once.
        sql = "SELECT * FROM ( SELECT prov_razsoc FROM proveedores p INNER JOIN entidades e ON p.ent_id=e.ent_id WHERE 1= 1 AND prov_id <> 0 AND e.ent_id = ? AND prov_habilitado='SI' UNION SELECT prov_razsoc FROM proveedores p INNER JOIN entidades e ON p.ent_id=e.ent_id WHERE 1= 1 AND prov_id <> 0 AND permisos in ('Solo Lectura', 'Publico') AND prov_habilitado='SI' ) as foo"
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@ent_id", vclass_login.ent_id))
        rs = cmd.ExecuteReader()
        unCombo.Items.Clear()
        Do While rs.Read()
            unCombo.Items.Add(rs.GetString(0))
        Loop
        rs.Close()
        ' Text is set after filling, so the combo shows this value even when it is not one of the
        ' items.
        unCombo.Text = "Sin Especificar"
        Exit Sub
CASO_ERROR:
        class_ConexionODBC.CrearConexion()
    End Sub
    ''' <summary>
    ''' Binds enabled suppliers, except the "Sin Especificar" row, with the supplier id as
    ''' SelectedValue and "Seleccione" as the initial text.
    ''' </summary>
    Public Sub LlenoCombo_PROVEEDORES_SELECCIONE(ByRef unCombo As ComboBox)
        On Error GoTo CASO_ERROR
        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim sql As String
        ' A supplier "ALFA" with fantasia "AF" is shown as "ALFA (AF)"; with an empty fantasia it
        ' is shown as "ALFA". Under MySQL rules, a NULL fantasia makes the whole label NULL.
        sql = "SELECT concat(prov_razsoc,if(fantasia='','',concat(' (',fantasia,')'))) as prov_razsoc, prov_id FROM proveedores WHERE prov_habilitado='SI' and prov_razsoc <> 'Sin Especificar' order by prov_razsoc"
        da = New Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
        dt = New DataTable
        da.Fill(dt)
        unCombo.DisplayMember = "prov_razsoc"
        unCombo.ValueMember = "prov_id"
        unCombo.DataSource = dt
        unCombo.Text = "Seleccione"
        Exit Sub
CASO_ERROR:
        class_ConexionODBC.CrearConexion()
    End Sub
    ''' <summary>
    ''' The label is the client name plus its code, so a client "PEREZ JUAN" with id 42 is shown as
    ''' "PEREZ JUAN (Cod.42)", while SelectedValue gives 42.
    ''' </summary>
    Public Sub LlenoCombo_CLIENTES_SELECCIONE(ByRef unCombo As ComboBox)
        On Error GoTo CASO_ERROR
        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim sql As String
        ' The id is cast to a utf8 character value so that CONCAT joins text of one character set.
        sql = "SELECT concat(clie_nombres,' (Cod.',CAST(clie_id AS CHAR CHARACTER SET utf8),')') as clie_datos, clie_id FROM clientes WHERE clie_habilitado='SI' order by clie_nombres"
        da = New Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
        dt = New DataTable
        da.Fill(dt)
        unCombo.DisplayMember = "clie_datos"
        unCombo.ValueMember = "clie_id"
        unCombo.DataSource = dt
        unCombo.Text = "Seleccione"
        Exit Sub
CASO_ERROR:
        class_ConexionODBC.CrearConexion()
    End Sub
    ''' <summary>
    ''' Identical to LlenoCombo_CLIENTES_SELECCIONE except for the initial text.
    ''' </summary>
    Public Sub LlenoCombo_CLIENTES(ByRef unCombo As ComboBox)
        On Error GoTo CASO_ERROR
        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim sql As String
        sql = "SELECT concat(clie_nombres,' (Cod.',CAST(clie_id AS CHAR CHARACTER SET utf8),')') as clie_datos, clie_id FROM clientes WHERE clie_habilitado='SI' order by clie_nombres"
        da = New Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
        dt = New DataTable
        da.Fill(dt)
        unCombo.DisplayMember = "clie_datos"
        unCombo.ValueMember = "clie_id"
        unCombo.DataSource = dt
        unCombo.Text = "Todos"
        Exit Sub
CASO_ERROR:
        class_ConexionODBC.CrearConexion()
    End Sub

    ''' <summary>
    ''' Returns the id of the iva_tipo row whose descrip matches exactly, or 0 when there is no row.
    ''' </summary>
    Public Function Recupero_IVA_ID(ByVal unaDescrip As String) As Integer
        On Error GoTo CASO_ERROR
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT id from iva_tipo WHERE descrip = ? "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@descrip", unaDescrip))
        rs = cmd.ExecuteReader()
        If rs.Read() Then

            ' The column is read as text and implicitly converted to Integer on assignment.
            Recupero_IVA_ID = rs.GetString(0)
        End If
        rs.Close()

        Exit Function
CASO_ERROR:
        ' On error the connection is recreated and the function returns 0 unless a value was
        ' already assigned.
        class_ConexionODBC.CrearConexion()
    End Function
    ''' <summary>
    ''' This overload matches on descrip only. The transaction overload below also requires vps_id
    ''' to equal vclass_login.VPS_ID.
    ''' </summary>
    Public Function Recupero_RUBRO_ID(ByVal unaDescrip As String) As Integer
        On Error GoTo CASO_ERROR
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT id from rubros WHERE descrip = ? "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@descrip", unaDescrip))
        rs = cmd.ExecuteReader()
        If rs.Read() Then

            Recupero_RUBRO_ID = rs.GetString(0)
        End If
        rs.Close()

        Exit Function
CASO_ERROR:
        class_ConexionODBC.CrearConexion()
    End Function

    ''' <summary>
    ''' Matches valor as text against the string Convertir gives for unValor. Returns 0 when there
    ''' is no row; an error is passed to the caller.
    ''' </summary>
    Public Function Recupero_IVA_ID_SEGUN_VALOR(ByVal unValor As Double, tran As System.Data.Odbc.OdbcTransaction) As Double
        On Error GoTo CASO_ERROR
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT id from iva_tipo WHERE valor ='" & Convertir(unValor) & "' "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        ' The transaction must be attached, or the command is refused while tran is pending on
        ' CONN.
        cmd.Transaction = tran
        rs = cmd.ExecuteReader()
        If rs.Read() Then

            Recupero_IVA_ID_SEGUN_VALOR = Convert.ToDouble(rs.Item("id"))
        End If
        rs.Close()

        Exit Function
CASO_ERROR:
        ' The exception is captured, and the reader is closed before it is rethrown, so the caller
        ' gets the original error and the shared connection is not left with an open reader.
        Dim ex As Exception = Err.GetException()
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        Throw ex
    End Function

    ''' <summary>
    ''' Looks up a subrubro id by exact description without a transaction. It returns 0 on no match,
    ''' and on error it reconnects and returns 0.
    ''' </summary>
    Public Function Recupero_SUBRUBRO_ID(ByVal unaDescrip As String) As Integer
        On Error GoTo CASO_ERROR
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT id from subrubros WHERE descrip = ? "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@descrip", unaDescrip))
        rs = cmd.ExecuteReader()
        If rs.Read() Then

            Recupero_SUBRUBRO_ID = rs.GetString(0)
        End If
        rs.Close()

        Exit Function
CASO_ERROR:
        class_ConexionODBC.CrearConexion()
    End Function

    ''' <summary>
    ''' Transactional overload. Errors reach the caller instead of triggering a reconnect, which
    ''' leaves the caller free to roll back tran.
    ''' </summary>
    Public Function Recupero_SUBRUBRO_ID(ByVal unaDescrip As String, ByVal tran As System.Data.Odbc.OdbcTransaction) As Integer
        On Error GoTo CASO_ERROR
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT id from subrubros WHERE descrip = ?  "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Transaction = tran
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@descrip", unaDescrip))
        rs = cmd.ExecuteReader()
        If rs.Read() Then

            Recupero_SUBRUBRO_ID = rs.GetString(0)
        End If
        rs.Close()

        Exit Function
CASO_ERROR:
        Dim ex As Exception = Err.GetException()
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        Throw ex
    End Function

    ''' <summary>
    ''' Same as Recupero_SUBRUBRO_ID, but over subrubros3. It returns 0 on no match or on error.
    ''' </summary>
    Public Function Recupero_SUBRUBRO3_ID(ByVal unaDescrip As String) As Integer
        On Error GoTo CASO_ERROR
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        sql = "SELECT id from subrubros3 WHERE descrip = ?  "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@descrip", unaDescrip))
        rs = cmd.ExecuteReader()
        If rs.Read() Then

            Recupero_SUBRUBRO3_ID = rs.GetString(0)
        End If
        rs.Close()

        Exit Function
CASO_ERROR:
        class_ConexionODBC.CrearConexion()
    End Function

    ''' <summary>
    ''' Runs inside tran and also filters by vclass_login.VPS_ID, so a description used by another
    ''' vps_id is not found and 0 is returned.
    ''' </summary>
    Public Function Recupero_RUBRO_ID(ByVal unaDescrip As String, ByVal tran As System.Data.Odbc.OdbcTransaction) As Integer
        On Error GoTo CASO_ERROR
        Dim cmd As System.Data.Odbc.OdbcCommand
        Dim rs As System.Data.Odbc.OdbcDataReader
        Dim sql As String

        ' The parameters are added in the order descrip, then vps_id, to match the placeholders.
        sql = "SELECT id from rubros WHERE descrip = ?  and vps_id = ? "
        cmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        cmd.Transaction = tran
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@descrip", unaDescrip))
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@vps_id", vclass_login.VPS_ID))
        rs = cmd.ExecuteReader()
        If rs.Read() Then

            Recupero_RUBRO_ID = rs.GetString(0)
        End If
        rs.Close()

        Exit Function
CASO_ERROR:
        Dim ex As Exception = Err.GetException()
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        Throw ex
    End Function

End Module
