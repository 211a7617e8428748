' Loads per-entity configuration rows from the database into fields of inicioCentral, and adds a
' rounding percentage helper and text-escaping helpers for exports, DataView filters and MySQL
' literals. Each loader runs one query on the shared connection CONN, filtered by
' vclass_login.ent_id (plus the workstation host for the local settings), reads only the first
' row, copies its columns and closes the reader. When no row matches, the fields keep whatever
' they held before; only the local loader falls back to defaults. PorcentajeCalculo rounds to
' inicioCentral.sys_cant_dec, so amounts use the configured decimals only after the system
' configuration has been loaded.
Imports System
Imports System.Drawing.Printing
Imports System.Data.Odbc
Partial Module LIBRERIAS


    ''' <summary>
    ''' Applies a percentage to an amount and rounds to the configured decimals: with unMonto 200
    ''' and unPorc 10, "Incremento" gives 220, and any other operation text gives 180.
    ''' </summary>
    Function PorcentajeCalculo(ByVal unMonto As Double, ByVal unPorc As Double, _
    ByVal unaOperacion As String) As Double

        Dim resultado As Double

        ' A zero percentage skips the arithmetic, but the amount is still rounded below.
        If unPorc = 0 Then
            resultado = unMonto
        Else
            If unaOperacion = "Incremento" Then
                resultado = unMonto * unPorc / 100 + unMonto
            Else
                resultado = unMonto - unMonto * unPorc / 100
            End If
        End If

        ' Math.Round uses banker's rounding by default, so with 2 decimals 0.125 becomes 0.12, not
        ' 0.13.
        Return Math.Round(resultado, inicioCentral.sys_cant_dec)

    End Function
    ''' <summary>
    ''' Reads the general configuration, which is a single fixed row (confgral_id 1) shared by every
    ''' entity, and keeps only the clie_publico column.
    ''' </summary>
    Public Sub RecuperoConf_GRAL()
        Dim unConfHtml As String = "SELECT * from conf_gral " _
                               & " WHERE confgral_id= 1 "

        Dim Comando1 As OdbcCommand = New OdbcCommand(unConfHtml, CONN)
        Dim registro1 As OdbcDataReader = Comando1.ExecuteReader()

        If registro1.Read Then

            inicioCentral.vClientesPublicos = Convert.ToString(registro1("clie_publico"))

        End If
        ' Closing the reader frees CONN for the next loader's command.
        registro1.Close()

    End Sub


    ''' <summary>
    ''' Copies the AFIP web service settings for the logged-in entity.
    ''' </summary>
    Public Sub RecuperoConf_AFIP()

        ' With this, any error (a failed query, a missing column) is passed over and execution
        ' goes on with the next statement. Fields assigned before the error keep their new values
        ' and the rest keep their old ones.
        On Error Resume Next
        Dim unConfHtml As String = "SELECT * from conf_afip " _
                             & " WHERE ent_id= ?   "

        Dim Comando1 As OdbcCommand = New OdbcCommand(unConfHtml, CONN)
        Comando1.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        Dim registro1 As OdbcDataReader = Comando1.ExecuteReader()

        If registro1.Read Then

            inicioCentral.vWSDL_WSAA = Convert.ToString(registro1("afip_wsaa"))
            inicioCentral.vWSDL_WSFE = Convert.ToString(registro1("afip_wsfe"))
            ' The forward slashes stored in both of these columns become backslashes, as used in
            ' Windows paths.
            inicioCentral.vWSDL_CERT_PFX = Replace(Convert.ToString(registro1("afip_wspfd")), "/", "\")
            inicioCentral.vWSDL_CERT_PAS = Replace(Convert.ToString(registro1("afip_wspas")), "/", "\")

        End If
        registro1.Close()

    End Sub


    ''' <summary>
    ''' Loads company details for the logged-in ent_id, with the web shop's host, user, password and
    ''' database (com_host*). com_id and com_host_sinc are selected but not stored.
    ''' </summary>
    Public Sub RecuperoConf_Comercial()
        Dim unConfHtml As String = "SELECT com_id, com_nombre,com_direccion, com_telefono,com_cuit,com_host, com_host_usu,com_host_pas,com_host_sinc,com_emp_cod,com_host_db,com_ib,com_iniact,text_presup,com_mail,enc_remito,com_iva from conf_com " _
                             & " WHERE ent_id= ?  "

        Dim Comando1 As OdbcCommand = New OdbcCommand(unConfHtml, CONN)
        Comando1.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        Dim registro1 As OdbcDataReader = Comando1.ExecuteReader()

        If registro1.Read Then
            inicioCentral.com_nombre = Convert.ToString(registro1("com_nombre"))
            inicioCentral.com_direccion = Convert.ToString(registro1("com_direccion"))
            inicioCentral.com_telefono = Convert.ToString(registro1("com_telefono"))
            inicioCentral.com_cuit = Convert.ToString(registro1("com_cuit"))
            inicioCentral.com_empcodigo = Convert.ToString(registro1("com_emp_cod"))
            inicioCentral.com_host = Convert.ToString(registro1("com_host"))
            inicioCentral.com_host_usu = Convert.ToString(registro1("com_host_usu"))
            inicioCentral.com_host_pas = Convert.ToString(registro1("com_host_pas"))
            inicioCentral.com_host_db = Convert.ToString(registro1("com_host_db"))
            inicioCentral.com_IB = Convert.ToString(registro1("com_ib"))
            inicioCentral.com_INIACT = Convert.ToString(registro1("com_iniact"))
            inicioCentral.text_presup = Convert.ToString(registro1("text_presup"))
            inicioCentral.com_MAIL = Convert.ToString(registro1("com_mail"))
            ' The enc_remito column is stored under the name ctic_enc_rem.
            inicioCentral.ctic_enc_rem = Convert.ToString(registro1("enc_remito"))
            inicioCentral.com_IVA = Convert.ToString(registro1("com_iva"))

        End If
        registro1.Close()

    End Sub

    ''' <summary>
    ''' Copies the barcode display settings for the logged-in entity. A NULL column becomes an empty
    ''' text through Convert.ToString.
    ''' </summary>
    Public Sub RecuperoConf_CodigoBarras()
        Dim unConfHtml As String = "SELECT * from conf_codebar " _
                             & " WHERE ent_id= ? "

        Dim Comando1 As OdbcCommand = New OdbcCommand(unConfHtml, CONN)
        Comando1.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        Dim registro1 As OdbcDataReader = Comando1.ExecuteReader()

        If registro1.Read Then
            inicioCentral.cod_alta_vis = Convert.ToString(registro1("cod_visua_alta_venta"))
            inicioCentral.cod_tamanio_font = Convert.ToString(registro1("cod_tamanio_font_alta"))
            inicioCentral.cod_margen_sup = Convert.ToString(registro1("cod_margen_sup"))
            inicioCentral.cod_margen_izq = Convert.ToString(registro1("cod_margen_izq"))
            inicioCentral.cod_busq_sec = Convert.ToString(registro1("cod_busq"))
        End If
        registro1.Close()

    End Sub


    ''' <summary>
    ''' Copies the entity's system settings, including the decimal count used by PorcentajeCalculo.
    ''' Most columns are kept as text, so a NULL becomes an empty text.
    ''' </summary>
    Public Sub RecuperoConf_Sistema()
        Dim unConfHtml As String = "SELECT * from conf_sistema " _
                             & " WHERE ent_id= ? "

        Dim Comando1 As OdbcCommand = New OdbcCommand(unConfHtml, CONN)
        Comando1.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        Dim registro1 As OdbcDataReader = Comando1.ExecuteReader()

        If registro1.Read Then
            inicioCentral.sys_cant_dec = Convert.ToString(registro1("sys_cant_decimales"))
            inicioCentral.sys_cant_dias = Convert.ToString(registro1("sys_cant_dias"))
            inicioCentral.sys_control_caja = Convert.ToString(registro1("sys_control_caja"))

            ' These replacements act on the printer names already in the fields, not on this row.
            ' Turning "/" into "\" a second time changes nothing, so they give the same result
            ' whether or not RecuperoConf_LOCAL has already run.
            inicioCentral.sys_imp_factA = Replace(inicioCentral.sys_imp_factA, "/", "\")
            inicioCentral.sys_imp_factB = Replace(inicioCentral.sys_imp_factB, "/", "\")
            inicioCentral.sys_imp_Remito = Replace(inicioCentral.sys_imp_Remito, "/", "\")

            ' Unlike the text columns, these three must hold a number that fits Int16.
            ' Convert.ToInt16 throws on NULL or on an out-of-range value, which ends the sub
            ' before Close.
            inicioCentral.sys_can_fa = Convert.ToInt16(registro1("sys_cantidad_factura_a"))
            inicioCentral.sys_can_fb = Convert.ToInt16(registro1("sys_cantidad_factura_b"))
            inicioCentral.sys_can_rem = Convert.ToInt16(registro1("sys_cantidad_remito"))
            inicioCentral.sys_val_cuit = Convert.ToString(registro1("sys_valida_cuit_cliente"))
            inicioCentral.sys_talles = Convert.ToString(registro1("sys_talles"))
            inicioCentral.sys_transp = Convert.ToString(registro1("sys_transp"))
            inicioCentral.sys_remimg = Convert.ToString(registro1("sys_remimg"))


            inicioCentral.sys_can_item_fa = Convert.ToString(registro1("sys_can_item_fa"))
            inicioCentral.sys_can_item_fb = Convert.ToString(registro1("sys_can_item_fb"))
            inicioCentral.sys_usa_cotiz = Convert.ToString(registro1("sys_usa_cotiz"))
            inicioCentral.sys_prod = Convert.ToString(registro1("sys_prod"))
            inicioCentral.sys_iva_fa = Convert.ToString(registro1("fa_agrega_iva"))
            inicioCentral.sys_subprod = Convert.ToString(registro1("sys_subprod"))
            inicioCentral.sys_decim_fisc = Convert.ToString(registro1("sys_decim_fisc"))
            inicioCentral.sys_backup_auto = Convert.ToString(registro1("sys_backup_auto"))
            inicioCentral.imp_fact_rem = Convert.ToString(registro1("imp_fact_rem"))
            inicioCentral.imp_rem_pre = Convert.ToString(registro1("imp_rem_pre"))
            inicioCentral.sys_serv = Convert.ToString(registro1("sys_serv"))
            inicioCentral.sys_precios = Convert.ToString(registro1("sys_precios"))
            inicioCentral.sys_consulta_neg_remoto = Convert.ToString(registro1("sys_consulta_neg_remoto"))
            inicioCentral.cAlquilerProductos = Convert.ToString(registro1("alquiler_productos"))
            inicioCentral.cLimiteCtaCte = Convert.ToString(registro1("limite_cta_clientes"))
            inicioCentral.cVuelto = Convert.ToString(registro1("vuelto"))
            inicioCentral.cBultoRentabilidad = Convert.ToString(registro1("bultorent"))

        End If
        registro1.Close()

    End Sub


    ''' <summary>
    ''' Copies the settings of this workstation, found by vclass_login.HostUsuario together with
    ''' ent_id, so each host can have its own printers, fiscal printer port and points of sale.
    ''' </summary>
    Public Sub RecuperoConf_LOCAL()

        Dim unConfHtml As String = "SELECT * from conf_local " _
                             & " WHERE host= ? AND  ent_id= ? "

        Dim Comando1 As OdbcCommand = New OdbcCommand(unConfHtml, CONN)
        Comando1.Parameters.Add(New OdbcParameter("@host", vclass_login.HostUsuario))
        Comando1.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        Dim registro1 As OdbcDataReader = Comando1.ExecuteReader()

        If registro1.Read Then

            inicioCentral.sys_imp_factA = Convert.ToString(registro1("sys_impresora_factura_a"))
            inicioCentral.sys_imp_factB = Convert.ToString(registro1("sys_impresora_factura_b"))
            inicioCentral.sys_imp_Remito = Convert.ToString(registro1("sys_impresora_remito"))


            ' Slashes in the stored printer names become backslashes, as in "\\server\printer"
            ' network printer paths.
            inicioCentral.sys_imp_factA = Replace(inicioCentral.sys_imp_factA, "/", "\")
            inicioCentral.sys_imp_factB = Replace(inicioCentral.sys_imp_factB, "/", "\")
            inicioCentral.sys_imp_Remito = Replace(inicioCentral.sys_imp_Remito, "/", "\")

            inicioCentral.sys_imp_fis = Convert.ToString(registro1("sys_impresora_fiscal"))
            ' The fiscal printer port must be a number within Int16 range; a NULL or other text
            ' throws here.
            inicioCentral.sys_imp_port = Convert.ToInt16(registro1("sys_impresora_fiscal_port"))
            inicioCentral.sys_negocio = Convert.ToString(registro1("negocio"))
            inicioCentral.sys_FormaFactura = Convert.ToString(registro1("form_factura"))
            inicioCentral.vWSDL_PTO_VTA = Convert.ToString(registro1("pto_venta"))
            inicioCentral.vWSDL_CONCEPTO = Convert.ToString(registro1("concepto"))
            inicioCentral.sys_lispre_auto = Convert.ToString(registro1("sys_lispre_auto"))

            inicioCentral.vPTO_VENTA_FIS = Convert.ToString(registro1("sys_impresora_fiscal_ptoventa"))
            inicioCentral.vPTO_VENTA_PED = Convert.ToString(registro1("pto_venta_pedido"))

        Else
            inicioCentral.sys_imp_factA = "Impresora por defecto"
            inicioCentral.sys_imp_factB = "Impresora por defecto"
            inicioCentral.sys_imp_Remito = "Impresora por defecto"
            inicioCentral.sys_imp_fis = "SIN IMPRESORA FISCAL"
            inicioCentral.sys_imp_port = "1"
            inicioCentral.sys_negocio = "Sin Especificar"

        End If
        registro1.Close()

    End Sub


    ''' <summary>
    ''' Copies the entity's permission flags into inicioCentral, each column to the field of the
    ''' same name. The flags come in pairs of columns ending in _ven and _enc, with some ending in
    ''' _adm.
    ''' </summary>
    Public Sub RecuperoConf_Seguridad()
        Dim unConfHtml As String = "SELECT * from conf_seguridad " _
                             & " WHERE ent_id= ? "

        Dim Comando1 As OdbcCommand = New OdbcCommand(unConfHtml, CONN)
        Comando1.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        Dim registro1 As OdbcDataReader = Comando1.ExecuteReader()

        If registro1.Read Then
            inicioCentral.seg_gen_ven = Convert.ToString(registro1("seg_gen_ven"))
            inicioCentral.seg_gen_enc = Convert.ToString(registro1("seg_gen_enc"))
            inicioCentral.seg_mas_ven = Convert.ToString(registro1("seg_mas_ven"))
            inicioCentral.seg_mas_enc = Convert.ToString(registro1("seg_mas_enc"))
            inicioCentral.seg_mas_adm = Convert.ToString(registro1("seg_mas_adm"))
            inicioCentral.seg_imp_ven = Convert.ToString(registro1("seg_imp_ven"))
            inicioCentral.seg_imp_enc = Convert.ToString(registro1("seg_imp_enc"))
            inicioCentral.seg_det_ven = Convert.ToString(registro1("seg_det_ven"))
            inicioCentral.seg_det_enc = Convert.ToString(registro1("seg_det_enc"))
            inicioCentral.seg_det_adm = Convert.ToString(registro1("seg_det_adm"))
            inicioCentral.seg_gest_enc = Convert.ToString(registro1("seg_gest_enc"))
            inicioCentral.seg_gest_ven = Convert.ToString(registro1("seg_gest_ven"))
            inicioCentral.seg_clialt_enc = Convert.ToString(registro1("seg_clialt_enc"))
            inicioCentral.seg_clialt_ven = Convert.ToString(registro1("seg_clialt_ven"))
            inicioCentral.seg_lisven_enc = Convert.ToString(registro1("seg_lisven_enc"))
            inicioCentral.seg_lisven_ven = Convert.ToString(registro1("seg_lisven_ven"))
            inicioCentral.seg_busprod_enc = Convert.ToString(registro1("seg_busprod_enc"))
            inicioCentral.seg_busprod_ven = Convert.ToString(registro1("seg_busprod_ven"))
            inicioCentral.seg_aler_ctacte = Convert.ToString(registro1("seg_aler_ctacte"))
            inicioCentral.seg_bloq_ctacte = Convert.ToString(registro1("seg_bloq_ctacte"))
            inicioCentral.seg_listodo_enc = Convert.ToString(registro1("seg_listodo_enc"))
            inicioCentral.seg_listodo_ven = Convert.ToString(registro1("seg_listodo_ven"))
            inicioCentral.seg_lisven_enc_det = Convert.ToString(registro1("seg_lisven_enc_det"))
            inicioCentral.seg_lisven_ven_det = Convert.ToString(registro1("seg_lisven_ven_det"))
            inicioCentral.seg_compras_enc = Convert.ToString(registro1("seg_compras_enc"))
            inicioCentral.seg_compras_ven = Convert.ToString(registro1("seg_compras_ven"))
            inicioCentral.seg_prodopen_ven = Convert.ToString(registro1("seg_prodopen_ven"))
            inicioCentral.seg_prodopen_enc = Convert.ToString(registro1("seg_prodopen_enc"))
            inicioCentral.seg_etiqueta_ven = Convert.ToString(registro1("seg_etiqueta_ven"))
            inicioCentral.seg_etiqueta_enc = Convert.ToString(registro1("seg_etiqueta_enc"))
            inicioCentral.seg_vis_stock_enc = Convert.ToString(registro1("seg_vis_stock_enc"))
            inicioCentral.seg_vis_stock_ven = Convert.ToString(registro1("seg_vis_stock_ven"))
            inicioCentral.seg_gedit_ven = Convert.ToString(registro1("seg_gedit_ven"))
            inicioCentral.seg_gedit_enc = Convert.ToString(registro1("seg_gedit_enc"))


        End If
        registro1.Close()

    End Sub

    ''' <summary>
    ''' A value for a ";" separated export: enclosed in double quotes, its quotes doubled, when it contains
    ''' ";", a double quote or a line break, so that it stays one field of its row.
    ''' </summary>
    Public Function CampoCsv(ByVal valor As Object) As String
        ' Concatenating with an empty text turns Nothing into an empty text instead of failing.
        Dim texto As String = valor & ""
        ' A carriage return or a line feed alone is enough to need quoting, because a reader would
        ' otherwise split the row there.
        If texto.IndexOfAny(New Char() {";"c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            ' For example, He said "hi" becomes "He said ""hi""", and a;b becomes "a;b". Values
            ' with none of these characters are returned unchanged, with no quotes.
            Return """" & texto.Replace("""", """""") & """"
        End If
        Return texto
    End Function

    ''' <summary>
    ''' Text for a LIKE in a DataView RowFilter: the wildcard and bracket characters are enclosed in
    ''' brackets and a quote is doubled, so that they are matched as typed.
    ''' </summary>
    Public Function EscapoLike(ByVal texto As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In texto
            Select Case ch
                ' Brackets themselves are bracketed, so "[" becomes "[[]". For example, 50%
                ' becomes 50[%] and matches the literal text instead of acting as a wildcard.
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    ' The quote is doubled for the RowFilter string literal the result is placed
                    ' in, so O'Neil becomes O''Neil.
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Text for a quoted literal of a MySQL statement: backslashes and single quotes are doubled, so
    ''' that the value stays inside its quotes. Nothing and DBNull give an empty text.
    ''' </summary>
    Public Function SqlTexto(ByVal valor As Object) As String
        ' Backslashes are doubled so that MySQL does not read them as escapes. For example, C:\a'b
        ' becomes C:\\a''b. The caller still adds the enclosing quotes.
        Return Convert.ToString(valor).Replace("\", "\\").Replace("'", "''")
    End Function

End Module
