' Opens and keeps one shared ODBC connection and runs SQL and audit-log inserts on it; it also
' defines the logged-in user's session data and a numeric-only text box. CrearConexion or
' CargarConexion must run first: both read connection values from the ODBC DSN entry in the
' registry, build CONN and open it. Every execute and log method then uses that module-level CONN.
' The log methods read user name, host and entity id from the global vclass_login object, so that
' object must exist before any log call. Errors are shown in message boxes and then swallowed,
' except in the transaction-bound log overload.
Imports System.Data.Odbc

Module class_ConexionODBC

    'La visibilidad de estas variables publicas es por modulo

    Public CONN As OdbcConnection
    Public CONN_PROCESO As New OdbcConnection()

    Public COMM As OdbcCommand
    ''' <summary>
    ''' Holds the connection string of the last CONN built by CrearConexion or CargarConexion.
    ''' </summary>
    Public CONN_STRING As String
    ''' <summary>
    ''' These fields are overwritten by each of the three connection builders; DatosDeConexion and
    ''' DatosBaseDatos later read vsrv and vdb from them.
    ''' </summary>
    Public vdsn As String
    Public vuid As String
    Public vpwd As String
    Public vsrv As String
    Public vhost As String
    Public vdb As String
    ''' <summary>
    ''' Backing value for isConnected; it is only set by the connection methods.
    ''' </summary>
    Private vconected As Boolean



#Region "Armado de Cadena de Conexion para Entidad"

    ''' <summary>
    ''' Reads UID, PWD, SERVER and DATABASE from the registry key named after vsistema_DSN and
    ''' returns them as an ODBC connection string without opening anything. A missing registry value
    ''' comes back as Nothing and adds an empty value after its key. The module fields are
    ''' overwritten as a side effect.
    ''' </summary>
    Public Function ArmoConectionStringLocal() As String
        vdsn = vsistema_DSN
        vuid = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "UID", Nothing)
        vpwd = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "PWD", Nothing)
        vsrv = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "SERVER", Nothing)
        vdb = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "DATABASE", Nothing)


        Return "dsn=" + vdsn + ";uid=" + vuid + ";pwd=" + vpwd + ";SERVER=" + vsrv + ";DATABASE=" + vdb

    End Function

#End Region


    'Crea la conexion del sistema leyendo los datos del DSN
    Public Sub CrearConexion()

        Dim err As OdbcException

        ' Reset first so that a failed open leaves the flag False.
        isConnected = False

        vdsn = vsistema_DSN
        vuid = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "UID", Nothing)
        vpwd = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "PWD", Nothing)
        vsrv = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "SERVER", Nothing)
        vdb = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "DATABASE", Nothing)

        'OPTION=74481848

        CONN = New OdbcConnection("dsn=" + vdsn + ";uid=" + vuid + ";pwd=" + vpwd + ";SERVER=" + vsrv + ";DATABASE=" + vdb + ";OPTION=" + CStr(74481848)) 'configurar option...es para leer la cadena de caracteres "\"'
        CONN_STRING = CONN.ConnectionString

        Try
            ' If Open fails, CONN stays assigned but closed, the error and DSN are shown, and
            ' isConnected remains False.
            CONN.Open()
            isConnected = True

        Catch err
            MsgBox("Se produjo el siguiente error al intentar conectar con la Base de Datos: " + vbCrLf + vbCrLf + err.Message & vbCrLf & vbCrLf & "Codigo Error:AB4432-" & vsistema_DSN.ToString, MsgBoxStyle.Critical, "PARAMETROS DE CONEXION INCORRECTOS")
            Exit Sub
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Works like CrearConexion, but any non-empty argument replaces the matching registry value.
    ''' It returns -1 if an ODBC error occurs, 1 if the database version string passes the checks
    ''' below, and 0 otherwise. No message is shown here, so the caller must act on the code.
    ''' </summary>
    Public Function CargarConexion(ByVal unServer As String, ByVal unaBD As String, ByVal unUser As String, ByVal unaPass As String) As Integer
        'Crea la conexion del sistema leyendo los datos del DSN
        Dim err As OdbcException
        Dim res As Integer = 0
        isConnected = False

        vdsn = vsistema_DSN
        ' IIf evaluates both branches, so the registry is read even when an argument is supplied;
        ' only the chosen value is kept.
        vuid = IIf(unUser = "", My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "UID", Nothing), unUser)
        vpwd = IIf(unaPass = "", My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "PWD", Nothing), unaPass)
        vsrv = IIf(unServer = "", My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "SERVER", Nothing), unServer)
        vdb = IIf(unaBD = "", My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\" + vsistema_DSN, "DATABASE", Nothing), unaBD)

        'OPTION=74481848

        CONN = New OdbcConnection("dsn=" + vdsn + ";uid=" + vuid + ";pwd=" + vpwd + ";SERVER=" + vsrv + ";DATABASE=" + vdb + ";OPTION=" + CStr(74481848)) 'configurar option...es para leer la cadena de caracteres "\"'
        CONN_STRING = CONN.ConnectionString

        Try
            CONN.Open()
            isConnected = True
            Dim sitBD As String = Version_Sistema_BD()

            ' The version is compared as text. For example, "2.5.1" lies between "0.0.1" and
            ' "3.0.0", which gives 1, while "3.1.0" leaves res at 0.
            If sitBD < "3.0.0" And sitBD > "0.0.1" Then res = 1
            ' A reported version of exactly "0.0.0" also yields 1.
            If Version_Sistema_BD() = "0.0.0" Then res = 1

        Catch err
            ' Only OdbcException is caught here; any other exception, including one from
            ' Version_Sistema_BD, reaches the caller.
            isConnected = False
            res = -1
        Finally

        End Try

        Return res
    End Function


    ''' <summary>
    ''' Exposes the Boolean as a String. A write such as "True" is converted to Boolean on
    ''' assignment, and a read returns "True" or "False".
    ''' </summary>
    Public Property isConnected() As String
        Get
            Return vconected
        End Get
        Set(ByVal Value As String)
            vconected = Value
        End Set
    End Property


    ''' <summary>
    ''' Builds a display text from the server and database of the last connection attempt plus this
    ''' machine's name.
    ''' </summary>
    Public Function DatosDeConexion() As String
        Return "Conectado a " + vsrv + " / " + vdb + " / Host: " + Environment.MachineName
    End Function

    Public Function DatosBaseDatos() As String
        Return vsrv + ": " + vdb
    End Function


    ''' <summary>
    ''' Runs one parameterized statement inside its own transaction on the already open CONN. It
    ''' commits and shows a success message, or it shows the error, rolls back and returns False.
    ''' </summary>
    Public Function ExecuteTransaction(ByVal unSQL As String, ByVal ParamArray valores As Object()) As Boolean
        'Ejecuta la instruccion siempre y cuando CONN ya este conectada
        Dim Cmd As New OdbcCommand
        Dim Tran As OdbcTransaction
        Cmd.Connection = CONN
        ' The transaction is started outside the Try, so a closed or unset CONN raises to the
        ' caller instead of showing a message.
        Tran = CONN.BeginTransaction()
        Try
            Cmd.Connection = CONN
            Cmd.Transaction = Tran
            Cmd.CommandText = unSQL
            ' Values bind to the "?" markers strictly in the order given.
            AgregoParametros(Cmd, valores)
            Cmd.ExecuteNonQuery()
            Tran.Commit()
            ExecuteTransaction = True

            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
        Catch err As Exception
            MsgBox("Se produjo el siguiente error: " + vbCrLf + vbCrLf + err.Message, MsgBoxStyle.Critical, "ATENCION")
            ExecuteTransaction = False
            Try
                ' The rollback is wrapped so that a rollback failure does not replace the error
                ' already reported.
                Tran.Rollback()
            Catch
            End Try
        End Try


    End Function

    ''' <summary>
    ''' Runs raw SQL with no parameters and no transaction; any failure is only shown in a message
    ''' box.
    ''' </summary>
    Public Sub ExecuteSimple(ByVal unSQL As String)
        Dim Cmd As New OdbcCommand
        Cmd.Connection = CONN
        Try
            Cmd.Connection = CONN
            Cmd.CommandText = unSQL
            Cmd.ExecuteNonQuery()
        Catch err As Exception
            MsgBox("Se produjo el siguiente error: " + vbCrLf + vbCrLf + err.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Adds one parameter per value, named p0, p1 and so on. ODBC binds "?" markers by position, so
    ''' the names matter less than the order.
    ''' </summary>
    Private Sub AgregoParametros(ByVal Cmd As OdbcCommand, ByVal ParamArray valores As Object())
        For i As Integer = 0 To valores.Length - 1
            ' A Nothing value is sent as an empty string, so a column always receives a value
            ' instead of a parameter with no value.
            Cmd.Parameters.AddWithValue("p" & i.ToString(), If(valores(i), CObj("")))
        Next
    End Sub

    ''' <summary>
    ''' Shared by the log helpers below. It is like ExecuteSimple but with positional parameters,
    ''' and errors are reported and not rethrown.
    ''' </summary>
    Private Sub ExecuteSimpleParametros(ByVal unSQL As String, ByVal ParamArray valores As Object())
        Dim Cmd As New OdbcCommand
        Cmd.Connection = CONN
        Try
            Cmd.CommandText = unSQL
            AgregoParametros(Cmd, valores)
            Cmd.ExecuteNonQuery()
        Catch err As Exception
            MsgBox("Se produjo el siguiente error: " + vbCrLf + vbCrLf + err.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    Public Sub CargoEventoLog(ByVal unTipo As String, ByVal unDetalle As String)
        Dim Cmd As OdbcCommand
        Dim sSQL As String
        ' Quotes become backticks and backslashes become forward slashes before storing, so
        ' "a'b\c" is logged as "a`b/c".
        unTipo = Replace(unTipo, "'", "`") : unTipo = Replace(unTipo, "\", "/")
        unDetalle = Replace(unDetalle, "'", "`") : unDetalle = Replace(unDetalle, "\", "/")
        ' log_query is written as an empty literal, so only five values are bound, in the order
        ' user, type, detail, host, entity.
        sSQL = "INSERT INTO logs (log_usu, log_tipo, log_detalle, log_query, log_host, ent_id)  VALUES (?, ?, ?, '', ?, ? ) "

        Cmd = New OdbcCommand
        Cmd.Connection = CONN
        Try
            Cmd.Connection = CONN
            Cmd.CommandText = sSQL
            AgregoParametros(Cmd, vclass_login.NombreUsuario, unTipo, unDetalle, vclass_login.HostUsuario, vclass_login.ent_id)
            ' Any failure, including an absent vclass_login, is silently ignored so that logging
            ' never interrupts the caller.
            Cmd.ExecuteNonQuery()
        Catch err As Exception
        End Try
    End Sub

    Public Sub CargoEventoLogQuery(ByVal unTipo As String, ByVal unDetalle As String, ByVal unaQuery As String)
        unaQuery = Replace(unaQuery, "'", "`") : unaQuery = Replace(unaQuery, "\\", "/") : unaQuery = Replace(unaQuery, "\", "/")
        unTipo = Replace(unTipo, "'", "`") : unTipo = Replace(unTipo, "\", "/")
        unDetalle = Replace(unDetalle, "'", "`") : unDetalle = Replace(unDetalle, "\", "/")

        Dim sSQL As String = "INSERT INTO logs (log_usu, log_tipo, log_detalle, log_query, log_host, ent_id)  VALUES (?, ?, ?, ?, ?, ?  ) "
        ExecuteSimpleParametros(sSQL, vclass_login.NombreUsuario, unTipo, unDetalle, unaQuery, vclass_login.HostUsuario, vclass_login.ent_id)


    End Sub

    ''' <summary>
    ''' This overload enlists in the caller's transaction and has no Try, so an insert failure
    ''' propagates and the caller can roll back.
    ''' </summary>
    Public Sub CargoEventoLogQuery(ByVal unTipo As String, ByVal unDetalle As String, ByVal unaQuery As String, ByVal tran As OdbcTransaction)
        Dim Cmd As OdbcCommand
        Dim sSQL As String = ""
        Cmd = New OdbcCommand
        Cmd.Connection = CONN
        ' ADO.NET requires a command on a connection with a pending transaction to carry that
        ' transaction, otherwise ExecuteNonQuery throws.
        Cmd.Transaction = tran
        unaQuery = Replace(unaQuery, "'", "`") : unaQuery = Replace(unaQuery, "\\", "/") : unaQuery = Replace(unaQuery, "\", "/")
        unTipo = Replace(unTipo, "'", "`") : unTipo = Replace(unTipo, "\", "/")
        unDetalle = Replace(unDetalle, "'", "`") : unDetalle = Replace(unDetalle, "\", "/")
        sSQL = "INSERT INTO logs (log_usu, log_tipo, log_detalle, log_query, log_host, ent_id)  VALUES (?, ?, ?, ?, ?, ? ) "
        Cmd.CommandText = sSQL
        AgregoParametros(Cmd, vclass_login.NombreUsuario, unTipo, unDetalle, unaQuery, vclass_login.HostUsuario, vclass_login.ent_id)
        Cmd.ExecuteNonQuery()

    End Sub


    Public Sub CargoEventoLogQuery_c_Usuario(ByVal unTipo As String, ByVal unDetalle As String, ByVal unaQuery As String, ByVal unUsuario As String)
        ' Only single backslashes are replaced here, so "\\" becomes "//"; the user name is taken
        ' from the argument, not from vclass_login.
        unaQuery = Replace(unaQuery, "'", "`") : unaQuery = Replace(unaQuery, "\", "/")
        unTipo = Replace(unTipo, "'", "`") : unTipo = Replace(unTipo, "\", "/")
        unDetalle = Replace(unDetalle, "'", "`") : unDetalle = Replace(unDetalle, "\", "/")
        unUsuario = Replace(unUsuario, "'", "`") : unUsuario = Replace(unUsuario, "\", "/")
        Dim sSQL As String = "INSERT INTO logs (log_usu, log_tipo, log_detalle, log_query, log_host, ent_id)  VALUES (?, ?, ?, ?, ?, ? ) "
        ExecuteSimpleParametros(sSQL, unUsuario, unTipo, unDetalle, unaQuery, vclass_login.HostUsuario, vclass_login.ent_id)

    End Sub

    Public Sub CargoLogProductoHistorico(ByVal unProd As String, ByVal unaForma As String, ByVal unStock_ant As Double, ByVal unStock_nue As Double, ByVal unUsuario As String)
        Dim sSQL As String = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id)  VALUES (?, ?, ?, ?, ?, ?,  ? ) "
        ' The stock values pass through Convertir before binding. This table is keyed by the
        ' session's VPS_ID, not by ent_id.
        ExecuteSimpleParametros(sSQL, unProd, unaForma, Convertir(unStock_ant), Convertir(unStock_nue), unUsuario, vclass_login.HostUsuario, vclass_login.VPS_ID)
    End Sub

    Public Sub CargoLogFacturaHIST(ByVal vFactID As Double, ByVal vAccion As String)
        vAccion = Replace(vAccion, "'", "`") : vAccion = Replace(vAccion, "\\", "/") : vAccion = Replace(vAccion, "\", "/")
        ' The action text is cleaned like the query in CargoEventoLogQuery; the user and entity
        ' come from vclass_login.
        Dim sSQL As String = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES(?, ?, ?, ?)"
        ExecuteSimpleParametros(sSQL, vFactID, vclass_login.NombreUsuario, vAccion, vclass_login.ent_id)
    End Sub


End Module

''' <summary>
''' Session data for the logged-in user and the entity chosen at login, read by the log methods
''' through the global vclass_login.
''' </summary>
Public Class class_login

    Private usu_nombre As String
    Private usu_datos As String
    Private usu_permisos As String
    Private usu_clave As String
    Private usu_ID As Double
    Private usu_host As String
    Private usu_conectado As Boolean = False
    Private initCtaCte As String
    Private vENTIDAD_ID As String
    Private vENTIDAD_DES As String
    Private vENTIDAD_Ventas As String = ""
    Private vENTIDAD_Entregas As String = ""
    Private vVPS_ID As Double
    Private vVPS_DESC As String


    ''' <summary>
    ''' The host is taken from the machine name. The password starts empty, the connected flag
    ''' starts False, and the VPS fields stay unset until Proceso_Datos_VPS runs.
    ''' </summary>
    Public Sub New(ByVal nombre_usuario As String, ByVal nombre_apellido As String, ByVal tipo_usuario As String, ByVal unaSucursal_id As String, ByVal unaSucursal_desc As String)
        usu_nombre = nombre_usuario
        usu_datos = nombre_apellido
        usu_permisos = tipo_usuario
        usu_host = System.Environment.MachineName
        usu_clave = ""
        usu_conectado = False
        vENTIDAD_ID = unaSucursal_id
        vENTIDAD_DES = unaSucursal_desc
    End Sub

    Public Sub Proceso_Datos_VPS()
        Dim cmd As OdbcCommand
        Dim adp As OdbcDataReader
        ' The defecto='SI' condition sits in the join, not in the WHERE clause. The entity row is
        ' therefore still returned when it has no default VPS, with the VPS columns null.
        Dim sSQL As String = " SELECT e.ent_id, ent_descrip, ent_ventas, ent_entregas,ent_hab, vps_descrip, ev.vps_id " & _
                    "  FROM entidades e " & _
                    "  LEFT JOIN entidades_vps ev ON e.ent_id=ev.ent_id " & _
                    " AND defecto='SI' " & _
                    "  LEFT JOIN vps v ON ev.vps_id = v.vps_id WHERE e.ent_id = ? " & _
                    "  limit 1  "
        cmd = New OdbcCommand(sSQL, CONN)
        ' Requires CONN to be open; a Nothing entity id is sent as an empty string.
        cmd.Parameters.Add(New OdbcParameter("ent_id", If(vENTIDAD_ID, "")))
        adp = cmd.ExecuteReader()

        ' If no entity matches, all fields keep their previous values.
        If adp.Read Then
            ' Convert.ToString turns a DBNull column into an empty string, so a missing VPS gives
            ' an empty VPS_DESC.
            vENTIDAD_DES = Convert.ToString(adp.Item("ent_descrip"))
            vENTIDAD_Ventas = Convert.ToString(adp.Item("ent_ventas"))
            vENTIDAD_Entregas = Convert.ToString(adp.Item("ent_entregas"))
            vVPS_DESC = Convert.ToString(adp.Item("vps_descrip"))
            ' Ordinal 6 is ev.vps_id, the last selected column.
            If Not adp.IsDBNull(6) Then
                ' Convert.ToInt16 throws OverflowException for ids outside -32768 to 32767.
                vVPS_ID = Convert.ToInt16(adp.Item("vps_id"))
            Else
                vVPS_ID = 0
            End If

        End If
        adp.Close()

    End Sub

    Public Property IdUsuario() As Double
        Get
            Return Me.usu_ID
        End Get
        Set(ByVal Value As Double)
            Me.usu_ID = Value
        End Set
    End Property

    Public Property NombreUsuario() As String
        Get
            Return Me.usu_nombre
        End Get
        Set(ByVal Value As String)
            Me.usu_nombre = Value
        End Set
    End Property

    Public Property InicializaCtaCtePermiso() As String
        Get
            Return Me.initCtaCte
        End Get
        Set(ByVal Value As String)
            Me.initCtaCte = Value
        End Set
    End Property

    Public Property DatosUsuario() As String
        Get
            Return Me.usu_datos
        End Get
        Set(ByVal Value As String)
            Me.usu_datos = Value
        End Set
    End Property

    Public Property PermisosUsuario() As String
        Get
            Return Me.usu_permisos
        End Get
        Set(ByVal Value As String)
            Me.usu_permisos = Value
        End Set
    End Property


    Public Property ClaveUsuario() As String
        Get
            Return Me.usu_clave
        End Get
        Set(ByVal Value As String)
            Me.usu_clave = Value
        End Set
    End Property

    Public Property HostUsuario() As String
        Get
            Return Me.usu_host
        End Get
        Set(ByVal Value As String)
            Me.usu_host = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the Boolean flag as a String, the same way isConnected does.
    ''' </summary>
    Public Property Usuario_Conectado() As String
        Get
            Return Me.usu_conectado
        End Get
        Set(ByVal Value As String)
            Me.usu_conectado = Value
        End Set
    End Property


    Public Property ent_id() As String
        Get
            Return Me.vENTIDAD_ID
        End Get
        Set(ByVal Value As String)
            Me.vENTIDAD_ID = Value
        End Set
    End Property

    Public Property ent_descrip() As String
        Get
            Return Me.vENTIDAD_DES
        End Get
        Set(ByVal Value As String)
            Me.vENTIDAD_DES = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores a Double behind a String property; reads return the number's text, for example "0"
    ''' when no default VPS was found.
    ''' </summary>
    Public Property VPS_ID() As String
        Get
            Return Me.vVPS_ID
        End Get
        Set(ByVal Value As String)
            Me.vVPS_ID = Value
        End Set
    End Property

    Public Property VPS_DESC() As String
        Get
            Return Me.vVPS_DESC
        End Get
        Set(ByVal Value As String)
            Me.vVPS_DESC = Value
        End Set
    End Property

    Public Property Entidad_Gestiona_VENTAS() As String
        Get
            Return Me.vENTIDAD_Ventas
        End Get
        Set(ByVal Value As String)
            Me.vENTIDAD_Ventas = Value
        End Set
    End Property

    Public Property Entidad_Gestiona_ENTREGAS() As String
        Get
            Return Me.vENTIDAD_Entregas
        End Get
        Set(ByVal Value As String)
            Me.vENTIDAD_Entregas = Value
        End Set
    End Property


End Class


''' <summary>
''' A TextBox that blocks keystrokes other than digits and the current culture's number characters.
''' </summary>
Public Class NumericTextBox
    Inherits TextBox

    Private SpaceOK As Boolean = False ' PARA ACEPTAR ESPACIO Poner=TRUE

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' The base handlers run first, and the key is filtered afterwards by setting Handled.
        MyBase.OnKeyPress(e)
        ' Si es algo más que un control que o el punto o 
        ' separador de miles, manejar el evento.
        Dim numFormat As System.Globalization.NumberFormatInfo = _
           System.Globalization.CultureInfo.CurrentCulture.NumberFormat
        Dim sSeparadorDecimal As String = numFormat.NumberDecimalSeparator
        Dim sSeparadorMiles As String = numFormat.NumberGroupSeparator
        Dim sSigno As String = numFormat.NegativeSign
        Dim sEntrada As String = e.KeyChar.ToString()

        ' Permitir el punto o los caracteres que no sean números
        If (Not Char.IsDigit(e.KeyChar)) Then
            If Not sEntrada.Equals(sSeparadorDecimal) Then
                If Not sEntrada.Equals(sSeparadorMiles) Then ' A VECES ME APARECE COMO UN PUNTO Y ME TRABO EL SISTEMA
                    If Not sEntrada.Equals(sSigno) Then ' A VECES ME PEDIA SIGNO MENOS Y NO PUEDE COBRARME LO CONTRARIO
                        If e.KeyChar <> vbBack Then
                            ' Digits, the culture's decimal separator, group separator, negative
                            ' sign and Backspace pass through the nested checks. A space passes
                            ' only when AllowSpace is True, and any other key reaches the Else
                            ' branch. With "," as the decimal separator and "." for groups, both
                            ' keys are accepted and "a" is rejected.
                            If SpaceOK = True AndAlso e.KeyChar = Chr(Keys.Space) Then
                            Else ' SI NO ADMITE ESPACIO



                                ' Handled = True discards the character before it reaches the
                                ' text.
                                e.Handled = True
                            End If


                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only keystrokes are filtered, so Text can still be empty or hold "1.000,5". Int32.Parse then
    ''' throws; it also rejects group separators and decimal points.
    ''' </summary>
    Public ReadOnly Property IntValue() As Integer
        Get
            Return System.Int32.Parse(Me.Text)
        End Get
    End Property

    ''' <summary>
    ''' Parses with the current culture, which allows group separators, a decimal point and a
    ''' leading sign; an empty Text throws FormatException.
    ''' </summary>
    Public ReadOnly Property DecimalValue() As Decimal
        Get
            Return System.Decimal.Parse(Me.Text)
        End Get
    End Property

    ''' <summary>
    ''' Switches whether the space key is accepted; the default is False.
    ''' </summary>
    Public Property AllowSpace() As Boolean
        Get
            Return Me.SpaceOK
        End Get
        Set(ByVal value As Boolean)
            Me.SpaceOK = value
        End Set
    End Property

End Class
