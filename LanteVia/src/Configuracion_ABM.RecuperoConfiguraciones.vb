' Copies the stored configuration held in inicioCentral into the controls of the configuration
' form, and checks and repairs what those controls hold. RecuperoDatosDeConfiguraciones fills text
' boxes, combo boxes and check boxes one field at a time. validar later reads those same controls,
' so it sees the loaded values plus any user edits. validar rewrites some malformed numeric fields
' with defaults instead of rejecting them. It also shows a message box for each rule it finds
' broken and returns False.
Partial Public Class Configuracion_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads each setting from inicioCentral and writes it into the control with the matching role.
    ''' Nothing is validated here. Values reach Text or Checked only through Visual Basic implicit
    ''' conversion.
    ''' </summary>
    Private Sub RecuperoDatosDeConfiguraciones()
        ' Text targets accept any value that converts to a string. Checked targets need a value
        ' that converts to Boolean. A value that cannot convert throws InvalidCastException at
        ' that line, and every control after it keeps its previous content.
        tcom_com.Text = inicioCentral.com_nombre
        tcom_dir.Text = inicioCentral.com_direccion
        tcom_tel.Text = inicioCentral.com_telefono
        tcom_mail.Text = inicioCentral.com_MAIL
        tcom_cuit.Text = inicioCentral.com_cuit
        tcom_IB.Text = inicioCentral.com_IB
        tcom_INIACT.Text = inicioCentral.com_INIACT
        ccom_iva.Text = inicioCentral.com_IVA
        tcom_codigo.Text = inicioCentral.com_empcodigo
        tcod_visua.Checked = inicioCentral.cod_alta_vis
        ccod_font.Text = inicioCentral.cod_tamanio_font
        tcodmarizq.Text = inicioCentral.cod_margen_izq
        tcodmarsup.Text = inicioCentral.cod_margen_sup
        tcod_busq.Checked = inicioCentral.cod_busq_sec
        tlista1.Text = inicioCentral.ven_lista1
        tlista2.Text = inicioCentral.ven_lista2
        tlista3.Text = inicioCentral.ven_lista3
        tlista4.Text = inicioCentral.ven_lista4
        tlista5.Text = inicioCentral.ven_lista5
        cdec_sys.Text = inicioCentral.sys_cant_dec
        csys_dias.Text = inicioCentral.sys_cant_dias
        csys_caj.Text = inicioCentral.sys_control_caja
        csys_imp_fa.Text = inicioCentral.sys_imp_factA
        csys_imp_fb.Text = inicioCentral.sys_imp_factB
        csys_imp_rem.Text = inicioCentral.sys_imp_Remito
        csys_can_fa.Text = inicioCentral.sys_can_fa
        csys_can_fb.Text = inicioCentral.sys_can_fb
        csys_can_rem.Text = inicioCentral.sys_can_rem
        csys_imp_fis.Text = inicioCentral.sys_imp_fis
        csys_port.Text = inicioCentral.sys_imp_port
        csys_val_cuit.Checked = inicioCentral.sys_val_cuit
        csys_transp.Checked = inicioCentral.sys_transp
        csys_remimg.Checked = inicioCentral.sys_remimg
        csys_negocio.Text = inicioCentral.sys_negocio
        tptovta.Text = inicioCentral.vWSDL_PTO_VTA
        sys_precios.Checked = inicioCentral.sys_usa_cotiz
        sys_prod.Checked = inicioCentral.sys_prod
        civa_fa.Checked = inicioCentral.sys_iva_fa
        csys_subprod.Checked = inicioCentral.sys_subprod
        ' This combo is set by position, not by text. sys_serv must lie between -1 and the item
        ' count minus one. For example, 2 on a list of two items throws
        ' ArgumentOutOfRangeException.
        sys_serv.SelectedIndex = inicioCentral.sys_serv
        csys_decim_fisc.Checked = inicioCentral.sys_decim_fisc
        csys_backup_auto.Checked = inicioCentral.sys_backup_auto
        imp_fact_rem.Checked = inicioCentral.imp_fact_rem
        imp_rem_pre.Checked = inicioCentral.imp_rem_pre
        csys_lispre_auto.Checked = inicioCentral.sys_lispre_auto
        sys_modprecios.Checked = inicioCentral.sys_precios
        cConsultaPrecioNegRemoto.Checked = inicioCentral.sys_consulta_neg_remoto
        cAlquilerProductos.Checked = inicioCentral.cAlquilerProductos
        cLimitesCtaCte.Checked = inicioCentral.cLimiteCtaCte
        cVuelto.Checked = inicioCentral.cVuelto
        cBultoRentabilidad.Checked = inicioCentral.cBultoRentabilidad

        seg_gen_enc.Checked = inicioCentral.seg_gen_enc
        seg_gen_ven.Checked = inicioCentral.seg_gen_ven
        seg_mas_adm.Checked = inicioCentral.seg_mas_adm
        seg_mas_enc.Checked = inicioCentral.seg_mas_enc
        seg_mas_ven.Checked = inicioCentral.seg_mas_ven
        seg_imp_enc.Checked = inicioCentral.seg_imp_enc
        seg_imp_ven.Checked = inicioCentral.seg_imp_ven
        seg_det_ven.Checked = inicioCentral.seg_det_ven
        seg_det_enc.Checked = inicioCentral.seg_det_enc
        seg_det_adm.Checked = inicioCentral.seg_det_adm
        seg_gest_ven.Checked = inicioCentral.seg_gest_ven
        seg_gest_enc.Checked = inicioCentral.seg_gest_enc
        seg_clialt_ven.Checked = inicioCentral.seg_clialt_ven
        seg_clialt_enc.Checked = inicioCentral.seg_clialt_enc
        seg_lisven_ven.Checked = inicioCentral.seg_lisven_ven
        seg_lisven_enc.Checked = inicioCentral.seg_lisven_enc
        seg_busprod_ven.Checked = inicioCentral.seg_busprod_ven
        seg_busprod_enc.Checked = inicioCentral.seg_busprod_enc

        ' These three boxes hold numbers that validar silently resets to "0" when they are not
        ' numeric.
        tseg_aler_ctacte.Text = inicioCentral.seg_aler_ctacte
        tseg_bloq_ctacte.Text = inicioCentral.seg_bloq_ctacte
        tseg_bloq_ctacte_fa.Text = inicioCentral.seg_bloq_ctacte_fa

        seg_listodo_ven.Checked = inicioCentral.seg_listodo_ven
        seg_listodo_enc.Checked = inicioCentral.seg_listodo_enc
        seg_lisven_ven_det.Checked = inicioCentral.seg_lisven_ven_det
        seg_lisven_enc_det.Checked = inicioCentral.seg_lisven_enc_det
        seg_compras_ven.Checked = inicioCentral.seg_compras_ven
        seg_compras_enc.Checked = inicioCentral.seg_compras_enc
        seg_prodopen_ven.Checked = inicioCentral.seg_prodopen_ven
        seg_prodopen_enc.Checked = inicioCentral.seg_prodopen_enc
        seg_etiqueta_ven.Checked = inicioCentral.seg_etiqueta_ven
        seg_etiqueta_enc.Checked = inicioCentral.seg_etiqueta_enc
        seg_gedit_ven.Checked = inicioCentral.seg_gedit_ven
        seg_gedit_enc.Checked = inicioCentral.seg_gedit_enc

        seg_vis_stock_enc.Checked = inicioCentral.seg_vis_stock_enc
        seg_vis_stock_ven.Checked = inicioCentral.seg_vis_stock_ven

        'Ventas
        tven_tip.Text = inicioCentral.ven_tipo
        tven_ent.Text = inicioCentral.ven_entrega
        tven_ped.Checked = inicioCentral.ven_imp_ped
        tven_pre.Checked = inicioCentral.ven_imp_pre
        tven_fac.Checked = inicioCentral.ven_imp_fac
        tven_listas.Checked = inicioCentral.ven_conserva_lista
        tven_listas_act.Checked = inicioCentral.ven_act_pre
        tven_est.Text = inicioCentral.ven_est_def
        tven_dev.Text = inicioCentral.ven_est_dev
        ' Of everything filled here, this is the one value that validar rejects instead of
        ' replacing with a default.
        ven_dias_cad.Text = inicioCentral.ven_dias_cad
        tven_ctacte.Checked = inicioCentral.ven_clie_ctacte
        ccant_boton_def.Text = inicioCentral.cant_boton_def
        tven_recargo.Checked = inicioCentral.tven_recargo
        tven_lprec.Text = inicioCentral.tven_lprec
        cUniticoProductosVenta.Checked = inicioCentral.unifico_prod_venta
        cbusquedaStock.Checked = inicioCentral.ven_bus_stock_posit
        cFormaInicializarVenta.Text = inicioCentral.init_venta_forma

        'Etiquetas
        ctic_imp.Text = inicioCentral.ctic_imp_eti
        tenc_rem.Text = inicioCentral.ctic_enc_rem
        ctic_def.Text = inicioCentral.ctic_def
        ttex_presup.Text = inicioCentral.text_presup
        trem_format.Text = inicioCentral.rem_format
        tfac_format.Text = inicioCentral.fac_format
        ctic_enc_tic.Text = inicioCentral.ctic_enc_tic
        ctic_pie_tic.Text = inicioCentral.ctic_pie_tic
        ctic_balanza.Checked = inicioCentral.ctic_balanza
        ttick_desc.Text = inicioCentral.ttick_desc
        ttick_rec.Text = inicioCentral.ttick_rec
        ctic_UM.Text = inicioCentral.imp_um

        'Parametros WSFE
        cwsdl_aut.Text = inicioCentral.vWSDL_WSAA
        cwsdl_fe.Text = inicioCentral.vWSDL_WSFE
        twsdl_arch.Text = inicioCentral.vWSDL_CERT_PFX
        twsdl_pass.Text = inicioCentral.vWSDL_CERT_PAS
        cwsdl_tipo_comp.Text = inicioCentral.vWSDL_CONCEPTO
        ' After the AFIP combos, whose selection sets FACTURA ELECTRONICA here.
        csys_form_fact.Text = inicioCentral.sys_FormaFactura

        'Parametros BD
        tdb_url.Text = inicioCentral.BD_host_url
        tdb_hash.Text = inicioCentral.BD_hash
        tdb_pas.Text = inicioCentral.BD_host_pas
        tdb_usu.Text = inicioCentral.BD_host_usu
        tdb_Tiempo.Text = inicioCentral.BD_tiempoMin
        tdb_uso.Text = inicioCentral.BD_uso
        tdbhost.Text = inicioCentral.BD_confHostAct

        'Parametros Mail
        tmail_host.Text = inicioCentral.vmail_host
        tmail_from.Text = inicioCentral.vmail_from
        tmail_pas.Text = inicioCentral.vmail_pas
        tmail_user.Text = inicioCentral.vmail_user
        tmail_port.Text = inicioCentral.vmail_port
        tmail_cc.Text = inicioCentral.vmail_cc
        tmail_cuerpo.Text = inicioCentral.vmail_cuerpo
        tmail_firma.Text = inicioCentral.vmail_firma
    End Sub

    ''' <summary>
    ''' Returns through the function name. The result starts True, and each failed rule sets it to
    ''' False without stopping. All checks therefore run, and several messages can appear in one
    ''' call. Fields that only need a default are fixed in place and never make the result False.
    ''' </summary>
    Private Function validar() As Boolean
        validar = True
        ' IsNumeric is False for an empty string. A blank left margin therefore becomes "50" and
        ' validation still passes. A value such as "12" is kept unchanged.
        If Not IsNumeric(tcodmarizq.Text) Then
            tcodmarizq.Text = "50"
        End If
        If Not IsNumeric(tcodmarsup.Text) Then
            tcodmarsup.Text = "50"
        End If
        ' A non-numeric port is replaced by "0" rather than reported, so the port field always
        ' ends up numeric after this call.
        If Not IsNumeric(csys_port.Text) Then
            csys_port.Text = "0"
        End If
        ' When invoice type A prints on the fiscal printer, the invoicing form must also be the
        ' fiscal printer. Here csys_form_fact holds whatever RecuperoDatosDeConfiguraciones or the
        ' user left in it.
        If csys_imp_fa.Text = "IMPRESORA FISCAL" And Not csys_form_fact.Text = "IMPRESORA FISCAL" Then
            MsgBox("La Forma de Facturacion debe ser IMPRESORA FISCAL" & vbCrLf & vbCrLf & "Verifique la forma de facturacion o impresora", MsgBoxStyle.Critical, vsistema_nombre)
            validar = False
        End If
        ' This check and the next are independent. With both invoice A and invoice B set to the
        ' fiscal printer and "SIN IMPRESORA FISCAL" chosen, the same message is shown twice and
        ' the result is False.
        If csys_imp_fa.Text = "IMPRESORA FISCAL" And csys_imp_fis.Text = "SIN IMPRESORA FISCAL" Then
            MsgBox("Seleccione una impresora fiscal", MsgBoxStyle.Critical, vsistema_nombre)
            validar = False
        End If
        If csys_imp_fb.Text = "IMPRESORA FISCAL" And csys_imp_fis.Text = "SIN IMPRESORA FISCAL" Then
            MsgBox("Seleccione una impresora fiscal", MsgBoxStyle.Critical, vsistema_nombre)
            validar = False
        End If
        ' Unlike the margins and the port, this field gets no default. The text stays as typed, so
        ' the user has to correct it before validar can return True.
        If Not IsNumeric(ven_dias_cad.Text) Then
            MsgBox("La cantidad de dias para caducidad debe ser un valor numerico", MsgBoxStyle.Critical, vsistema_nombre)
            validar = False
        End If
        ' These defaults run even when an earlier rule has already made the result False. The
        ' controls are therefore rewritten regardless of the outcome; for example, "abc" becomes
        ' "0".
        If Not IsNumeric(tseg_aler_ctacte.Text) Then
            tseg_aler_ctacte.Text = "0"
        End If
        If Not IsNumeric(tseg_bloq_ctacte.Text) Then
            tseg_bloq_ctacte.Text = "0"
        End If
        If Not IsNumeric(tseg_bloq_ctacte_fa.Text) Then
            tseg_bloq_ctacte_fa.Text = "0"
        End If
    End Function

End Class
