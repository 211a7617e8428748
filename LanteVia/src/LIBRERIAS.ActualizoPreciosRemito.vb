' Shared database helpers for the desktop screens, all working through the module-level ODBC
' connection CONN or the CONN_STRING connection string, and scoped by the logged-in session values
' in vclass_login (VPS_ID, ent_id, NombreUsuario). The two repricing routines rewrite a remito's
' detail lines from a chosen price list inside one transaction, then cascade the new amounts into
' the invoice header, the current-account row and the history table. The existence checks run a
' single lookup and report whether a row was found, or return the matched value. Overloads that
' take an OdbcTransaction must receive the transaction already open on CONN, so their reads join
' the caller's pending work. The combo fillers bind or add rows from lookup tables for the forms.
Imports System.Math

Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Linq

Imports System.Net.WebClient
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Module LIBRERIAS
    ''' <summary>
    ''' Reprices every detail line of remito unRemito from list unaLista ("1" to "4") and recomputes
    ''' IVA, totals and current-account amount in one transaction; unTotalAnterior and unCliente
    ''' only feed the event log. Any other unaLista value skips the price update but still
    ''' recomputes totals and writes a history row whose action text carries no list number.
    ''' </summary>
    Public Sub ActualizoPrecioDeRemito(ByVal unRemito As Double, ByVal unTotalAnterior As String, ByVal unCliente As String, ByVal unaLista As String)
        Dim CMD As New OdbcCommand
        Dim myTrans As OdbcTransaction

        Dim accionRealizada As String
        accionRealizada = "Actualizacion de Lista de Precios: "
        ' Set here and again inside the Try; the transaction is begun on the shared connection, so
        ' CONN must already be open.
        CMD.Connection = CONN

        ' Every statement below must run on this transaction; the commit at the end makes the
        ' whole repricing all-or-nothing.
        myTrans = CONN.BeginTransaction()
        Try



            CMD.Connection = CONN
            CMD.Transaction = myTrans


            Select Case unaLista
                Case "1"

                    ' Each line's unit price becomes that product's list-1 price times mon_valor,
                    ' and its cost price is recomputed the same way, both read from view_productos
                    ' for the current VPS. unRemito is a Double placed inside quotes, so 1234
                    ' becomes fact_id='1234'.
                    CMD.CommandText = "UPDATE factura_detalle fd set prod_preciou = (Select prod_pre1 * mon_valor from view_productos where prod_id = fd.prod_id  and vps_id = " & vclass_login.VPS_ID & " ), prod_precos= (Select prod_precos * mon_valor from view_productos where prod_id = fd.prod_id  and vps_id = " & vclass_login.VPS_ID & " ) where fact_id='" & unRemito & "' "
                    CMD.ExecuteNonQuery()
                    accionRealizada = accionRealizada & "1"

                Case "2"

                    ' Same as list 1 but reading prod_pre2.
                    CMD.CommandText = "UPDATE factura_detalle fd set prod_preciou = (Select prod_pre2 * mon_valor from view_productos where prod_id = fd.prod_id  and vps_id = " & vclass_login.VPS_ID & " ), prod_precos= (Select prod_precos * mon_valor from view_productos where prod_id = fd.prod_id  and vps_id = " & vclass_login.VPS_ID & " ) where fact_id='" & unRemito & "' "
                    CMD.ExecuteNonQuery()
                    accionRealizada = accionRealizada & "2"

                Case "3"

                    ' Same as list 1 but reading prod_pre3.
                    CMD.CommandText = "UPDATE factura_detalle fd set prod_preciou = (Select prod_pre3 * mon_valor from view_productos where prod_id = fd.prod_id  and vps_id = " & vclass_login.VPS_ID & " ), prod_precos= (Select prod_precos * mon_valor from view_productos where prod_id = fd.prod_id  and vps_id = " & vclass_login.VPS_ID & " ) where fact_id='" & unRemito & "' "
                    CMD.ExecuteNonQuery()
                    accionRealizada = accionRealizada & "3"

                Case "4"

                    ' Same as list 1 but reading prod_pre4.
                    CMD.CommandText = "UPDATE factura_detalle fd set prod_preciou = (Select prod_pre4 * mon_valor from view_productos where prod_id = fd.prod_id  and vps_id = " & vclass_login.VPS_ID & " ), prod_precos= (Select prod_precos * mon_valor from view_productos where prod_id = fd.prod_id  and vps_id = " & vclass_login.VPS_ID & " ) where fact_id='" & unRemito & "' "
                    CMD.ExecuteNonQuery()
                    accionRealizada = accionRealizada & "4"

            End Select

            'aca ponerle el precio sin iva 
            CMD.CommandText = "UPDATE factura_detalle fd set prod_preciou_sin_iva = (prod_preciou/1.21) where fact_id='" & unRemito & "' "
            ' Must run after the price update because it derives from the new prod_preciou; a unit
            ' price of 121 gives 100 without IVA.
            CMD.ExecuteNonQuery()

            ' Depends on the previous statement: with prod_preciou 121, prod_preciou_sin_iva 100
            ' and prod_cant 3, prod_iva_xcant is (121-100)*3 = 63.
            CMD.CommandText = "UPDATE factura_detalle fd set prod_iva_xcant = ((prod_preciou-prod_preciou_sin_iva)*prod_cant)   where fact_id='" & unRemito & "';"
            CMD.ExecuteNonQuery()

            ' Header total becomes the plain sum of price times quantity, and discount and
            ' surcharge are reset to 0, so any earlier adjustments on this remito are dropped;
            ' lines of 121 x 3 and 50 x 2 give 463.
            CMD.CommandText = "UPDATE factura f set fact_total = (select sum(prod_preciou *prod_cant)  from factura_detalle WHERE fact_id= f.fact_id ), fact_desc=0, fact_recargo=0   where fact_id='" & unRemito & "';"
            CMD.ExecuteNonQuery()

            ' Subtotal is set to the same sum as the total, consistent with the zeroed discount
            ' and surcharge.
            CMD.CommandText = "UPDATE factura f set fact_subtotal = (select sum(prod_preciou *prod_cant)  from factura_detalle WHERE fact_id= f.fact_id )   where fact_id='" & unRemito & "';"
            CMD.ExecuteNonQuery()

            ' Must follow the factura update, since the current-account amount is copied from the
            ' freshly recalculated fact_total.
            CMD.CommandText = "UPDATE cuenta_corriente cc set monto= (select fact_total from factura where fact_id= cc.fact_id)  where fact_id='" & unRemito & "';"
            CMD.ExecuteNonQuery()

            ' ODBC binds ? markers by position, so the two parameters must be added in this order:
            ' user first, then action text. A null user name is sent as an empty string.
            CMD.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES('" & unRemito & "', ?, ?, " & vclass_login.ent_id & ")"
            CMD.Parameters.Add(New OdbcParameter("hst_user", If(vclass_login.NombreUsuario, "")))
            CMD.Parameters.Add(New OdbcParameter("hst_accion", accionRealizada))

            CMD.ExecuteNonQuery()

            ' Event logging happens only after a successful commit, so a failed repricing leaves
            ' no log entries.
            myTrans.Commit()

            CargoEventoLog("Actualizacion de Lista de Precios", "Remito:" & unRemito.ToString & " | Cliente" & unCliente & " | Importe Anterior: " & unTotalAnterior.ToString & " | " & accionRealizada)
            CargoEventoLog("Cambio de Importe en Cta Cte por Actualizacion de Lista de Precios", "Remito:" & unRemito.ToString & " | Cliente" & unCliente.ToString & " | Importe Anterior: " & unTotalAnterior.ToString)
        Catch ex As Exception
            ' Errors are reported to the user rather than rethrown, so callers cannot tell success
            ' from failure by an exception.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                ' A failing rollback is swallowed so the error already shown stays the one
                ' reported.
                myTrans.Rollback()
            Catch

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Maps a price-list description to its id by comparing it with the five configured list names
    ''' in inicioCentral; cases are tested in order, so if two lists share a name the lower id wins.
    ''' An unmatched description returns "".
    ''' </summary>
    Public Function RecuperoListaPreciosID(ByVal unaDescrip As String) As String

        Dim listaID As String
        listaID = ""

        Select Case unaDescrip
            Case inicioCentral.ven_lista1
                listaID = "1"
            Case inicioCentral.ven_lista2
                listaID = "2"
            Case inicioCentral.ven_lista3
                listaID = "3"
            Case inicioCentral.ven_lista4
                listaID = "4"
            Case inicioCentral.ven_lista5
                listaID = "5"

        End Select

        Return listaID

    End Function
    ''' <summary>
    ''' Same repricing flow as ActualizoPrecioDeRemito, with two differences in the price update:
    ''' lines with prod_id '01' keep their current prices, and the view_productos subqueries match
    ''' on prod_id alone, with no vps_id filter. The IVA, total and current-account steps still
    ''' cover every line, including the '01' ones.
    ''' </summary>
    Public Sub ActualizoPrecioDeRemito_ALNOTRO(ByVal unRemito As Double, ByVal unTotalAnterior As String, ByVal unCliente As String, ByVal unaLista As String)
        Dim CMD As New OdbcCommand
        Dim myTrans As OdbcTransaction

        Dim accionRealizada As String
        accionRealizada = "Actualizacion de Lista de Precios: "
        CMD.Connection = CONN

        myTrans = CONN.BeginTransaction()
        Try



            CMD.Connection = CONN
            CMD.Transaction = myTrans


            Select Case unaLista
                Case "1"


                    ' List 1 prices for all lines except prod_id '01'; the other cases differ only
                    ' in the price column read.
                    CMD.CommandText = "UPDATE factura_detalle fd set prod_preciou = (Select prod_pre1 * mon_valor from view_productos where prod_id = fd.prod_id), prod_precos= (Select prod_precos * mon_valor from view_productos where prod_id = fd.prod_id) where fact_id='" & unRemito & "' and  prod_id <> '01' "
                    CMD.ExecuteNonQuery()
                    accionRealizada = accionRealizada & "1"

                Case "2"

                    CMD.CommandText = "UPDATE factura_detalle fd set prod_preciou = (Select prod_pre2 * mon_valor from view_productos where prod_id = fd.prod_id), prod_precos= (Select prod_precos * mon_valor from view_productos where prod_id = fd.prod_id) where fact_id='" & unRemito & "' and  prod_id <> '01' "
                    CMD.ExecuteNonQuery()
                    accionRealizada = accionRealizada & "2"

                Case "3"

                    CMD.CommandText = "UPDATE factura_detalle fd set prod_preciou = (Select prod_pre3 * mon_valor from view_productos where prod_id = fd.prod_id), prod_precos= (Select prod_precos * mon_valor from view_productos where prod_id = fd.prod_id) where fact_id='" & unRemito & "' and  prod_id <> '01' "
                    CMD.ExecuteNonQuery()
                    accionRealizada = accionRealizada & "3"

                Case "4"

                    CMD.CommandText = "UPDATE factura_detalle fd set prod_preciou = (Select prod_pre4 * mon_valor from view_productos where prod_id = fd.prod_id), prod_precos= (Select prod_precos * mon_valor  from view_productos where prod_id = fd.prod_id) where fact_id='" & unRemito & "' and  prod_id <> '01' "
                    CMD.ExecuteNonQuery()
                    accionRealizada = accionRealizada & "4"

            End Select

            'aca ponerle el precio sin iva 
            CMD.CommandText = "UPDATE factura_detalle fd set prod_preciou_sin_iva = (prod_preciou/1.21) where fact_id='" & unRemito & "' "
            CMD.ExecuteNonQuery()

            CMD.CommandText = "UPDATE factura_detalle fd set prod_iva_xcant = ((prod_preciou-prod_preciou_sin_iva)*prod_cant)   where fact_id='" & unRemito & "';"
            CMD.ExecuteNonQuery()

            CMD.CommandText = "UPDATE factura f set fact_total = (select sum(prod_preciou *prod_cant)  from factura_detalle WHERE fact_id= f.fact_id ), fact_desc=0, fact_recargo=0   where fact_id='" & unRemito & "';"
            CMD.ExecuteNonQuery()

            CMD.CommandText = "UPDATE factura f set fact_subtotal = (select sum(prod_preciou *prod_cant)  from factura_detalle WHERE fact_id= f.fact_id )   where fact_id='" & unRemito & "';"
            CMD.ExecuteNonQuery()

            CMD.CommandText = "UPDATE cuenta_corriente cc set monto= (select fact_total from factura where fact_id= cc.fact_id)  where fact_id='" & unRemito & "';"
            CMD.ExecuteNonQuery()

            ' Same positional-parameter order rule as in ActualizoPrecioDeRemito: user, then
            ' action text.
            CMD.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES('" & unRemito & "', ?, ?, " & vclass_login.ent_id & ")"
            CMD.Parameters.Add(New OdbcParameter("hst_user", If(vclass_login.NombreUsuario, "")))
            CMD.Parameters.Add(New OdbcParameter("hst_accion", accionRealizada))

            CMD.ExecuteNonQuery()

            myTrans.Commit()

            CargoEventoLog("Actualizacion de Lista de Precios", "Remito:" & unRemito.ToString & " | Cliente" & unCliente & " | Importe Anterior: " & unTotalAnterior.ToString & " | " & accionRealizada)
            CargoEventoLog("Cambio de Importe en Cta Cte por Actualizacion de Lista de Precios", "Remito:" & unRemito.ToString & " | Cliente" & unCliente.ToString & " | Importe Anterior: " & unTotalAnterior.ToString)
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                myTrans.Rollback()
            Catch

            End Try

        End Try

    End Sub
    ''' <summary>
    ''' Returns the product's description in the current VPS via ExecuteScalar, which gives the
    ''' first column of the first row, or Nothing when no product matches; the initial 0 is always
    ''' overwritten.
    ''' </summary>
    Public Function Recupero_Producto_Descripcion(ByVal unProdID As String) As String
        Dim CMD As OdbcCommand
        Dim unResultado As String = 0
        CMD = New OdbcCommand("SELECT prod_descrip FROM productos v where prod_id= ? and vps_id = " & vclass_login.VPS_ID & " ", CONN)
        CMD.Parameters.Add(New OdbcParameter("prod_id", If(unProdID, "")))
        unResultado = CMD.ExecuteScalar()

        Return unResultado
    End Function
    ''' <summary>
    ''' Binds all rows of unidades to the combo, showing descrip and returning id as the value. The
    ''' adapter opens and closes its own connection from CONN_STRING, and setting SelectedIndex to 0
    ''' requires the table to have at least one row.
    ''' </summary>
    Public Sub LlenoCombo_UNIDADES(ByRef unCombo As ComboBox)
        Dim SQL As String = "SELECT id, descrip FROM unidades"
        Dim da As New System.Data.Odbc.OdbcDataAdapter(SQL, CONN_STRING)
        Dim MarcasTable As New DataTable
        da.Fill(MarcasTable)
        unCombo.DisplayMember = "descrip"
        unCombo.ValueMember = "id"
        unCombo.DataSource = MarcasTable
        unCombo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' True when the supplier already lists the product, i.e. when the query returns at least one
    ''' row. The command joins tran because ADO.NET refuses to run a command on a connection with a
    ''' pending transaction unless that transaction is assigned to it.
    ''' </summary>
    Public Function Existe_ProductoProveedor(ByVal unProvID As Double, ByVal unProductoID As String, ByVal tran As OdbcTransaction) As Boolean
        Dim CMD As OdbcCommand
        Dim Consulta As String
        Dim DR As OdbcDataReader
        Dim Resultado As Boolean

        Consulta = "SELECT prov_id from proveedores_listas WHERE prov_id ='" & unProvID & "' AND prod_id = ? "
        CMD = New OdbcCommand(Consulta, CONN)
        CMD.Parameters.Add(New OdbcParameter("prod_id", If(unProductoID, "")))
        CMD.Transaction = tran
        DR = CMD.ExecuteReader

        If DR.Read = True Then
            Resultado = True
        Else
            Resultado = False
        End If
        ' The reader is closed before returning because the shared connection can serve only one
        ' open reader at a time.
        DR.Close()
        Return Resultado
    End Function


    ''' <summary>
    ''' Returns the host name when conf_local has a row for this host under the logged-in entity,
    ''' otherwise Nothing, so callers test the result for Nothing.
    ''' </summary>
    Public Function Existe_Seguridad(ByVal unHost As String) As String
        Dim CMD As OdbcCommand
        Dim unResultado As String
        CMD = New OdbcCommand("SELECT host from conf_local WHERE host= ? and ent_id = ? ", CONN)
        CMD.Parameters.Add(New OdbcParameter("host", If(unHost, "")))
        CMD.Parameters.Add(New OdbcParameter("ent_id", If(vclass_login.ent_id, "")))
        unResultado = CMD.ExecuteScalar()

        Return unResultado
    End Function
    ''' <summary>
    ''' Generic lookup that returns the matched value of unCampo in unaTabla, or Nothing if absent.
    ''' Table and column names are concatenated in because identifiers cannot be bound as
    ''' parameters; only the value goes through the ? marker. This overload runs inside the caller's
    ''' transaction.
    ''' </summary>
    Public Function Existe_Dato_Tabla(ByVal unaTabla As String, ByVal unCampo As String, ByVal unDato As String, ByVal tran As OdbcTransaction) As String
        Dim CMD As OdbcCommand
        Dim unResultado As String
        CMD = New OdbcCommand("SELECT " & unCampo & " from " & unaTabla & " WHERE " & unCampo & " = ? ", CONN)
        CMD.Parameters.Add(New OdbcParameter("dato", If(unDato, "")))
        CMD.Transaction = tran
        unResultado = CMD.ExecuteScalar()

        Return unResultado
    End Function
    ''' <summary>
    ''' Same lookup as the transactional overload, for use when no transaction is pending on CONN.
    ''' </summary>
    Public Function Existe_Dato_Tabla(ByVal unaTabla As String, ByVal unCampo As String, ByVal unDato As String) As String
        Dim CMD As OdbcCommand
        Dim unResultado As String
        CMD = New OdbcCommand("SELECT " & unCampo & " from " & unaTabla & " WHERE " & unCampo & " = ? ", CONN)
        CMD.Parameters.Add(New OdbcParameter("dato", If(unDato, "")))
        unResultado = CMD.ExecuteScalar()

        Return unResultado
    End Function


    ''' <summary>
    ''' True when rubro unRubro already has a subrubro with exactly this description; used inside
    ''' the caller's transaction.
    ''' </summary>
    Public Function Existe_SubRubro(ByVal unRubro As Integer, ByVal unSubRubro As String, ByVal tran As OdbcTransaction) As Boolean
        Dim CMD As OdbcCommand
        Dim Consulta As String
        Dim DR As OdbcDataReader
        Dim Resultado As Boolean

        Consulta = "SELECT descrip from subrubros WHERE rubro_id ='" & unRubro & "' AND descrip = ? "
        CMD = New OdbcCommand(Consulta, CONN)
        CMD.Parameters.Add(New OdbcParameter("descrip", If(unSubRubro, "")))
        CMD.Transaction = tran
        DR = CMD.ExecuteReader

        If DR.Read = True Then
            Resultado = True
        Else
            Resultado = False
        End If
        DR.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' True when the product id exists in the given VPS; the non-transactional overload, for use
    ''' when CONN has no pending transaction.
    ''' </summary>
    Public Function Existe_Producto_en_VPS(ByVal unProdID As String, ByVal unVPSID As Double) As Boolean
        Dim CMD As OdbcCommand
        Dim Consulta As String
        Dim DR As OdbcDataReader
        Dim Resultado As Boolean

        Consulta = "SELECT prod_id from productos WHERE prod_id = ? AND vps_id = " & unVPSID & "  "
        CMD = New OdbcCommand(Consulta, CONN)
        CMD.Parameters.Add(New OdbcParameter("prod_id", If(unProdID, "")))
        DR = CMD.ExecuteReader

        If DR.Read = True Then
            Resultado = True
        Else
            Resultado = False
        End If
        DR.Close()
        Return Resultado
    End Function
    ''' <summary>
    ''' Same check as the overload above, joined to the caller's transaction so it can see rows that
    ''' transaction has inserted but not yet committed.
    ''' </summary>
    Public Function Existe_Producto_en_VPS(ByVal unProdID As String, ByVal unVPSID As Double, ByVal tran As OdbcTransaction) As Boolean
        Dim CMD As OdbcCommand
        Dim Consulta As String
        Dim DR As OdbcDataReader
        Dim Resultado As Boolean

        Consulta = "SELECT prod_id from productos WHERE prod_id = ? AND vps_id = " & unVPSID & "  "
        CMD = New OdbcCommand(Consulta, CONN)
        CMD.Parameters.Add(New OdbcParameter("prod_id", If(unProdID, "")))
        CMD.Transaction = tran
        DR = CMD.ExecuteReader

        If DR.Read = True Then
            Resultado = True
        Else
            Resultado = False
        End If
        DR.Close()
        Return Resultado
    End Function


    ''' <summary>
    ''' Binds every entity to the combo with ent_descrip shown and ent_id as value, then selects the
    ''' first; needs at least one entity row.
    ''' </summary>
    Public Sub LlenoCombo_ENTIDADES(ByRef unCombo As ComboBox)
        Dim SQL As String = "SELECT ent_id, ent_descrip FROM entidades"
        Dim da As New System.Data.Odbc.OdbcDataAdapter(SQL, CONN_STRING)
        Dim MarcasTable As New DataTable
        da.Fill(MarcasTable)
        unCombo.DisplayMember = "ent_descrip"
        unCombo.ValueMember = "ent_id"
        unCombo.DataSource = MarcasTable
        unCombo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Lists only the entities linked to the named user through entidades_usuarios, ordered by
    ''' defecto descending so the user's default entity comes first and is the one selected.
    ''' </summary>
    Public Sub LlenoCombo_ENTIDADES_USER(ByRef unCombo As ComboBox, ByVal usuDesc As String)
        Dim SQL As String = "SELECT e.ent_id, ent_descrip FROM entidades e INNER JOIN entidades_usuarios ue ON e.ent_id = ue.ent_id INNER JOIN usuarios u ON ue.usu_id=u.usu_id WHERE usu_nombre= ? ORDER by defecto desc "
        Dim da As New System.Data.Odbc.OdbcDataAdapter(SQL, CONN_STRING)
        da.SelectCommand.Parameters.Add(New System.Data.Odbc.OdbcParameter("usu_nombre", If(usuDesc, "")))
        Dim MarcasTable As New DataTable
        da.Fill(MarcasTable)
        unCombo.DisplayMember = "ent_descrip"
        unCombo.ValueMember = "ent_id"
        unCombo.DataSource = MarcasTable
        ' The guard skips the selection when binding left nothing selected, which happens when the
        ' user has no linked entities.
        If unCombo.SelectedIndex <> -1 Then
            unCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Lists every entity except the one the session is logged into; no item is forced as selected.
    ''' </summary>
    Public Sub LlenoCombo_ENTIDADES_SIN_ENTIDAD_ACTUAL(ByRef unCombo As ComboBox)
        Dim SQL As String = "SELECT ent_id, ent_descrip FROM entidades WHERE ent_id <> " & vclass_login.ent_id & "  "
        Dim da As New System.Data.Odbc.OdbcDataAdapter(SQL, CONN_STRING)
        Dim MarcasTable As New DataTable
        da.Fill(MarcasTable)
        unCombo.DisplayMember = "ent_descrip"
        unCombo.ValueMember = "ent_id"
        unCombo.DataSource = MarcasTable
    End Sub
    ''' <summary>
    ''' Lists every VPS except the session's current one, with no forced selection.
    ''' </summary>
    Public Sub LlenoCombo_VPS_SIN_VPS_ACTUAL(ByRef unCombo As ComboBox)
        Dim SQL As String = "SELECT vps_id, vps_descrip FROM vps WHERE vps_id <> " & vclass_login.VPS_ID & "  "
        Dim da As New System.Data.Odbc.OdbcDataAdapter(SQL, CONN_STRING)
        Dim MarcasTable As New DataTable
        da.Fill(MarcasTable)
        unCombo.DisplayMember = "vps_descrip"
        unCombo.ValueMember = "vps_id"
        unCombo.DataSource = MarcasTable
    End Sub
    ''' <summary>
    ''' Binds all VPS rows ordered by description and selects the first; needs at least one row.
    ''' </summary>
    Public Sub LlenoCombo_VPS(ByRef unCombo As ComboBox)
        Dim SQL As String = "SELECT vps_id, vps_descrip FROM vps  ORDER by vps_descrip"
        Dim da As New System.Data.Odbc.OdbcDataAdapter(SQL, CONN_STRING)
        Dim MarcasTable As New DataTable
        da.Fill(MarcasTable)
        unCombo.DisplayMember = "vps_descrip"
        unCombo.ValueMember = "vps_id"
        unCombo.DataSource = MarcasTable
        unCombo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Binds all users ordered by name and selects the first; needs at least one user.
    ''' </summary>
    Public Sub LlenoCombo_USUARIOS(ByRef unCombo As ComboBox)
        Dim SQL As String = "SELECT usu_id, usu_nombre FROM usuarios  ORDER by usu_nombre"
        Dim da As New System.Data.Odbc.OdbcDataAdapter(SQL, CONN_STRING)
        Dim MarcasTable As New DataTable
        da.Fill(MarcasTable)
        unCombo.DisplayMember = "usu_nombre"
        unCombo.ValueMember = "usu_id"
        unCombo.DataSource = MarcasTable
        unCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists only the VPS linked to entity unaEntidad through entidades_vps and selects the first,
    ''' so the entity must have at least one linked VPS.
    ''' </summary>
    Public Sub LlenoCombo_VPS_SegunEntidad(ByRef unCombo As ComboBox, ByVal unaEntidad As Double)
        Dim SQL As String = "SELECT v.vps_id, vps_descrip FROM vps v INNER JOIN entidades_vps ev ON v.vps_id = ev.vps_id WHERE ent_id= " & unaEntidad & "   "
        Dim da As New System.Data.Odbc.OdbcDataAdapter(SQL, CONN_STRING)
        Dim MarcasTable As New DataTable
        da.Fill(MarcasTable)
        unCombo.DisplayMember = "vps_descrip"
        unCombo.ValueMember = "vps_id"
        unCombo.DataSource = MarcasTable
        unCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' True when the product exists in VPS unVPS; the query is the same as Existe_Producto_en_VPS
    ''' with a transaction, run inside the caller's transaction.
    ''' </summary>
    Public Function Existe_Producto_En_Deposito(ByVal unProd_ID As String, ByVal unVPS As Double, ByVal tran As OdbcTransaction) As Boolean
        Dim CMD As OdbcCommand
        Dim Resultado As Boolean
        Dim Consulta As String
        Dim DR As OdbcDataReader

        Consulta = "SELECT prod_id from productos WHERE prod_id = ? and vps_id = " & unVPS & " "
        CMD = New OdbcCommand(Consulta, CONN)
        CMD.Parameters.Add(New OdbcParameter("prod_id", If(unProd_ID, "")))
        CMD.Transaction = tran
        DR = CMD.ExecuteReader
        If DR.Read = True Then
            Resultado = True
        Else
            Resultado = False
        End If
        DR.Close()

        Return Resultado

    End Function
    ''' <summary>
    ''' Fills the combo's item list with rubro descriptions in alphabetical order, using a reader on
    ''' the shared connection rather than data binding, so the items are plain strings. GetString
    ''' requires both columns to be non-null.
    ''' </summary>
    Public Sub LlenoCombo_RUBROS(ByRef unCombo As ComboBox, ByVal unVPSID As Double)
        Dim CMD As OdbcCommand
        Dim DR As OdbcDataReader
        Dim Consulta As String
        Consulta = "SELECT descrip,id FROM rubros WHERE vps_id = " & unVPSID & " order by descrip "
        CMD = New OdbcCommand(Consulta, CONN)
        DR = CMD.ExecuteReader()
        ' Clearing first lets the combo be refilled when the VPS changes without duplicating
        ' entries.
        unCombo.Items.Clear()
        While DR.Read()
            unCombo.ValueMember = DR.GetString(1)
            unCombo.Items.Add(DR.GetString(0))
        End While
        ' Closed here so later commands on CONN can run.
        DR.Close()

    End Sub
    ''' <summary>
    ''' Adds the description of every brand in the VPS as a plain item, in the order the database
    ''' returns them, since the query has no ORDER BY.
    ''' </summary>
    Public Sub LlenoCombo_MARCAS(ByRef unCombo As ComboBox, ByVal unVPSID As Double)
        Dim CMD As OdbcCommand
        Dim DR As OdbcDataReader
        Dim Consulta As String
        Consulta = "SELECT descrip FROM marcas WHERE vps_id = " & unVPSID & " "
        CMD = New OdbcCommand(Consulta, CONN)
        DR = CMD.ExecuteReader()
        unCombo.Items.Clear()
        While DR.Read()
            unCombo.Items.Add(DR.GetString(0))
        End While
        DR.Close()

    End Sub

    ''' <summary>
    ''' Like LlenoCombo_RUBROS but adds a leading "Seleccione" placeholder, so real rubros start at
    ''' index 1 and index 0 means nothing chosen.
    ''' </summary>
    Public Sub LlenoCombo_RUBROS_selec(ByRef unCombo As ComboBox, ByVal unVPSID As Double)
        Dim CMD As OdbcCommand
        Dim DR As OdbcDataReader
        Dim Consulta As String
        Consulta = "SELECT descrip FROM rubros  WHERE vps_id = " & unVPSID & " order by descrip "
        CMD = New OdbcCommand(Consulta, CONN)
        DR = CMD.ExecuteReader()
        unCombo.Items.Clear()
        unCombo.Items.Add("Seleccione")
        While DR.Read()
            unCombo.Items.Add(DR.GetString(0))
        End While
        DR.Close()

    End Sub
    ''' <summary>
    ''' Adds every size description of the VPS as a plain item, unordered; the reader is closed at
    ''' the end to free the shared connection.
    ''' </summary>
    Public Sub LlenoCombo_TALLES(ByRef unCombo As ComboBox, ByVal unVPSID As Double)
        Dim CMD As OdbcCommand
        Dim DR As OdbcDataReader
        Dim Consulta As String
        Consulta = "SELECT descrip FROM talles  WHERE vps_id = " & unVPSID & " "
        CMD = New OdbcCommand(Consulta, CONN)
        DR = CMD.ExecuteReader()
        unCombo.Items.Clear()
        While DR.Read()
            unCombo.Items.Add(DR.GetString(0))
        End While
        DR.Close()

    End Sub

End Module
