' Saves the configuration form to the database in one ODBC transaction and mirrors each saved
' value into the shared settings held on inicioCentral. The Guardar menu handler first turns every
' checkbox into a 1/0 flag, then runs validar, opens a transaction on the shared connection CONN
' and runs a fixed series of statements: UPDATEs on conf_com, conf_codebar, conf_sistema,
' conf_seguridad, conf_ventas, config_tickets, conf_afip and conf_remoto, plus a
' delete-then-insert of this machine's row in conf_local. Every statement is scoped by
' vclass_login.ent_id. After the commit it reloads the cash-box configuration and refreshes the
' main menu.
Imports System.Data.Odbc

Partial Public Class Configuracion_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles Guardar. Control values are read first, then validated, then written table by table
    ''' through one reused command. The commit comes only after the last UPDATE, so the tables are
    ''' saved all together or not at all. The in-memory copies on inicioCentral are an exception:
    ''' they are assigned right after each statement succeeds, so a failure later in the sequence
    ''' leaves the earlier copies already changed even though the database rolls back.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        ' IIf returns an Object holding the boxed 1 or 0, and it is converted implicitly to
        ' Integer here. The same pattern produces every flag below.
        Dim vencod_visua As Integer = IIf(tcod_visua.Checked, 1, 0)
        ' A single command object is reused for every statement in the transaction. Its text and
        ' parameters are replaced before each ExecuteNonQuery.
        Dim cCommand As New OdbcCommand

        ' Each security checkbox becomes 1 when checked and 0 otherwise. These flags go to
        ' conf_seguridad and to the matching seg_* members of inicioCentral.
        Dim vsegger_ven As Integer = IIf(seg_gen_ven.Checked = True, 1, 0)
        Dim vsegger_enc As Integer = IIf(seg_gen_enc.Checked = True, 1, 0)

        Dim vsegmas_ven As Integer = IIf(seg_mas_ven.Checked = True, 1, 0)
        Dim vsegmas_enc As Integer = IIf(seg_mas_enc.Checked = True, 1, 0)
        Dim vsegmas_adm As Integer = IIf(seg_mas_adm.Checked = True, 1, 0)

        ' System flags are passed to conf_sistema later as the strings "1" or "0" through CStr.
        Dim vsyssincuit As Integer = IIf(csys_val_cuit.Checked = True, 1, 0)
        Dim vsysPrecios As Integer = IIf(sys_precios.Checked = True, 1, 0)
        Dim vsysprod As Integer = IIf(sys_prod.Checked = True, 1, 0)
        Dim vsystransp As Integer = IIf(csys_transp.Checked = True, 1, 0)

        Dim vsegimp_enc As Integer = IIf(seg_imp_enc.Checked = True, 1, 0)
        Dim vsegimp_ven As Integer = IIf(seg_imp_ven.Checked = True, 1, 0)

        Dim vsegdet_ven As Integer = IIf(seg_det_ven.Checked = True, 1, 0)
        Dim vsegdet_enc As Integer = IIf(seg_det_enc.Checked = True, 1, 0)
        Dim vsegdet_adm As Integer = IIf(seg_det_adm.Checked = True, 1, 0)

        Dim vsys_iva_fa As Integer = IIf(civa_fa.Checked = True, 1, 0)
        Dim vsys_subprod As Integer = IIf(csys_subprod.Checked = True, 1, 0)
        Dim vsys_decim_fisc As Integer = IIf(csys_decim_fisc.Checked = True, 1, 0)
        Dim vsys_backup_auto As Integer = IIf(csys_backup_auto.Checked = True, 1, 0)
        ' Unlike the checkbox flags, this stores the combo position itself. With no selection
        ' SelectedIndex is -1, which is saved as "-1".
        Dim vsysserv As Integer = sys_serv.SelectedIndex
        Dim vmodpre As Integer = IIf(sys_modprecios.Checked = True, 1, 0)
        Dim consultaNegocioRemoto As Integer = IIf(cConsultaPrecioNegRemoto.Checked = True, 1, 0)
        Dim alquiler_productos As Integer = IIf(cAlquilerProductos.Checked = True, 1, 0)
        Dim limite_cta_clientes As Integer = IIf(cLimitesCtaCte.Checked = True, 1, 0)
        Dim vuelto As Integer = IIf(cVuelto.Checked = True, 1, 0)
        Dim bultorent As Integer = IIf(cBultoRentabilidad.Checked = True, 1, 0)
        Dim vsys_lispre_auto As Integer = IIf(csys_lispre_auto.Checked = True, 1, 0)

        Dim vgest_seg_ven As Integer = IIf(seg_gest_ven.Checked = True, 1, 0)
        Dim vgest_seg_enc As Integer = IIf(seg_gest_enc.Checked = True, 1, 0)

        Dim vsegclialt_ven As Integer = IIf(seg_clialt_ven.Checked = True, 1, 0)
        Dim vsegclialt_enc As Integer = IIf(seg_clialt_enc.Checked = True, 1, 0)

        Dim vseglisven_ven As Integer = IIf(seg_lisven_ven.Checked = True, 1, 0)
        Dim vseglisven_enc As Integer = IIf(seg_lisven_enc.Checked = True, 1, 0)

        Dim vsegbusprod_ven As Integer = IIf(seg_busprod_ven.Checked = True, 1, 0)
        Dim vsegbusprod_enc As Integer = IIf(seg_busprod_enc.Checked = True, 1, 0)

        ' Kept as a String: IIf yields a boxed Integer, and ToString turns it into "1" or "0". The
        ' same text goes to ctic_balanza and to inicioCentral.ctic_balanza.
        Dim vbalanza As String = IIf(ctic_balanza.Checked = True, 1, 0).ToString

        Dim vseglisven_ven_todos As Integer = IIf(seg_listodo_ven.Checked = True, 1, 0)
        Dim vseglisven_enc_todos As Integer = IIf(seg_listodo_enc.Checked = True, 1, 0)

        Dim vseglisven_ven_det As Integer = IIf(seg_lisven_ven_det.Checked = True, 1, 0)
        Dim vseglisven_enc_det As Integer = IIf(seg_lisven_enc_det.Checked = True, 1, 0)

        Dim vsegcompras_ven As Integer = IIf(seg_compras_ven.Checked = True, 1, 0)
        Dim vsegcompras_enc As Integer = IIf(seg_compras_enc.Checked = True, 1, 0)

        Dim vsegprodopen_ven As Integer = IIf(seg_prodopen_ven.Checked = True, 1, 0)
        Dim vsegprodopen_enc As Integer = IIf(seg_prodopen_enc.Checked = True, 1, 0)


        ' These two values come from the seg_etiqueta checkboxes, despite the stock in their
        ' names. They are written to the seg_etiqueta_* columns and members.
        Dim vsegstock_ven As Integer = IIf(seg_etiqueta_ven.Checked = True, 1, 0)
        Dim vsegstock_enc As Integer = IIf(seg_etiqueta_enc.Checked = True, 1, 0)

        Dim vsegedit_ven As Integer = IIf(seg_gedit_ven.Checked = True, 1, 0)
        Dim vsegedit_enc As Integer = IIf(seg_gedit_enc.Checked = True, 1, 0)

        Dim vsegvisstock_enc As Integer = IIf(seg_vis_stock_enc.Checked = True, 1, 0)
        Dim vsegvisstock_ven As Integer = IIf(seg_vis_stock_ven.Checked = True, 1, 0)

        Dim vimpfactrem As Integer = IIf(imp_fact_rem.Checked = True, 1, 0)
        Dim vimprempre As Integer = IIf(imp_rem_pre.Checked = True, 1, 0)
        Dim vsysremimg As Integer = IIf(csys_remimg.Checked = True, 1, 0)


        ' Assigned to a String, so the 1 or 0 is implicitly converted to "1" or "0" before it is
        ' bound to cod_busq.
        Dim vtic_busq As String = IIf(tcod_busq.Checked = True, 1, 0)
        Dim cUnificoProductos As Integer = IIf(cUniticoProductosVenta.Checked = True, 1, 0)
        Dim vBusquedaStock As Integer = IIf(cbusquedaStock.Checked = True, 1, 0)

        ' Validation runs before any database work. Reading the controls above has no side
        ' effects, so leaving here changes nothing.
        If validar() = False Then Exit Sub
        Dim transaccion As OdbcTransaction

        ' BeginTransaction sits outside the Try. If CONN is not open, the exception leaves the
        ' handler without reaching the Catch below, and nothing has been written yet.
        cCommand.Connection = CONN
        transaccion = CONN.BeginTransaction
        Try
            cCommand.Connection = CONN
            ' With ODBC, every command executed while a transaction is pending must carry that
            ' transaction, or ExecuteNonQuery throws.
            cCommand.Transaction = transaccion

            ' ODBC binds "?" markers by position only; the "?" parameter names are ignored. The
            ' Add calls must therefore follow the SET list exactly: eleven values, then ent_id as
            ' the twelfth.
            cCommand.CommandText = "UPDATE conf_com SET com_nombre=?, com_direccion=?,com_telefono=?,com_mail=?,com_cuit=?, com_emp_cod=?, com_ib=?, com_iniact=?, text_presup=?, enc_remito=?, com_iva=? WHERE ent_id=? "
            cCommand.Parameters.Clear()
            ' Text values are bound as typed, with no trimming or conversion. enc_remito gets
            ' tenc_rem.Text here, and the same text is written again to config_tickets.enc_remito
            ' further down.
            cCommand.Parameters.Add(New OdbcParameter("?", tcom_com.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tcom_dir.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tcom_tel.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tcom_mail.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tcom_cuit.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tcom_codigo.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tcom_IB.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tcom_INIACT.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", ttex_presup.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tenc_rem.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", ccom_iva.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))

            ' The affected-row count is not checked. If no row exists for this ent_id, the UPDATE
            ' changes nothing and raises no error.
            cCommand.ExecuteNonQuery()

            ' The company data in inicioCentral is refreshed so that the rest of the program sees
            ' the new values without reloading them.
            inicioCentral.com_nombre = tcom_com.Text
            inicioCentral.com_direccion = tcom_dir.Text
            inicioCentral.com_telefono = tcom_tel.Text
            inicioCentral.com_MAIL = tcom_mail.Text
            inicioCentral.com_cuit = tcom_cuit.Text
            inicioCentral.com_empcodigo = tcom_codigo.Text
            inicioCentral.text_presup = ttex_presup.Text
            inicioCentral.com_IVA = ccom_iva.Text
            inicioCentral.com_IB = tcom_IB.Text
            inicioCentral.com_INIACT = tcom_INIACT.Text


            cCommand.CommandText = "UPDATE conf_codebar SET cod_visua_alta_venta=?, cod_tamanio_font_alta=?, cod_margen_sup=?, cod_margen_izq=? , cod_busq=? WHERE ent_id= ? "
            cCommand.Parameters.Clear()
            ' The checkbox is stored as "1" or "0" in the database.
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vencod_visua)))
            cCommand.Parameters.Add(New OdbcParameter("?", ccod_font.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tcodmarsup.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tcodmarizq.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", vtic_busq))
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
            cCommand.ExecuteNonQuery()

            ' The cached copy keeps the Boolean from Checked rather than the "1"/"0" written to
            ' the table.
            inicioCentral.cod_alta_vis = tcod_visua.Checked
            inicioCentral.cod_tamanio_font = ccod_font.Text
            inicioCentral.cod_margen_izq = tcodmarizq.Text
            inicioCentral.cod_margen_sup = tcodmarsup.Text
            ' This recomputes the same 1/0 that vtic_busq holds, but as a number instead of text.
            inicioCentral.cod_busq_sec = IIf(tcod_busq.Checked = True, 1, 0)


            ' sys_talles is set by the literal '0', so it takes no parameter. That leaves 29 value
            ' markers plus ent_id, which match the 30 Add calls below. By position, vsysPrecios
            ' (the sys_precios checkbox) lands in sys_usa_cotiz, and vmodpre (sys_modprecios)
            ' lands in sys_precios. The cache assignments further down follow the same mapping.
            cCommand.CommandText = "UPDATE conf_sistema SET sys_cant_decimales=?,sys_cant_dias =?, sys_control_caja=?,sys_impresora_factura_a=?,sys_impresora_factura_b=?,sys_impresora_remito=?, sys_cantidad_factura_a=?, sys_cantidad_factura_b=?, sys_cantidad_remito=?, sys_impresora_fiscal=?, sys_impresora_fiscal_port=?,sys_valida_cuit_cliente=?,sys_talles='0',sys_transp=?,sys_remimg=?,sys_usa_cotiz=?,sys_prod=?,fa_agrega_iva=?,sys_subprod=? ,sys_decim_fisc=?,sys_backup_auto=?,imp_fact_rem=?,imp_rem_pre=? ,sys_serv=?, sys_precios=?  , sys_consulta_neg_remoto=?, alquiler_productos = ? , limite_cta_clientes = ?  , vuelto = ? , bultorent = ? WHERE ent_id=?  "
            cCommand.Parameters.Clear()
            cCommand.Parameters.Add(New OdbcParameter("?", cdec_sys.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_dias.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_caj.Text))
            ' Backslashes in the printer paths are turned into forward slashes before saving; for
            ' example \\srv\imp becomes //srv/imp. The copies cached in inicioCentral keep the
            ' text exactly as typed.
            cCommand.Parameters.Add(New OdbcParameter("?", Replace(csys_imp_fa.Text, "\", "/")))
            cCommand.Parameters.Add(New OdbcParameter("?", Replace(csys_imp_fb.Text, "\", "/")))
            cCommand.Parameters.Add(New OdbcParameter("?", Replace(csys_imp_rem.Text, "\", "/")))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_can_fa.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_can_fb.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_can_rem.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_imp_fis.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_port.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsyssincuit)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsystransp)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsysremimg)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsysPrecios)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsysprod)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsys_iva_fa)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsys_subprod)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsys_decim_fisc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsys_backup_auto)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vimpfactrem)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vimprempre)))
            ' The combo index becomes text; -1 when nothing is selected.
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsysserv)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vmodpre)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(consultaNegocioRemoto)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(alquiler_productos)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(limite_cta_clientes)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vuelto)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(bultorent)))
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
            cCommand.ExecuteNonQuery()

            ' conf_local holds one row per host and ent_id. It is replaced by deleting it and
            ' inserting a new one. When no row exists yet, the delete affects nothing and the
            ' insert still creates the row. Both run inside the transaction, so a failed insert
            ' also undoes the delete.
            cCommand.CommandText = "DELETE FROM conf_local WHERE host= ? and ent_id=? "
            cCommand.Parameters.Clear()
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.HostUsuario))
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
            cCommand.ExecuteNonQuery()

            ' There are 15 columns but 14 markers: seguridad_pc is written as a fixed literal. The
            ' printer values repeat those just stored in conf_sistema, so each host also keeps its
            ' own copy.
            cCommand.CommandText = "INSERT INTO conf_local(host,sys_impresora_factura_a,sys_impresora_factura_b,sys_impresora_remito,sys_impresora_fiscal,sys_impresora_fiscal_port, negocio, form_factura, pto_venta, concepto,sys_lispre_auto, sys_impresora_fiscal_ptoventa,pto_venta_pedido ,ent_id, seguridad_pc) VALUES (?,?,?,?,?,?, ?, ?, ?, ?,?, ?, ?, ?, '10000-AR') "
            cCommand.Parameters.Clear()
            ' Rows are keyed by the login's HostUsuario, so each machine that saves gets its own
            ' printer, point-of-sale and list settings.
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.HostUsuario))
            cCommand.Parameters.Add(New OdbcParameter("?", Replace(csys_imp_fa.Text, "\", "/")))
            cCommand.Parameters.Add(New OdbcParameter("?", Replace(csys_imp_fb.Text, "\", "/")))
            cCommand.Parameters.Add(New OdbcParameter("?", Replace(csys_imp_rem.Text, "\", "/")))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_imp_fis.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_port.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_negocio.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", csys_form_fact.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tptovta.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", cwsdl_tipo_comp.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsys_lispre_auto)))
            cCommand.Parameters.Add(New OdbcParameter("?", tptovta_fis.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tptovta_ped.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
            cCommand.ExecuteNonQuery()


            ' The system settings are cached as typed text, with backslashes kept. Other code
            ' reading these members therefore sees a different path form from the one stored in
            ' the tables.
            inicioCentral.sys_cant_dec = cdec_sys.Text
            inicioCentral.sys_cant_dias = csys_dias.Text
            inicioCentral.sys_control_caja = csys_caj.Text
            inicioCentral.sys_imp_factA = csys_imp_fa.Text
            inicioCentral.sys_imp_factB = csys_imp_fb.Text
            inicioCentral.sys_imp_Remito = csys_imp_rem.Text

            inicioCentral.sys_can_fa = csys_can_fa.Text
            inicioCentral.sys_can_fb = csys_can_fb.Text
            inicioCentral.sys_can_rem = csys_can_rem.Text
            inicioCentral.sys_imp_fis = csys_imp_fis.Text
            inicioCentral.sys_imp_port = csys_port.Text
            inicioCentral.sys_val_cuit = vsyssincuit
            ' This matches the literal '0' written to sys_talles above.
            inicioCentral.sys_talles = 0
            inicioCentral.sys_usa_cotiz = vsysPrecios
            inicioCentral.sys_prod = vsysprod
            inicioCentral.sys_transp = vsystransp
            inicioCentral.sys_remimg = vsysremimg
            inicioCentral.sys_negocio = csys_negocio.Text
            inicioCentral.sys_FormaFactura = csys_form_fact.Text
            inicioCentral.vWSDL_PTO_VTA = tptovta.Text
            inicioCentral.sys_iva_fa = vsys_iva_fa
            inicioCentral.sys_subprod = vsys_subprod
            inicioCentral.sys_decim_fisc = vsys_decim_fisc
            inicioCentral.sys_backup_auto = vsys_backup_auto
            inicioCentral.vWSDL_CONCEPTO = cwsdl_tipo_comp.Text
            inicioCentral.imp_fact_rem = vimpfactrem
            inicioCentral.imp_rem_pre = vimprempre
            inicioCentral.sys_serv = vsysserv
            inicioCentral.sys_precios = vmodpre
            inicioCentral.sys_lispre_auto = vsys_lispre_auto
            inicioCentral.vPTO_VENTA_FIS = tptovta_fis.Text
            inicioCentral.vPTO_VENTA_PED = tptovta_ped.Text
            inicioCentral.sys_consulta_neg_remoto = consultaNegocioRemoto
            inicioCentral.cAlquilerProductos = alquiler_productos
            inicioCentral.cLimiteCtaCte = limite_cta_clientes
            inicioCentral.cVuelto = vuelto
            inicioCentral.cBultoRentabilidad = bultorent


            ' There are 35 setting markers plus ent_id, matching the 36 Add calls. Most values are
            ' 1/0 flags. The three current-account values (seg_aler_ctacte, seg_bloq_ctacte,
            ' seg_bloq_ctacte_fa) are passed as raw textbox text. Note that the column order puts
            ' seg_compras_enc before seg_compras_ven, and the Add order follows it.
            cCommand.CommandText = "UPDATE conf_seguridad SET seg_gen_ven=?,seg_gen_enc =?,seg_mas_ven =?,seg_mas_enc =?,seg_mas_adm =?,seg_imp_enc =?,seg_imp_ven =?,seg_det_ven=?,seg_det_enc= ?,seg_det_adm= ?  ,seg_gest_ven= ?,seg_gest_enc= ?  ,seg_clialt_ven= ?,seg_clialt_enc= ?   ,seg_lisven_ven= ?,seg_lisven_enc= ?  ,seg_busprod_ven= ?,seg_busprod_enc= ? ,seg_aler_ctacte= ? ,seg_bloq_ctacte= ? ,seg_listodo_ven= ?,seg_listodo_enc= ?  ,seg_lisven_ven_det= ?,seg_lisven_enc_det= ?, seg_compras_enc= ?  ,seg_compras_ven= ?  ,seg_prodopen_ven= ? ,seg_prodopen_enc= ? , seg_etiqueta_ven= ? ,seg_etiqueta_enc= ? ,seg_bloq_ctacte_fa= ?,  seg_gedit_ven=? ,  seg_gedit_enc=?,  seg_vis_stock_ven= ? ,seg_vis_stock_enc= ?  WHERE ent_id=?"
            cCommand.Parameters.Clear()
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegger_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegger_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegmas_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegmas_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegmas_adm)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegimp_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegimp_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegdet_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegdet_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegdet_adm)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vgest_seg_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vgest_seg_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegclialt_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegclialt_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vseglisven_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vseglisven_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegbusprod_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegbusprod_enc)))
            ' These amounts are not converted; whatever text is in the box is sent, and the
            ' database column decides whether it is accepted.
            cCommand.Parameters.Add(New OdbcParameter("?", tseg_aler_ctacte.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tseg_bloq_ctacte.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vseglisven_ven_todos)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vseglisven_enc_todos)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vseglisven_ven_det)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vseglisven_enc_det)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegcompras_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegcompras_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegprodopen_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegprodopen_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegstock_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegstock_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", tseg_bloq_ctacte_fa.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegedit_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegedit_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegvisstock_ven)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vsegvisstock_enc)))
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
            cCommand.ExecuteNonQuery()


            ' The cached copies use the same 1/0 integers that were saved, so they agree with the
            ' table only as long as the UPDATE succeeded.
            inicioCentral.seg_gen_enc = vsegger_enc
            inicioCentral.seg_gen_ven = vsegger_ven
            inicioCentral.seg_mas_adm = vsegmas_adm
            inicioCentral.seg_mas_enc = vsegmas_enc
            inicioCentral.seg_mas_ven = vsegmas_ven
            inicioCentral.seg_imp_enc = vsegimp_enc
            inicioCentral.seg_imp_ven = vsegimp_ven
            inicioCentral.seg_det_ven = vsegdet_ven
            inicioCentral.seg_det_enc = vsegdet_enc
            inicioCentral.seg_det_adm = vsegdet_adm
            inicioCentral.seg_gest_enc = vgest_seg_enc
            inicioCentral.seg_gest_ven = vgest_seg_ven
            inicioCentral.seg_clialt_enc = vsegclialt_enc
            inicioCentral.seg_clialt_ven = vsegclialt_ven
            inicioCentral.seg_lisven_enc = vseglisven_enc
            inicioCentral.seg_lisven_ven = vseglisven_ven
            inicioCentral.seg_busprod_enc = vsegbusprod_enc
            inicioCentral.seg_busprod_ven = vsegbusprod_ven
            inicioCentral.seg_aler_ctacte = tseg_aler_ctacte.Text
            inicioCentral.seg_bloq_ctacte = tseg_bloq_ctacte.Text
            inicioCentral.seg_bloq_ctacte_fa = tseg_bloq_ctacte_fa.Text
            inicioCentral.seg_listodo_enc = vseglisven_enc_todos
            inicioCentral.seg_listodo_ven = vseglisven_ven_todos
            inicioCentral.seg_lisven_enc_det = vseglisven_enc_det
            inicioCentral.seg_lisven_ven_det = vseglisven_ven_det
            inicioCentral.seg_compras_enc = vsegcompras_enc
            inicioCentral.seg_compras_ven = vsegcompras_ven
            inicioCentral.seg_prodopen_ven = vsegprodopen_ven
            inicioCentral.seg_prodopen_enc = vsegprodopen_enc
            inicioCentral.seg_etiqueta_ven = vsegstock_ven
            inicioCentral.seg_etiqueta_enc = vsegstock_enc
            inicioCentral.seg_gedit_ven = vsegedit_ven
            inicioCentral.seg_gedit_enc = vsegedit_enc
            inicioCentral.seg_vis_stock_enc = vsegvisstock_enc
            inicioCentral.seg_vis_stock_ven = vsegvisstock_ven


            ' This statement mixes two flag formats. CStr on a Boolean gives "True" or "False" for
            ' ven_imp_ped, ven_imp_pre, ven_imp_fac, ven_conserva_listas, ven_act_pre,
            ' ven_clie_ctacte and tven_recargo. unifica_prods and ven_bus_stock_posit receive "1"
            ' or "0".
            cCommand.CommandText = "UPDATE conf_ventas SET ven_tipo=?,ven_entrega =?, ven_imp_ped=?, ven_imp_pre=?, ven_imp_fac=?, ven_conserva_listas=?, ven_act_pre=?,ven_est_def=?,ven_est_dev=?, ven_dias_cad= ?, ven_clie_ctacte=?, cant_boton_def=?, tven_recargo=? , tven_lprec=?, unifica_prods=?, ven_lista1= ?, ven_lista2= ?, ven_lista3= ?, ven_lista4= ?, ven_lista5= ? , ven_bus_stock_posit=? , init_venta_forma=? WHERE ent_id=?"
            cCommand.Parameters.Clear()
            cCommand.Parameters.Add(New OdbcParameter("?", tven_tip.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tven_ent.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(tven_ped.Checked)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(tven_pre.Checked)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(tven_fac.Checked)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(tven_listas.Checked)))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(tven_listas_act.Checked)))
            cCommand.Parameters.Add(New OdbcParameter("?", tven_est.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tven_dev.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", ven_dias_cad.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(tven_ctacte.Checked)))
            cCommand.Parameters.Add(New OdbcParameter("?", ccant_boton_def.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(tven_recargo.Checked)))
            cCommand.Parameters.Add(New OdbcParameter("?", tven_lprec.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(cUnificoProductos)))
            cCommand.Parameters.Add(New OdbcParameter("?", tlista1.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tlista2.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tlista3.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tlista4.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tlista5.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", CStr(vBusquedaStock)))
            cCommand.Parameters.Add(New OdbcParameter("?", cFormaInicializarVenta.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
            cCommand.ExecuteNonQuery()


            ' The cache keeps these as Booleans from Checked, not as the strings sent to the
            ' table.
            inicioCentral.ven_tipo = tven_tip.Text
            inicioCentral.ven_entrega = tven_ent.Text
            inicioCentral.ven_imp_ped = tven_ped.Checked
            inicioCentral.ven_imp_pre = tven_pre.Checked
            inicioCentral.ven_imp_fac = tven_fac.Checked
            inicioCentral.ven_conserva_lista = tven_listas.Checked
            inicioCentral.ven_act_pre = tven_listas_act.Checked
            inicioCentral.ven_est_def = tven_est.Text
            inicioCentral.ven_est_dev = tven_dev.Text
            inicioCentral.ven_dias_cad = ven_dias_cad.Text
            inicioCentral.ven_clie_ctacte = tven_ctacte.Checked
            inicioCentral.cant_boton_def = ccant_boton_def.Text
            inicioCentral.tven_recargo = tven_recargo.Checked
            inicioCentral.tven_lprec = tven_lprec.Text
            inicioCentral.unifico_prod_venta = cUnificoProductos
            inicioCentral.ven_lista1 = tlista1.Text
            inicioCentral.ven_lista2 = tlista2.Text
            inicioCentral.ven_lista3 = tlista3.Text
            inicioCentral.ven_lista4 = tlista4.Text
            inicioCentral.ven_lista5 = tlista5.Text
            inicioCentral.ven_bus_stock_posit = vBusquedaStock
            inicioCentral.init_venta_forma = cFormaInicializarVenta.Text


            ' enc_remito is written here again from tenc_rem.Text, so config_tickets and conf_com
            ' hold the same text after a save.
            cCommand.CommandText = "UPDATE config_tickets SET ctic_imp_eti=?, enc_remito=?, ctic_def=?, rem_format = ? , ctic_enc_tic=?, ctic_pie_tic=? , ctic_balanza=?, ttick_desc=?, ttick_rec=?, fac_format = ?, imp_um = ?   WHERE ent_id=?  "
            cCommand.Parameters.Clear()
            cCommand.Parameters.Add(New OdbcParameter("?", ctic_imp.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tenc_rem.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", ctic_def.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", trem_format.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", ctic_enc_tic.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", ctic_pie_tic.Text))
            ' vbalanza is already the string "1" or "0", so no CStr is needed.
            cCommand.Parameters.Add(New OdbcParameter("?", vbalanza))
            cCommand.Parameters.Add(New OdbcParameter("?", ttick_desc.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", ttick_rec.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tfac_format.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", ctic_UM.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
            cCommand.ExecuteNonQuery()

            inicioCentral.ctic_imp_eti = ctic_imp.Text
            inicioCentral.ctic_enc_rem = tenc_rem.Text
            inicioCentral.ctic_def = ctic_def.Text
            inicioCentral.rem_format = trem_format.Text
            inicioCentral.fac_format = tfac_format.Text
            inicioCentral.ctic_pie_tic = ctic_pie_tic.Text
            inicioCentral.ctic_enc_tic = ctic_enc_tic.Text
            inicioCentral.ctic_balanza = vbalanza
            inicioCentral.ttick_desc = ttick_desc.Text
            inicioCentral.ttick_rec = ttick_rec.Text
            inicioCentral.imp_um = ctic_UM.Text

            ' The two file fields get the same backslash-to-slash replacement as the printer
            ' paths. The cached vWSDL_CERT_* members below keep the original text.
            cCommand.CommandText = "UPDATE conf_afip SET afip_wsaa=?, afip_wsfe=?, afip_wspfd=?, afip_wspas=? WHERE ent_id=? "
            cCommand.Parameters.Clear()
            cCommand.Parameters.Add(New OdbcParameter("?", cwsdl_aut.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", cwsdl_fe.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", Replace(twsdl_arch.Text, "\", "/")))
            cCommand.Parameters.Add(New OdbcParameter("?", Replace(twsdl_pass.Text, "\", "/")))
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
            cCommand.ExecuteNonQuery()

            inicioCentral.vWSDL_WSAA = cwsdl_aut.Text
            inicioCentral.vWSDL_WSFE = cwsdl_fe.Text
            inicioCentral.vWSDL_CERT_PFX = twsdl_arch.Text
            inicioCentral.vWSDL_CERT_PAS = twsdl_pass.Text

            ' An empty time field is set to 0 before saving; the Integer becomes the text "0", and
            ' the form shows it too. Only an exactly empty string is replaced; spaces or other
            ' text pass through unchanged.
            If tdb_Tiempo.Text = "" Then
                tdb_Tiempo.Text = 0
            End If

            ' There are 15 setting markers plus ent_id, bound in the order of the SET list below.
            ' The connection and mail credentials are stored exactly as typed.
            cCommand.CommandText = "UPDATE conf_remoto SET conf_hash=?,conf_url=?, conf_user=?, conf_pass=?, conf_uso=?, conf_tiempo=? , conf_host_act=?,   tmail_host=?, tmail_from=?, tmail_pas=?, tmail_user=?, tmail_port=?, tmail_cc=?, tmail_cuerpo=? ,tmail_firma=? WHERE ent_id=?  "
            cCommand.Parameters.Clear()
            cCommand.Parameters.Add(New OdbcParameter("?", tdb_hash.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tdb_url.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tdb_usu.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tdb_pas.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tdb_uso.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tdb_Tiempo.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tdbhost.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tmail_host.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tmail_from.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tmail_pas.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tmail_user.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tmail_port.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tmail_cc.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tmail_cuerpo.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", tmail_firma.Text))
            cCommand.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))

            cCommand.ExecuteNonQuery()

            inicioCentral.BD_hash = tdb_hash.Text
            inicioCentral.BD_host_url = tdb_url.Text
            inicioCentral.BD_host_pas = tdb_pas.Text
            inicioCentral.BD_host_usu = tdb_usu.Text
            ' This takes the text after the empty-to-"0" substitution above, so it matches what
            ' was saved.
            inicioCentral.BD_tiempoMin = tdb_Tiempo.Text
            inicioCentral.BD_uso = tdb_uso.Text
            inicioCentral.BD_confHostAct = tdbhost.Text

            inicioCentral.vmail_host = tmail_host.Text
            inicioCentral.vmail_from = tmail_from.Text
            inicioCentral.vmail_pas = tmail_pas.Text
            inicioCentral.vmail_user = tmail_user.Text
            inicioCentral.vmail_port = tmail_port.Text
            inicioCentral.vmail_cc = tmail_cc.Text
            inicioCentral.vmail_cuerpo = tmail_cuerpo.Text
            inicioCentral.vmail_firma = tmail_firma.Text

            ' Commit makes every statement above permanent together. Anything that fails before
            ' this point is rolled back in the Catch.
            transaccion.Commit()
            ' These two calls run after the commit, so they read the configuration just saved. If
            ' either throws, the Catch still runs and attempts a rollback of a transaction that is
            ' already committed.
            RecuperoConf_Caja()
            inicioCentral.ControloMenuAperturaCaja()

            ' The success message and the log entry come only after the commit and the refresh
            ' have finished.
            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
            Dim accion_log As String = "Modificacion de Configuracion"
            ' The event is recorded through the shared log object vlog with a fixed action text.
            CargoEventoLog(vlog, accion_log)

        Catch ex As Exception
            ' The error text is shown before the rollback, so the user sees the message whether or
            ' not the rollback succeeds.
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")

            Try
                ' The rollback sits in its own Try with an empty Catch. Rollback throws when the
                ' transaction is already committed, for example if a call after the commit failed,
                ' or when the connection was lost. Those errors are discarded so the handler ends
                ' normally.
                transaccion.Rollback()
            Catch

            End Try
        End Try
    End Sub

End Class
