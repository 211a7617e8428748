' Looks up numeric ids and descriptions in catalog tables over the shared ODBC connection CONN,
' checks whether a value already exists in a table, and fills Windows Forms combo boxes with
' lookup lists. Queries bind the caller's value through a positional ? marker, while table names,
' column names and numeric ids are concatenated into the SQL text. Overloads that take an
' OdbcTransaction attach it to the command; several of them close the reader and rethrow on
' failure, whereas the plain overloads call CrearConexion and return whatever result was set
' before the error. Some filters read vclass_login.VPS_ID or ent_id and some lists depend on
' inicioCentral.com_IVA, so those must be set before these run. The combos filled through a
' DataTable use an adapter built from CONN_STRING rather than CONN.
Partial Module LIBRERIAS

    ''' <summary>
    ''' Returns the id of the marcas row whose descrip equals unaDescrip within vclass_login.VPS_ID,
    ''' or 0 when no row matches or any step fails. The id is read as text and converted implicitly
    ''' to Integer, so a stored "17" comes back as 17.
    ''' </summary>
    Public Function Recupero_MARCA_ID(ByVal unaDescrip As String) As Integer
        ' Any runtime error jumps to error_handler, which calls CrearConexion and exits with the
        ' result still at the 0 assigned below.
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        Recupero_MARCA_ID = 0
        ' ODBC binds parameters by position, not by name, so the single ? takes the first
        ' parameter added below; the VPS_ID value is written into the text inside quotes.
        strSql = "SELECT id from marcas WHERE descrip = ? and vps_id = '" & vclass_login.VPS_ID & "' "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        ' If() turns a Nothing description into an empty string, so a missing argument searches
        ' for rows with an empty descrip rather than binding a null.
        objCMD.Parameters.Add("@descrip", If(unaDescrip, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_MARCA_ID = dataReader.GetString(0)
        End If
        ' The reader is closed before returning because an open data reader keeps CONN from
        ' running other commands.
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function
    ''' <summary>
    ''' Same lookup as Recupero_MARCA_ID against colores, but with no vps_id filter; returns 0 when
    ''' no row matches. If an error occurs before the result is set, the function returns the
    ''' Integer default 0 after CrearConexion.
    ''' </summary>
    Public Function Recupero_COLOR_ID(ByVal unaDescrip As String) As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String

        strSql = "SELECT id from colores WHERE descrip = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@descrip", If(unaDescrip, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            ' A non-numeric id text fails the implicit conversion here and lands in error_handler.
            Recupero_COLOR_ID = dataReader.GetString(0)
        Else
            Recupero_COLOR_ID = 0
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Looks up talles by descrip with the same pattern and results as Recupero_COLOR_ID: the id on
    ''' a match, 0 otherwise or after an error.
    ''' </summary>
    Public Function Recupero_TALLE_ID(ByVal unaDescrip As String) As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String

        strSql = "SELECT id from talles WHERE descrip = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@descrip", If(unaDescrip, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_TALLE_ID = dataReader.GetString(0)
        Else
            Recupero_TALLE_ID = 0
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Transaction-aware overload: the same marcas lookup but without the vps_id filter used by the
    ''' one-argument overload, and errors are rethrown instead of reconnecting.
    ''' </summary>
    Public Function Recupero_MARCA_ID(ByVal unaDescrip As String, ByVal tran As System.Data.Odbc.OdbcTransaction) _
                                                                As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        Recupero_MARCA_ID = 0
        strSql = "SELECT id from marcas WHERE descrip = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@descrip", If(unaDescrip, ""))
        ' When CONN has an open transaction, the command needs it assigned or ExecuteReader raises.
        objCMD.Transaction = tran
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_MARCA_ID = dataReader.GetString(0)
        End If
        dataReader.Close()
        Exit Function
error_handler:
        ' The exception is captured first so it can be rethrown after the open reader is closed;
        ' an open reader would block later commands on CONN inside the same transaction.
        Dim ex As Exception = Err.GetException()
        ' dataReader is still Nothing when the failure happened before or inside ExecuteReader,
        ' hence the check.
        If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        Throw ex
    End Function

    ''' <summary>
    ''' Localidad lookup inside the caller's transaction: the id on a match, 0 when no row matches,
    ''' and errors rethrown after closing the reader.
    ''' </summary>
    Public Function Recupero_LOCALIDAD_ID(ByVal unaDescrip As String, ByVal tran As System.Data.Odbc.OdbcTransaction) _
                                              As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        Recupero_LOCALIDAD_ID = 0
        strSql = "SELECT id from localidades WHERE descrip = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@descrip", If(unaDescrip, ""))
        objCMD.Transaction = tran
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_LOCALIDAD_ID = dataReader.GetString(0)
        End If
        dataReader.Close()
        Exit Function
error_handler:
        Dim ex As Exception = Err.GetException()
        If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        Throw ex
    End Function

    ''' <summary>
    ''' Returns prov_id of product prod_id within vclass_login.VPS_ID, read through the transaction.
    ''' No matching product gives 1, while an error gives the Integer default 0 after CrearConexion,
    ''' so the two cases return different values; unlike the transaction overload of
    ''' Recupero_PROVEEDOR_ID, errors are not rethrown.
    ''' </summary>
    Public Function Recupero_PROVEEDOR_ID_PRODUCTO(ByVal unProdID As String, ByVal tran As System.Data.Odbc.OdbcTransaction) _
                                                                      As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        ' VPS_ID is appended here without quotes, while several other queries in this module wrap
        ' it in quotes.
        strSql = "SELECT prov_id from productos WHERE prod_id = ? AND vps_id= " & vclass_login.VPS_ID & " "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@prod_id", If(unProdID, ""))
        objCMD.Transaction = tran
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_PROVEEDOR_ID_PRODUCTO = dataReader.GetString(0)
        Else
            Recupero_PROVEEDOR_ID_PRODUCTO = 1
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Supplier lookup by prov_razsoc inside the caller's transaction: the prov_id on a match, 0 on
    ''' no match, and errors rethrown after closing the reader.
    ''' </summary>
    Public Function Recupero_PROVEEDOR_ID(ByVal unaDescrip As String, ByVal tran As System.Data.Odbc.OdbcTransaction) _
                                                               As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        Recupero_PROVEEDOR_ID = 0
        strSql = "SELECT prov_id from proveedores WHERE prov_razsoc = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@prov_razsoc", If(unaDescrip, ""))
        objCMD.Transaction = tran
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_PROVEEDOR_ID = dataReader.GetString(0)
        End If
        dataReader.Close()
        Exit Function
error_handler:
        Dim ex As Exception = Err.GetException()
        If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        Throw ex
    End Function

    ''' <summary>
    ''' Same supplier lookup on CONN without a transaction; errors call CrearConexion and return 0.
    ''' </summary>
    Public Function Recupero_PROVEEDOR_ID(ByVal unaDescrip As String) As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        Recupero_PROVEEDOR_ID = 0
        strSql = "SELECT prov_id from proveedores WHERE prov_razsoc = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@prov_razsoc", If(unaDescrip, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_PROVEEDOR_ID = dataReader.GetString(0)
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Localidad lookup without a transaction: the id on a match, 0 otherwise, and 0 after
    ''' CrearConexion on error.
    ''' </summary>
    Public Function Recupero_LOCALIDAD_ID(ByVal unaDescrip As String) As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        Recupero_LOCALIDAD_ID = 0
        strSql = "SELECT id from localidades WHERE descrip = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@descrip", If(unaDescrip, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_LOCALIDAD_ID = dataReader.GetString(0)
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Returns clie_id of the first clientes row whose clie_nombres equals the argument, or 0. Only
    ''' one row is read and there is no ORDER BY, so when names repeat, the database decides which
    ''' id comes back.
    ''' </summary>
    Public Function Recupero_CLIENTE_ID(ByVal unaDescrip As String) As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        Recupero_CLIENTE_ID = 0
        strSql = "SELECT clie_id from clientes WHERE clie_nombres = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@clie_nombres", If(unaDescrip, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_CLIENTE_ID = dataReader.GetString(0)
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function
    ''' <summary>
    ''' Transactional version of the client lookup, rethrowing errors after closing the reader.
    ''' </summary>
    Public Function Recupero_CLIENTE_ID(ByVal unaDescrip As String, ByVal tran As System.Data.Odbc.OdbcTransaction) _
                                                  As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        Recupero_CLIENTE_ID = 0
        strSql = "SELECT clie_id from clientes WHERE clie_nombres = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@clie_nombres", If(unaDescrip, ""))
        objCMD.Transaction = tran
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_CLIENTE_ID = dataReader.GetString(0)
        End If
        dataReader.Close()
        Exit Function
error_handler:
        Dim ex As Exception = Err.GetException()
        If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        Throw ex
    End Function

    ''' <summary>
    ''' Reverse lookup: the client name for an id, or "" when no row matches. The result is set to
    ''' "" before the query runs, so an error after that point also yields "" once CrearConexion has
    ''' run.
    ''' </summary>
    Public Function Recupero_CLIENTE_DESC(ByVal unClieID As Integer) As String
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        ' The integer id is written into the text inside quotes, e.g. 25 becomes clie_id ='25'.
        strSql = "SELECT clie_nombres from clientes WHERE clie_id ='" & unClieID & "' "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        Recupero_CLIENTE_DESC = ""
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_CLIENTE_DESC = dataReader.GetString(0)
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Returns True when any row of unaTabla has unCampo equal to unDato, False otherwise, and
    ''' False after CrearConexion on error. Table and column are pasted into the SQL as given, so
    ''' they must be valid identifiers, while the value is bound. Example: ("ROJO", "colores",
    ''' "descrip") runs SELECT descrip from colores WHERE descrip = ? with ROJO bound.
    ''' </summary>
    Public Function Existe_DatoEnCombo(ByVal unDato As String, _
                              ByVal unaTabla As String, _
                              ByVal unCampo As String) As Boolean
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        strSql = "SELECT " & unCampo & " from " & unaTabla & " WHERE " & unCampo & " = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@dato", If(unDato, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Existe_DatoEnCombo = True
        Else
            Existe_DatoEnCombo = False
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Same check as Existe_DatoEnCombo, with identical SQL and results.
    ''' </summary>
    Public Function Existe_DatoEnTabla(ByVal unDato As String, _
                              ByVal unaTabla As String, _
                              ByVal unCampo As String) As Boolean
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        strSql = "SELECT " & unCampo & " from " & unaTabla & " WHERE " & unCampo & " = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@dato", If(unDato, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Existe_DatoEnTabla = True
        Else
            Existe_DatoEnTabla = False
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' True when subrubros has a row with this descrip under rubro unRubroID and the current
    ''' VPS_ID, read inside the caller's transaction. Errors are not rethrown: CrearConexion runs
    ''' and False is returned.
    ''' </summary>
    Public Function Existe_SubRubroEnTabla_VPS(ByVal unDato As String, _
                                               ByVal unRubroID As Double, _
                                          ByVal tran As System.Data.Odbc.OdbcTransaction) As Boolean
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        ' The Double rubro id is formatted into the text, so 12 becomes rubro_id = '12'.
        strSql = "SELECT descrip from subrubros WHERE descrip  = ? and rubro_id = '" & unRubroID & "' AND vps_id = '" & vclass_login.VPS_ID & "' "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@descrip", If(unDato, ""))
        objCMD.Transaction = tran
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Existe_SubRubroEnTabla_VPS = True
        Else
            Existe_SubRubroEnTabla_VPS = False
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Existence check limited to rows whose vps_id matches vclass_login.VPS_ID. Table and column
    ''' come from the caller, so the table needs a vps_id column; otherwise the query fails and
    ''' False is returned.
    ''' </summary>
    Public Function Existe_DatoEnTabla_VPS(ByVal unDato As String, _
                          ByVal unaTabla As String, _
                          ByVal unCampo As String) As Boolean
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        strSql = "SELECT " & unCampo & " from " & unaTabla & " WHERE " & unCampo & " = ? AND vps_id = '" & vclass_login.VPS_ID & "' "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@dato", If(unDato, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Existe_DatoEnTabla_VPS = True
        Else
            Existe_DatoEnTabla_VPS = False
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Transaction version of the VPS-scoped existence check; failures are rethrown after the
    ''' reader is closed.
    ''' </summary>
    Public Function Existe_DatoEnTabla_VPS(ByVal unDato As String, _
                          ByVal unaTabla As String, _
                          ByVal unCampo As String, ByVal tran As System.Data.Odbc.OdbcTransaction) As Boolean
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        strSql = "SELECT " & unCampo & " from " & unaTabla & " WHERE " & unCampo & " = ? AND vps_id = '" & vclass_login.VPS_ID & "' "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@dato", If(unDato, ""))
        objCMD.Transaction = tran
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Existe_DatoEnTabla_VPS = True
        Else
            Existe_DatoEnTabla_VPS = False
        End If
        dataReader.Close()
        Exit Function
error_handler:
        Dim ex As Exception = Err.GetException()
        If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        Throw ex
    End Function

    ''' <summary>
    ''' Like Existe_DatoEnTabla_VPS, but the vps_id comes from unVPS instead of the logged-in value.
    ''' There is no error handler, so any failure propagates to the caller as is.
    ''' </summary>
    Public Function Existe_DatoEnTabla_VPS_REMOTO(ByVal unDato As String, _
                          ByVal unaTabla As String, _
                          ByVal unCampo As String, _
                          ByVal unVPS As Double, _
                          ByVal tran As System.Data.Odbc.OdbcTransaction) As Boolean
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String

        strSql = "SELECT " & unCampo & " from " & unaTabla & " WHERE " & unCampo & " = ? AND vps_id = '" & unVPS & "' "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@dato", If(unDato, ""))
        objCMD.Transaction = tran
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Existe_DatoEnTabla_VPS_REMOTO = True
        Else
            Existe_DatoEnTabla_VPS_REMOTO = False
        End If
        dataReader.Close()

    End Function

    ''' <summary>
    ''' Unscoped existence check inside the caller's transaction, rethrowing errors after closing
    ''' the reader.
    ''' </summary>
    Public Function Existe_DatoEnTabla(ByVal unDato As String, _
                          ByVal unaTabla As String, _
                          ByVal unCampo As String, _
                          ByVal tran As System.Data.Odbc.OdbcTransaction) As Boolean
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        strSql = "SELECT " & unCampo & " from " & unaTabla & " WHERE " & unCampo & " = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@dato", If(unDato, ""))
        objCMD.Transaction = tran
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Existe_DatoEnTabla = True
        Else
            Existe_DatoEnTabla = False
        End If
        dataReader.Close()
        Exit Function
error_handler:
        Dim ex As Exception = Err.GetException()
        If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        Throw ex
    End Function


    ''' <summary>
    ''' Replaces the combo's items with the second column (index 1) of every perfiles row, in the
    ''' order the database returns them, and selects the first. With no rows, setting SelectedIndex
    ''' to 0 raises, and the handler calls CrearConexion.
    ''' </summary>
    Public Sub LlenoCombo_Perfiles(ByRef unCombo As System.Windows.Forms.ComboBox)
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        strSql = "SELECT * FROM perfiles "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        dataReader = objCMD.ExecuteReader
        unCombo.Items.Clear()
        While dataReader.Read
            unCombo.Items.Add(dataReader.GetString(1))
        End While
        unCombo.SelectedIndex = 0
        dataReader.Close()
        Exit Sub
error_handler:
        CrearConexion()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns the perfiles id for a description, or the Integer default 0 when no row matches or
    ''' an error occurs.
    ''' </summary>
    Public Function Recupero_PERFIL_ID(ByVal unaDescrip As String) As Integer
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        strSql = "SELECT id from perfiles WHERE descrip = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@descrip", If(unaDescrip, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_PERFIL_ID = dataReader.GetString(0)
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Returns the perfiles description for an id, or "" when none matches. On error the function
    ''' exits before any assignment, so the result is Nothing rather than "".
    ''' </summary>
    Public Function Recupero_PERFIL_DESC(ByVal unID As Integer) As String
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String

        strSql = "SELECT descrip from perfiles WHERE id ='" & unID & "' "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            Recupero_PERFIL_DESC = dataReader.GetString(0)
        Else
            Recupero_PERFIL_DESC = ""
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Next order number: MAX(ped_id) over the whole pedidos table plus one, or 1 when the table is
    ''' empty. The value is only computed; no row is written here.
    ''' </summary>
    Public Function NumeroPedido_Proveedor_Siguiente() As Double
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String

        strSql = "SELECT max(ped_id) as numPedido FROM pedidos   "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            ' MAX over an empty table returns one row holding NULL, which is why the null case
            ' yields 1.
            If dataReader.IsDBNull(0) = True Then
                NumeroPedido_Proveedor_Siguiente = 1
            Else
                ' The value is turned into a string and then added to 1. VB's + with a String and
                ' a number converts the string to a number, so a max of 41 gives 42.
                NumeroPedido_Proveedor_Siguiente = Convert.ToString(dataReader.Item("numPedido")) + 1
            End If
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Same scheme for compras: MAX(compra_id) + 1, 1 for an empty table, and 0 if an error sends
    ''' control to the handler.
    ''' </summary>
    Public Function NumeroCompra_Proveedor_Siguiente() As Double
        On Error GoTo error_handler
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String

        strSql = "SELECT max(compra_id) as numCompra FROM compras   "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            If dataReader.IsDBNull(0) = True Then
                NumeroCompra_Proveedor_Siguiente = 1
            Else
                NumeroCompra_Proveedor_Siguiente = Convert.ToString(dataReader.Item("numCompra")) + 1
            End If
        End If
        dataReader.Close()
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' Reads prov_dias_cant for the supplier with this prov_razsoc via ExecuteScalar. No matching
    ''' row gives Nothing, which converts to 0. A NULL value fails the conversion, so the handler
    ''' runs and the preset 0 is returned.
    ''' </summary>
    Public Function Cantidad_Dias_Proveedores(ByVal unProv As String) As Integer
        On Error GoTo error_handler
        Cantidad_Dias_Proveedores = 0
        Dim strSql As String
        Dim objCMD As System.Data.Odbc.OdbcCommand
        strSql = "SELECT prov_dias_cant  FROM proveedores where prov_razsoc = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@prov_razsoc", If(unProv, ""))
        Cantidad_Dias_Proveedores = objCMD.ExecuteScalar
        Exit Function
error_handler:
        CrearConexion()
        Exit Function
    End Function

    ''' <summary>
    ''' True when the product's prov_id equals unProv or is 0. False when it differs or when the
    ''' product is not found in the current VPS_ID. There is no handler, so errors reach the caller.
    ''' </summary>
    Public Function ProductoProveedor_Primario(ByVal unProv As Integer, _
                                                ByVal unProd As String, _
                                                 ByVal tran As System.Data.Odbc.OdbcTransaction) _
                                                 As Boolean
        Dim strSql As String
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        strSql = "SELECT prov_id FROM productos where  prod_id = ? and vps_id=" & vclass_login.VPS_ID & " "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@prod_id", If(unProd, ""))
        objCMD.Transaction = tran
        dataReader = objCMD.ExecuteReader
        ProductoProveedor_Primario = False
        If dataReader.Read Then
            ' Both comparisons convert the text to a number: prov_id "0" is accepted for any
            ' unProv, while "7" matches only unProv = 7.
            If dataReader.GetString(0) = unProv Or dataReader.GetString(0) = 0 Then
                ProductoProveedor_Primario = True
            End If
        End If

        dataReader.Close()

    End Function

    ''' <summary>
    ''' Lowest precio for the product across all proveedores_listas rows, or 99999999 when no row
    ''' has a price. Errors propagate to the caller.
    ''' </summary>
    Public Function MinimoCosto_ListaProveedores(ByVal unProd As String) As Double
        Dim strSql As String
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        strSql = "SELECT min(precio) as minimo from  proveedores_listas where prod_id = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@prod_id", If(unProd, ""))
        dataReader = objCMD.ExecuteReader
        ' Preset before the read so that both the no-row case and a NULL MIN keep this value.
        MinimoCosto_ListaProveedores = 99999999
        If dataReader.Read Then
            If dataReader.IsDBNull(0) = False Then
                MinimoCosto_ListaProveedores = dataReader.GetDouble(0)
            End If
        End If
        dataReader.Close()
    End Function

    ''' <summary>
    ''' Total prod_cant of the product on the factura_detalle rows of fact_id unRemitoNro, or 0 when
    ''' nothing matches.
    ''' </summary>
    Public Function Stock_Producto_en_Remito(ByVal unRemitoNro As Double, ByVal unProdID As String) As Double
        Dim strSql As String
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader

        strSql = "SELECT sum(prod_cant) as cant" & " from factura_detalle where fact_id= '" & unRemitoNro & "' AND prod_id = ? "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@prod_id", If(unProdID, ""))
        dataReader = objCMD.ExecuteReader

        ' SUM over no matching rows gives NULL, which leaves the result at 0. This function has no
        ' handler, so other failures reach the caller.
        If dataReader.Read AndAlso Not dataReader.IsDBNull(0) Then
            Stock_Producto_en_Remito = dataReader.GetDouble(0)
        End If
        dataReader.Close()
    End Function

    ''' <summary>
    ''' Returns prod_stock_act when prod_alerta is exactly "SI" and 99999 otherwise. It returns the
    ''' Double default 0 when the product is not found for vVPS_ID. There is no handler, so errors
    ''' reach the caller.
    ''' </summary>
    Public Function Stock_Producto_Alerta(ByVal unProd_id As String, ByVal vVPS_ID As Double) As Double
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String

        strSql = "SELECT prod_stock_act, prod_alerta FROM productos where prod_id = ? AND vps_id = " & vVPS_ID & " "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        objCMD.Parameters.Add("@prod_id", If(unProd_id, ""))
        dataReader = objCMD.ExecuteReader
        If dataReader.Read Then
            ' GetString on a NULL prod_alerta raises, so that case propagates as an error rather
            ' than returning 99999.
            If dataReader.GetString(1) = "SI" Then
                Stock_Producto_Alerta = dataReader.GetDouble(0)
            Else
                Stock_Producto_Alerta = 99999
            End If
        End If
        dataReader.Close()
    End Function

    Public Sub LlenoCombo_Formas_de_Pago_normal(ByRef unCombo As System.Windows.Forms.ComboBox)
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        strSql = "SELECT descrip FROM formas_pago WHERE ent_id = " & vclass_login.ent_id & " order by descrip "

        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        dataReader = objCMD.ExecuteReader
        unCombo.Items.Clear()
        unCombo.Items.Add("Todos")
        While dataReader.Read
            unCombo.Items.Add(dataReader.GetString(0))

        End While
        unCombo.SelectedIndex = 0
        dataReader.Close()
    End Sub

    ''' <summary>
    ''' Binds the combo to formas_pago rows with en_uso = 'SI' for the current ent_id, excluding
    ''' 'CUENTA CORRIENTE'. It shows descrip and yields id as SelectedValue. Rows sort by
    ''' predeterminada descending, then orden, so index 0 is the row with the highest
    ''' predeterminada.
    ''' </summary>
    Public Sub LlenoCombo_Formas_de_Pago_sin_CTA_CTE(ByRef unCombo As System.Windows.Forms.ComboBox)

        Dim strSql As String
        strSql = "SELECT id,descrip FROM formas_pago where en_uso='SI' and descrip <> 'CUENTA CORRIENTE' AND ent_id = " & vclass_login.ent_id & " order by predeterminada desc,orden"
        ' The adapter gets a connection string, so it opens and closes its own connection during
        ' Fill and never uses CONN or its transaction.
        Dim da As New System.Data.Odbc.OdbcDataAdapter(strSql, CONN_STRING)
        Dim dt As New DataTable
        da.Fill(dt)
        ' DisplayMember and ValueMember are set before DataSource so the binding uses them from
        ' the start. An empty result makes SelectedIndex = 0 throw, and with no handler the error
        ' reaches the caller.
        unCombo.DisplayMember = "descrip"
        unCombo.ValueMember = "id"
        unCombo.DataSource = dt
        unCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same binding and ordering as LlenoCombo_Formas_de_Pago_sin_CTA_CTE, without excluding any
    ''' description.
    ''' </summary>
    Public Sub LlenoCombo_Formas_de_Pago(ByRef unCombo As System.Windows.Forms.ComboBox)
        Dim strSql As String
        strSql = "SELECT id,descrip FROM formas_pago where en_uso='SI' AND ent_id = " & vclass_login.ent_id & " order by predeterminada desc,orden"
        Dim da As New System.Data.Odbc.OdbcDataAdapter(strSql, CONN_STRING)
        Dim dt As New DataTable
        da.Fill(dt)
        unCombo.DisplayMember = "descrip"
        unCombo.ValueMember = "id"
        unCombo.DataSource = dt
        unCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Binds the formas_pago_det rows of one form of payment, showing descrip with valor as
    ''' SelectedValue. Unlike the other bound combos, it checks for rows first: with none, the combo
    ''' is disabled and no index is selected.
    ''' </summary>
    Public Sub LlenoCombo_Formas_de_Pago_Detalle(ByRef unCombo As System.Windows.Forms.ComboBox, _
                                                  ByVal unaFpago_id As Integer)
        Dim strSql As String
        strSql = "SELECT valor,descrip FROM formas_pago_det where fpago_id= '" & unaFpago_id & "'"
        Dim da As New System.Data.Odbc.OdbcDataAdapter(strSql, CONN_STRING)
        Dim dt As New DataTable
        da.Fill(dt)
        unCombo.DisplayMember = "descrip"
        unCombo.ValueMember = "valor"
        unCombo.DataSource = dt
        If unCombo.Items.Count > 0 Then
            unCombo.Enabled = True
            unCombo.SelectedIndex = 0
        Else
            unCombo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Lists the valor column of cant_copias_to_printer in ascending order and selects the first
    ''' item. The sort follows the column's own type, while the items are added as text. An empty
    ''' table makes SelectedIndex 0 raise to the caller.
    ''' </summary>
    Public Sub LlenoCombo_CantidadCopiasToPrinter(ByRef unCombo As System.Windows.Forms.ComboBox)
        Dim objCMD As System.Data.Odbc.OdbcCommand
        Dim dataReader As System.Data.Odbc.OdbcDataReader
        Dim strSql As String
        strSql = "SELECT valor FROM cant_copias_to_printer order by valor "
        objCMD = New System.Data.Odbc.OdbcCommand(strSql, CONN)
        dataReader = objCMD.ExecuteReader
        unCombo.Items.Clear()
        While dataReader.Read
            unCombo.Items.Add(dataReader.GetString(0))
        End While
        unCombo.SelectedIndex = 0
        dataReader.Close()
    End Sub
    Public Sub LlenoCombo_Tipo_de_Venta(ByRef unCombo As System.Windows.Forms.ComboBox)
        unCombo.Items.Clear()
        unCombo.Items.Add("Todos")
        unCombo.Items.Add("PEDIDO (X)")
        unCombo.Items.Add("PRESUPUESTO")
        If inicioCentral.com_IVA = "Responsable Inscripto" Then
            unCombo.Items.Add("FACTURA A")
            unCombo.Items.Add("FACTURA B")
            unCombo.Items.Add("NOTA CREDITO A")
            unCombo.Items.Add("NOTA CREDITO B")
        Else
            unCombo.Items.Add("FACTURA C")
            unCombo.Items.Add("NOTA CREDITO C")
        End If
        unCombo.SelectedIndex = 0
    End Sub

    Public Sub LlenoCombo_LIBRO_IVA_VENTAS(ByRef unCombo As System.Windows.Forms.ComboBox)
        unCombo.Items.Clear()
        unCombo.Items.Add("Todos")
        If inicioCentral.com_IVA = "Responsable Inscripto" Then
            unCombo.Items.Add("FACTURA A")
            unCombo.Items.Add("FACTURA B")
            unCombo.Items.Add("NOTA CREDITO A")
            unCombo.Items.Add("NOTA CREDITO B")
        Else
            unCombo.Items.Add("FACTURA C")
            unCombo.Items.Add("NOTA CREDITO C")
        End If
        unCombo.SelectedIndex = 0
    End Sub


    Public Sub LlenoCombo_Tipo_de_Venta_Sin_Presup(ByRef unCombo As System.Windows.Forms.ComboBox)
        unCombo.Items.Clear()
        unCombo.Items.Add("Todos")
        unCombo.Items.Add("PEDIDO (X)")
        If inicioCentral.com_IVA = "Responsable Inscripto" Then
            unCombo.Items.Add("FACTURA A")
            unCombo.Items.Add("FACTURA B")
            unCombo.Items.Add("NOTA CREDITO A")
            unCombo.Items.Add("NOTA CREDITO B")
        Else
            unCombo.Items.Add("FACTURA C")
            unCombo.Items.Add("NOTA CREDITO C")
        End If
        unCombo.SelectedIndex = 0
    End Sub

End Module
