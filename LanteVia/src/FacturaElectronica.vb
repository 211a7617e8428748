''' <summary>
''' Obtains an AFIP access ticket (token and sign) and uses it to request electronic authorization
''' (CAE) for invoices, debit notes and credit notes, or to look up an already issued one.
''' SolicitoAutorizacionTA must run first: it fills inicioCentral.vToken and vSign, which GeneroFE
''' and BUSCO_FE copy into a fresh WSFEv1 object before connecting. It also clears vHomologacion on
''' the production endpoint, and GeneroFE appends that field's text to the stored CAE. Both
''' web-service methods share the wsdl, proxy, cache and ok fields as scratch values. Each builds a
''' text log that is written through class_ConexionODBC.
''' </summary>
Public Class FacturaElectronica
    ''' <summary>
    ''' Late-bound WSAA component kept as a field so the Catch block in SolicitoAutorizacionTA can
    ''' still read its Excepcion and Traceback after a failure.
    ''' </summary>
    Dim WSAA
    ''' <summary>
    ''' Scratch values shared by every connecting method and overwritten on each call; ok receives
    ''' return values but is never tested here.
    ''' </summary>
    Dim wsdl As String, proxy As String, cache As String, ok
    ''' <summary>
    ''' Accumulates the authentication trace. It is reset at the start of each
    ''' SolicitoAutorizacionTA call and written to the event log on success or on a reported error.
    ''' </summary>
    Dim vLogWSAA As String = ""

    ' Controlo la obtencion del TOKEN y SIGNATURE, o solicito su autorizacion si VENCIERON
    ' --------------------------------------------------------------------------------------
    Dim vLogWSFE As String = ""
    ''' <summary>
    ''' Suffix appended to the saved CAE in GeneroFE. It is cleared only inside
    ''' SolicitoAutorizacionTA when the WSAA URL is the production one, so it keeps its default text
    ''' on any instance where that method has not run.
    ''' </summary>
    Dim vHomologacion As String = " - HOMOLOGACION"

    ''' <summary>
    ''' Reuses the cached ticket in inicioCentral.vTA while it has not expired; otherwise creates,
    ''' signs and sends a new TRA. It then stores the returned token and sign both in inicioCentral
    ''' and in the afip_ta table.
    ''' </summary>
    Public Sub SolicitoAutorizacionTA()
        Dim login_TRA As String, login_CMS As String, afip_ca_info As String
        ' An empty cache argument is passed to WSAA.Conectar further down.
        cache = "" ' ninguno
        ' The certificate expiry warning runs before any ticket work, so it is shown even when a
        ' cached ticket is reused.
        VerificoVencimientoCertificado()
        LIBRERIAS_NOTA_CREDITO.recuperoUltimoTA_AFIP()
        vLogWSAA = "Inicio Log WSAA"
        WSAA = CreateObject("WSAA")
        vLogWSAA += vbCrLf & WSAA.Version
        ' verificar si hay ticket de acceso (TA) valido, sino tramitar uno nuevo:
        If inicioCentral.vWSDL_WSAA = "https://wsaa.afip.gov.ar/ws/services/LoginCms?wsdl" Then
            ' Any WSAA URL other than this exact production string keeps the default suffix on the
            ' CAE.
            vHomologacion = ""
        End If
        Try
            ' When vTA is empty, vToken and vSign keep whatever values they already had, so the
            ' check below decides alone whether a new ticket is needed.
            If inicioCentral.vTA <> "" Then
                ok = WSAA.AnalizarXml(inicioCentral.vTA)
                If Not WSAA.Expirado Then
                    inicioCentral.vToken = WSAA.ObtenerTagXml("token")
                    inicioCentral.vSign = WSAA.ObtenerTagXml("sign")
                Else
                    inicioCentral.vToken = ""
                    inicioCentral.vSign = ""
                End If
            End If
            ' Uses Or, so a missing token or a missing sign is each enough to request a fresh
            ' ticket.
            If inicioCentral.vSign = "" Or inicioCentral.vToken = "" Then
                vLogWSAA += vbCrLf & "Generar un Ticket de Requerimiento de Acceso (TRA) para WSFEv1"
                ' The second argument is a lifetime in seconds: 43200 / 3600 = 12 hours.
                login_TRA = WSAA.CreateTRA("wsfe", 43200) ' 43200 --> 12 HS
                ' Muestro el TRA (XML a enviar)
                vLogWSAA += vbCrLf & login_TRA
                ' firmo mensaje (CMS) usando libreria PKCS#7
                Dim vDirAnt As String = System.Environment.CurrentDirectory & "\"
                ' The PFX path and its password come from inicioCentral and are passed straight to
                ' SignTRA.
                Dim crt As String = inicioCentral.vWSDL_CERT_PFX
                Dim key As String = inicioCentral.vWSDL_CERT_PAS
                vLogWSAA += vbCrLf & "Generar el mensaje firmado (CMS)"
                ' Signing needs the TRA built just above; the CMS text is what LoginCMS sends.
                login_CMS = WSAA.SignTRA(login_TRA, crt, key)
                vLogWSAA += vbCrLf & login_CMS
                vLogWSAA += vbCrLf & "Llamar al web service para autenticar:"
                proxy = ""
                wsdl = inicioCentral.vWSDL_WSAA
                afip_ca_info = WSAA.InstallDir & "\conf\afip_ca_info.crt" ' certificado de Autoridad Certificante de AFIP
                ' Conectar must run before LoginCMS; the cache value (empty here) is appended to
                ' the log afterwards.
                WSAA.Conectar(cache, wsdl, proxy)
                vLogWSAA += vbCrLf & cache
                Dim res As String
                ' llamar al webservice:
                res = WSAA.LoginCMS(login_CMS)
                ' guardo el ticket de acceso
                inicioCentral.vToken = WSAA.Token
                ' After this, vToken and vSign are filled for the rest of the session, so the
                ' check above skips re-login until expiry or an empty value.
                inicioCentral.vSign = WSAA.Sign
                vLogWSAA += vbCrLf & "WSAA TOKEN: [oculto]"
                vLogWSAA += vbCrLf & "WSAA SIGN: [oculto]"

                Dim unSql As String = ""
                ' Single quotes in each value are doubled before concatenation into the INSERT.
                ' The raw LoginCMS response goes into ta, and the timestamp uses a sortable
                ' yyyy-MM-dd HH:mm:ss format.
                unSql = "INSERT INTO afip_ta(ta,token,sign,fecha, ent_id) VALUES ('" & Replace(res, "'", "''") & "','" & Replace(CStr(WSAA.Token), "'", "''") & "','" & Replace(CStr(WSAA.Sign), "'", "''") & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',  '" & Replace(CStr(vclass_login.ent_id), "'", "''") & "' ) "
                class_ConexionODBC.ExecuteSimple(unSql)
                class_ConexionODBC.CargoEventoLogQuery("WSAA Connect", "TOKEN: [oculto]", vLogWSAA)
            End If
        Catch
            ' asumo que es error de certificado invalido o no emitido por la AFIP o Capicom no instalado
            If WSAA.Excepcion <> "" Then
                ' Reached only when WSAA.Excepcion is non-empty; any other exception leaves the
                ' Catch with no log or message, and vToken and vSign may remain empty.
                vLogWSAA += vbCrLf & "ERROR: " & WSAA.Traceback
                class_ConexionODBC.CargoEventoLogQuery("Error WSAA Connect", Err.Description, vLogWSAA)
                MsgBox("WSAA ERROR: " & WSAA.Traceback & vbCrLf & "Detalle de Excepcion" & WSAA.Excepcion, vbExclamation, vsistema_nombre)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Requests a CAE for the next comprobante number of the given type and point of sale. On
    ''' approval it hands the result to the matching LIBRERIAS_NOTA_CREDITO save routine and QR
    ''' generation. vRemitoVinculanteNC is both the associated comprobante number for notes and a
    ''' value passed to the note save routines.
    ''' </summary>
    Public Sub GeneroFE(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal unComprobante As String, ByVal unPtoVenta As String, ByVal vFecha As Date, Optional ByVal vRemitoVinculanteNC As Double = 1)
        Dim vVerifico As Boolean = True
        Dim vLogBusino As String = "Envio a Imprimir FACTURA ELECTRONICA: " & vVenta.factura_numero.ToString & " | Tipo: " & unComprobante & "  | Monto " & vVenta.total_venta().ToString & " | Cliente " & vVenta.cliente_desc_venta
        class_ConexionODBC.CargoEventoLog("Envio AFIP de FACTURA ELECTRONICA", vLogBusino)
        vLogWSFE = "Crear objeto interface Web Service de Factura Electrónica de Mercado Interno"
        ' A new WSFEv1 object is created on every call, so no invoice data carries over between
        ' calls.
        Dim wsfev1 = CreateObject("WSFEv1")
        Try
            vLogWSFE += vbCrLf & wsfev1.Version & vbCrLf & " | Directorio Instalacion " & wsfev1.InstallDir
            ' cargar el token y sign devueltos por el WSAA (TA):
            wsfev1.Token = inicioCentral.vToken
            wsfev1.Sign = inicioCentral.vSign
            ' cargar CUIT del emisor:
            wsfev1.Cuit = Replace(inicioCentral.com_cuit, "-", "")
            vLogWSFE += vbCrLf & "CUIT EMISOR(debe estar registrado en la AFIP): " & Replace(inicioCentral.com_cuit, "-", "")
            ' conectar al Servicio Web de Facturación:
            proxy = ""
            ' Only the exact production WSFE URL is passed through; any other configured value
            ' makes Conectar receive an empty wsdl.
            If inicioCentral.vWSDL_WSFE <> "https://servicios1.afip.gov.ar/wsfev1/service.asmx?WSDL" Then
                wsdl = ""
            Else
                wsdl = inicioCentral.vWSDL_WSFE
            End If
            cache = "" ' ninguno
            ' The return value is stored in ok but not checked; a failed connection surfaces later
            ' as an exception caught below.
            ok = wsfev1.Conectar(cache, wsdl, proxy)
            vLogWSFE += vbCrLf & "Mostrar Bitácora de Depuración:" & vbCrLf & wsfev1.DebugLog()
            ' Dummy and the three status calls only feed the log; their results do not stop the
            ' flow.
            wsfev1.Dummy()
            vLogWSFE += vbCrLf & "Servidor Nulo (Dummy) para verificar Estado:" & vbCrLf & _
                "Appserver Status: " & wsfev1.AppServerStatus()
            vLogWSFE += vbCrLf & "Dbserver Status:" & wsfev1.DbServerStatus() & vbCrLf & _
                "Authserver Status: " & wsfev1.AuthServerStatus()
            Dim cae, cbte_nro, cbt_desde, cbt_hasta, fch_cbte, fch_venc_pago, fch_serv_desde, fch_serv_hasta
            '--------------------------------------------------------
            ' recupero el ultimo nro de comprobante emitido para el cuit y punto de venta informados:
            Dim tipo_cbte As Object, punto_vta As Object
            ' An unrecognised comprobante name yields "", which is then sent unchanged to
            ' CompUltimoAutorizado.
            tipo_cbte = ValidoTipoComprobante(unComprobante)
            punto_vta = unPtoVenta
            cbte_nro = wsfev1.CompUltimoAutorizado(tipo_cbte, punto_vta)
            ' An empty answer means no comprobante yet: 0 here becomes 1 after the increment
            ' below. "25" becomes 25 and then 26.
            If cbte_nro = "" Then
                cbte_nro = 0
            Else
                cbte_nro = CLng(cbte_nro)
            End If
            vLogWSFE += vbCrLf & "Ultimo Comprobante Emitido:" & cbte_nro.ToString
            Dim vUnaFecha
            vUnaFecha = Format(vFecha, "yyyyMMdd")
            Dim tipo_doc As String
            Dim doc_tipo, nro_doc
            ' limpio puntos y espacios del cuit:
            vVenta.cliente_cuit = Replace(vVenta.cliente_cuit, ".", "")
            ' Dots and spaces are removed before the type check, so "20.123 456" becomes
            ' "20123456".
            vVenta.cliente_cuit = Replace(vVenta.cliente_cuit, " ", "")
            ' Computed before the next line replaces an empty number with 0, so an empty number
            ' reaches ValidoTipoDocumento as "" and yields "99".
            tipo_doc = ValidoTipoDocumento(vVenta.cliente_tipo_doc, vVenta.cliente_cuit)
            ' IIf evaluates both branches, which is harmless here because both are constants or a
            ' field read.
            vVenta.cliente_cuit = IIf(vVenta.cliente_cuit = "", 0, vVenta.cliente_cuit)
            ' concepto: 1 = Productos, 2 = Servicios, 3 = Productos y Servicios
            Dim concepto
            concepto = Concepto_PROD_SERV(inicioCentral.vWSDL_CONCEPTO)
            doc_tipo = tipo_doc
            nro_doc = vVenta.cliente_cuit
            ' Desde and hasta below are both this single number, so exactly one comprobante is
            ' requested per call.
            cbte_nro = cbte_nro + 1 ' cuento uno mas para procesar al siguiente

            vLogWSFE &= vbCrLf & "Fecha:" & vUnaFecha.ToString & " | TIPO DOC:" & tipo_doc.ToString & " | NRO: " & vVenta.cliente_cuit & " | Comprobante Nro: " & cbte_nro.ToString
            cbt_desde = cbte_nro
            cbt_hasta = cbte_nro

            Dim imp_total, imp_tot_conc, imp_neto, imp_iva, imp_trib, imp_op_ex

            ' Amounts are filled only for "Monotributista" and "Responsable Inscripto". For any
            ' other com_IVA value they stay Empty when passed to CrearFactura. Monotributista
            ' sends the whole total as net and zero IVA.
            If inicioCentral.com_IVA = "Monotributista" Then
                imp_total = Convertir(vVenta.total_venta()).ToString  ' 123.45
                imp_tot_conc = "0.00" ' 0
                imp_neto = Convertir(vVenta.total_venta()).ToString ' 100
                imp_iva = "0" ' 0
                imp_trib = "0.00"  ' otros tributos nacionales
                imp_op_ex = "0.00"  ' 0
            End If

            If inicioCentral.com_IVA = "Responsable Inscripto" Then
                imp_total = Convertir(vVenta.total_venta()).ToString  ' 123.45
                imp_tot_conc = "0.00" ' 0
                ' Net is total minus IVA minus internal taxes, rounded to 2 decimals. Example: 121
                ' - 21 - 0 = 100.00.
                imp_neto = Convertir(Math.Round(vVenta.total_venta() - vVenta.total_iva_venta() - vVenta.venta_total_imp_interno, 2)).ToString ' 100
                imp_iva = Convertir(vVenta.total_iva_venta()).ToString ' 18.45
                imp_trib = Convertir(Math.Round(vVenta.venta_total_imp_interno, 2)) ' impuestos internos
                imp_op_ex = "0.00"  ' 0
            End If

            ' fechas formato yyyymmdd:

            fch_cbte = vUnaFecha
            fch_venc_pago = ""
            vLogWSFE &= vbCrLf & "Datos Enviados. Imp Total: " & imp_total & " | Imp Neto " & imp_neto & " | Imp IVA " & imp_iva
            ' For concept "2" or "3", service dates and payment due date are all the invoice date.
            ' For "1", service dates are empty and due date stays "".
            If Concepto_PROD_SERV(inicioCentral.vWSDL_CONCEPTO) <> "1" Then
                fch_serv_desde = vUnaFecha
                fch_serv_hasta = vUnaFecha
                fch_venc_pago = vUnaFecha
            Else
                fch_serv_desde = ""
                fch_serv_hasta = ""
            End If

            Dim moneda_id, moneda_ctz
            moneda_id = "PES" : moneda_ctz = "1.000"
            ' CrearFactura must precede AgregarCmpAsoc, AgregarTributo and AgregarIva, which
            ' attach detail to the comprobante created here.
            ok = wsfev1.CrearFactura(concepto, doc_tipo, nro_doc, tipo_cbte, punto_vta, cbt_desde, cbt_hasta, imp_total, imp_tot_conc, imp_neto, imp_iva, imp_trib, imp_op_ex, fch_cbte, fch_venc_pago, fch_serv_desde, fch_serv_hasta, moneda_id, moneda_ctz)
            ' Only debit and credit note codes enter this block. Each is linked to the invoice
            ' code of the same letter, e.g. 008 links to 006 and 003 links to 001.
            If tipo_cbte = "008" Or tipo_cbte = "003" Or tipo_cbte = "013" Or tipo_cbte = "002" Or tipo_cbte = "007" Or tipo_cbte = "012" Then
                ' detalle del comprobante asociado:
                Dim cbte_asoc_tipo As String = ""
                If tipo_cbte = "008" Then
                    cbte_asoc_tipo = "006"
                End If
                If tipo_cbte = "003" Then
                    cbte_asoc_tipo = "001"
                End If
                If tipo_cbte = "013" Then
                    cbte_asoc_tipo = "011"
                End If
                If tipo_cbte = "002" Then
                    cbte_asoc_tipo = "001"
                End If
                If tipo_cbte = "007" Then
                    cbte_asoc_tipo = "006"
                End If
                If tipo_cbte = "012" Then
                    cbte_asoc_tipo = "011"
                End If
                Dim cbte_asoc_pto_vta As Object = unPtoVenta
                ' The associated comprobante uses the same point of sale. With the default
                ' argument 1, the linked number is "1".
                Dim cbte_asoc_nro As Object = vRemitoVinculanteNC.ToString ' un solo comprobante asociado
                ok = wsfev1.AgregarCmpAsoc(cbte_asoc_tipo, cbte_asoc_pto_vta, cbte_asoc_nro)
            End If
            '
            ' ahora el IVA:
            If inicioCentral.com_IVA <> "Monotributista" Then

                ' Internal taxes are added as a tributo with id 4. Its base is computed from the
                ' 21% amount in the same way as iva_base_imp below.
                If vVenta.venta_total_imp_interno <> 0 Then
                    Dim vIVA_id
                    vIVA_id = 4
                    Dim vIVA_detalle
                    vIVA_detalle = "Impuestos Internos"
                    Dim vImpNeto
                    vImpNeto = imp_neto
                    ' Overwrites the value assigned on the previous line.
                    vImpNeto = Convertir(Math.Round(vVenta.venta_IVA21_CALC / 1.21, 2)).ToString
                    Dim vImpOpEx
                    vImpOpEx = "1"
                    Dim vIVAImporte
                    vIVAImporte = Math.Round(vVenta.venta_total_imp_interno, 2)
                    ok = wsfev1.AgregarTributo(vIVA_id, vIVA_detalle, vImpNeto, vImpOpEx, vIVAImporte)
                End If


                ' Each rate with a non-zero amount adds one AgregarIva entry, so a sale with 21%
                ' and 10.5% lines sends two. The _CALC amounts are treated as IVA-inclusive.
                If vVenta.venta_IVA21 <> 0 Then
                    Dim iva_id As Object
                    iva_id = 5
                    Dim iva_base_imp, iva_importe
                    ' Base and tax are split from the gross amount. For 121: base = 121 / 1.21 =
                    ' 100.00, tax = 121 - 100 = 21.00.
                    iva_base_imp = Convertir(Math.Round(vVenta.venta_IVA21_CALC / 1.21, 2)).ToString
                    iva_importe = Convertir(Math.Round((vVenta.venta_IVA21_CALC - (vVenta.venta_IVA21_CALC) / 1.21), 2)).ToString
                    ok = wsfev1.AgregarIva(iva_id, iva_base_imp, iva_importe)
                End If

                If vVenta.venta_IVA0 <> 0 Then
                    Dim iva_id As Object
                    iva_id = 3
                    Dim iva_base_imp, iva_importe
                    ' At 0% the whole amount is the base and the tax is zero.
                    iva_base_imp = Convertir(vVenta.venta_IVA0_CALC.ToString)
                    iva_importe = (0).ToString
                    ok = wsfev1.AgregarIva(iva_id, iva_base_imp, iva_importe)
                End If

                If vVenta.venta_IVA27 <> 0 Then
                    Dim iva_id As Object
                    iva_id = 6
                    Dim iva_base_imp, iva_importe
                    ' Tax is gross minus the rounded base, so base + tax equals the gross exactly.
                    ' For 127: 100.00 + 27.00.
                    iva_base_imp = Convertir(Math.Round(vVenta.venta_IVA27_CALC / 1.27, 2)).ToString
                    iva_importe = Convertir(vVenta.venta_IVA27_CALC - (Math.Round(vVenta.venta_IVA27_CALC / 1.27, 2))).ToString
                    ok = wsfev1.AgregarIva(iva_id, iva_base_imp, iva_importe)
                End If

                If vVenta.venta_IVA10 <> 0 Then
                    Dim iva_id As Object
                    iva_id = 4
                    Dim iva_base_imp, iva_importe
                    ' Same split at 10.5%: 110.5 / 1.105 = 100.00 base, 10.50 tax.
                    iva_base_imp = Convertir(Math.Round(vVenta.venta_IVA10_CALC / 1.105, 2)).ToString
                    iva_importe = Convertir(Math.Round((vVenta.venta_IVA10_CALC - (Math.Round(vVenta.venta_IVA10_CALC / 1.105, 2))), 2)).ToString
                    ok = wsfev1.AgregarIva(iva_id, iva_base_imp, iva_importe)
                End If

            End If

            ' solicito CAE:
            wsfev1.Reprocesar = True
            ' Sends the accumulated comprobante; Resultado, CbteNro, Vencimiento, Obs and ErrMsg
            ' are read from wsfev1 after this call.
            cae = wsfev1.CAESolicitar()
            vLogWSFE &= vbCrLf & "XML Pedido (errores de formato)" & wsfev1.XmlRequest & " | XML Respuesta " & wsfev1.XmlResponse
            vLogWSFE &= vbCrLf & "CAE: " & cae & " | Resultado " & wsfev1.Resultado.ToString & " | Comprobante Nro: " _
                & wsfev1.CbteNro.ToString & " | Emision Tipo: " & wsfev1.EmisionTipo.ToString & " | Vencimiento: " & wsfev1.Vencimiento & " | Reproceso: " & wsfev1.Reproceso.ToString
            If wsfev1.Resultado = "R" Then

            End If
            Dim vObsResultado As String = ""

            ' Observations can come with an approval, so they are added to the approval message as
            ' well as the log.
            If wsfev1.Obs <> "" Then
                vLogWSFE &= vbCrLf & "Observaciones: " & wsfev1.Obs
                vObsResultado = vbCrLf & vbCrLf & "Observaciones: " & wsfev1.Obs
            End If


            If wsfev1.Resultado = "A" Then
                MsgBox("FACTURA ELECTRONICA APROBADA POR AFIP " & vbCrLf & "Comprobante: " & unComprobante & vbCrLf & vbCrLf & _
                       "CAE: " & cae.ToString & vbCrLf & _
                       "Fecha Vencimiento: " & wsfev1.Vencimiento.ToString & vObsResultado, vbInformation, vsistema_nombre)
            End If

            If wsfev1.ErrMsg <> "" Then
                vLogWSFE &= vbCrLf & "ERRORES: " & wsfev1.ErrMsg
            End If
            ' Any Resultado other than "A" goes to the error branch. Persistence is chosen by
            ' exact comprobante name; a name outside the nine listed saves nothing even when
            ' approved.
            If wsfev1.Resultado = "A" Then
                ' actualizo con los datos de AFIP
                Dim buscoCAE As Object
                ' On non-production endpoints the CAE is saved with the suffix, e.g. "123 -
                ' HOMOLOGACION", so test authorizations stay distinguishable.
                buscoCAE = cae + vHomologacion
                Dim vComoPago As String = "0"
                Dim unComp As String = ""
                unComp = TipoComprobanteCodBarras(unComprobante)
                Dim UNOCONTADO As String = "0"
                ' The number saved is the one AFIP returns in CbteNro, not the locally incremented
                ' cbte_nro.
                If unComprobante = "FACTURA A" Or unComprobante = "FACTURA B" Or unComprobante = "FACTURA C" Then
                    LIBRERIAS_NOTA_CREDITO.Guardo_Datos_de_Factura(vVenta.factura_numero, vVenta.total_venta(), vVenta.total_iva_venta(), wsfev1.CbteNro.ToString, unComprobante, buscoCAE.ToString, wsfev1.Vencimiento.ToString, UNOCONTADO, unPtoVenta, vFecha)
                    CodigoFacturaElectronica_QR.GeneroQR_to_File(vVenta.factura_numero, "")
                    class_ConexionODBC.CargoEventoLogQuery("Generacion AFIP de FACTURA ELECTRONICA " + unComprobante, "CAE: " + cae.ToString, vLogWSFE)
                    class_ConexionODBC.CargoLogFacturaHIST(vVenta.factura_numero, "Generacion de " & unComprobante & " CAE: " & cae.ToString & " CAE VENC: " & wsfev1.Vencimiento.ToString) ' crea log
                End If

                If unComprobante = "NOTA DEBITO A" Or unComprobante = "NOTA DEBITO B" Or unComprobante = "NOTA DEBITO C" Then
                    LIBRERIAS_NOTA_CREDITO.Guardo_Datos_de_Factura_ND(vVenta.factura_numero, vVenta.total_venta(), vVenta.total_iva_venta(), wsfev1.CbteNro.ToString, unComprobante, buscoCAE.ToString, wsfev1.Vencimiento.ToString, UNOCONTADO, unPtoVenta, vFecha, vRemitoVinculanteNC)
                    CodigoFacturaElectronica_QR.GeneroQR_to_File(vVenta.factura_numero, "")
                    class_ConexionODBC.CargoEventoLogQuery("Generacion AFIP de FACTURA ELECTRONICA " + unComprobante, "CAE: " + cae.ToString, vLogWSFE)
                    class_ConexionODBC.CargoLogFacturaHIST(vVenta.factura_numero, "Generacion de " & unComprobante & " CAE: " & cae.ToString & " CAE VENC: " & wsfev1.Vencimiento.ToString) ' crea log
                End If
                ' Credit notes also pass the grid and the sale object to the save routine, and
                ' their QR file gets the "NC" marker.
                If unComprobante = "NOTA CREDITO A" Or unComprobante = "NOTA CREDITO B" Or unComprobante = "NOTA CREDITO C" Then
                    LIBRERIAS_NOTA_CREDITO.Guardo_Nota_de_Credito(vVenta.factura_numero, vVenta.total_venta(), vVenta.total_iva_venta(), wsfev1.CbteNro.ToString, unComprobante, vGrilla, buscoCAE.ToString, wsfev1.Vencimiento.ToString, UNOCONTADO, vVenta, unPtoVenta, vRemitoVinculanteNC, vFecha)
                    CodigoFacturaElectronica_QR.GeneroQR_to_File(vVenta.factura_numero, "NC")
                    class_ConexionODBC.CargoEventoLogQuery("Generacion AFIP de FACTURA ELECTRONICA " + unComprobante, "CAE: " + cae.ToString, vLogWSFE)
                    class_ConexionODBC.CargoLogFacturaHIST(vVenta.factura_numero, "Generacion de " & unComprobante & " CAE: " & cae.ToString & " CAE VENC: " & wsfev1.Vencimiento.ToString)
                End If
            Else
                ' error: 
                class_ConexionODBC.CargoEventoLogQuery("Error Impresion AFIP de FACTURA ELECTRONICA", wsfev1.ErrMsg, vLogWSFE)
                ' The failure is recorded in the invoice history with both ErrMsg and Obs before
                ' the user sees the message.
                class_ConexionODBC.CargoLogFacturaHIST(vVenta.factura_numero, "Error al Imprimir FE: " & wsfev1.ErrMsg & " | Obs: " & wsfev1.Obs)

                MsgBox("Se produjo el siguiente Error: " & _
                    vbCrLf & vbCrLf & "Detalle 1: " & wsfev1.ErrMsg & _
                    vbCrLf & _
                    vbCrLf & "Detalle 2: " & wsfev1.Obs, vbExclamation, vsistema_nombre)
            End If
        Catch
            Dim vTraceback As String = ""
            ' Traceback is added to the message only when the component filled it in.
            If wsfev1.Traceback <> "" Then
                vTraceback = wsfev1.Traceback & vbCrLf & vbCrLf
            End If
            vLogWSFE &= vbCrLf & Err.Description
            ' asumo que es error de certificado invalido o no emitido por la AFIP o Capicom no instalado
            class_ConexionODBC.CargoLogFacturaHIST(vVenta.factura_numero, "Error al Imprimir FE: " & wsfev1.Traceback & vbCrLf & Err.Description)
            MsgBox(Err.Description & vbCrLf & vTraceback & vbCrLf & vbCrLf & vLogWSFE, vbCritical, "ERROR AL IMPRIMIR FE")
            ' The log is cleaned only in this error path: quotes become backticks and backslashes
            ' become slashes before being passed to CargoEventoLogQuery.
            vLogWSFE = Replace(vLogWSFE, "'", "`")
            vLogWSFE = Replace(vLogWSFE, "\\", "/")
            vLogWSFE = Replace(vLogWSFE, "\", "/")
            class_ConexionODBC.CargoEventoLogQuery("Error Impresion AFIP de FACTURA ELECTRONICA", Err.Description, vLogWSFE)
        End Try
    End Sub

    ''' <summary>
    ''' If loading the PFX fails, On Error Resume Next leaves cert as Nothing, so f stays Nothing
    ''' and the Sub exits without notice.
    ''' </summary>
    Public Sub VerificoVencimientoCertificado()
        On Error Resume Next
        ' Loaded by the constructor: Mono refuses Import on an X509Certificate2 already made.
        Dim cert As New Security.Cryptography.X509Certificates.X509Certificate2(inicioCentral.vWSDL_CERT_PFX)
        Dim f As String = cert.GetExpirationDateString
        If f Is Nothing Then Exit Sub
        ' A day difference of 30 or less warns. A negative value, meaning the certificate has
        ' already expired, also warns.
        If DateDiff(DateInterval.Day, Now, CDate(f)) <= 30 Then
            inicioCentral.Notificacion_VencimientoCertificado(CDate(f))
        End If
    End Sub

    ''' <summary>
    ''' Maps the comprobante name to the three-digit code sent to WSFEv1; an unknown name returns
    ''' "".
    ''' </summary>
    Public Function ValidoTipoComprobante(ByVal unTipo As String) As String
        ValidoTipoComprobante = ""
        Select Case unTipo
            Case "FACTURA A"
                ValidoTipoComprobante = "001"
            Case "FACTURA B"
                ValidoTipoComprobante = "006"
            Case "FACTURA C"
                ValidoTipoComprobante = "011"
            Case "NOTA CREDITO A"
                ValidoTipoComprobante = "003"
            Case "NOTA CREDITO B"
                ValidoTipoComprobante = "008"
            Case "NOTA CREDITO C"
                ValidoTipoComprobante = "013"
            Case "NOTA DEBITO C"
                ValidoTipoComprobante = "012"
            Case "NOTA DEBITO B"
                ValidoTipoComprobante = "007"
            Case "NOTA DEBITO A"
                ValidoTipoComprobante = "002"
        End Select
    End Function

    ''' <summary>
    ''' Any unlisted type maps to "99". An empty or "0" number forces "99" even for DNI, CUIT or
    ''' CUIL.
    ''' </summary>
    Private Function ValidoTipoDocumento(ByVal unTipo As String, ByVal unDniNro As String) As String
        ValidoTipoDocumento = ""
        Select Case unTipo
            Case "DNI"
                ValidoTipoDocumento = "96"
            Case "CUIT"
                ValidoTipoDocumento = "80"
            Case "CUIL"
                ValidoTipoDocumento = "86"
            Case Else 'Sin calificador
                ValidoTipoDocumento = "99"
        End Select
        If unDniNro = "0" Or unDniNro = "" Then
            ValidoTipoDocumento = "99"
        End If
    End Function

    ''' <summary>
    ''' Two-digit codes exist only for invoices and credit notes; debit notes and unknown names
    ''' return "".
    ''' </summary>
    Private Function TipoComprobanteCodBarras(ByVal unTipo As String) As String
        TipoComprobanteCodBarras = ""
        Select Case unTipo
            Case "FACTURA A"
                TipoComprobanteCodBarras = "01"
            Case "FACTURA B"
                TipoComprobanteCodBarras = "06"
            Case "FACTURA C"
                TipoComprobanteCodBarras = "11"
            Case "NOTA CREDITO A"
                TipoComprobanteCodBarras = "03"
            Case "NOTA CREDITO B"
                TipoComprobanteCodBarras = "08"
            Case "NOTA CREDITO C"
                TipoComprobanteCodBarras = "13"
        End Select
    End Function
    ''' <summary>
    ''' Returns "" for an unrecognised concept, which then also fails the &lt;&gt; "1" test in
    ''' GeneroFE and sets service dates.
    ''' </summary>
    Private Function Concepto_PROD_SERV(ByVal unTipo As String) As String
        Concepto_PROD_SERV = ""
        Select Case unTipo
            Case "Productos"
                Concepto_PROD_SERV = "1"
            Case "Servicios"
                Concepto_PROD_SERV = "2"
            Case "Productos y Servicios"
                Concepto_PROD_SERV = "3"
        End Select
    End Function

    ''' <summary>
    ''' Looks up an authorised comprobante and returns a text summary. It fills the ByRef outputs
    ''' with total, date, CAE, CAE due date, IVA and document number. It relies on vToken and vSign
    ''' from SolicitoAutorizacionTA and returns "" after any exception.
    ''' </summary>
    Public Function BUSCO_FE(ByVal unComprobante As String, ByVal unPtoVenta As String, ByVal unaFacturaNro As String, ByRef xImporte As String, ByRef xFecha As String, ByRef xCae As String, ByRef xCaeVenc As String, ByRef xIVA As String, ByRef xCUIT As String) As String
        Dim vVerifico As Boolean = True
        vLogWSFE = "Crear objeto interface Web Service de Factura Electrónica de Mercado Interno"
        Dim wsfev1
        wsfev1 = CreateObject("WSFEv1")
        Try
            ' cargar el token y sign devueltos por el WSAA (TA):
            wsfev1.Token = inicioCentral.vToken
            wsfev1.Sign = inicioCentral.vSign
            ' cargar CUIT del emisor:
            wsfev1.Cuit = Replace(inicioCentral.com_cuit, "-", "")
            ' conectar al Servicio Web de Facturación:
            proxy = ""
            If inicioCentral.vWSDL_WSFE <> "https://servicios1.afip.gov.ar/wsfev1/service.asmx?WSDL" Then
                wsdl = ""
            Else
                wsdl = inicioCentral.vWSDL_WSFE
            End If
            cache = "" ' ninguno
            ok = wsfev1.Conectar(cache, wsdl, proxy)
            vLogWSFE &= vbCrLf & "Mostrar Bitácora de Depuración:" & vbCrLf & wsfev1.DebugLog()
            wsfev1.Dummy()
            vLogWSFE &= vbCrLf & "Servidor Nulo (Dummy) para verificar Estado:" & vbCrLf & _
                "Appserver Status: " & wsfev1.AppServerStatus()
            vLogWSFE &= vbCrLf & "Dbserver Status:" & wsfev1.DbServerStatus() & vbCrLf & _
                "Authserver Status: " & wsfev1.AuthServerStatus()
            Dim resultado
            '--------------------------------------------------------
            ' Consultar Factura Electronica:
            Dim tipo_cbte, punto_vta, cbte_nro
            Dim tipo_doc As String, nro_doc As String

            ' The same name-to-code mapping as GeneroFE, so both query the same numbering series.
            tipo_cbte = ValidoTipoComprobante(unComprobante)
            punto_vta = unPtoVenta
            cbte_nro = unaFacturaNro

            ' After CompConsultar, the ImpTotal, FechaCbte, Cae and Vencimiento properties
            ' describe the consulted comprobante.
            resultado = wsfev1.CompConsultar(tipo_cbte, punto_vta, cbte_nro)
            vLogWSFE &= vbCrLf & "Consulta de Comprobante ante AFIP:" & vbCrLf & vbCrLf & "ComprobNumero: " & unPtoVenta & "-" & unaFacturaNro & vbCrLf & "Tipo Comprobante: " & unComprobante

            xImporte = wsfev1.ImpTotal.ToString
            xFecha = wsfev1.FechaCbte.ToString
            xCae = wsfev1.Cae.ToString
            xCaeVenc = wsfev1.Vencimiento.ToString

            ' Index 0 reads only the first IVA entry, so for a comprobante with several rates xIVA
            ' holds the first rate's importe only.
            xIVA = wsfev1.ObtenerCampoFactura("iva", 0, "importe")
            nro_doc = wsfev1.ObtenerCampoFactura("nro_doc")
            tipo_doc = wsfev1.ObtenerCampoFactura("tipo_doc")
            xCUIT = nro_doc
            BUSCO_FE = "Importe: " & wsfev1.ImpTotal.ToString & vbCrLf & "Fecha: " & wsfev1.FechaCbte.ToString & vbCrLf & _
            "CAE: " & wsfev1.Cae.ToString & vbCrLf & "Fecha Vencimiento CAE: " & wsfev1.Vencimiento.ToString & _
            vbCrLf & "TIPO Y NRO DOC: " & tipo_doc & " " & nro_doc.ToString & vbCrLf & _
            "IVA: " & xIVA.ToString

        Catch
            Dim vTraceback As String = ""
            If wsfev1.Traceback <> "" Then
                vTraceback = wsfev1.Traceback & vbCrLf & vbCrLf
            End If
            vLogWSFE &= vbCrLf & Err.Description
            ' asumo que es error de certificado invalido o no emitido por la AFIP o Capicom no instalado
            MsgBox(Err.Description & vbCrLf & vTraceback & vbCrLf & vbCrLf & vLogWSFE, vbCritical, "ERROR AL BUSCAR FE")
            vLogWSFE = Replace(vLogWSFE, "'", "`")
            vLogWSFE = Replace(vLogWSFE, "\\", "/")
            vLogWSFE = Replace(vLogWSFE, "\", "/")
            class_ConexionODBC.CargoEventoLogQuery("Error Consulta AFIP de FACTURA ELECTRONICA: " & unPtoVenta & "-" & unaFacturaNro, Err.Description, vLogWSFE)
            ' Callers can tell a failed lookup by the empty result; ByRef outputs set before the
            ' failure keep their values.
            BUSCO_FE = ""
        End Try
    End Function

End Class
