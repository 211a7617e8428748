' Runs the data side of the client maintenance form: resetting to a blank client, validating
' input, saving a client row inside an ODBC transaction, deleting, loading a client by id, showing
' the balance and filling the history grids on each tab. Two form flags drive the flow. vedicion
' tells menuGuardar_Click whether to INSERT (False) or UPDATE (True); RecuperoDatosCLIENTE sets it
' True and inicializoCampos sets it False. vedicion_data marks unsaved edits so menuNuevo_Click
' can ask before discarding them. Loading and resetting both end in ActualizoSaldo, and the tab
' grids refresh only once tcod holds a numeric client code.
Imports System.Data.Odbc

Partial Public Class Clientes_ABM
    Inherits System.Windows.Forms.Form

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        ' Asks for confirmation only when vedicion_data shows unsaved edits; the default button is
        ' the second one (No), so pressing Enter keeps the current data.
        If vedicion_data Then
            Dim vmensaje As MsgBoxResult = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS" & Chr(13) & "¿Esta seguro que desea continuar?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If vmensaje = MsgBoxResult.Yes Then inicializoCampos()
        Else
            inicializoCampos()
        End If
    End Sub
    ''' <summary>
    ''' Clears every field to the values a new client starts with and sets vedicion to False, so the
    ''' next save runs an INSERT.
    ''' </summary>
    Private Sub inicializoCampos()

        ' With On Error Resume Next, a control assignment that throws does not stop the rest of
        ' the reset, so the flags and the balance below are still set.
        On Error Resume Next
        tcod.Text = "" : tnom.Text = "" : tmail.Text = "" : ttel.Text = "" : tdir.Text = ""
        cloc.Text = "" : cpre.SelectedIndex = 0 : ccat.SelectedIndex = "Sin Especificar"
        cven.Text = "" : tcuit.Text = "" : ttel2.Text = "" : tcp.Text = "" : timpMax.Text = "0"
        cdocTip.Text = "DNI"
        vsaldo = 0
        tobs.Text = ""
        lctablq.Text = ""
        chab.Checked = True 'por defecto el cliente esta habilitado
        chab_cta.Checked = True
        tfecnac.Checked = False
        Me.Text = "ALTA DE CLIENTES"

        ' Unbinding the four grids keeps the tabs from showing the movements of the client that
        ' was on screen before.
        grilla_ctacte.DataSource = Nothing : grilla_hist_com.DataSource = Nothing : grilla_contacto.DataSource = Nothing : grilla_compras.DataSource = Nothing

        If ctran.Visible Then ctran.Text = ""

        ' The flags are reset after the text boxes are cleared, because clearing them fires the
        ' TextChanged handlers that set vedicion_data to True; reversing the order would leave the
        ' blank form marked as modified.
        vedicion = False
        'no se modifico ningun dato del cliente
        vedicion_data = False

        ' With tcod now empty, ActualizoSaldo takes its branch that shows "Saldo $0" on all labels
        ' without querying.
        ActualizoSaldo()
        tnom.Focus()

    End Sub
    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, showing a message and
    ''' moving focus there; returns True only when every check passes.
    ''' </summary>
    Private Function validar() As Boolean
        validar = True

        If tnom.Text = "" Then
            MsgBox("El Campo Nombre y Apellido no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tnom.Focus()
            validar = False
        ElseIf Not Existe_DatoEnCombo(cloc.Text, "localidades", "descrip") Then
            MsgBox("Verifique la localidad seleccionada", MsgBoxStyle.Critical, vsistema_nombre)
            cloc.Focus()
            validar = False
        ElseIf Not Existe_DatoEnCombo(cven.Text, "vendedores", "nomyape") And cven.Text <> "" Then
            MsgBox("El vendedor seleccionado es inexistente", MsgBoxStyle.Critical, vsistema_nombre)
            cven.Focus()
            validar = False
        ElseIf Not Existe_DatoEnCombo(ccat.Text, "clientes_cat", "descrip") Then
            MsgBox("La categoria del cliente seleccionada es inexistente", MsgBoxStyle.Critical, vsistema_nombre)
            ccat.Focus()
            validar = False
        ElseIf civa.Text = "Resp. Inscripto" And cdocTip.Text <> "CUIT" Then
            MsgBox("ERROR, para un Responsable Inscripto el tipo de documento debe ser CUIT", MsgBoxStyle.Critical, vsistema_nombre)
            cdocTip.Focus()
            validar = False
        ElseIf Not IsNumeric(timpMax.Text) Then
            MsgBox("El importe maximo de cuenta corriente debe ser numerico", MsgBoxStyle.Critical, "ATENCION")
            tnom.Focus()
            validar = False
        End If

    End Function
    ''' <summary>
    ''' Saves the encoded payment code for the client whose id is in tcod. It runs on its own
    ''' command with no transaction, after menuGuardar_Click has committed, so a failure here only
    ''' shows a message and does not undo the saved client.
    ''' </summary>
    Private Sub GuardoCodigoTipo()
        Dim Comm As New OdbcCommand("UPDATE clientes set clie_cod_pago = ? WHERE clie_id = ? ", class_ConexionODBC.CONN)

        Try
            Dim vcod_pago As String = mod_rapipago.GeneroCodigoBarrasCodificado(tcod.Text)
            Comm.Parameters.Add("", OdbcType.Text).Value = vcod_pago
            Comm.Parameters.Add("", OdbcType.VarChar).Value = tcod.Text
            Comm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub
    Private Sub CreoFichaCliente()
    End Sub
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click

        ' ent goes into clie_tipo on INSERT only, recording "Alquiler" when the form was opened
        ' from ALQUILERES and "Sistema" otherwise; UPDATE never changes it.
        Dim ent As String = "Sistema"
        If vLlamadoPor = "ALQUILERES" Then ent = "Alquiler"

        Dim comm As New OdbcCommand
        Dim query As String
        Dim vlog_det As String

        ' Validation runs before any lookup or transaction, so a rejected form touches nothing in
        ' the database.
        If Not validar() Then Exit Sub

        Dim vlocalidad_id As Integer = Recupero_LOCALIDAD_ID(cloc.Text)
        Dim vhabilitado As String = IIf(chab.Checked, "SI", "NO")
        Dim vven_id As Integer = Recupero_VENDEDOR_ID(cven.Text)

        Dim vfec_nac As String = ""
        Dim vfec_nac_sql As String = ""
        Dim vfec_nac_upd As String = ""
        Dim vfec_nac_field As String = ""
        Dim vfec_nac_val As String = ""
        ' When no birth date is checked, the column, its placeholder and its parameter are all
        ' left out. An UPDATE then keeps the stored fec_nac, and an INSERT leaves it to the table.
        If tfecnac.Checked Then
            vfec_nac = "  '" & Format(tfecnac.Value, "yyyy-MM-dd") & "'  "
            vfec_nac_val = Format(tfecnac.Value, "yyyy-MM-dd")
            vfec_nac_sql = "  ,?  "
            vfec_nac_field = " ,fec_nac "
            vfec_nac_upd = " ,fec_nac = ? "
        Else
            vfec_nac = " "
            vfec_nac_field = ""
            vfec_nac_upd = ""
        End If


        Dim vhabCta As String = IIf(chab_cta.Checked, "SI", "NO")

        comm.Connection = class_ConexionODBC.CONN

        ' The transaction starts before the Try; the Catch below rolls it back if the command,
        ' LastInsertID or Commit throws.
        Dim trans As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            comm.Connection = class_ConexionODBC.CONN
            comm.Transaction = trans

            ' ODBC binds "?" markers by position, so the Parameters.Add calls below must follow
            ' the column order exactly. The INSERT has 21 markers, 22 with a birth date;
            ' clie_celular is written as a literal '' and has no parameter.
            If Not vedicion Then
                'es un INSERT
                query = "INSERT INTO " + vtabla + _
                        "(clie_nombres," + _
                        "clie_direccion, clie_telefono, clie_mail ," + _
                        "clie_obs," + _
                        "clie_habilitado," + _
                        "clie_usu_modifi," + _
                        "loc_id," + _
                        "clie_iva," + _
                        "clie_vendedor," + _
                        "clie_lista_precio," + _
                        "clie_cuit," + _
                        "clie_telefono2," + _
                        "clie_celular," + _
                        "clie_hab_cta," + _
                        "clie_cp, " + _
                        "transp_des," + _
                        "clie_cat , clie_tipo_doc, ent_id " + _
                        vfec_nac_field + _
                        ", clie_tipo , importe_max_cta)" + _
                        "  VALUES (?,?,?,?,?,?,?, " & _
                        "?," & _
                        "?,?," & _
                        "?," & _
                        "?," & _
                        "?,''" & _
                        ",?" & _
                        ",?," & _
                        "?" & _
                        ",?" & _
                        ",?, ? " & vfec_nac_sql & " , ?, ?)"

                comm.Parameters.Add("", OdbcType.VarChar).Value = tnom.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = tdir.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = ttel.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = tmail.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = tobs.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = vhabilitado
                comm.Parameters.Add("", OdbcType.VarChar).Value = Convert.ToString(vclass_login.NombreUsuario)
                comm.Parameters.Add("", OdbcType.Int).Value = vlocalidad_id
                comm.Parameters.Add("", OdbcType.VarChar).Value = civa.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = vven_id.ToString
                comm.Parameters.Add("", OdbcType.VarChar).Value = cpre.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = tcuit.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = ttel2.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = vhabCta
                comm.Parameters.Add("", OdbcType.VarChar).Value = tcp.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = ctran.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = ccat.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = cdocTip.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = Convert.ToString(vclass_login.ent_id)
                ' This conditional parameter sits between ent_id and clie_tipo, matching where
                ' vfec_nac_field and vfec_nac_sql insert the column and its marker.
                If tfecnac.Checked Then comm.Parameters.Add("", OdbcType.VarChar).Value = vfec_nac_val
                comm.Parameters.Add("", OdbcType.VarChar).Value = ent
                comm.Parameters.Add("", OdbcType.VarChar).Value = Convert.ToString(Convertir(timpMax.Text))

                vlog_det = "Alta de Cliente: " & tnom.Text
            Else
                'es un UPDATE

                query = "UPDATE " & vtabla + _
                        " SET clie_nombres=?" + _
                        ",clie_direccion=?" + _
                        ",clie_telefono=?" + _
                        ",clie_mail=?" + _
                        ",clie_obs=?" + _
                        ",clie_habilitado=?,clie_usu_modifi=?, " + _
                        "loc_id=?" & _
                        ", clie_iva=?" + _
                        ",clie_vendedor=?" + _
                        ",clie_lista_precio=?" + _
                        ",clie_cuit=?" + _
                        ", clie_telefono2=?" + _
                        ",clie_celular=''" & _
                        ", clie_hab_cta=?" & _
                        ", clie_cod_pago_cod= ?" & _
                        ", clie_cp=?" & _
                        ", transp_des=?" & _
                        ", clie_cat=?" & _
                        ",clie_tipo_doc=?   " & vfec_nac_upd & _
                        "    , importe_max_cta=? " & _
                        " WHERE " + vcampo_id + "= ?"

                comm.Parameters.Add("", OdbcType.VarChar).Value = tnom.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = tdir.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = ttel.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = tmail.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = tobs.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = vhabilitado
                comm.Parameters.Add("", OdbcType.VarChar).Value = Convert.ToString(vclass_login.NombreUsuario)
                comm.Parameters.Add("", OdbcType.Int).Value = vlocalidad_id
                comm.Parameters.Add("", OdbcType.VarChar).Value = civa.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = vven_id.ToString
                comm.Parameters.Add("", OdbcType.VarChar).Value = cpre.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = tcuit.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = ttel2.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = vhabCta
                ' clie_cod_pago_cod is refreshed on every update from tcod; clie_cod_pago is
                ' written separately by GuardoCodigoTipo after the commit.
                comm.Parameters.Add("", OdbcType.VarChar).Value = Convert.ToString(mod_rapipago.GeneroCodigoBarras(tcod.Text))
                comm.Parameters.Add("", OdbcType.VarChar).Value = tcp.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = ctran.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = ccat.Text
                comm.Parameters.Add("", OdbcType.VarChar).Value = cdocTip.Text
                If tfecnac.Checked Then comm.Parameters.Add("", OdbcType.VarChar).Value = vfec_nac_val
                comm.Parameters.Add("", OdbcType.VarChar).Value = Convert.ToString(Convertir(timpMax.Text))
                comm.Parameters.Add("", OdbcType.VarChar).Value = tcod.Text

                vlog_det = "Modificacion de Cliente: " & tcod.Text & " | " & tnom.Text
                vedicion = True
            End If

            comm.CommandText = query
            comm.ExecuteNonQuery()


            ' For an INSERT, the new id is read through the still-open transaction before Commit
            ' and shown in tcod, so the log message can include the code.
            If vedicion = False Then
                tcod.Text = LastInsertID(trans)
                vlog_det = "Alta de Cliente: " & tnom.Text & " | Cod: " & tcod.Text
            End If

            trans.Commit()


            ' vedicion is still False after an INSERT, so the payment code is written only when an
            ' existing client is updated.
            If vedicion = True Then GuardoCodigoTipo()

            '//// log
            class_ConexionODBC.CargoEventoLogQuery(vlog, vlog_det, query)

            Me.Text = tnom.Text

            vedicion_data = False '//No se han modificado los datos
            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)

            ' When the form was opened from VENTAS or ALQUILERES it closes after saving. Otherwise
            ' a new client resets the form for the next entry, and an edited client stays on
            ' screen.
            If vLlamadoPor = "VENTAS" Or vLlamadoPor = "ALQUILERES" Then
                Me.Close()
            Else
                If vedicion = False Then inicializoCampos()
            End If
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            ' The rollback gets its own Try so a second failure, such as a lost connection, does
            ' not raise a new error out of the handler.
            Try
                trans.Rollback()
            Catch
                ' could not rollback, typically this happens when the problem at the server is down or the network is down
                ' but the transaction is automatically rollbacked!  (dont throw this away silently)
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the client shown on the form, but only for a loaded client (vedicion True) with no
    ''' rows in factura_cliente and after the user confirms.
    ''' </summary>
    Private Sub EliminoCliente()
        Dim vmensaje As MsgBoxResult
        Dim Query As String = "DELETE FROM " + vtabla + " WHERE " + vcampo_id + " = ? "

        '/// Validacion para ver si el Cliente tiene datos relacionados
        If Existe_DatoEnTabla(tcod.Text, "factura_cliente", "clie_id") Then
            MsgBox("El cliente no puede ser eliminado ya que esta asociado a ventas", MsgBoxStyle.Critical, "ATENCION")
            tnom.Focus()
            Exit Sub
        End If

        Dim vlog_det As String = "Eliminacion del Cliente: " + tcod.Text + " | : " + tnom.Text
        If vedicion = True Then

            vmensaje = MessageBox.Show("Esta seguro que desea eliminar el cliente " & tnom.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

            If vmensaje = MsgBoxResult.Yes Then
                Dim trans As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction
                Try
                    Dim comm As New OdbcCommand(Query, class_ConexionODBC.CONN, trans)
                    comm.Parameters.Add("", OdbcType.VarChar).Value = tcod.Text
                    comm.ExecuteNonQuery()
                    trans.Commit()
                Catch ex As Exception
                    MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
                    Try
                        trans.Rollback()
                    Catch
                    End Try
                    ' Leaving the method here skips the log and the reset, so after a failed
                    ' delete the client stays on screen.
                    Exit Sub
                End Try
                ' The log and the form reset happen only after Commit has succeeded.
                class_ConexionODBC.CargoEventoLogQuery(vlog, vlog_det, Query)
                inicializoCampos()
            End If
        End If
    End Sub
    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        EliminoCliente()
    End Sub
    ''' <summary>
    ''' Fills the form with one client row and sets vedicion True, so a later save runs an UPDATE.
    ''' If no row matches, the fields stay as they were, but the balance is still refreshed from
    ''' tcod.
    ''' </summary>
    Sub RecuperoDatosCLIENTE(ByVal unCliente As Double)

        ' The INNER JOIN on localidades means a client whose loc_id has no matching locality
        ' returns no row. The LEFT JOIN on vendedores keeps clients without a vendor, and their
        ' vendor name reads as empty.
        Dim Query As String = "SELECT clie_id,clie_nombres,clie_direccion,clie_telefono,clie_mail,clie_obs,clie_habilitado," + " l.descrip as Localidad, clie_iva, clie_vendedor,clie_cuit, clie_lista_precio, v.nomyape as vendedor,clie_telefono2,clie_celular,clie_hab_cta,clie_cp, transp_des, clie_cat, cant_cta_blq, clie_tipo_doc, fec_nac,importe_max_cta " + _
                              "FROM clientes " + _
                              "INNER JOIN localidades l ON clientes.loc_id=l.id " + _
                              "LEFT JOIN vendedores v ON clie_vendedor=v.id WHERE clie_id = '" & unCliente & "' "
        Dim commSQL As New OdbcCommand(Query, class_ConexionODBC.CONN)
        Dim myReader As OdbcDataReader = commSQL.ExecuteReader
        Dim vestado As String
        Dim vban As String

        If myReader.Read Then
            tcod.Text = Convert.ToString(myReader("clie_id"))
            tnom.Text = Convert.ToString(myReader("clie_nombres"))
            tmail.Text = Convert.ToString(myReader("clie_mail"))
            tdir.Text = Convert.ToString(myReader("clie_direccion"))
            ttel.Text = Convert.ToString(myReader("clie_telefono"))
            ttel2.Text = Convert.ToString(myReader("clie_telefono2"))
            tobs.Text = Convert.ToString(myReader("clie_obs"))

            vestado = Convert.ToString(myReader("clie_habilitado"))
            vestado = IIf(vestado = "SI", chab.Checked, Not chab.Checked)

            cloc.Text = Convert.ToString(myReader("localidad"))
            cpre.Text = Convert.ToString(myReader("clie_lista_precio"))
            civa.Text = Convert.ToString(myReader("clie_iva"))
            cven.Text = Convert.ToString(myReader("vendedor"))
            tcuit.Text = Convert.ToString(myReader("clie_cuit"))
            tcp.Text = Convert.ToString(myReader("clie_cp"))
            ctran.Text = Convert.ToString(myReader("transp_des"))
            ccat.Text = Convert.ToString(myReader("clie_cat"))
            ' An empty stored document type is shown as "DNI", the same default inicializoCampos
            ' uses.
            cdocTip.Text = IIf(Convert.ToString(myReader("clie_tipo_doc")) = "", "DNI", myReader("clie_tipo_doc"))


            ' Both check boxes read "SI" as checked and any other value as unchecked, mirroring
            ' the "SI"/"NO" values menuGuardar_Click writes.
            vban = Convert.ToString(myReader("clie_hab_cta"))
            chab_cta.Checked = IIf(vban = "SI", True, False)
            vestado = Convert.ToString(myReader("clie_habilitado"))
            chab.Checked = IIf(vestado = "SI", True, False)

            ' A NULL birth date leaves the picker unchecked, so a later save omits fec_nac and the
            ' stored NULL is kept.
            If IsDBNull(myReader("fec_nac")) Then
                tfecnac.Checked = False
            Else
                tfecnac.Checked = True
                tfecnac.Value = Format(Convert.ToDateTime(myReader("fec_nac")), "dd/MM/yyyy")
            End If

            ' Example: cant_cta_blq 0 leaves the label blank; 3 shows "Bloqueos de Cta Cte: 3".
            lctablq.Text = IIf(Convert.ToDouble(Convert.ToString(myReader("cant_cta_blq"))) = 0, "", "Bloqueos de Cta Cte: " & Convert.ToString(myReader("cant_cta_blq")))

            timpMax.Text = Convert.ToString(myReader("importe_max_cta"))

            Me.Text = tnom.Text

            vedicion = True
            ' Cleared last because filling the text boxes above fired the TextChanged handlers
            ' that mark edits; a freshly loaded client must count as unmodified.
            vedicion_data = False
        End If
        ' The reader is closed before ActualizoSaldo issues its own queries on the shared
        ' connection.
        myReader.Close()

        ActualizoSaldo()

    End Sub
    ''' <summary>
    ''' Shows the same balance on five labels. The balance is payments minus debt, rounded to
    ''' sys_cant_dec decimals. Example: payments 1500 and debt 2000 give -500, shown as "Saldo
    ''' $-500". The value is also kept in vsaldo.
    ''' </summary>
    Private Sub ActualizoSaldo()

        If tcod.Text = "" Then
            lsaldo.Text = "Saldo $0"
            lsaldo1.Text = "Saldo $0"
            lsaldo2.Text = "Saldo $0"
            lsaldo3.Text = "Saldo $0"
            lsaldo4.Text = "Saldo $0"
        Else
            vsaldo = Cliente_Pago(tcod.Text) - Cliente_Deuda(tcod.Text)
            lsaldo.Text = "Saldo $" & Math.Round(vsaldo, inicioCentral.sys_cant_dec).ToString
            lsaldo1.Text = "Saldo $" & Math.Round(vsaldo, inicioCentral.sys_cant_dec).ToString
            lsaldo2.Text = "Saldo $" & Math.Round(vsaldo, inicioCentral.sys_cant_dec).ToString
            lsaldo3.Text = "Saldo $" & Math.Round(vsaldo, inicioCentral.sys_cant_dec).ToString
            lsaldo4.Text = "Saldo $" & Math.Round(vsaldo, inicioCentral.sys_cant_dec).ToString
        End If

    End Sub
    ''' <summary>
    ''' Checks for a duplicate company name when the name box loses focus, passing the current code,
    ''' or 0 when tcod holds no number, as on a new client.
    ''' </summary>
    Private Sub tnom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tnom.LostFocus
        Dim vcli_id As Double = 0
        vcli_id = IIf(IsNumeric(tcod.Text), tcod.Text, 0)
        If VerificoRazonSocialDuplicada(vcli_id, tnom.Text) Then
            lduplicado.Text = "Razon Social Duplicada"
        Else
            lduplicado.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Any change to the name marks the form as modified and hides the duplicate warning until the
    ''' next focus loss checks the name again.
    ''' </summary>
    Private Sub traz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tnom.TextChanged
        vedicion_data = True
        lduplicado.Text = ""
    End Sub

    Private Sub tcon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        vedicion_data = True
    End Sub

    Private Sub tdia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        vedicion_data = True
    End Sub
    Private Sub tdir_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdir.TextChanged
        vedicion_data = True
    End Sub

    Private Sub ttel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ttel.TextChanged
        vedicion_data = True
    End Sub

    Private Sub tmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmail.TextChanged
        vedicion_data = True
    End Sub

    Private Sub tobs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tobs.TextChanged
        vedicion_data = True
    End Sub


    ''' <summary>
    ''' Fills the current-account grid with a running balance. Each row c1 is joined to every row c2
    ''' of the same client with id up to its own, and Acumulado sums them with DEUDA amounts
    ''' negated. Example: id 1 DEUDA 100 and id 2 PAGO 40 give -100 and then -60.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_CUENTA_CORRIENTE()

        Try
            Dim vcondicion As String = ""
            ' The filter applies only to c1, so with a filter set, Acumulado still includes every
            ' earlier movement of the client and is not limited to the rows shown. "SALDOS A
            ' FAVOR" keeps movements with fact_id 0; any other choice keeps rows whose operacion
            ' equals the combo text.
            If cmovim.Text = "TODOS" Then
                vcondicion = ""
            ElseIf cmovim.Text = "SALDOS A FAVOR" Then
                vcondicion = " AND c1.fact_id=0 "
            Else
                vcondicion = " AND c1.operacion = '" & cmovim.Text & "'  "
            End If

            Dim query As String = "SELECT c1.ID, c1.Fecha, c1.Operacion, c1.Monto," + _
                               "round(Sum(IF(c2.operacion = 'DEUDA', c2.Monto*-1, c2.Monto)),2)as Acumulado ,c1.fact_id as Remito, c1.autoriza" + _
                               " from cuenta_corriente c1" + _
                               " inner join cuenta_corriente c2 on (c1.id >= c2.id) where c1.cliente_id = ? and c2.cliente_id = ? " + vcondicion + " Group By " + _
                               " c1.id, c1.operacion,  c1.monto , fecha order by c1.fecha ; "

            ' The adapter is built from the connection string, so it opens its own connection
            ' instead of using the shared CONN.
            Dim da As New Odbc.OdbcDataAdapter(query, class_ConexionODBC.CONN_STRING)
            da.SelectCommand.Parameters.Add("", Odbc.OdbcType.VarChar).Value = tcod.Text
            da.SelectCommand.Parameters.Add("", Odbc.OdbcType.VarChar).Value = tcod.Text
            Dim dt As New DataTable

            da.Fill(dt)
            grilla_ctacte.DataSource = dt

            ' The widths and alignments are set by column index, so they depend on the order of
            ' the seven columns in the SELECT: ID, Fecha, Operacion, Monto, Acumulado, Remito,
            ' autoriza.
            grilla_ctacte.Columns(0).Width = 65
            grilla_ctacte.Columns(1).Width = 120
            grilla_ctacte.Columns(2).Width = 120
            grilla_ctacte.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_ctacte.Columns(3).Width = 85
            grilla_ctacte.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_ctacte.Columns(4).Width = 85
            grilla_ctacte.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_ctacte.Columns(5).Width = 60
            grilla_ctacte.Columns(6).Width = 100

            lcant.Text = "Cantidad de Movimientos: " + grilla_ctacte.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)

        End Try

    End Sub
    Private Sub Tab_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab.Selecting
        ' Only a saved client, with a numeric code in tcod, has data to show on the tabs; index 0
        ' matches no case and refreshes nothing.
        If Not IsNumeric(tcod.Text) Then Exit Sub

        ' Each tab index from 1 to 4 reloads its own grid, and the grid, or the history filter
        ' combo on tab 2, is enabled only when rows came back.
        Select Case Tab.SelectedIndex
            Case 1
                ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
                If grilla_ctacte.RowCount > 0 Then grilla_ctacte.Enabled = True

            Case 2
                ACTUALIZO_GRILLA_HISTORICO_COMPRAS()
                If grilla_hist_com.RowCount > 0 Then chist_comp.Enabled = True : chist_comp.Text = "TODOS"

            Case 3
                ACTUALIZO_GRILLA_CONTACTO_TELEFONICO()
                If grilla_contacto.RowCount > 0 Then grilla_contacto.Enabled = True

            Case 4
                ACTUALIZO_GRILLA_COMPRAS_PRODUCTOS()
                If grilla_compras.RowCount > 0 Then grilla_compras.Enabled = True
        End Select

    End Sub

    Private Sub tbus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
    End Sub
End Class
