' Saves and deletes the product shown on the form through ODBC, with each operation running in one
' transaction on the shared connection CONN. Guardar reads the form's controls and turns combo
' texts into IDs. It then inserts or updates the product row depending on vedicion, rewrites the
' product's provider price entries, writes stock history and can push the product to remote sync
' and branches before committing. EliminoProducto asks for a password and then removes the product
' and its dependent rows. Both pass every positional parameter through AgregoParametros, which is
' called again before each ExecuteNonQuery because one command object is reused.
Imports System.Data.Odbc

Partial Public Class Productos_ABM
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves the form either as a new product or as an edit of the loaded one. The form-level flag
    ''' vedicion chooses INSERT or UPDATE, and vstock_orig holds the stock as last saved, which
    ''' decides whether a history row is written.
    ''' </summary>
    Private Sub Guardar()
        Dim cons As New OdbcCommand
        Dim vsql As String
        Dim vregalta As String
        Dim vregalta_detalle As String
        Dim vpre1_nuevo, vpre1_viejo, tot As Double
        tot = 0
        vpre1_viejo = 0
        vpre1_nuevo = 0
        Dim verror, vdep_id As Integer
        Dim iva_id As Integer = 0
        Dim vproveedor_id As Integer = 0
        Dim vrubro_id As Integer = 0
        Dim vproduccion As Integer = 0
        Dim vMatPrim As Integer = 0
        Dim detalle_edic, vsql_hist As String
        Dim vcantponderada As Integer
        Dim vimpInterno As Double
        Dim vvps_id As Integer
        Dim aux_cant_ponderada As String
        Dim transaccion As OdbcTransaction
        Dim unidades_id, marca_id, tipo_id As Integer
        Dim vsqlstk As String
        Dim prod_balanza As String
        Dim vsubprod, subrubro_id, subrubro3_id, moneda_id As Integer
        Dim vservicio As Integer = 0
        Dim vstock As Double = 0
        Dim vhab As String
        Dim venv_web As String
        Dim vpre_inv As String = ""
        Dim vtransform, VEnvioASucursales As String
        Dim Stock_Acumulado_Depositos, vcostoTotal, vstock_Deposite_prin As Double
        Dim acum_deposite_PrecioAnterior As Double = 0
        vcostoTotal = 0
        Stock_Acumulado_Depositos = 0
        vstock_Deposite_prin = 0
        Dim TalleXDEfecto As Integer = 0
        Dim ColorXdefecto As Integer
        Dim precioAct As Double = 0
        Dim costoAct As Double = 0
        Dim precioBase As Double = 0
        Dim vref_id As Integer = 0
        Dim vdep_id_def As Integer = 0
        Dim lista_precio_id As Integer = 0
        Dim lista2, tra, vderechosImp, vIvaC As Integer
        Dim costo_flete, vAlquiler As Double

        Dim vEstadoProducto As String

        vderechosImp = 0
        vIvaC = 0

        costo_flete = 0
        vAlquiler = 0
        vEstadoProducto = ""

        Dim regFechaHoraAlta As Date
        Dim vcodBarra As String = ""

        ' Server time rather than local time is used, stored as fecha_alta on insert and
        ' fecha_ult_act on update.
        regFechaHoraAlta = Fecha_Servidor()

        verror = 0
        vdep_id = 0
        transaccion = Nothing
        vsql = ""

        vcantponderada = 0
        tra = 0
        aux_cant_ponderada = 0

        ' BeginTransaction below needs an open connection, so a closed one is recreated first.
        If CONN.State = ConnectionState.Closed Then
            CrearConexion()
        End If

        ' If validation fails, the method ends before any read or transaction.
        If validar() = False Then Exit Sub

        ' Stock, price 1 and cost are read before anything is written, so that after the commit
        ' the log can compare old values with new ones.
        vstock = LIBRERIAS.Stock_Producto(tcod.Text, 0)
        vpre1_viejo = LIBRERIAS.Recupero_PRECIO_PRODUCTO(tcod.Text)
        vcostoTotal = LIBRERIAS.Recupero_COSTO_PRODUCTO(tcod.Text)

        ' These flags go into text columns as "SI" or "NO", while the ones further down are stored
        ' as 1 or 0.
        venv_web = IIf(cweb.Checked = True, "SI", "NO")
        vpre_inv = IIf(caler.Checked = True, "SI", "NO")
        vtransform = IIf(cman.Checked = True, "SI", "NO")
        vhab = IIf(chab.Checked = True, "SI", "NO")
        prod_balanza = IIf(cprod_bal.Checked = True, "SI", "NO")

        Dim vRentabilidad As String = IIf(crent.Checked = True, "SI", "NO")

        Dim envioAlerta As String
        envioAlerta = IIf(cAlertaON.Checked = True, "SI", "NO")

        Dim productoEnOferta As String = IIf(cOferta.Checked = True, "SI", "NO")

        iva_id = LIBRERIAS.Recupero_IVA_ID(civa.Text)
        vrubro_id = LIBRERIAS.Recupero_RUBRO_ID(crub.Text)

        subrubro_id = LIBRERIAS.Recupero_SUBRUBRO_ID(crub2.Text)
        subrubro3_id = LIBRERIAS.Recupero_SUBRUBRO3_ID(crub3.Text)

        marca_id = LIBRERIAS.Recupero_MARCA_ID(cmar.Text)

        vproveedor_id = LIBRERIAS.Recupero_PROVEEDOR_ID(cprov.Text)
        TalleXDEfecto = LIBRERIAS.Recupero_TALLE_ID(ctalle.Text)
        ColorXdefecto = LIBRERIAS.Recupero_COLOR_ID(ccolor.Text)
        moneda_id = LIBRERIAS.Recupero_MONEDA_ID(cmoneda.Text)
        unidades_id = LIBRERIAS.Recupero_UNIDAD_ID(cunid.Text)
        tipo_id = ctipo.SelectedValue
        vEstadoProducto = cEstado.Text

        vAtributo1 = LIBRERIAS.RecuperoAtributo(tipo_id, "Atributo 1", vclass_login.VPS_ID)

        vAtributo2 = LIBRERIAS.RecuperoAtributo(tipo_id, "Atributo 2", vclass_login.VPS_ID)

        vMatPrim = IIf(cmatprim.Checked = True, 1, 0)
        vproduccion = IIf(cproduccion.Checked = True, 1, 0)
        vsubprod = IIf(csubprod.Checked = True, 1, 0)
        vAlquiler = IIf(calquiler.Checked = True, 1, 0)


        ' The selected position of cserv itself is stored as es_servicio, so reordering its items
        ' changes the stored codes.
        vservicio = cserv.SelectedIndex


        ' The stored cost prod_precos includes freight: a cost of 100 plus freight of 15 gives
        ' 115. An empty or non-numeric field makes CDbl throw here, before the transaction exists
        ' and outside the Try.
        precioAct = (CDbl(tprecos.Text) + CDbl(tcosto_flete.Text))

        cons.Connection = CONN
        ' Every statement up to Commit shares this transaction, and the remote sync and branch
        ' calls receive it as well.
        transaccion = CONN.BeginTransaction
        Try
            cons.Connection = CONN
            cons.Transaction = transaccion

            If vedicion = False Then

                ' Some values are spliced into the SQL text and the rest are bound to ? markers.
                ' The AgregoParametros call below must list values in exactly the order of the
                ' markers, or values land in the wrong columns without any error.
                vsql = "INSERT INTO " & vtabla &
                "(prod_id, prod_descrip , prod_precos, iva_id ,prod_pre1,prod_pre2,prod_pre3, prod_alerta_on, tiene_subprod, prod_oferta, costo_prov, tp1, tp2, tp3, " &
                "   prod_rent1, prod_rent2, prod_rent3, prod_stock_act, prod_stock_cri, prod_stock_ped, rubro_id, marca_id, prod_balanza, tipo_id, cant_ponderada, " &
                "  prod_cod_alternativo, prod_ubicacion, prov_id, prod_habilitado,prod_observaciones, prod_alerta, prod_precio_manual, usar_rentabilidad, fecha_alta,talle_id,color_id, envio_web, subrubro_id,subrubro3_id, mon_id, es_matprim, es_produccion, prod_pre4,prod_rent4, prod_pre5,prod_rent5, unidad_id,es_servicio, prod_impint,costo_flete,vps_id, codigo_sku, prod_alquiler, prod_estado)" &
                "   VALUES (?,?,?,'" & iva_id & "',?,?,?, ?, '" & vsubprod & "' , ? , ?,?,?,?,  " &
                " ?,?,?,?,?,?,'" & vrubro_id & "','" & marca_id & "', ?, " & tipo_id & ", ?,    ?,?, '" & vproveedor_id & "', ?, ?, ?, ?, ?, ?,'" & TalleXDEfecto & "','" & ColorXdefecto & "', ?, '" & subrubro_id & "', '" & subrubro3_id & "','" & moneda_id & "', '" & vMatPrim & "' , '" & vproduccion & "', ? ,?, ? ,? , '" & unidades_id & "','" & vservicio & "',?,  ? ," & vclass_login.VPS_ID & " ,?, '" & vAlquiler & "', ?)"

                AgregoParametros(cons, tcod.Text, tdes.Text, Convertir(precioAct), Convertir(tpre1.Text), Convertir(tpre2.Text), Convertir(tpre3.Text), envioAlerta, productoEnOferta, Convertir(tcostoProv.Text), Convertir(tp1.Text), Convertir(tp2.Text), Convertir(tp3.Text),
                    Convertir(tren1.Text), Convertir(tren2.Text), Convertir(tren3.Text), Convertir(tstoact.Text), Convertir(tstocri.Text), Convertir(tstoped.Text), prod_balanza, Convertir(tcantponderada.Text), tcodalt.Text, tubi.Text, vhab, tobs.Text, vpre_inv, vtransform, vRentabilidad, Format(regFechaHoraAlta, "yyyy-MM-dd HH:mm:ss"), venv_web, Convertir(tpre4.Text), Convertir(tren4.Text), Convertir(tpre5.Text), Convertir(tren5.Text), Convertir(timpInterno.Text), Convertir(tcosto_flete.Text), tcod_sku.Text, vEstadoProducto)

                vregalta = "Alta de Producto"
                vregalta_detalle = "Alta de Producto"

            Else

                ' The first marker rewrites prod_id and the last marker binds the WHERE key, and
                ' both receive tcod. The value order differs from the INSERT, so the two parameter
                ' lists cannot be swapped.
                vsql = "UPDATE " & vtabla & " SET  prod_id=?, prod_descrip=? , prod_precos=?, iva_id='" & iva_id & "' ,prod_pre1=?,prod_pre2=?,prod_pre3=?, prod_pre4=?, prod_rent4=?, tiene_subprod= '" & vsubprod & "' ,   prod_rent1=?, prod_rent2=?, prod_rent3=?, prod_stock_act=?, prod_stock_cri=?, prod_stock_ped=?, rubro_id='" & vrubro_id & "', marca_id ='" & marca_id & "', prod_alerta_on=? , prod_balanza=?, tipo_id=" & tipo_id & " ,    prod_cod_alternativo=?" &
                ", prod_ubicacion=?, prov_id='" & vproveedor_id & "', prod_habilitado =?, prod_observaciones=?, prod_alerta=?, prod_precio_manual=?, usar_rentabilidad= ?,  prod_oferta= ? , prod_pre5=?, prod_rent5=?   , prod_impint =? ,   talle_id='" & TalleXDEfecto & "', color_id='" & ColorXdefecto & "', envio_web=?, subrubro_id='" & subrubro_id & "' , subrubro3_id='" & subrubro3_id & "', mon_id='" & moneda_id & "', es_matprim='" & vMatPrim & "', es_produccion ='" & vproduccion & "' , unidad_id= '" & unidades_id & "', es_servicio='" & vservicio & "' , cant_ponderada =? , vps_id = " & vclass_login.VPS_ID & ", costo_flete = ? ,costo_prov=?, tp1=?, tp2=?, tp3=?, fecha_ult_act = ?, codigo_sku = ?, prod_alquiler = '" & vAlquiler & "' , prod_estado=?   WHERE " & vcampo_id & "= ? AND vps_id =" & vclass_login.VPS_ID & " "

                AgregoParametros(cons, tcod.Text, tdes.Text, Convertir(precioAct), Convertir(tpre1.Text), Convertir(tpre2.Text), Convertir(tpre3.Text), Convertir(tpre4.Text), Convertir(tren4.Text), Convertir(tren1.Text), Convertir(tren2.Text), Convertir(tren3.Text), Convertir(tstoact.Text), Convertir(tstocri.Text), Convertir(tstoped.Text), envioAlerta, prod_balanza, tcodalt.Text,
                    tubi.Text, vhab, tobs.Text, vpre_inv, vtransform, vRentabilidad, productoEnOferta, Convertir(tpre5.Text), Convertir(tren5.Text), Convertir(timpInterno.Text), venv_web, Convertir(tcantponderada.Text), Convertir(tcosto_flete.Text), Convertir(tcostoProv.Text), Convertir(tp1.Text), Convertir(tp2.Text), Convertir(tp3.Text), Format(regFechaHoraAlta, "yyyy-MM-dd HH:mm:ss"), tcod_sku.Text, vEstadoProducto, tcod.Text)

                vregalta = "Modificacion de Producto"
                ' Edits are recorded in history as "Modificacion de Stock". The checks below
                ' compare against the exact text "Alta de Producto" to tell inserts from edits.
                vregalta_detalle = "Modificacion de Stock"

            End If

            detalle_edic = "Codigo " & tcod.Text & "   |   Descripcion " & tdes.Text & "   |  PrecioCosto " & tprecos.Text & " " & vSeClono

            cons.CommandText = vsql
            cons.ExecuteNonQuery()

            ' The provider price entries are rebuilt: this product's row for the chosen provider
            ' is dropped, then reinserted as primary with the base cost tprecos (without freight),
            ' then the product's other provider rows are set to 'NO'. Deleting first avoids a
            ' duplicate row for the chosen provider.
            cons.CommandText = "DELETE FROM proveedores_listas where prod_id= ? AND prov_id='" & vproveedor_id & "' AND vps_id = " & vclass_login.VPS_ID & " "
            AgregoParametros(cons, tcod.Text)
            cons.ExecuteNonQuery()

            cons.CommandText = "INSERT INTO proveedores_listas (prov_id, prod_id, precio,primario, vps_id) VALUES ('" & vproveedor_id & "',?,?,'SI', " & vclass_login.VPS_ID & ")  "
            AgregoParametros(cons, tcod.Text, Convertir(tprecos.Text))
            cons.ExecuteNonQuery()

            cons.CommandText = "UPDATE proveedores_listas set primario='NO' WHERE prod_id= ? AND prov_id <>'" & vproveedor_id & "' AND vps_id = " & vclass_login.VPS_ID & " "
            AgregoParametros(cons, tcod.Text)
            cons.ExecuteNonQuery()

            ' A history row is written when the stock differs from the last saved value, and on
            ' every insert. stock_ant takes vstock_orig as it currently stands.
            If vstock_orig <> CDbl(tstoact.Text) Or vregalta_detalle = "Alta de Producto" Then
                cons.CommandText = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id) " &
                " VALUES (?, ?, ?, ?, ?, ? , " & vclass_login.VPS_ID & " ) "
                AgregoParametros(cons, tcod.Text, vregalta_detalle & vSeClono, Convertir(vstock_orig), Convertir(tstoact.Text), vclass_login.NombreUsuario, vclass_login.HostUsuario)
                cons.ExecuteNonQuery()
            End If


            ' Sync happens only when the central sync flag is 1 and the product is marked for the
            ' web; it is tagged ALTA for inserts and UPDATE otherwise.
            If inicioCentral.com_sincroniza = 1 And cweb.Checked = True Then
                vsqlstk = IIf(vregalta = "Alta de Producto", "ALTA", "UPDATE")
                class_ConexionRemota.Agrego_Producto_Actualizacion(tcod.Text, tdes.Text, tstoact.Text, vsqlstk, transaccion, tcodalt.Text)
            End If

            If Me.cActualizarTodosDepositos.Checked = True Then
                ENVIAR_PRODUCTO_A_SUCURSALES(tcod.Text, transaccion)
            End If

            ' The form switches to edit mode so that a second Guardar updates this row instead of
            ' inserting it again, and the saved stock becomes the baseline for the next history
            ' check.
            vstock_orig = CDbl(tstoact.Text)

            vedicion = True
            vedicion_data = False

            transaccion.Commit()

            Me.Text = tdes.Text
            ' Locking the code keeps the key used in the UPDATE's WHERE clause fixed.
            tcod.ReadOnly = True

            ' vstock was read at the start, so for edits only, a stock change is added to the log
            ' text.
            If vstock <> CDbl(tstoact.Text) And vregalta_detalle <> "Alta de Producto" Then
                detalle_edic = detalle_edic & " | Modificacion de Stock, Anterior: " & vstock.ToString & "  Stock Nuevo: " & tstoact.Text
                vlog = vlog & " - Modifica Stock"
            End If

            ' A changed price 1, or a flagged cost change, adds to the log and runs
            ' ActualizoPreciosBulto for this code after the commit.
            If (vpre1_viejo <> CDbl(tpre1.Text) Or vModificaCosto = True) And vregalta_detalle <> "Alta de Producto" Then

                detalle_edic = detalle_edic & " | Modificacion de Precio, Anterior: " & vpre1_viejo.ToString & "  Precio Nuevo: " & tpre1.Text
                vlog = vlog & " - Modifica Precio"

                ActualizoPreciosBulto(tcod.Text)

            End If

            ' Cost history is written only when a cost change is flagged and the freight-inclusive
            ' cost differs from the one read at the start. For example, an old cost of 100 and a
            ' new one of 115 are recorded, while 115 and 115 are not.
            If vModificaCosto = True And vcostoTotal <> precioAct Then
                INSERTO_HISTORICO_CAMBIO_PRECIO_COSTO(tcod.Text, precioAct)

                ASIGNACION_PRECIO_PROV_A_SUBPRODUCTOS(tcod.Text, transaccion, vclass_login.VPS_ID)

            End If

            ' The logged SQL is the main INSERT or UPDATE text; the provider and history
            ' statements are not included.
            CargoEventoLogQuery(vlog, detalle_edic, vsql)

            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)

        Catch ex As Exception
            ' Rollback sits in its own Try because, if the error came after Commit, Rollback
            ' itself throws; that second error is swallowed so only the first message is shown.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            Try
                transaccion.Rollback()
            Catch
            End Try

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the loaded product only after the password dialog confirms the user. The user name
    ''' it returns is written to the log.
    ''' </summary>
    Private Sub EliminoProducto()
        Dim cons As New OdbcCommand
        Dim vsql, vregalta_detalle As String
        Dim resp As MsgBoxResult
        Dim vusuario As String = ""
        Dim clave_conf As New Password_CONF_USER
        Dim transaccion As OdbcTransaction

        clave_conf.ShowDialog()
        If Not clave_conf.ConfirmacionCorrecta() Then
            clave_conf.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        vusuario = clave_conf.RecuperoUsuario
        clave_conf.Dispose()

        vsql = "DELETE FROM " & vtabla & " WHERE " & vcampo_id & " = ?  AND vps_id =  " & vclass_login.VPS_ID & " "

        ' Nothing happens unless a record is loaded. The confirmation defaults to No.
        If vedicion = True Then
            resp = MessageBox.Show("Esta seguro que desea eliminar el item " & tcodalt.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If resp = MsgBoxResult.Yes Then

                cons.Connection = CONN
                transaccion = CONN.BeginTransaction

                Try

                    cons.Connection = CONN
                    cons.Transaction = transaccion
                    cons.CommandText = vsql
                    AgregoParametros(cons, tcod.Text)
                    cons.ExecuteNonQuery()

                    ' The deleted code is recorded in productos_del within the same transaction.
                    cons.CommandText = "INSERT INTO productos_del (prod_id, vps_id) VALUES (?, " & vclass_login.VPS_ID & ")"
                    AgregoParametros(cons, tcod.Text)
                    cons.ExecuteNonQuery()

                    ' The product's provider price rows and stock history are removed in the same
                    ' transaction, so a failure in any step leaves all of these rows in place.
                    cons.CommandText = "DELETE FROM proveedores_listas where prod_id = ? AND vps_id =  " & vclass_login.VPS_ID & " "
                    AgregoParametros(cons, tcod.Text)
                    cons.ExecuteNonQuery()

                    cons.CommandText = "DELETE FROM productos_hist where prod_id = ? AND vps_id =  " & vclass_login.VPS_ID & " "
                    AgregoParametros(cons, tcod.Text)
                    cons.ExecuteNonQuery()

                    transaccion.Commit()

                    vregalta_detalle = "Eliminacion de Producto: " & tcod.Text & " | Descripcion: " & tdes.Text & " | Stock: " & tstoact.Text & " | Precio $" & tpre1.Text

                    ' Logging, the message and the form reset run only after a successful commit.
                    class_ConexionODBC.CargoEventoLogQuery_c_Usuario(vlog, vregalta_detalle, vsql, vusuario)
                    MsgBox("El producto ha sido eliminado definitivamente.", MsgBoxStyle.Information, vsistema_nombre)
                    inicializoCampos()

                Catch ex As Exception
                    MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ATENCION")
                    Try
                        transaccion.Rollback()
                    Catch
                    End Try

                End Try

            End If


        End If

    End Sub

    Private Sub menuEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        EliminoProducto()
    End Sub

    ''' <summary>
    ''' Replaces all of the command's parameters with the given values in order. ODBC binds by
    ''' position, so the name "?" is not used for matching. The Clear is needed because callers
    ''' reuse one command, and earlier parameters would otherwise shift the new ones. A call with no
    ''' values leaves no parameters.
    ''' </summary>
    Private Sub AgregoParametros(ByVal cmd As OdbcCommand, ByVal ParamArray valores() As Object)
        cmd.Parameters.Clear()
        For Each valor As Object In valores
            cmd.Parameters.Add(New OdbcParameter("?", valor))
        Next
    End Sub


End Class
