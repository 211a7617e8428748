' Drives one fiscal printer through the shared module-level ImpresoraHasar object to print A, B
' and C invoices, A and B credit notes and the Z closure. After printing, each document is
' recorded through Guardo_Datos_de_Factura or Guardo_Nota_de_Credito. Each document routine
' follows the same sequence: start the session with InicializoHASAR, send client data, open the
' document, print one item per grid row, take a subtotal and capture two status replies, apply
' discount and surcharge, print the payment, read the document number, close the document, finish
' the session and save. On any exception the session is ended through FinalizoHASAR, a message box
' is shown and the routine returns False. The lookup functions turn stored text into the integer
' codes the printer calls take.
Imports System.Math
Imports System.Data.Odbc

Module LIBRERIA_FISCAL_HASAR

    '////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////
    '// CONTROLADOR DE IMPRESORAS FISCALES HASAR  //////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////
    Public ImpresoraHasar As New FiscalPrinterLib.HASAR

    '' DECLARACIONES DE DOCUMENTOS DE TIPO: TICKET_FACTURA_A
    '////////////////////////////////////////////
    Private Const TICKET_C = 84
    Private Const TICKET_FACTURA_A = 65
    '' DECLARACIONES DE DOCUMENTOS DE TIPO: TICKET_FACTURA_B
    '////////////////////////////////////////////
    Private Const TICKET_FACTURA_B = 66

    '' DECLARACIONES DE DOCUMENTOS DE TIPO: COMPROBANTES FISCALES
    '////////////////////////////////////////////
    Private Const FACTURA_A = 48
    Private Const FACTURA_B = 49
    Private Const RECIBO_A = 97
    Private Const RECIBO_B = 98
    Private Const NOTA_DEBITO_A = 68
    Private Const NOTA_DEBITO_B = 69
    Private Const NOTA_CREDITO_A = 82
    Private Const NOTA_CREDITO_B = 83

    '' COLUMNAS DE LA GRILLA DE VENTA
    '////////////////////////////////////////////
    Private Const vcol_codigo = 0
    Private Const vcol_descrip = 1
    Private Const vcol_cant = 2
    Private Const vcol_punit = 3
    Private Const vcol_ptotal = 4
    Private Const vcol_iva = 5
    Private Const vcol_psiva = 6

    ''' <summary>
    ''' Maps the configured model name to the integer assigned to ImpresoraHasar.Modelo. Matching is
    ''' exact text, and an unlisted name leaves the Integer default, 0. MODELO_P320, MODELO_P1120
    ''' and MODELO_P340 all yield 8, so the later comparisons against MODELO_P320 treat these three
    ''' models alike.
    ''' </summary>
    Private Function ValidoModeloHasar(ByVal unaDesc As String) As Integer
        Select Case unaDesc
            Case "MODELO_614"
                ValidoModeloHasar = 1
            Case "MODELO_615"
                ValidoModeloHasar = 2
            Case "MODELO_PR4"
                ValidoModeloHasar = 3
            Case "MODELO_950"
                ValidoModeloHasar = 4
            Case "MODELO_951"
                ValidoModeloHasar = 5
            Case "MODELO_262"
                ValidoModeloHasar = 6
            Case "MODELO_PJ20"
                ValidoModeloHasar = 7
            Case "MODELO_P320"
                ValidoModeloHasar = 8
            Case "MODELO_P1120"
                ValidoModeloHasar = 8
            Case "MODELO_P340"
                ValidoModeloHasar = 8
            Case "MODELO_715"
                ValidoModeloHasar = 9
            Case "MODELO_P441"
                ValidoModeloHasar = 32
            Case "MODELO_P330"
                ValidoModeloHasar = 19
        End Select
    End Function

    '///////// TIPOS DE CLIENTE´//////////////////////////
    Public Function TipoDocumento_Cliente(ByVal unTipoDocumento As String) As Integer

        ' Returns 67 for CUIT or CUIL and 50 for DNI or any other text, including an empty string,
        ' so callers always get a nonzero code.
        Select Case unTipoDocumento
            Case "DNI"
                TipoDocumento_Cliente = 50
            Case "CUIT"
                TipoDocumento_Cliente = 67
            Case "CUIL"
                TipoDocumento_Cliente = 67
            Case Else
                TipoDocumento_Cliente = 50
        End Select
    End Function
    Public Function CategoriaIVA_Cliente(ByVal unaCategoria As String) As Integer
        ' Exento returns 69 through the NOTA_DEBITO_B constant and No Responsable returns 65
        ' through TICKET_FACTURA_A, while the remaining cases use literals. Both monotributo
        ' spellings give 77. Text outside these seven cases returns 0.
        Select Case unaCategoria

            Case "Resp. Inscripto"
                CategoriaIVA_Cliente = 73
            Case "Exento"
                CategoriaIVA_Cliente = NOTA_DEBITO_B
            Case "No Responsable"
                CategoriaIVA_Cliente = TICKET_FACTURA_A
            Case "Resp. No Inscripto"
                CategoriaIVA_Cliente = 78
            Case "Responsable Monotributo"
                CategoriaIVA_Cliente = 77
            Case "Monotributo"
                CategoriaIVA_Cliente = 77
            Case "Consumidor Final"
                CategoriaIVA_Cliente = 67


        End Select
    End Function
    Public Sub InicializoHASAR()
        ' Port and model are set before Comenzar, so the session starts with them. A 0 from
        ' ValidoModeloHasar for an unlisted name is passed on unchanged. TratarDeCancelarTodo runs
        ' right after the start, before any caller opens a document. Exceptions are not caught
        ' here and reach the calling routine's Catch.
        With ImpresoraHasar
            .Puerto = inicioCentral.sys_imp_port
            .Modelo = ValidoModeloHasar(inicioCentral.sys_imp_fis)
            .Comenzar()
            .PrecioBase = False
            .TratarDeCancelarTodo()
        End With
    End Sub
    Private Sub FinalizoHASAR()
        ' Ends the session while swallowing any exception, so the Catch blocks that call it still
        ' reach their message box and return value even when Finalizar itself fails.
        Try
            ImpresoraHasar.Finalizar()
        Catch
        End Try
    End Sub
    Public Sub CierreZ_HASAR()
        ' Repeats InicializoHASAR's setup inline rather than calling it, then runs the Z report
        ' and ends the session.
        Try
            With ImpresoraHasar
                .Puerto = inicioCentral.sys_imp_port
                .Modelo = ValidoModeloHasar(inicioCentral.sys_imp_fis)
                .Comenzar()
                .PrecioBase = False
                .TratarDeCancelarTodo()
                ' If ReporteZ throws, the session is ended in the Catch and the error is only
                ' shown, not rethrown. Callers cannot tell that the closure failed.
                .ReporteZ()
                .Finalizar()
            End With

        Catch ex As Exception
            FinalizoHASAR()
            MsgBox("Se produjo el siguiente error al intentar realizar el Cierre Z" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when printing, closing, Finalizar and Guardo_Datos_de_Factura all
    ''' complete; an exception at any step returns False.
    ''' </summary>
    Public Function ImprimoFacturaB(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView) As Boolean
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        Try
            Dim i As Integer
            Dim unIVA As Double

            Dim unNumeroCbte As String
            Dim unStatus As String
            Dim unErrorStatus As String

            InicializoHASAR()
            With ImpresoraHasar
                ' Name and address are cut to 40 characters with Left, so a 55-character name
                ' prints its first 40. The document type comes from the client's stored type, so
                ' an empty or unknown type falls back to 50.
                .DatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit, TipoDocumento_Cliente(unaVenta.cliente_tipo_doc), CategoriaIVA_Cliente(unaVenta.cliente_iva_venta), Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40))
                ' MODELO_P320, and by ValidoModeloHasar also P1120 and P340, opens FACTURA_B (49);
                ' any other model opens TICKET_FACTURA_B (66).
                If .Modelo = FiscalPrinterLib.ModelosDeImpresoras.MODELO_P320 Then
                    .AbrirComprobanteFiscal(FACTURA_B)
                Else
                    .AbrirComprobanteFiscal(TICKET_FACTURA_B)
                End If

                ' Prints one item per grid row, and an empty grid skips the loop. The VAT rate
                ' comes from Producto_IVA on the product code in column 0, not from the grid's VAT
                ' column.
                For i = 0 To unaGrilla.Rows.Count - 1
                    unIVA = Producto_IVA(unaGrilla.Item(0, i).Value)
                    .ImprimirItem(Microsoft.VisualBasic.Left(unaGrilla.Item(1, i).Value, 40), unaGrilla.Item(2, i).Value, unaGrilla.Item(3, i).Value, unIVA)
                Next

                .Subtotal(False)
                ' Both status replies are read right after Subtotal, before discount, surcharge
                ' and payment, and these are the values stored with the invoice.
                unStatus = .Respuesta(4)
                unErrorStatus = .Respuesta(5)

                ' Discount and surcharge are sent only when their percentage is positive, but the
                ' amount printed is the peso value. The last argument is True for the discount and
                ' False for the surcharge. Example: descuentos_porc 10 with descuentos_pesos 50
                ' sends a discount of 50; descuentos_porc 0 sends nothing even if descuentos_pesos
                ' is nonzero.
                If unaVenta.descuentos_porc > 0.0 Then .DescuentoGeneral(inicioCentral.ttick_desc, unaVenta.descuentos_pesos, True)
                If unaVenta.intereses_porc > 0.0 Then .DescuentoGeneral(inicioCentral.ttick_rec, unaVenta.intereses_pesos, False)

                ' The payment is the sale's stored total, not a figure read back from the printer
                ' after the discount and surcharge above.
                Dim unSaldoPagar As Double = unaVenta.total_venta
                Dim ForPag As String = unaVenta.forma_de_pago & " " & unaVenta.forma_de_pago_det
                .ImprimirPago(ForPag, unSaldoPagar)

                ' The document number is read while the document is still open, before
                ' CerrarComprobanteFiscal.
                unNumeroCbte = .UltimoDocumentoFiscalBC
                .CerrarComprobanteFiscal()
                .Finalizar()

                ' The save runs after Finalizar, so a failure here still returns False even though
                ' the invoice has already been printed and closed.
                Guardo_Datos_de_Factura(unaVenta.factura_numero, unStatus, unErrorStatus, unNumeroCbte, "FACTURA B", "", "", "", inicioCentral.vWSDL_PTO_VTA, Now)

            End With
            Return True
        Catch ex As Exception
            FinalizoHASAR()
            MsgBox("Se produjo el siguiente error al imprimir la factura B" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same sequence as ImprimoFacturaB; it differs in the document type sent, the codes used to
    ''' open the document, the number property and the label saved.
    ''' </summary>
    Public Function ImprimoFacturaA(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView) As Boolean
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        Try
            Dim i As Integer
            Dim unIVA As Double

            Dim unNumeroCbte As String
            Dim unStatus As String
            Dim unErrorStatus As String

            InicializoHASAR()
            With ImpresoraHasar
                ' The document type is forced to CUIT, giving 67, whatever type the client has
                ' stored.
                .DatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit, TipoDocumento_Cliente("CUIT"), CategoriaIVA_Cliente(unaVenta.cliente_iva_venta), Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40))
                ' The P320 group opens FACTURA_A (48); other models open TICKET_FACTURA_A (65).
                If .Modelo = FiscalPrinterLib.ModelosDeImpresoras.MODELO_P320 Then
                    .AbrirComprobanteFiscal(FACTURA_A)
                Else
                    .AbrirComprobanteFiscal(TICKET_FACTURA_A)
                End If

                For i = 0 To unaGrilla.Rows.Count - 1
                    unIVA = Producto_IVA(unaGrilla.Item(0, i).Value)
                    .ImprimirItem(Microsoft.VisualBasic.Left(unaGrilla.Item(1, i).Value, 40), unaGrilla.Item(2, i).Value, unaGrilla.Item(3, i).Value, unIVA)
                Next

                .Subtotal(False)
                unStatus = .Respuesta(4)
                unErrorStatus = .Respuesta(5)

                If unaVenta.descuentos_porc > 0.0 Then .DescuentoGeneral(inicioCentral.ttick_desc, unaVenta.descuentos_pesos, True)
                If unaVenta.intereses_porc > 0.0 Then .DescuentoGeneral(inicioCentral.ttick_rec, unaVenta.intereses_pesos, False)

                Dim unSaldoPagar As Double = unaVenta.total_venta
                Dim ForPag As String = unaVenta.forma_de_pago & " " & unaVenta.forma_de_pago_det
                .ImprimirPago(ForPag, unSaldoPagar)

                ' A invoices take their number from UltimoDocumentoFiscalA, not from the BC
                ' property the B and C invoices use.
                unNumeroCbte = .UltimoDocumentoFiscalA
                .CerrarComprobanteFiscal()
                .Finalizar()
                Guardo_Datos_de_Factura(unaVenta.factura_numero, unStatus, unErrorStatus, unNumeroCbte, "FACTURA A", "", "", "", inicioCentral.vWSDL_PTO_VTA, Now)
            End With
            Return True
        Catch ex As Exception
            FinalizoHASAR()
            MsgBox("Se produjo el siguiente error al imprimir la factura A" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "La factura fue procesada pero NO fue impresa.", MsgBoxStyle.Critical, "ATENCION")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Credit note A follows the invoice flow but opens with AbrirDNFH, carries the original
    ''' invoice number as a reference and closes with CerrarDNFH. It is saved through
    ''' Guardo_Nota_de_Credito, which also receives the grid, the sale and vRemitoVinculanteNC.
    ''' </summary>
    Public Function ImprimoNOTACREDITO_A(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView, ByVal unNroFacturaOriginal As String, ByVal vRemitoVinculanteNC As Double) As Boolean
        Dim cmd As New OdbcCommand
        Try
            Dim i As Integer
            Dim unIVA As Double

            Dim unNumeroCbte As String
            Dim unStatus As String
            Dim unErrorStatus As String

            InicializoHASAR()
            With ImpresoraHasar
                ' As with the A invoice, the document type is forced to CUIT, giving 67.
                .DatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit, TipoDocumento_Cliente("CUIT"), CategoriaIVA_Cliente(unaVenta.cliente_iva_venta), Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40))
                ' The reference is set before the document is opened, so it is already in place
                ' when AbrirDNFH runs.
                .DocumentoDeReferencia(1) = unNroFacturaOriginal
                If .Modelo = FiscalPrinterLib.ModelosDeImpresoras.MODELO_P320 Then
                    .AbrirDNFH(NOTA_CREDITO_A)
                Else
                    .AbrirDNFH(52)
                End If

                For i = 0 To unaGrilla.Rows.Count - 1
                    unIVA = Producto_IVA(unaGrilla.Item(0, i).Value)
                    .ImprimirItem(Microsoft.VisualBasic.Left(unaGrilla.Item(1, i).Value, 40), unaGrilla.Item(2, i).Value, unaGrilla.Item(3, i).Value, unIVA)
                Next

                .Subtotal(False)
                unStatus = .Respuesta(4)
                unErrorStatus = .Respuesta(5)

                If unaVenta.descuentos_porc > 0.0 Then .DescuentoGeneral(inicioCentral.ttick_desc, unaVenta.descuentos_pesos, True)
                If unaVenta.intereses_porc > 0.0 Then .DescuentoGeneral(inicioCentral.ttick_rec, unaVenta.intereses_pesos, False)

                Dim unSaldoPagar As Double = unaVenta.total_venta
                Dim ForPag As String = unaVenta.forma_de_pago & " " & unaVenta.forma_de_pago_det
                .ImprimirPago(ForPag, unSaldoPagar)

                ' The number is read before CerrarDNFH, in the same order as the invoices.
                unNumeroCbte = .UltimaNotaCreditoA
                .CerrarDNFH()
                .Finalizar()
                Guardo_Nota_de_Credito(unaVenta.factura_numero, unStatus, unErrorStatus, unNumeroCbte, "NOTA CREDITO A", unaGrilla, "", "", "", unaVenta, inicioCentral.vWSDL_PTO_VTA, vRemitoVinculanteNC, Now)

            End With
            Return True
        Catch ex As Exception
            FinalizoHASAR()
            MsgBox("Se produjo el siguiente error al generar la nota de credito A" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "La nota de credito NO fue generada.", MsgBoxStyle.Critical, "ATENCION")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Same flow as ImprimoNOTACREDITO_A, except that the document type depends on the client's
    ''' stored type and the number comes from a different property.
    ''' </summary>
    Public Function ImprimoNOTACREDITO_B(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView, ByVal unNroFacturaOriginal As String, ByVal vRemitoVinculanteNC As Double) As Boolean
        Dim cmd As New OdbcCommand
        Try
            Dim i As Integer
            Dim unIVA As Double
            Dim unTipoDocumento As Integer = 32

            Dim unNumeroCbte As String
            Dim unStatus As String
            Dim unErrorStatus As String

            ' An empty stored type sends 32. Any non-empty text goes through
            ' TipoDocumento_Cliente, so an unknown value such as "PASAPORTE" becomes 50 rather
            ' than 32.
            If unaVenta.cliente_tipo_doc = "" Then
                unTipoDocumento = 32
            Else
                unTipoDocumento = TipoDocumento_Cliente(unaVenta.cliente_tipo_doc)
            End If

            InicializoHASAR()
            With ImpresoraHasar
                .DatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit, unTipoDocumento, CategoriaIVA_Cliente(unaVenta.cliente_iva_venta), Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40))
                .DocumentoDeReferencia(1) = unNroFacturaOriginal
                ' The P320 group opens NOTA_CREDITO_B (83); other models open with 53.
                If .Modelo = FiscalPrinterLib.ModelosDeImpresoras.MODELO_P320 Then
                    .AbrirDNFH(NOTA_CREDITO_B)
                Else
                    .AbrirDNFH(53)
                End If

                For i = 0 To unaGrilla.Rows.Count - 1
                    unIVA = Producto_IVA(unaGrilla.Item(0, i).Value)
                    .ImprimirItem(Microsoft.VisualBasic.Left(unaGrilla.Item(1, i).Value, 40), unaGrilla.Item(2, i).Value, unaGrilla.Item(3, i).Value, unIVA)
                Next

                .Subtotal(False)
                unStatus = .Respuesta(4)
                unErrorStatus = .Respuesta(5)

                If unaVenta.descuentos_porc > 0.0 Then .DescuentoGeneral(inicioCentral.ttick_desc, unaVenta.descuentos_pesos, True)
                If unaVenta.intereses_porc > 0.0 Then .DescuentoGeneral(inicioCentral.ttick_rec, unaVenta.intereses_pesos, False)

                Dim unSaldoPagar As Double = unaVenta.total_venta
                Dim ForPag As String = unaVenta.forma_de_pago & " " & unaVenta.forma_de_pago_det
                .ImprimirPago(ForPag, unSaldoPagar)

                ' B credit notes take their number from UltimaNotaCreditoBC.
                unNumeroCbte = .UltimaNotaCreditoBC
                .CerrarDNFH()
                .Finalizar()
                ' As in the other routines, this save runs after Finalizar, so a failure here
                ' returns False after the note was printed.
                Guardo_Nota_de_Credito(unaVenta.factura_numero, unStatus, unErrorStatus, unNumeroCbte, "NOTA CREDITO B", unaGrilla, "", "", "", unaVenta, inicioCentral.vWSDL_PTO_VTA, vRemitoVinculanteNC, Now)

            End With
            Return True
        Catch ex As Exception
            FinalizoHASAR()
            MsgBox("Se produjo el siguiente error al imprimir la factura B" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same sequence as ImprimoFacturaB, saved with the label FACTURA C.
    ''' </summary>
    Public Function ImprimoFacturaC(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView) As Boolean
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        Try
            Dim i As Integer
            Dim unIVA As Double

            Dim unNumeroCbte As String
            Dim unStatus As String
            Dim unErrorStatus As String

            InicializoHASAR()
            With ImpresoraHasar
                ' The document type follows the client's stored type, as on the B invoice, so an
                ' empty or unknown type gives 50.
                .DatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit, TipoDocumento_Cliente(unaVenta.cliente_tipo_doc), CategoriaIVA_Cliente(unaVenta.cliente_iva_venta), Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40))
                ' TICKET_C (84) is opened on every model; there is no P320 branch here.
                .AbrirComprobanteFiscal(TICKET_C)

                For i = 0 To unaGrilla.Rows.Count - 1
                    unIVA = Producto_IVA(unaGrilla.Item(0, i).Value)
                    .ImprimirItem(Microsoft.VisualBasic.Left(unaGrilla.Item(1, i).Value, 40), unaGrilla.Item(2, i).Value, unaGrilla.Item(3, i).Value, unIVA)
                Next

                .Subtotal(False)
                unStatus = .Respuesta(4)
                unErrorStatus = .Respuesta(5)

                If unaVenta.descuentos_porc > 0.0 Then .DescuentoGeneral(inicioCentral.ttick_desc, unaVenta.descuentos_pesos, True)
                If unaVenta.intereses_porc > 0.0 Then .DescuentoGeneral(inicioCentral.ttick_rec, unaVenta.intereses_pesos, False)

                Dim unSaldoPagar As Double = unaVenta.total_venta
                Dim ForPag As String = unaVenta.forma_de_pago & " " & unaVenta.forma_de_pago_det
                .ImprimirPago(ForPag, unSaldoPagar)

                ' Reads the same UltimoDocumentoFiscalBC property as the B invoice, again before
                ' the document is closed.
                unNumeroCbte = .UltimoDocumentoFiscalBC
                .CerrarComprobanteFiscal()
                .Finalizar()

                Guardo_Datos_de_Factura(unaVenta.factura_numero, unStatus, unErrorStatus, unNumeroCbte, "FACTURA C", "", "", "", inicioCentral.vWSDL_PTO_VTA, Now)

            End With
            Return True
        Catch ex As Exception
            FinalizoHASAR()
            MsgBox("Se produjo el siguiente error al imprimir la factura B" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Return False
        End Try
    End Function

End Module
