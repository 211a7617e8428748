Imports System.Data.Odbc 'ODBC
Imports CrystalDecisions.CrystalReports.Engine 'FORMULAS CRISTAL
Imports CrystalDecisions.Shared 'CONEXIONDB CRISTAL


Partial Public Class Proveedores_ABM
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Asks for confirmation only while vedicion_data marks unsaved edits. A No answer
    ''' (MsgBoxResult.No, value 7) cancels the close, so the form and its data stay on screen. With
    ''' no pending edits the close always goes ahead.
    ''' </summary>
    Private Sub Proveedores_ABM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim msg As MsgBoxResult

        If vedicion_data = True Then
            msg = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & vbCr & _
                                  " ¿Esta seguro que desea salir?", vsistema_nombre, MessageBoxButtons.YesNo, _
                                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If msg = 7 Then
                e.Cancel = True
            End If
        Else
            e.Cancel = False
        End If

    End Sub

    ''' <summary>
    ''' KeyPreview is set on load, so this handler sees keystrokes before the focused control does.
    ''' A single quote is swapped for an acute accent. Enter is swallowed and replayed as Tab to
    ''' move to the next field. Escape closes the form, which still passes through the
    ''' unsaved-changes prompt in FormClosing.
    ''' </summary>
    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
        If e.KeyChar = Chr(13) Then
            e.Handled = True 'para hacer que no resuene, y pasar a enter a tab
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = Chr(27) Then
            e.Handled = True 'para saltar el sonido
            Me.Close()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without KeyPreview, Form1_KeyPress would not receive keys typed into child controls.
        KeyPreview = True
        Me.Text = vtitulo
        vedicion = False
        cpermisos.Text = "Publico"
        ' The combo must be filled first, because setting SelectedIndex to 0 needs at least one
        ' entry in the list.
        Call LIBRERIAS.LlenoCombo_Categoria_IVA(civa)
        civa.SelectedIndex = 0
        cmovim.Text = "TODOS"


    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        ' FormClosing can cancel Close, so the form is disposed only when it really went away: it
        ' is no longer visible and not yet disposed.
        If Not Me.IsDisposed AndAlso Not Me.Visible Then Me.Dispose()
    End Sub

    'NUEVO PROVEEDOR
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Dim msg As MsgBoxResult
        If vedicion_data = True Then 'AVISA SI SE PIERDEN DATOS
            msg = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS" & vbCr & _
                                  "¿Esta seguro que desea continuar?", vsistema_nombre, MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            ' Only an explicit Yes discards the edits. No leaves the current record and its
            ' pending changes untouched.
            If msg = vbYes Then
                Call inicializoCampos()
            End If
        Else
            Call inicializoCampos()
        End If
    End Sub

    ''' <summary>
    ''' Puts the form into new-supplier mode: fields are emptied, flags cleared, menus re-enabled
    ''' and the owning entity reset.
    ''' </summary>
    Private Sub inicializoCampos()
        ' With On Error Resume Next, a failing assignment does not stop the rest of the reset. An
        ' example is SelectedIndex 0 on an empty civa.
        On Error Resume Next
        tcod.Text = ""
        traz.Text = ""
        tmail.Text = ""
        ttel.Text = ""
        tdir.Text = ""
        tcon.Text = ""
        tdia.Text = ""
        tcuentas.Text = ""
        cpermisos.Text = "Publico"
        civa.SelectedIndex = 0
        tcuit.Text = ""
        tobs.Text = ""
        chab.Checked = True
        Me.Text = "ALTA DE PROVEEDOR"

        tbus_prod_aso.Text = ""
        ' The associated-products search stays disabled until the products tab loads rows for a
        ' saved supplier.
        tbus_prod_aso.Enabled = False
        grilla_productos_asociados.DataSource = Nothing

        ' The flags are cleared only after the text boxes. Emptying traz, tcon and the other
        ' fields fires their TextChanged handlers, which set vedicion_data, and that would
        ' otherwise leave a fresh form marked as dirty.
        vedicion = False
        vedicion_data = False
        bpagoCtaCte.Enabled = True

        ' RecuperoDatosProveedor turns these menus off for read-only suppliers of another entity,
        ' so a new record has to switch them back on.
        menuGuardar.Enabled = True
        menuEliminar.Enabled = True
        cpermisos.Enabled = True
        ' 0 means no owning entity yet. RecuperoDatosProveedor replaces it with the ent_id stored
        ' on the loaded supplier.
        vEnt_ID = 0
    End Sub

    ''' <summary>
    ''' Returns True unless the business name or the contact is empty. In that case it shows a
    ''' message, focuses the field and returns False. A non-numeric day count in tdia2 is not
    ''' rejected; it is rewritten to "0", so "abc" or "" is saved as 0.
    ''' </summary>
    Private Function validar() As Boolean
        validar = True

        If traz.Text = "" Then
            MsgBox("El Campo Razon Social no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            traz.Focus()
            Return False
        ElseIf tcon.Text = "" Then
            MsgBox("El Campo contacto no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tcon.Focus()
            Return False
        ElseIf IsNumeric(tdia2.Text) = False Then
            tdia2.Text = "0"
        End If
    End Function

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal, e.g. O'Brien
    ''' becomes O''Brien.
    ''' </summary>
    Private Function TextoSql(ByVal texto As String) As String
        Return Replace(texto, "'", "''")
    End Function

    ' GUARDAR PROVEEDOR
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click

        ' validar can rewrite tdia2, so it has to run before the query text is built from the
        ' fields.
        If validar() = False Then Exit Sub

        Dim qry As String
        Dim log_Descrip As String

        Dim vhab As String
        ' The enabled flag is stored as the strings "SI"/"NO"; RecuperoDatosProveedor checks for
        ' exactly "SI" when loading.
        vhab = IIf(chab.Checked = True, "SI", "NO")


        ' vedicion chooses insert or update. It is False after inicializoCampos and True after a
        ' load or a successful save.
        If vedicion = False Then ' ALTA DE PROVEEDOR
            ' The new row is stamped with the logged-in user's ent_id. That entity then owns the
            ' supplier for the ownership checks in the update and delete.
            qry = "INSERT INTO " & vtabla & "(" & vcampo_desc & ",prov_contacto, prov_mail, prov_direccion ,prov_telefono,prov_obs,prov_dias," & _
                  "prov_habilitado,prov_dias_cant, prov_cativa,prov_cuit, datos_cuentas , permisos, fantasia ,ent_id)  VALUES ('" & TextoSql(traz.Text) & "','" & TextoSql(tcon.Text) & "','" & TextoSql(tmail.Text) & "','" & TextoSql(tdir.Text) & "','" & TextoSql(ttel.Text) & _
                "','" & TextoSql(tobs.Text) & "','" & TextoSql(tdia.Text) & "','" & vhab & "','" & TextoSql(tdia2.Text) & "','" & TextoSql(civa.Text) & "','" & _
             TextoSql(tcuit.Text) & "', '" & TextoSql(tcuentas.Text) & "', '" & TextoSql(cpermisos.Text) & "', '" & TextoSql(tfantasia.Text) & "'," & vclass_login.ent_id & "  )"
            log_Descrip = "Alta de Proveedor Codigo: " & traz.Text & " | Permisos: " & cpermisos.Text & " | Entidad: " & vclass_login.ent_descrip
        Else ' MODIFICACION DE PROVEEDOR
            ' The update also records the modifying user. Its WHERE clause matches the row only
            ' when the user's entity owns it or its permisos value is not "Solo Lectura";
            ' otherwise no row changes.
            qry = "UPDATE " & vtabla & " SET " & vcampo_desc & "='" & TextoSql(traz.Text) & "',prov_contacto='" & TextoSql(tcon.Text) & "',prov_mail='" & TextoSql(tmail.Text) & _
                 "',prov_direccion='" & TextoSql(tdir.Text) & "',prov_telefono='" & TextoSql(ttel.Text) & "',prov_obs='" & TextoSql(tobs.Text) & _
                 "',prov_dias='" & TextoSql(tdia.Text) & "',prov_habilitado='" & vhab & _
                 "',prov_usumodifi='" & vclass_login.NombreUsuario & "', prov_dias_cant='" & TextoSql(tdia2.Text) & "',prov_cativa='" & TextoSql(civa.Text) & _
                 "',prov_cuit='" & TextoSql(tcuit.Text) & "', datos_cuentas='" & TextoSql(tcuentas.Text) & "', permisos='" & TextoSql(cpermisos.Text) & "', fantasia = '" & TextoSql(tfantasia.Text) & _
            "' WHERE " & vcampo_id & "= '" & TextoSql(tcod.Text) & "' AND (ent_id = " & vclass_login.ent_id & " OR permisos <> 'Solo Lectura') "

            log_Descrip = "Modificacion de Proveedor Codigo: " & tcod.Text & " | Razon Social: " & traz.Text & " | Permisos: " & cpermisos.Text & " | Entidad: " & vclass_login.ent_descrip
        End If

        ' After a successful insert, the generated id is shown in tcod and vedicion becomes True.
        ' The next save then updates that same row instead of inserting a second one. The log
        ' entry is written only on success.
        If class_ConexionODBC.ExecuteTransaction(qry) = True Then
            If vedicion = False Then
                tcod.Text = LIBRERIAS.LastInsertID()
            End If
            class_ConexionODBC.CargoEventoLogQuery(vlog, log_Descrip, qry)
            vedicion = True
        End If
        ' These two lines run whatever ExecuteTransaction returned.
        Me.Text = traz.Text
        vedicion_data = False
    End Sub

    'ELIMINAR
    Private Sub EliminoProveedor()

        Dim msg As MsgBoxResult
        ' Uses the same ownership guard as the update: the row is removed only if the user's
        ' entity owns it or it is not "Solo Lectura".
        Dim qry As String = "DELETE FROM " & vtabla & " WHERE " & vcampo_id & " = '" & TextoSql(tcod.Text) & "' AND (ent_id = " & vclass_login.ent_id & " OR permisos <> 'Solo Lectura') "
        Dim log_descrip As String

        ' Deletion is refused while any row in productos still points at this supplier through
        ' prov_id.
        If LIBRERIAS.Existe_DatoEnTabla(tcod.Text, "productos", "prov_id") = True Then
            MsgBox("El proveedor no puede ser eliminado ya que esta asociado a productos", MsgBoxStyle.Critical, "ATENCION")
            traz.Focus()
            Exit Sub
        End If
        log_descrip = "Eliminacion de Proveedor Codigo: " & tcod.Text & " | Razon Social: " & traz.Text


        ' Only a loaded or saved record (vedicion True) can be deleted; on a blank new-supplier
        ' form nothing happens. A Yes answer (value 6) deletes, logs and resets the form.
        If vedicion = True Then
            msg = MessageBox.Show("Esta seguro que desea eliminar el item " & traz.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If msg = 6 Then
                class_ConexionODBC.ExecuteTransaction(qry)
                class_ConexionODBC.CargoEventoLogQuery(vlog, log_descrip, qry)
                inicializoCampos()

            End If
        End If
    End Sub

    'ELIMINAR
    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        Call EliminoProveedor()

    End Sub

    ''' <summary>
    ''' Loads one supplier into the fields and applies access rules. If the supplier is "Solo
    ''' Lectura" and belongs to another entity, save, delete and payment are disabled and four tab
    ''' pages are detached. Any supplier from another entity cannot have its permission level
    ''' changed. If no row matches, the fields keep their earlier values, and the balance is still
    ''' recomputed for whatever tcod holds.
    ''' </summary>
    Public Sub RecuperoDatosProveedor(ByVal unProveedor As Double)

        Dim vhab As String 'VALOR PARA VERIFICAR SI ESTA TICADO EL HABILITADO.
        Dim qry As String = "SELECT prov_id,prov_razsoc,prov_contacto,prov_mail,prov_direccion,prov_telefono,prov_obs,prov_dias,prov_habilitado,prov_dias_cant,prov_cativa,prov_cuit, datos_cuentas, permisos, fantasia,ent_id " & _
                            "FROM proveedores WHERE prov_id = '" & unProveedor & "'  "
        ' The reader runs on the shared connection CONN, so it is closed below before
        ' ActualizoSaldo and other commands use that connection.
        Dim cmd As OdbcCommand = New OdbcCommand(qry, class_ConexionODBC.CONN)
        Dim reader As OdbcDataReader = cmd.ExecuteReader()

        If reader.Read() Then
            tcod.Text = Convert.ToString((reader.Item("prov_id")))
            traz.Text = Convert.ToString(reader.Item("prov_razsoc"))
            tcon.Text = Convert.ToString(reader.Item("prov_contacto"))
            tmail.Text = Convert.ToString(reader.Item("prov_mail"))
            tdir.Text = Convert.ToString(reader.Item("prov_direccion"))
            ttel.Text = Convert.ToString(reader.Item("prov_telefono"))
            tobs.Text = Convert.ToString(reader.Item("prov_obs"))
            tdia.Text = Convert.ToString(reader.Item("prov_dias"))
            tdia2.Text = Convert.ToString(reader.Item("prov_dias_cant"))
            vhab = Convert.ToString(reader.Item("prov_habilitado"))
            ' Only the exact string "SI" ticks the box; any other stored value leaves it unticked.
            chab.Checked = (vhab = "SI")
            civa.Text = Convert.ToString(reader.Item("prov_cativa"))
            tcuit.Text = Convert.ToString(reader.Item("prov_cuit"))
            tcuentas.Text = Convert.ToString(reader.Item("datos_cuentas"))
            cpermisos.Text = Convert.ToString(reader.Item("permisos"))
            tfantasia.Text = Convert.ToString(reader.Item("fantasia"))
            vEnt_ID = Convert.ToDouble(reader.Item("ent_id"))

            If cpermisos.Text = "Solo Lectura" And vEnt_ID <> vclass_login.ent_id Then
                menuGuardar.Enabled = False
                menuEliminar.Enabled = False
                bpagoCtaCte.Enabled = False
                tab_his_comp.Parent = Nothing
                tab_his_ped.Parent = Nothing
                mov_cta_cte.Parent = Nothing
                Cuentas.Parent = Nothing
            End If

            If vEnt_ID <> vclass_login.ent_id Then
                cpermisos.Enabled = False
            End If

            Me.Text = traz.Text
            ' The flags are set after every field is filled, because filling them fires the
            ' TextChanged handlers that mark the record as dirty.
            vedicion = True ' esta en modo edicion
            vedicion_data = False
        End If
        reader.Close()


        Call ActualizoSaldo()


    End Sub

    ''' <summary>
    ''' Balance is total paid minus total owed for the supplier in tcod. For example, payments of
    ''' 1500 against debt of 2000 give -500. It is rounded to sys_cant_dec decimals and written to
    ''' three labels alike.
    ''' </summary>
    Private Sub ActualizoSaldo()
        vsaldo = LIBRERIAS.Proveedor_Pago(tcod.Text) - LIBRERIAS.Proveedor_Deuda(tcod.Text)
        lsaldo.Text = "Saldo $" & System.Math.Round(vsaldo, inicioCentral.sys_cant_dec).ToString
        lsaldo1.Text = "Saldo $" & System.Math.Round(vsaldo, inicioCentral.sys_cant_dec).ToString
        lsaldo2.Text = "Saldo $" & System.Math.Round(vsaldo, inicioCentral.sys_cant_dec).ToString
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Has no Handles clause; when called it loads supplier 10.
        RecuperoDatosProveedor(10)
    End Sub

    Private Sub traz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles traz.TextChanged
        ' Any edit to the business name or contact marks unsaved changes, which FormClosing and
        ' menuNuevo_Click check.
        vedicion_data = True
    End Sub

    Private Sub tcon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcon.TextChanged
        vedicion_data = True
    End Sub

End Class
