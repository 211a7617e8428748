' Routes a sale to the right way of issuing its fiscal document. GENERACION_DE_FACTURA first
' checks the company configuration and, for A-type documents, the customer's data. It then hands
' off by document name to a per-type routine, and each of those picks an output from the shared
' sys_FormaFactura setting: preprinted form, fiscal printer, electronic invoice or remito print.
' Fiscal-printer output is split again by the model in sys_imp_fis, which also drives CIERRE_Z.
' All settings come from the shared inicioCentral object and must be loaded before any call, and
' two helpers build zero-padded document numbers.
Imports System.Data.Odbc

Module LIBRERIA_FACTURACION_GRAL

    ''' <summary>
    ''' Entry point for issuing any document type. Each check below shows its own message and leaves
    ''' on the first failure, so at most one error is reported per call.
    ''' </summary>
    Public Sub GENERACION_DE_FACTURA(ByVal vFactTipo As String, ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal unPtoVenta As String, Optional ByVal vRemitoVinculante As Double = 0)

        ' The four configuration checks apply to every type except REMITO. In VB, Trim of a
        ' missing string gives "", so an unset value fails the same way as a blank one.
        If Trim(inicioCentral.com_INIACT) = "" And vFactTipo <> "REMITO" Then
            MsgBox("Error, falta dato Fecha de Inicio de Actividades para emitir factura electronica" & vbNewLine & vbNewLine & _
            "Configuraciones / Configuracion del Sistema / Datos Comerciales", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If Trim(inicioCentral.com_IB) = "" And vFactTipo <> "REMITO" Then
            MsgBox("Error, falta dato de Ingresos Brutos para emitir factura electronica" & vbNewLine & vbNewLine & _
            "Configuraciones / Configuracion del Sistema / Datos Comerciales", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If Trim(inicioCentral.vWSDL_PTO_VTA) = "" And vFactTipo <> "REMITO" Then
            MsgBox("Error, falta cofigurar el punto de venta" & vbNewLine & vbNewLine & _
            "Configuraciones / Configuracion del Sistema / Factura Electronica", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If Trim(inicioCentral.vWSDL_CONCEPTO) = "" And vFactTipo <> "REMITO" Then
            MsgBox("Error, falta cofigurar el Tipo de Comprobante (Producto / Servicios )" & vbNewLine & vbNewLine & _
            "Configuraciones / Configuracion del Sistema / Factura Electronica", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' VALIDO QUE EXISTA UN CLIENTE SELECCIONADO
        If vVenta.cliente_id_venta = 0 And vFactTipo = "FACTURA A" Then
            MsgBox("ERROR, debe seleccionar un cliente para imprimir una FACTURA A. " & vbNewLine & vbNewLine & "Verifique los datos de facturacion", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If Len(vVenta.cliente_cuit) <> 11 And vFactTipo = "FACTURA A" Then
            MsgBox("El cliente seleccionado tiene un numero de cuit no válido. " & vbNewLine & vbNewLine & "Para poder imprimir debera corregir el numero de cuit", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If vVenta.cliente_dir_venta = "" And vFactTipo = "FACTURA A" Then
            MsgBox("El cliente seleccionado NO tiene una direccion. " & vbNewLine & vbNewLine & "Para poder imprimir debera corregir la direccion", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If vVenta.cliente_iva_venta <> "Resp. Inscripto" And vVenta.cliente_iva_venta <> "Monotributo" And vFactTipo = "FACTURA A" Then
            MsgBox("El cliente debe ser Responsable Inscripto o Monotributo. " & vbNewLine & vbNewLine & "Verifique los datos del cliente", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' NOTA CREDITO A gets the IVA condition check first, then the customer id and CUIT length;
        ' it has no address check.
        If vVenta.cliente_iva_venta <> "Resp. Inscripto" And vVenta.cliente_iva_venta <> "Monotributo" And vFactTipo = "NOTA CREDITO A" Then
            MsgBox("El cliente debe ser Responsable Inscripto o Monotributo. " & vbNewLine & vbNewLine & "Verifique los datos del cliente", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' VALIDO QUE EXISTA UN CLIENTE SELECCIONADO Y CUIT CORRECTO
        If vVenta.cliente_id_venta = 0 And vFactTipo = "NOTA CREDITO A" Then
            MsgBox("ERROR, debe seleccionar un cliente para generar una NOTA DE CREDITO A. " & vbNewLine & vbNewLine & "Verifique los datos de facturacion", MsgBoxStyle.Critical, vsistema_nombre)

            Exit Sub
        End If
        If Len(vVenta.cliente_cuit) <> 11 And vFactTipo = "NOTA CREDITO A" Then
            MsgBox("El cliente seleccionado tiene un numero de cuit no válido. " & vbNewLine & vbNewLine & "Para poder imprimir debera corregir el numero de cuit", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' VALIDO QUE EXISTA UN CLIENTE SELECCIONADO Y CUIT CORRECTO
        If vVenta.cliente_id_venta = 0 And vFactTipo = "NOTA DEBITO A" Then
            MsgBox("ERROR, debe seleccionar un cliente para generar una NOTA DE DEBITO A. " & vbNewLine & vbNewLine & "Verifique los datos de facturacion", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If Len(vVenta.cliente_cuit) <> 11 And vFactTipo = "NOTA DEBITO A" Then
            MsgBox("El cliente seleccionado tiene un numero de cuit no válido. " & vbNewLine & vbNewLine & "Para poder imprimir debera corregir el numero de cuit", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Matching is exact on the type string; a name that is not listed issues nothing and shows
        ' no message. Invoices pass vFactTipo on, while credit and debit notes pass the linked
        ' remito number and their routines set their own type string.
        Select Case vFactTipo
        '----------------------------------------------------------------------------------------
            Case "FACTURA A"
                GENERO_FACTURA_A(vVenta, vGrilla, vFecha, vPagina_to_print, vFactTipo, unPtoVenta)

            Case "NOTA CREDITO A"
                GENERO_NOTA_CREDITO_A(vVenta, vGrilla, vFecha, vPagina_to_print, unPtoVenta, vRemitoVinculante)

            Case "FACTURA B"
                GENERO_FACTURA_B(vVenta, vGrilla, vFecha, vPagina_to_print, vFactTipo, unPtoVenta)
            Case "NOTA CREDITO B"
                GENERO_NOTA_CREDITO_B(vVenta, vGrilla, vFecha, vPagina_to_print, unPtoVenta, vRemitoVinculante)

            Case "FACTURA C"
                GENERO_FACTURA_C(vVenta, vGrilla, vFecha, vPagina_to_print, vFactTipo, unPtoVenta)
            Case "NOTA CREDITO C"
                GENERO_NOTA_CREDITO_C(vVenta, vGrilla, vFecha, vPagina_to_print, unPtoVenta, vRemitoVinculante)

            Case "NOTA DEBITO C"
                GENERO_NOTA_DEBITO_C(vVenta, vGrilla, vFecha, vPagina_to_print, unPtoVenta, vRemitoVinculante)
            Case "NOTA DEBITO B"
                GENERO_NOTA_DEBITO_B(vVenta, vGrilla, vFecha, vPagina_to_print, unPtoVenta, vRemitoVinculante)
            Case "NOTA DEBITO A"
                GENERO_NOTA_DEBITO_A(vVenta, vGrilla, vFecha, vPagina_to_print, unPtoVenta, vRemitoVinculante)

            Case "NOTA CREDITO R"
                GENERO_NOTA_CREDITO_R(vVenta, vGrilla, vFecha, vPagina_to_print, vRemitoVinculante)
            ' REMITO prints by sale number on the configured remito printer and skipped every
            ' configuration check above.
            Case "REMITO"
                '---- 20170325 --------
                ImpresionREMITO_v2(vVenta.factura_numero, "Imp", "", inicioCentral.imp_rem_pre)
                '----------------------
        End Select
    End Sub

    ''' <summary>
    ''' Credit note R is only stored, never printed or sent electronically. The sale number goes in
    ''' both the first and fourth arguments of Guardo_Nota_de_Credito, and the stored date is Now
    ''' rather than vFecha.
    ''' </summary>
    Private Sub GENERO_NOTA_CREDITO_R(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal vRemitoVinculante As Double)

        Dim miGrabo As Boolean
        miGrabo = Guardo_Nota_de_Credito(vVenta.factura_numero, vVenta.total_venta, vVenta.total_iva_venta, vVenta.factura_numero, "NOTA CREDITO R", vGrilla, "", "", "", vVenta, "", vRemitoVinculante, Now)


        ' Both log calls follow the save: one to the general event log and one to the history of
        ' the same sale number.
        CargoEventoLogQuery("Generacion de NOTA DE CREDITO R " & vVenta.factura_numero.ToString, "Nota de Credito R. Remito: " & vVenta.factura_numero.ToString & " Importe $ " & vVenta.total_venta.ToString, "")
        CargoLogFacturaHIST(vVenta.factura_numero, "Generacion de Nota de Credito R " & vVenta.factura_numero.ToString)

    End Sub

    ''' <summary>
    ''' Picks the output for an A invoice from sys_FormaFactura. A value other than the four
    ''' compared here issues nothing.
    ''' </summary>
    Private Sub GENERO_FACTURA_A(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal unComprobante As String, ByVal unPtoVenta As String)

        '----------------------------------------
        If inicioCentral.sys_FormaFactura = "FACTURA PREIMPRESA" Then
            ' The last argument is "NO" for invoices; the credit-note routines pass "SI" to the
            ' same preprinted layouts.
            Imprimir_Factura_SubDividida_A(vPagina_to_print, vGrilla, vVenta, "NO")
            Exit Sub
            '----------------------------------------Control de Impresora Fiscal

        ElseIf inicioCentral.sys_FormaFactura = "IMPRESORA FISCAL" Then
            ImprimoFacturaA_Impresora(vVenta, vGrilla)
            Exit Sub

        ElseIf inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then

            ' In electronic mode an A invoice still goes to the fiscal printer when sys_imp_factA
            ' says so; otherwise it is sent as an electronic document of type unComprobante.
            If inicioCentral.sys_imp_factA = "IMPRESORA FISCAL" Then
                ImprimoFacturaA_Impresora(vVenta, vGrilla)
            Else
                GeneroFacturaELectronica(vVenta, vGrilla, unComprobante, unPtoVenta, vFecha)
            End If
            Exit Sub

        ElseIf inicioCentral.sys_FormaFactura = "REMITO" Then
            ' In REMITO mode an invoice request prints a remito by sale number instead of an
            ' invoice.
            ImpresionREMITO_v2(vVenta.factura_numero, "Imp", "", inicioCentral.imp_rem_pre)
            Exit Sub

        End If

    End Sub


    ''' <summary>
    ''' Same routing as FACTURA A, with the B preprinted layout, the B fiscal routine and the
    ''' sys_imp_factB setting.
    ''' </summary>
    Private Sub GENERO_FACTURA_B(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal unComprobante As String, ByVal unPtoVenta As String)
        '  CONTROL DE IMPRESORA FORMULARIO PREIMPRESO
        If inicioCentral.sys_FormaFactura = "FACTURA PREIMPRESA" Then
            Imprimir_Factura_SubDividida_B(vPagina_to_print, vGrilla, vVenta, "NO")
            Exit Sub
        ElseIf inicioCentral.sys_FormaFactura = "IMPRESORA FISCAL" Then
            ImprimoFacturaB_Impresora(vVenta, vGrilla)
            Exit Sub

        ElseIf inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then

            If inicioCentral.sys_imp_factB = "IMPRESORA FISCAL" Then
                ImprimoFacturaB_Impresora(vVenta, vGrilla)
            Else
                GeneroFacturaELectronica(vVenta, vGrilla, unComprobante, unPtoVenta, vFecha)
            End If
            Exit Sub

        ElseIf inicioCentral.sys_FormaFactura = "REMITO" Then
            ImpresionREMITO_v2(vVenta.factura_numero, "Imp", "", inicioCentral.imp_rem_pre)
            Exit Sub


        End If
    End Sub

    ''' <summary>
    ''' FACTURA C uses the B preprinted layout and reads sys_imp_factB, as type B does. Only the
    ''' fiscal-printer routine is specific to C.
    ''' </summary>
    Private Sub GENERO_FACTURA_C(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal unComprobante As String, ByVal unPtoVenta As String)
        '  CONTROL DE IMPRESORA FORMULARIO PREIMPRESO
        If inicioCentral.sys_FormaFactura = "FACTURA PREIMPRESA" Then
            Imprimir_Factura_SubDividida_B(vPagina_to_print, vGrilla, vVenta, "NO")
            Exit Sub
        ElseIf inicioCentral.sys_FormaFactura = "IMPRESORA FISCAL" Then
            ImprimoFacturaC_Impresora(vVenta, vGrilla)
            Exit Sub

        ElseIf inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then

            If inicioCentral.sys_imp_factB = "IMPRESORA FISCAL" Then
                ImprimoFacturaC_Impresora(vVenta, vGrilla)
            Else
                GeneroFacturaELectronica(vVenta, vGrilla, unComprobante, unPtoVenta, vFecha)
            End If
            Exit Sub

            ElseIf inicioCentral.sys_FormaFactura = "REMITO" Then
                ImpresionREMITO_v2(vVenta.factura_numero, "Imp", "", inicioCentral.imp_rem_pre)
                Exit Sub


            End If
    End Sub

    ''' <summary>
    ''' Common path for every electronic document. vRemitoVinculanteNC defaults to 0 for plain
    ''' invoices, and credit and debit notes pass their linked number.
    ''' </summary>
    Private Sub GeneroFacturaELectronica(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal unComprobante As String, ByVal unPtoVenta As String, ByVal vFecha As Date, Optional ByVal vRemitoVinculanteNC As Double = 0)
        Dim miFacturaElectronica As New FacturaElectronica


        '---------------------------------- 20170323 no deja generar factura electronica si el total es mayor a vIMPORTE_MAXIMO_AFIP y el cliente no tiene CUIT
        If vVenta.cliente_cuit = "" And vVenta.total_venta > inicioCentral.vIMPORTE_MAXIMO_AFIP Then
            MsgBox("Facturas superiores a " & inicioCentral.vIMPORTE_MAXIMO_AFIP.ToString & " deben tener un cliente con CUIT o DNI", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub

        End If
        '-----------------------------------------------------------------------------------------------------------------------
        ' SE PIDE LA AUTORIZACION DEL TICKET PAR LA EMISION DEL COMPROBANTE
        miFacturaElectronica.SolicitoAutorizacionTA()

        ' SE GENERA LA FC ELECTRONICA
        miFacturaElectronica.GeneroFE(vVenta, vGrilla, unComprobante, unPtoVenta, vFecha, vRemitoVinculanteNC)


    End Sub

    ''' <summary>
    ''' Left-pads a trimmed number with zeros to Cantidad characters. Letras holds Cantidad+1 zeros,
    ''' and Mid takes Cantidad minus the number's length of them. For example, "123" with 8 gives 5
    ''' zeros, so "00000123". A number exactly Cantidad long gets no zeros. A longer one gives Mid a
    ''' negative length, which it rejects with an exception.
    ''' </summary>
    Public Function RELLENAR_CEROS(ByVal Nro As String, ByVal Cantidad As Integer) As String
        Dim i As Integer
        Dim Letras As String
        Dim Resultado As String
        Dim vNro As String = Trim(Nro)
        Letras = "0"
        For i = 1 To Cantidad
            Letras = Letras & "0"
        Next
        Resultado = (Mid(Letras, 1, Cantidad - Len(vNro))) & vNro
        Return Resultado
    End Function

    ''' <summary>
    ''' Builds a receipt number: the talonario text unchanged, followed by the number zero-padded to
    ''' 8 characters, as in RELLENAR_CEROS. For example, "0001" and "45" give "0001" &amp; "000000"
    ''' &amp; "45" = "000100000045".
    ''' </summary>
    Public Function NUMERO_RECIBO_RELLENO(ByVal vTalonario As String, ByVal vNumero As String) As String
        Dim i As Integer
        Dim Letras As String
        Dim Resultado As String
        Dim vNro As String = Trim(vNumero)
        Letras = "0"
        For i = 1 To 8
            Letras = Letras & "0"
        Next
        Resultado = vTalonario & (Mid(Letras, 1, 8 - Len(vNro))) & vNro
        Return Resultado
    End Function

    ''' <summary>
    ''' Picks the fiscal-printer routine for an A invoice by model. SAM4S uses one routine for A, B
    ''' and C alike, HASAR 1000F uses its own A routine, and the listed models share the generic A
    ''' routine. Any other sys_imp_fis value prints nothing.
    ''' </summary>
    Private Sub ImprimoFacturaA_Impresora(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView)

        Select Case inicioCentral.sys_imp_fis

            Case "SAM4S"
                ImprimoFactura_SAM4S_2G(unaVenta, unaGrilla)
            Case "HASAR 1000F"
                ImprimoFacturaA_2G(unaVenta, unaGrilla)
            Case "MODELO_615", _
            "MODELO_715", _
            "MODELO_614", _
            "MODELO_PR4", _
            "MODELO_950", _
            "MODELO_951", _
            "MODELO_262", _
            "MODELO_PJ20", _
            "MODELO_P320", _
            "MODELO_P1120", _
            "MODELO_P340", _
            "MODELO_P441", _
            "MODELO_P330"
                ImprimoFacturaA(unaVenta, unaGrilla)

        End Select

    End Sub
    ''' <summary>
    ''' Same model split as for A, with the B routines for HASAR 1000F and the listed models.
    ''' </summary>
    Private Sub ImprimoFacturaB_Impresora(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView)

        Select Case inicioCentral.sys_imp_fis

            Case "SAM4S"
                ImprimoFactura_SAM4S_2G(unaVenta, unaGrilla)

            Case "HASAR 1000F"
                ImprimoFacturaB_2G(unaVenta, unaGrilla)
            Case "MODELO_615", _
            "MODELO_715", _
            "MODELO_614", _
            "MODELO_PR4", _
            "MODELO_950", _
            "MODELO_951", _
            "MODELO_262", _
            "MODELO_PJ20", _
            "MODELO_P320", _
            "MODELO_P1120", _
            "MODELO_P340", _
            "MODELO_P441", _
            "MODELO_P330"
                ImprimoFacturaB(unaVenta, unaGrilla)

        End Select
    End Sub


    ''' <summary>
    ''' Same model split as for A, with the C routines for HASAR 1000F and the listed models.
    ''' </summary>
    Private Sub ImprimoFacturaC_Impresora(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView)

        Select Case inicioCentral.sys_imp_fis

            Case "SAM4S"
                ImprimoFactura_SAM4S_2G(unaVenta, unaGrilla)

            Case "HASAR 1000F"
                ImprimoFacturaC_2G(unaVenta, unaGrilla)

                Case "MODELO_615", _
                "MODELO_715", _
                "MODELO_614", _
                "MODELO_PR4", _
                "MODELO_950", _
                "MODELO_951", _
                "MODELO_262", _
                "MODELO_PJ20", _
                "MODELO_P320", _
                "MODELO_P1120", _
                "MODELO_P340", _
                "MODELO_P441", _
                "MODELO_P330"
                ImprimoFacturaC(unaVenta, unaGrilla)

        End Select
    End Sub

    ''' <summary>
    ''' Runs the Z closing on the configured fiscal printer, using the same three-way model split as
    ''' printing. A model outside these cases does nothing.
    ''' </summary>
    Public Sub CIERRE_Z()

        Select Case inicioCentral.sys_imp_fis

            Case "SAM4S"

                CierreZ_SAM4S_2G()

            Case "HASAR 1000F"

                CierreZ_HASAR_2G()

                Case "MODELO_615", _
                "MODELO_715", _
                "MODELO_614", _
                "MODELO_PR4", _
                "MODELO_950", _
                "MODELO_951", _
                "MODELO_262", _
                "MODELO_PJ20", _
                "MODELO_P320", _
                "MODELO_P1120", _
                "MODELO_P340", _
                "MODELO_P441", _
                "MODELO_P330"

                CierreZ_HASAR()

        End Select


    End Sub


    ''' <summary>
    ''' The HASAR routines receive both the original sale number and the linked remito, while the
    ''' SAM4S routine receives only the linked remito.
    ''' </summary>
    Private Sub ImprimoNOTA_CREDITO_A_Impresora(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView, ByVal vVentaOriginal As String, ByVal vRemitoVinculanteNC As Double)


        Select Case inicioCentral.sys_imp_fis

            Case "SAM4S"
                ImprimoNOTA_CREDITO_SAM4S_2G(unaVenta, unaGrilla, vRemitoVinculanteNC)

            Case "HASAR 1000F"
                ImprimoNOTACREDITO_A_2G(unaVenta, unaGrilla, vVentaOriginal, vRemitoVinculanteNC)

                Case "MODELO_615", _
                "MODELO_715", _
                "MODELO_614", _
                "MODELO_PR4", _
                "MODELO_950", _
                "MODELO_951", _
                "MODELO_262", _
                "MODELO_PJ20", _
                "MODELO_P320", _
                "MODELO_P1120", _
                "MODELO_P340", _
                "MODELO_P441", _
                "MODELO_P330"
                ImprimoNOTACREDITO_A(unaVenta, unaGrilla, vVentaOriginal, vRemitoVinculanteNC)

        End Select


    End Sub
    ''' <summary>
    ''' Same model split as the A credit note, with the B routines.
    ''' </summary>
    Private Sub ImprimoNOTA_CREDITO_B_Impresora(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView, ByVal vVentaOriginal As String, ByVal vRemitoVinculanteNC As Double)

        Select Case inicioCentral.sys_imp_fis

            Case "SAM4S"
                ImprimoNOTA_CREDITO_SAM4S_2G(unaVenta, unaGrilla, vRemitoVinculanteNC)

            Case "HASAR 1000F"
                ImprimoNOTACREDITO_B_2G(unaVenta, unaGrilla, vVentaOriginal, vRemitoVinculanteNC)

                Case "MODELO_615", _
                "MODELO_715", _
                "MODELO_614", _
                "MODELO_PR4", _
                "MODELO_950", _
                "MODELO_951", _
                "MODELO_262", _
                "MODELO_PJ20", _
                "MODELO_P320", _
                "MODELO_P1120", _
                "MODELO_P340", _
                "MODELO_P441", _
                "MODELO_P330"
                ImprimoNOTACREDITO_B(unaVenta, unaGrilla, vVentaOriginal, vRemitoVinculanteNC)

        End Select


    End Sub

    Private Sub ImprimoNOTA_CREDITO_C_Impresora(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView, ByVal vVentaOriginal As String, ByVal vRemitoVinculanteNC As Double)

        Select Case inicioCentral.sys_imp_fis

            Case "SAM4S"
                ' SAM4S credit notes of types A, B and C all go through this one routine.
                ImprimoNOTA_CREDITO_SAM4S_2G(unaVenta, unaGrilla, vRemitoVinculanteNC)

            Case "HASAR 1000F"

            Case "MODELO_615", _
            "MODELO_715", _
            "MODELO_614", _
            "MODELO_PR4", _
            "MODELO_950", _
            "MODELO_951", _
            "MODELO_262", _
            "MODELO_PJ20", _
            "MODELO_P320", _
            "MODELO_P1120", _
            "MODELO_P340", _
            "MODELO_P441", _
            "MODELO_P330"

        End Select


    End Sub

    ''' <summary>
    ''' Routes credit note A by sys_FormaFactura. There is no REMITO branch, so in remito mode
    ''' nothing is issued.
    ''' </summary>
    Private Sub GENERO_NOTA_CREDITO_A(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal unPtoVenta As String, ByVal vRemitoVinculanteNC As Double)

        '----------------------------------------
        If inicioCentral.sys_FormaFactura = "FACTURA PREIMPRESA" Then
            ' "SI" tells the A preprinted layout that this is a credit note, and the page and grid
            ' are the same as for an invoice.
            Imprimir_Factura_SubDividida_A(vPagina_to_print, vGrilla, vVenta, "SI")
            Exit Sub
            '----------------------------------------Control de Impresora Fiscal

        ElseIf inicioCentral.sys_FormaFactura = "IMPRESORA FISCAL" Then
            ' The sale's own number is passed as the original-sale reference for the printer
            ' routines.
            ImprimoNOTA_CREDITO_A_Impresora(vVenta, vGrilla, vVenta.factura_numero, vRemitoVinculanteNC)
            Exit Sub
        ElseIf inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then


            ' As for invoice A, sys_imp_factA can send an electronic-mode credit note to the
            ' fiscal printer instead.
            If inicioCentral.sys_imp_factA = "IMPRESORA FISCAL" Then
                ImprimoNOTA_CREDITO_A_Impresora(vVenta, vGrilla, vVenta.factura_numero, vRemitoVinculanteNC)
            Else
                GeneroFacturaELectronica(vVenta, vGrilla, "NOTA CREDITO A", unPtoVenta, vFecha, vRemitoVinculanteNC)
            End If
            Exit Sub

        End If


    End Sub

    ''' <summary>
    ''' Same routing as credit note A, with the B layout, the B printer routines and the
    ''' sys_imp_factB setting.
    ''' </summary>
    Private Sub GENERO_NOTA_CREDITO_B(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal unPtoVenta As String, ByVal vRemitoVinculanteNC As Double)
        '  CONTROL DE IMPRESORA FORMULARIO PREIMPRESO
        If inicioCentral.sys_FormaFactura = "FACTURA PREIMPRESA" Then
            Imprimir_Factura_SubDividida_B(vPagina_to_print, vGrilla, vVenta, "SI")
            Exit Sub
        ElseIf inicioCentral.sys_FormaFactura = "IMPRESORA FISCAL" Then
            ImprimoNOTA_CREDITO_B_Impresora(vVenta, vGrilla, vVenta.factura_numero, vRemitoVinculanteNC)

            Exit Sub

        ElseIf inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then

            If inicioCentral.sys_imp_factB = "IMPRESORA FISCAL" Then
                ImprimoNOTA_CREDITO_B_Impresora(vVenta, vGrilla, vVenta.factura_numero, vRemitoVinculanteNC)
            Else
                GeneroFacturaELectronica(vVenta, vGrilla, "NOTA CREDITO B", unPtoVenta, vFecha, vRemitoVinculanteNC)
            End If
            Exit Sub


        End If
    End Sub

    ''' <summary>
    ''' Credit note C has its own preprinted layout, SubDividida_C, while its fiscal-or-electronic
    ''' choice reads sys_imp_factB.
    ''' </summary>
    Private Sub GENERO_NOTA_CREDITO_C(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal unPtoVenta As String, ByVal vRemitoVinculanteNC As Double)
        '  CONTROL DE IMPRESORA FORMULARIO PREIMPRESO
        If inicioCentral.sys_FormaFactura = "FACTURA PREIMPRESA" Then
            Imprimir_Factura_SubDividida_C(vPagina_to_print, vGrilla, vVenta, "SI")
            Exit Sub
        ElseIf inicioCentral.sys_FormaFactura = "IMPRESORA FISCAL" Then
            ImprimoNOTA_CREDITO_C_Impresora(vVenta, vGrilla, vVenta.factura_numero, vRemitoVinculanteNC)

            Exit Sub

        ElseIf inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then

            If inicioCentral.sys_imp_factB = "IMPRESORA FISCAL" Then
                ImprimoNOTA_CREDITO_C_Impresora(vVenta, vGrilla, vVenta.factura_numero, vRemitoVinculanteNC)
            Else
                GeneroFacturaELectronica(vVenta, vGrilla, "NOTA CREDITO C", unPtoVenta, vFecha, vRemitoVinculanteNC)
            End If
            Exit Sub


        End If
    End Sub


    ''' <summary>
    ''' Debit notes are only issued in electronic mode; every other sys_FormaFactura value leaves
    ''' this call doing nothing.
    ''' </summary>
    Private Sub GENERO_NOTA_DEBITO_B(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal unPtoVenta As String, ByVal vRemitoVinculanteNC As Double)

        If inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then

            GeneroFacturaELectronica(vVenta, vGrilla, "NOTA DEBITO B", unPtoVenta, vFecha, vRemitoVinculanteNC)

        End If

    End Sub

    ''' <summary>
    ''' Same as NOTA DEBITO B, but with the A type string; its customer checks already ran in
    ''' GENERACION_DE_FACTURA.
    ''' </summary>
    Private Sub GENERO_NOTA_DEBITO_A(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal unPtoVenta As String, ByVal vRemitoVinculanteNC As Double)

        If inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then

            GeneroFacturaELectronica(vVenta, vGrilla, "NOTA DEBITO A", unPtoVenta, vFecha, vRemitoVinculanteNC)

        End If


    End Sub
    ''' <summary>
    ''' Same as NOTA DEBITO B, but with the C type string.
    ''' </summary>
    Private Sub GENERO_NOTA_DEBITO_C(ByVal vVenta As VENTAS_Class, ByVal vGrilla As DataGridView, ByVal vFecha As Date, ByVal vPagina_to_print As String, ByVal unPtoVenta As String, ByVal vRemitoVinculanteNC As Double)

        If inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then

            GeneroFacturaELectronica(vVenta, vGrilla, "NOTA DEBITO C", unPtoVenta, vFecha, vRemitoVinculanteNC)

        End If


    End Sub

End Module
