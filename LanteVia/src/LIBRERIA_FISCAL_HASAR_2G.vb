Imports hfl.argentina
Imports System.Data.Odbc
Module LIBRERIA_FISCAL_HASAR_2G

    Const TICKET_C As Integer = 84
    Const TICKET_FACTURA_A As Integer = 65
    Const TICKET_FACTURA_B As Integer = 66

    Const FACTURA_A As Integer = 48
    Const FACTURA_B As Integer = 49

    Const RECIBO_A As Integer = 97
    Const RECIBO_B As Integer = 98

    Const NOTA_DEBITO_A As Integer = 68
    Const NOTA_DEBITO_B As Integer = 69

    Const NOTA_CREDITO_A As Integer = 82
    Const NOTA_CREDITO_B As Integer = 83

    ''' <summary>
    ''' Single printer object shared by every routine here. InicializoHASAR_2G reconnects it at the
    ''' start of each routine, and the error handlers call ConsultarUltimoError on this same
    ''' instance to read what the last failed command reported.
    ''' </summary>
    Private WithEvents hasar As New HasarImpresoraFiscalRG3561
    Private estilo As New Hasar_Funcs.AtributosDeTexto
    Private resp As HasarImpresoraFiscalRG3561.RespuestaConsultarVersion
    Private pos As Long = 1

    ' Variables Constantes para la grilla
    Const vcol_codigo = 0 ' col 0
    ''' <summary>
    ''' Column indices read from each DataGridView row by the printing routines: vcol_codigo (0)
    ''' feeds the Producto_IVA lookup, vcol_descrip (1) the item text, vcol_cant (2) the quantity
    ''' and vcol_punit (3) the unit price.
    ''' </summary>
    Const vcol_descrip = 1 ' col 1
    Const vcol_cant = 2 ' col 2
    Const vcol_punit = 3 ' col 3
    Const vcol_ptotal = 4 ' col 4
    Const vcol_iva = 5
    Const vcol_psiva = 6

    ''' <summary>
    ''' Maps the client's document type text to a character code for CargarDatosCliente, returned as
    ''' an Integer through Asc. "CUIT" gives Asc("C") = 67 and an empty string gives Asc(" ") = 32,
    ''' while "DNI" and any unlisted text such as "PASAPORTE" both give Asc("2") = 50, so the result
    ''' is never zero.
    ''' </summary>
    Function TipoDocumento_Cliente_2G(ByVal unTipoDocumento As String) As Integer

        Select Case unTipoDocumento
            Case "DNI"
                Return Asc("2")
            Case "CUIT"
                Return Asc("C")
            Case "CUIL"
                Return Asc("L")
            Case ""
                Return Asc(" ")
            Case Else
                Return Asc("2")
        End Select

    End Function

    ''' <summary>
    ''' Maps the client's IVA category text to the character code sent to the printer, matching only
    ''' the exact strings listed. Any other text, including an empty one, leaves the Select without
    ''' a Return, and the function yields the Integer default 0. Callers compare the result with
    ''' Asc("C") = 67 ("Consumidor Final") to decide which client data to send, so an unmatched
    ''' category is treated like any category other than "Consumidor Final".
    ''' </summary>
    Function CategoriaIVA_Cliente_2G(ByVal unaCategoria As String) As Integer

        Select Case unaCategoria
            Case "Resp. Inscripto"
                Return Asc("I")
            Case "Exento"
                Return Asc("E")
            Case "No Responsable"
                Return Asc("A")
            Case "Resp. No Inscripto"
                Return Asc("N")
            Case "Responsable Monotributo"
                Return Asc("M")
            Case "Consumidor Final"
                Return Asc("C")
        End Select

    End Function

    ''' <summary>
    ''' Turns the payment form text into the payment code that ImprimirPago receives after CInt. For
    ''' example, "TARJETA DE DEBITO" gives 21, and any text not listed falls back to 8, the same
    ''' code as "EFECTIVO".
    ''' </summary>
    Function FormaDePago_2G(ByVal unaFormaPago As String) As Double

        Select Case unaFormaPago

            Case "EFECTIVO"
                Return 8
            Case "TARJETA DE CREDITO"
                Return 20
            Case "TARJETA DE DEBITO"
                Return 21
            Case "CUENTA CORRIENTE"
                Return 6
            Case Else
                Return 8
        End Select

    End Function

    ''' <summary>
    ''' Sets the log file and opens the connection on the shared printer object. Returns True when
    ''' both calls complete. On any exception it shows the error text and number and returns False,
    ''' so callers only check the result and leave without a second message.
    ''' </summary>
    Public Function InicializoHASAR_2G() As Boolean

        'INICIALIZA LA LIBRERIA DE COMUNICACION
        Try

            ' The log file is written in the executable's folder, Application.StartupPath.
            hasar.archivoRegistro(Application.StartupPath + "\DLL_IFH2G.log")
            ' le indica al objeto hasar donde crear el archivo log (necesario para soporte tecnico)

            hasar.conectar("127.0.0.1", 5000)
            ' intenta conectar con el servidor fiscal

            InicializoHASAR_2G = True

        Catch ex As Exception

            ' Catching the exception also fills the VB Err object, which the message below reads.
            InicializoHASAR_2G = False

            ' en caso de error de conexion
            MsgBox("Se produjo el siguiente error: " & Err.Description & Constants.vbCrLf & _
                   Constants.vbCrLf & "Al intentar conectarse con la impresora fiscal. Codigo: " & _
                   Err.Number.ToString, vbOKOnly, Nothing)

        End Try

    End Function

    ''' <summary>
    ''' Connects, closes the fiscal day with a Z report, then shows and logs a text summary of the
    ''' counters and totals in the printer's response. Nothing goes back to the caller. A failed
    ''' connection exits after InicializoHASAR_2G's own message, and any later exception is only
    ''' shown in a message box.
    ''' </summary>
    Sub CierreZ_HASAR_2G()

        Dim Respuesta As HasarImpresoraFiscalRG3561.RespuestaCerrarJornadaFiscal
        Dim Informe As String
        Dim CierreZ As HasarImpresoraFiscalRG3561.CerrarJornadaFiscalZ

        Try

            'INICIALIZA LA LIBRERIA (conecta con el servidor fiscal)
            If InicializoHASAR_2G() = False Then
                ' No message here, because InicializoHASAR_2G has already reported the connection
                ' failure.
                Exit Sub
            End If

            'CIERRE Z
            Respuesta = hasar.CerrarJornadaFiscal(HasarImpresoraFiscalRG3561.TipoReporte.Z)
            ' cierra la jornada fiscal (reporte Z)

            ' informa cierre Z .....
            CierreZ = Respuesta.Z

            ' Each report line is a label, tabs for rough alignment and the printer's value in
            ' square brackets, ending in vbCrLf, with blank lines separating the groups. The last
            ' line has no trailing line break.
            Informe = "INFORME DE CIERRE :" + vbCrLf + vbCrLf
            Informe = Informe + "Cierre Z Nº " & vbTab & vbTab & "=[" & CierreZ.getNumero() & "]" & vbCrLf
            Informe = Informe + "Fecha del Cierre" & vbTab & vbTab & "=[" & CierreZ.getFecha() & "]" & vbCrLf
            Informe = Informe + vbCrLf
            ' DF counts issued and cancelled, then the DF totals split into taxed, untaxed,
            ' exempt, IVA and other tributes. The NC group below repeats this layout.
            Informe = Informe + "DF Emitidos" & vbTab & vbTab & "=[" & CierreZ.getDF_CantidadEmitidos() & "]" & vbCrLf
            Informe = Informe + "DF Cancelados" & vbTab & vbTab & "=[" & CierreZ.getDF_CantidadCancelados() & "]" & vbCrLf
            Informe = Informe + vbCrLf
            Informe = Informe + "DF Total" & vbTab & vbTab & vbTab & "=[" & CierreZ.getDF_Total() & "]" & vbCrLf
            Informe = Informe + vbCrLf
            Informe = Informe + "DF Total Gravado" & vbTab & vbTab & "=[" & CierreZ.getDF_TotalGravado() & "]" & vbCrLf
            Informe = Informe + "DF Total No Gravado" & vbTab & vbTab & "=[" & CierreZ.getDF_TotalNoGravado() & "]" & vbCrLf
            Informe = Informe + "DF Total Exento" & vbTab & vbTab & "=[" & CierreZ.getDF_TotalExento() & "]" & vbCrLf
            Informe = Informe + "DF Total IVA" & vbTab & vbTab & "=[" & CierreZ.getDF_TotalIVA() & "]" & vbCrLf
            Informe = Informe + "DF Total Otros Tributos" & vbTab & "=[" & CierreZ.getDF_TotalTributos() & "]" & vbCrLf
            Informe = Informe + vbCrLf
            Informe = Informe + "NC Emitidas" & vbTab & vbTab & "=[" & CierreZ.getNC_CantidadEmitidos() & "]" & vbCrLf
            Informe = Informe + "NC Canceladas" & vbTab & vbTab & "=[" & CierreZ.getNC_CantidadCancelados() & "]" & vbCrLf
            Informe = Informe + vbCrLf
            Informe = Informe + "NC Total" & vbTab & vbTab & vbTab & "=[" & CierreZ.getNC_Total() & "]" & vbCrLf
            Informe = Informe + vbCrLf
            Informe = Informe + "NC Total Gravado" & vbTab & vbTab & "=[" & CierreZ.getNC_TotalGravado() & "]" & vbCrLf
            Informe = Informe + "NC Total No Gravado" & vbTab & "=[" & CierreZ.getNC_TotalNoGravado() & "]" & vbCrLf
            Informe = Informe + "NC Total Exento" & vbTab & vbTab & "=[" & CierreZ.getNC_TotalExento() & "]" & vbCrLf
            Informe = Informe + "NC Total IVA" & vbTab & vbTab & "=[" & CierreZ.getNC_TotalIVA() & "]" & vbCrLf
            Informe = Informe + "NC Total Otros Tributos" & vbTab & "=[" & CierreZ.getNC_TotalTributos() & "]" & vbCrLf
            Informe = Informe + vbCrLf
            ' The DNFH group has only a count and a total.
            Informe = Informe + "DNFH Emitidos" & vbTab & vbTab & "=[" & CierreZ.getDNFH_CantidadEmitidos() & "]" & vbCrLf
            Informe = Informe + "DNFH Total" & vbTab & vbTab & "=[" & CierreZ.getDNFH_Total() & "]"

            ' MsgBox is modal, so the log entry is written only after the user closes the report.
            ' If CargoEventoLog throws, the catch shows an error even though the Z closing has
            ' already been done on the printer.
            MsgBox(Informe, MsgBoxStyle.Information, "Comando: CerrarJornadaFiscal()")

            'grabo log
            CargoEventoLog("Cierre Z", Informe)

        Catch ex As Exception

            ' en caso de error de conexion
            MsgBox("Se produjo el siguiente error al intentar realizar el Cierre Z" & Constants.vbCrLf & vbCrLf & _
                   "Descripcion: " & Err.Description & " | " & "Codigo: " & Err.Number, _
                   vbCritical, "ATENCION")

        End Try

    End Sub

    ''' <summary>
    ''' Prints a B ticket-invoice for the sale and the grid's items, then stores the
    ''' printer-assigned number and the sale totals through Guardo_Datos_de_Factura. Returns True
    ''' only when every printer call and the save complete; a failed connection or any exception
    ''' yields False.
    ''' </summary>
    Function ImprimoFacturaB_2G(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView) As Boolean

        Dim CMD_Factura_B As New OdbcCommand
        CMD_Factura_B.Connection = CONN

        'INICIALIZA LA LIBRERIA (conecta con el servidor fiscal)
        If InicializoHASAR_2G() = False Then
            ' Leaving before the Try returns the Boolean default False.
            Exit Function
        End If

        Dim Respuesta1 As HasarImpresoraFiscalRG3561.RespuestaImprimirPago
        Dim Respuesta2 As HasarImpresoraFiscalRG3561.RespuestaAbrirDocumento
        Dim Respuesta3 As HasarImpresoraFiscalRG3561.RespuestaCerrarDocumento
        Dim Iva_Venta As Double
        Dim NroComp_FactA As String
        Dim total_fact As String
        Dim total_iva_fact As String

        Dim unIndice As Integer

        Try

            ' Full client data, with name and address cut to 40 characters and locality to 20, is
            ' sent for every category code except 67. An unmatched category maps to 0, so it takes
            ' this branch too.
            If CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta) <> Asc("C") Then
                'CARGO DATOS DEL CLIENTE

                hasar.CargarDatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit.ToString,
                                         CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta),
                                         TipoDocumento_Cliente_2G(unaVenta.cliente_tipo_doc),
                                         Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40),
                                         Microsoft.VisualBasic.Left(unaVenta.cliente_loc_venta, 20), "", "")
            End If

            ' A "Consumidor Final" client is identified only when the total is 1000 or more. A
            ' total of 999.99 opens the ticket with no client data, while 1000.00 sends name,
            ' document and address with a blank locality. The two category tests exclude each
            ' other, so CargarDatosCliente runs at most once per ticket.
            If unaVenta.total_venta >= 1000 And CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta) = Asc("C") Then

                'cargo datos del cliente obligatorio si facturo mas de $ 1000
                hasar.CargarDatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit.ToString,
                        Asc("C"),
                        TipoDocumento_Cliente_2G(unaVenta.cliente_tipo_doc),
                        Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40),
                        "", "", "")

            End If

            ' The document is opened after any client data and before the first item.
            Respuesta2 = hasar.AbrirDocumento(HasarImpresoraFiscalRG3561.TiposComprobante.TiqueFacturaB)

            ' guarda el numero de factura generado para utilizar para pagos con cta cte
            NroComp_FactA = Respuesta2.getNumeroComprobante().ToString

            ' Rows are walked from 0 to Rows.Count - 1. With an empty grid the range is 0 To -1,
            ' no item is printed, and the code still goes on to the payment and close calls.
            For unIndice = 0 To (unaGrilla.Rows.Count - 1)

                ' The value Producto_IVA returns for the row's product code is passed as the
                ' item's IVA argument.
                Iva_Venta = Producto_IVA(unaGrilla.Item(vcol_codigo, unIndice).Value)
                ' Each row is printed as a Gravado item in NetoIncluyeIVA mode, with internal
                ' taxes fixed at 0 in absolute mode and units as the measure. Grid cells are
                ' Objects converted implicitly. The description is cut to 40 characters for the
                ' item text and to 13 for a later text argument.
                hasar.ImprimirItem(Microsoft.VisualBasic.Left(unaGrilla.Item(vcol_descrip, unIndice).Value, 40), _
                                            unaGrilla.Item(vcol_cant, unIndice).Value, _
                                            unaGrilla.Item(vcol_punit, unIndice).Value, _
                                            HasarImpresoraFiscalRG3561.CondicionesIVA.Gravado,
                                            Iva_Venta, _
                                            HasarImpresoraFiscalRG3561.ModosDeMonto.NetoIncluyeIVA, _
                                            HasarImpresoraFiscalRG3561.ModosDeImpuestosInternos.Absoluto, _
                                            0, _
                                            HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, _
                                            HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, _
                                            1, Microsoft.VisualBasic.Left(unaGrilla.Item(vcol_descrip, unIndice).Value, 13), _
                                            "", HasarImpresoraFiscalRG3561.UnidadesMedida.Unidades)

            Next

            ' The discount prints only when its percentage is above zero, but the amount sent is
            ' descuentos_pesos. A 10 percent discount worth 150 prints a DescuentoGeneral
            ' adjustment of 150, and a zero percentage prints none even if a peso amount is set.
            If unaVenta.descuentos_porc > 0 Then
                hasar.ImprimirAjuste("Descuento", unaVenta.descuentos_pesos, HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, "", HasarImpresoraFiscalRG3561.TiposDeAjustes.DescuentoGeneral)
            End If
            ' Surcharges follow the same rule: intereses_porc is tested and intereses_pesos is
            ' printed as a Recargo.
            If unaVenta.intereses_porc > 0 Then
                hasar.ImprimirAjuste("Recargo", unaVenta.intereses_pesos, HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, "", HasarImpresoraFiscalRG3561.TiposDeAjustes.Recargo)
            End If

            ' The whole sale total is paid in one line labelled with the payment form text. Its
            ' code comes from FormaDePago_2G through CInt, so "TARJETA DE CREDITO" becomes 20.0
            ' and then 20.
            Respuesta1 = hasar.ImprimirPago(unaVenta.forma_de_pago, unaVenta.total_venta(),
                                       HasarImpresoraFiscalRG3561.ModosDePago.SinDisplay,
                                       HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, "",
                                       CInt(FormaDePago_2G(unaVenta.forma_de_pago)), 0, "", "")

            'actualizo el numero de factura
            total_fact = unaVenta.total_venta().ToString
            ' The stored totals come from the sale object, not from the printer's responses, and
            ' are saved as strings.
            total_iva_fact = unaVenta.total_iva_venta_CALC.ToString

            ' cierra la factura
            Respuesta3 = hasar.CerrarDocumento()

            'carga estado_nota_credito
            Guardo_Datos_de_Factura(unaVenta.factura_numero, total_fact, total_iva_fact,
                                    NroComp_FactA, "FACTURA B", "", "", "", inicioCentral.vWSDL_PTO_VTA, Now)

            ' Reached only after CerrarDocumento and Guardo_Datos_de_Factura both return without
            ' an exception.
            Return True

        Catch ex As Exception

            ' An exception from Guardo_Datos_de_Factura also lands here, after the document was
            ' already closed on the printer, so False does not always mean nothing was printed.
            ImprimoFacturaB_2G = False

            ' The printer-side description and error value come from ConsultarUltimoError on the
            ' shared object and are shown with the exception message.
            Dim Respuesta_error As HasarImpresoraFiscalRG3561.RespuestaConsultarUltimoError

            ' en caso de error de conexion
            Respuesta_error = hasar.ConsultarUltimoError()

            MsgBox("Se produjo el siguiente error al imprimir la factura B 2G" _
                   & Respuesta_error.getDescripcion() & vbCrLf & vbCrLf & ex.Message & vbCrLf & Respuesta_error.getUltimoError(), _
                   vbCritical, "ATENCION")

        End Try

    End Function

    ''' <summary>
    ''' Prints an A ticket-invoice with the same call order and result rules as ImprimoFacturaB_2G,
    ''' except that client data is always sent, whatever the category or total, and the record is
    ''' saved as "FACTURA A".
    ''' </summary>
    Function ImprimoFacturaA_2G(ByVal unaVenta As VENTAS_Class,
                              ByVal unaGrilla As DataGridView) As Boolean

        Dim CMD_Factura_A As New OdbcCommand
        CMD_Factura_A.Connection = CONN

        'INICIALIZA LA LIBRERIA (conecta con el servidor fiscal)
        If InicializoHASAR_2G() = False Then
            ' A failed connection returns the Boolean default False.
            Exit Function
        End If

        Dim Respuesta1 As HasarImpresoraFiscalRG3561.RespuestaImprimirPago
        Dim Respuesta2 As HasarImpresoraFiscalRG3561.RespuestaAbrirDocumento
        Dim Respuesta3 As HasarImpresoraFiscalRG3561.RespuestaCerrarDocumento
        Dim Iva_Venta As Double
        Dim NroComp_FactA As String
        Dim total_fact As String
        Dim total_iva_fact As String
        Dim unIndice As Integer

        ' No category or amount test here: category code, document type, name, address and
        ' locality always go to CargarDatosCliente.
        Try

            'CARGO DATOS DEL CLIENTE
            hasar.CargarDatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit.ToString,
                                    CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta),
                                    TipoDocumento_Cliente_2G(unaVenta.cliente_tipo_doc),
                                    Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40),
                                    Microsoft.VisualBasic.Left(unaVenta.cliente_loc_venta, 20), "", "")


            ' The number read from this response is what Guardo_Datos_de_Factura stores for the
            ' printed document.
            Respuesta2 = hasar.AbrirDocumento(HasarImpresoraFiscalRG3561.TiposComprobante.TiqueFacturaA)

            ' guarda el numero de factura generado para utilizar para pagos con cta cte
            NroComp_FactA = Respuesta2.getNumeroComprobante().ToString

            ' Items, adjustments and payment follow the B invoice's rules: one Gravado item per
            ' row, adjustments only when their percentage is above zero, and one payment for the
            ' full total.
            For unIndice = 0 To (unaGrilla.Rows.Count - 1)

                Iva_Venta = Producto_IVA(unaGrilla.Item(vcol_codigo, unIndice).Value)

                hasar.ImprimirItem(Microsoft.VisualBasic.Left(unaGrilla.Item(vcol_descrip, unIndice).Value, 40), _
                                            unaGrilla.Item(vcol_cant, unIndice).Value, _
                                            unaGrilla.Item(vcol_punit, unIndice).Value, _
                                            HasarImpresoraFiscalRG3561.CondicionesIVA.Gravado,
                                            Iva_Venta, _
                                            HasarImpresoraFiscalRG3561.ModosDeMonto.NetoIncluyeIVA, _
                                            HasarImpresoraFiscalRG3561.ModosDeImpuestosInternos.Absoluto, _
                                            0, _
                                            HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, _
                                            HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, _
                                            1, Microsoft.VisualBasic.Left(unaGrilla.Item(vcol_descrip, unIndice).Value, 13), _
                                            "", HasarImpresoraFiscalRG3561.UnidadesMedida.Unidades)

            Next

            If unaVenta.descuentos_porc > 0 Then
                hasar.ImprimirAjuste("Descuento", unaVenta.descuentos_pesos, HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, "", HasarImpresoraFiscalRG3561.TiposDeAjustes.DescuentoGeneral)
            End If
            If unaVenta.intereses_porc > 0 Then
                hasar.ImprimirAjuste("Recargo", unaVenta.intereses_pesos, HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, "", HasarImpresoraFiscalRG3561.TiposDeAjustes.Recargo)
            End If

            Respuesta1 = hasar.ImprimirPago(unaVenta.forma_de_pago, unaVenta.total_venta(),
                                             HasarImpresoraFiscalRG3561.ModosDePago.SinDisplay,
                                             HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, "",
                                             CInt(FormaDePago_2G(unaVenta.forma_de_pago)), 0, "", "")

            'actualizo el numero de factura
            total_fact = unaVenta.total_venta().ToString
            total_iva_fact = unaVenta.total_iva_venta_CALC.ToString

            ' cierra la factura
            Respuesta3 = hasar.CerrarDocumento()

            'carga estado_nota_credito
            Guardo_Datos_de_Factura(unaVenta.factura_numero, total_fact, total_iva_fact,
                                    NroComp_FactA, "FACTURA A", "", "", "", inicioCentral.vWSDL_PTO_VTA, Now)


            ImprimoFacturaA_2G = True


        Catch ex As Exception

            ' As in the B routine, a save that throws after CerrarDocumento also ends here with
            ' False.
            ImprimoFacturaA_2G = False

            ' en caso de error de conexion
            Dim Respuesta_error As HasarImpresoraFiscalRG3561.RespuestaConsultarUltimoError
            Respuesta_error = hasar.ConsultarUltimoError()

            MsgBox("Se produjo el siguiente error al imprimir la factura A 2G" _
                   & Respuesta_error.getDescripcion() & vbCrLf & vbCrLf & ex.Message & vbCrLf & Respuesta_error.getUltimoError(), _
                   vbCritical, "ATENCION")

        End Try

    End Function

    ''' <summary>
    ''' Prints an A credit note (NotaDeCreditoA) with the invoices' call sequence and always sends
    ''' client data. It stores the note through Guardo_Nota_de_Credito, which also receives the
    ''' grid, the sale and vRemitoVinculanteNC. Returns True only when printing and saving complete.
    ''' </summary>
    Function ImprimoNOTACREDITO_A_2G(ByVal unaVenta As VENTAS_Class,
                                     ByVal unaGrilla As DataGridView,
                                     ByVal unNroFacturaOriginal As String, ByVal vRemitoVinculanteNC As Double) As Boolean


        Dim CMD_Factura_A As New OdbcCommand
        CMD_Factura_A.Connection = CONN

        'INICIALIZA LA LIBRERIA (conecta con el servidor fiscal)
        If InicializoHASAR_2G() = False Then
            Exit Function
        End If

        Dim Respuesta1 As HasarImpresoraFiscalRG3561.RespuestaImprimirPago
        Dim Respuesta2 As HasarImpresoraFiscalRG3561.RespuestaAbrirDocumento
        Dim Respuesta3 As HasarImpresoraFiscalRG3561.RespuestaCerrarDocumento
        Dim Iva_Venta As Double
        Dim NroComp_FactA As String
        Dim total_fact As String
        Dim total_iva_fact As String
        Dim unIndice As Integer

        Try

            'CARGO DATOS DEL CLIENTE
            hasar.CargarDatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit.ToString,
                                    CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta),
                                    TipoDocumento_Cliente_2G(unaVenta.cliente_tipo_doc),
                                    Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40),
                                    Microsoft.VisualBasic.Left(unaVenta.cliente_loc_venta, 20), "", "")


            ' The note's printer-assigned number comes from this response and is passed to
            ' Guardo_Nota_de_Credito.
            Respuesta2 = hasar.AbrirDocumento(HasarImpresoraFiscalRG3561.TiposComprobante.NotaDeCreditoA)

            ' guarda el numero de factura generado para utilizar para pagos con cta cte
            NroComp_FactA = Respuesta2.getNumeroComprobante().ToString

            ' Quantities and unit prices go to ImprimirItem exactly as in the grid, with the same
            ' Gravado item settings as the invoices.
            For unIndice = 0 To (unaGrilla.Rows.Count - 1)

                Iva_Venta = Producto_IVA(unaGrilla.Item(vcol_codigo, unIndice).Value)

                hasar.ImprimirItem(Microsoft.VisualBasic.Left(unaGrilla.Item(vcol_descrip, unIndice).Value, 40), _
                                            unaGrilla.Item(vcol_cant, unIndice).Value, _
                                            unaGrilla.Item(vcol_punit, unIndice).Value, _
                                            HasarImpresoraFiscalRG3561.CondicionesIVA.Gravado,
                                            Iva_Venta, _
                                            HasarImpresoraFiscalRG3561.ModosDeMonto.NetoIncluyeIVA, _
                                            HasarImpresoraFiscalRG3561.ModosDeImpuestosInternos.Absoluto, _
                                            0, _
                                            HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, _
                                            HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, _
                                            1, Microsoft.VisualBasic.Left(unaGrilla.Item(vcol_descrip, unIndice).Value, 13), _
                                            "", HasarImpresoraFiscalRG3561.UnidadesMedida.Unidades)

            Next

            If unaVenta.descuentos_porc > 0 Then
                hasar.ImprimirAjuste("Descuento", unaVenta.descuentos_pesos, HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, "", HasarImpresoraFiscalRG3561.TiposDeAjustes.DescuentoGeneral)
            End If
            If unaVenta.intereses_porc > 0 Then
                hasar.ImprimirAjuste("Recargo", unaVenta.intereses_pesos, HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, "", HasarImpresoraFiscalRG3561.TiposDeAjustes.Recargo)
            End If

            ' The credit note also gets a single payment line for the full total, coded by
            ' FormaDePago_2G.
            Respuesta1 = hasar.ImprimirPago(unaVenta.forma_de_pago, unaVenta.total_venta(),
                                             HasarImpresoraFiscalRG3561.ModosDePago.SinDisplay,
                                             HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, "",
                                             CInt(FormaDePago_2G(unaVenta.forma_de_pago)), 0, "", "")

            'actualizo el numero de factura
            total_fact = unaVenta.total_venta().ToString
            total_iva_fact = unaVenta.total_iva_venta_CALC.ToString

            ' cierra la factura
            Respuesta3 = hasar.CerrarDocumento()

            'carga estado_nota_credito
            Guardo_Nota_de_Credito(unaVenta.factura_numero, total_fact, total_iva_fact,
                                    NroComp_FactA, "NOTA CREDITO A", unaGrilla, "", "", "", unaVenta, inicioCentral.vWSDL_PTO_VTA, vRemitoVinculanteNC, Now)


            ' Set only after Guardo_Nota_de_Credito returns; the save's arguments include the
            ' current time from Now.
            ImprimoNOTACREDITO_A_2G = True


        Catch ex As Exception

            ' Any exception, including one raised by the save after the note was closed, gives
            ' False and a message with the printer's last error.
            ImprimoNOTACREDITO_A_2G = False

            ' en caso de error de conexion
            Dim Respuesta_error As HasarImpresoraFiscalRG3561.RespuestaConsultarUltimoError
            Respuesta_error = hasar.ConsultarUltimoError()

            MsgBox("Se produjo el siguiente error al imprimir la Nota de Credito A" _
                   & Respuesta_error.getDescripcion() & vbCrLf & vbCrLf & ex.Message & vbCrLf & Respuesta_error.getUltimoError(), _
                   vbCritical, "ATENCION")

        End Try

    End Function
    ''' <summary>
    ''' Prints a B credit note (TiqueNotaCreditoB). It follows ImprimoFacturaB_2G's client-data
    ''' rules and ImprimoNOTACREDITO_A_2G's saving rules, and records the note as "NOTA CREDITO B".
    ''' </summary>
    Function ImprimoNOTACREDITO_B_2G(ByVal unaVenta As VENTAS_Class,
                                     ByVal unaGrilla As DataGridView,
                                     ByVal unNroFacturaOriginal As String, ByVal vRemitoVinculanteNC As Double) As Boolean


        Dim CMD_Factura_A As New OdbcCommand
        CMD_Factura_A.Connection = CONN

        'INICIALIZA LA LIBRERIA (conecta con el servidor fiscal)
        If InicializoHASAR_2G() = False Then
            Exit Function
        End If

        Dim Respuesta1 As HasarImpresoraFiscalRG3561.RespuestaImprimirPago
        Dim Respuesta2 As HasarImpresoraFiscalRG3561.RespuestaAbrirDocumento
        Dim Respuesta3 As HasarImpresoraFiscalRG3561.RespuestaCerrarDocumento
        Dim Iva_Venta As Double
        Dim NroComp_FactA As String
        Dim total_fact As String
        Dim total_iva_fact As String
        Dim unIndice As Integer

        Try

            ' Code 67 ("Consumidor Final") skips this block. Any other code, including 0 for an
            ' unmatched category, sends full client data.
            If CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta) <> Asc("C") Then
                'CARGO DATOS DEL CLIENTE

                hasar.CargarDatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit.ToString,
                                         CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta),
                                         TipoDocumento_Cliente_2G(unaVenta.cliente_tipo_doc),
                                         Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40),
                                         Microsoft.VisualBasic.Left(unaVenta.cliente_loc_venta, 20), "", "")
            End If

            ' For "Consumidor Final", a total of 1000 or more sends name, document and address
            ' without locality; below that, the note opens with no client data.
            If unaVenta.total_venta >= 1000 And CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta) = Asc("C") Then

                'cargo datos del cliente obligatorio si facturo mas de $ 1000
                hasar.CargarDatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit.ToString,
                        Asc("C"),
                        TipoDocumento_Cliente_2G(unaVenta.cliente_tipo_doc),
                        Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40),
                        "", "", "")

            End If

            ' Opening follows the client data and precedes the items, as on the invoices.
            Respuesta2 = hasar.AbrirDocumento(HasarImpresoraFiscalRG3561.TiposComprobante.TiqueNotaCreditoB)

            ' guarda el numero de factura generado para utilizar para pagos con cta cte
            NroComp_FactA = Respuesta2.getNumeroComprobante().ToString

            For unIndice = 0 To (unaGrilla.Rows.Count - 1)

                Iva_Venta = Producto_IVA(unaGrilla.Item(vcol_codigo, unIndice).Value)

                hasar.ImprimirItem(Microsoft.VisualBasic.Left(unaGrilla.Item(vcol_descrip, unIndice).Value, 40), _
                                            unaGrilla.Item(vcol_cant, unIndice).Value, _
                                            unaGrilla.Item(vcol_punit, unIndice).Value, _
                                            HasarImpresoraFiscalRG3561.CondicionesIVA.Gravado,
                                            Iva_Venta, _
                                            HasarImpresoraFiscalRG3561.ModosDeMonto.NetoIncluyeIVA, _
                                            HasarImpresoraFiscalRG3561.ModosDeImpuestosInternos.Absoluto, _
                                            0, _
                                            HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, _
                                            HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, _
                                            1, Microsoft.VisualBasic.Left(unaGrilla.Item(vcol_descrip, unIndice).Value, 13), _
                                            "", HasarImpresoraFiscalRG3561.UnidadesMedida.Unidades)

            Next

            ' Adjustments use the same percentage tests and peso amounts as the invoices.
            If unaVenta.descuentos_porc > 0 Then
                hasar.ImprimirAjuste("Descuento", unaVenta.descuentos_pesos, HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, "", HasarImpresoraFiscalRG3561.TiposDeAjustes.DescuentoGeneral)
            End If
            If unaVenta.intereses_porc > 0 Then
                hasar.ImprimirAjuste("Recargo", unaVenta.intereses_pesos, HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, "", HasarImpresoraFiscalRG3561.TiposDeAjustes.Recargo)
            End If

            Respuesta1 = hasar.ImprimirPago(unaVenta.forma_de_pago, unaVenta.total_venta(),
                                             HasarImpresoraFiscalRG3561.ModosDePago.SinDisplay,
                                             HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, "",
                                             CInt(FormaDePago_2G(unaVenta.forma_de_pago)), 0, "", "")

            'actualizo el numero de factura
            total_fact = unaVenta.total_venta().ToString
            total_iva_fact = unaVenta.total_iva_venta_CALC.ToString

            ' cierra la factura
            Respuesta3 = hasar.CerrarDocumento()

            'carga estado_nota_credito
            Guardo_Nota_de_Credito(unaVenta.factura_numero, total_fact, total_iva_fact,
                                    NroComp_FactA, "NOTA CREDITO B", unaGrilla, "", "", "", unaVenta, inicioCentral.vWSDL_PTO_VTA, vRemitoVinculanteNC, Now)


            ImprimoNOTACREDITO_B_2G = True


        Catch ex As Exception

            ' As in the A note, the message combines the printer's last error with the exception
            ' text.
            ImprimoNOTACREDITO_B_2G = False

            ' en caso de error de conexion
            Dim Respuesta_error As HasarImpresoraFiscalRG3561.RespuestaConsultarUltimoError
            Respuesta_error = hasar.ConsultarUltimoError()

            MsgBox("Se produjo el siguiente error al imprimir la Nota de Credito B" _
                   & Respuesta_error.getDescripcion() & vbCrLf & vbCrLf & ex.Message & vbCrLf & Respuesta_error.getUltimoError(), _
                   vbCritical, "ATENCION")

        End Try

    End Function

    ''' <summary>
    ''' Prints a C ticket-invoice (TiqueFacturaC) with the client-data rules, call order and result
    ''' rules of ImprimoFacturaB_2G, and saves it as "FACTURA C". Items are still sent as Gravado
    ''' with each row's Producto_IVA value.
    ''' </summary>
    Function ImprimoFacturaC_2G(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView) As Boolean

        Dim CMD_Factura_C As New OdbcCommand
        CMD_Factura_C.Connection = CONN

        'INICIALIZA LA LIBRERIA (conecta con el servidor fiscal)
        If InicializoHASAR_2G() = False Then
            ' A failed connection returns False without reaching the Try.
            Exit Function
        End If

        Dim Respuesta1 As HasarImpresoraFiscalRG3561.RespuestaImprimirPago
        Dim Respuesta2 As HasarImpresoraFiscalRG3561.RespuestaAbrirDocumento
        Dim Respuesta3 As HasarImpresoraFiscalRG3561.RespuestaCerrarDocumento
        Dim Iva_Venta As Double
        Dim NroComp_FactA As String
        Dim total_fact As String
        Dim total_iva_fact As String
        Dim unIndice As Integer

        Try

            ' Every category code except 67 sends full client data here.
            If CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta) <> Asc("C") Then
                'CARGO DATOS DEL CLIENTE

                hasar.CargarDatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit.ToString,
                                         CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta),
                                         TipoDocumento_Cliente_2G(unaVenta.cliente_tipo_doc),
                                         Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40),
                                         Microsoft.VisualBasic.Left(unaVenta.cliente_loc_venta, 20), "", "")

            End If

            ' "Consumidor Final" clients are identified only from a total of 1000 upward, with the
            ' locality left blank.
            If unaVenta.total_venta >= 1000 And CategoriaIVA_Cliente_2G(unaVenta.cliente_iva_venta) = Asc("C") Then

                'cargo datos del cliente obligatorio si facturo mas de $ 1000
                hasar.CargarDatosCliente(Microsoft.VisualBasic.Left(unaVenta.cliente_desc_venta, 40), unaVenta.cliente_cuit.ToString,
                        Asc("C"),
                        TipoDocumento_Cliente_2G(unaVenta.cliente_tipo_doc),
                        Microsoft.VisualBasic.Left(unaVenta.cliente_dir_venta, 40),
                        "", "", "")

            End If

            ' The saved record keeps the printer-assigned number from this response.
            Respuesta2 = hasar.AbrirDocumento(HasarImpresoraFiscalRG3561.TiposComprobante.TiqueFacturaC)

            ' guarda el numero de factura generado para utilizar para pagos con cta cte
            NroComp_FactA = Respuesta2.getNumeroComprobante().ToString

            ' One ImprimirItem per row, in grid order; an empty grid prints no items.
            For unIndice = 0 To (unaGrilla.Rows.Count - 1)

                Iva_Venta = Producto_IVA(unaGrilla.Item(vcol_codigo, unIndice).Value)

                hasar.ImprimirItem(Microsoft.VisualBasic.Left(unaGrilla.Item(vcol_descrip, unIndice).Value, 40), _
                                   unaGrilla.Item(vcol_cant, unIndice).Value, _
                                   unaGrilla.Item(vcol_punit, unIndice).Value, _
                                   HasarImpresoraFiscalRG3561.CondicionesIVA.Gravado,
                                   Iva_Venta, _
                                   HasarImpresoraFiscalRG3561.ModosDeMonto.NetoIncluyeIVA, _
                                   HasarImpresoraFiscalRG3561.ModosDeImpuestosInternos.Absoluto, _
                                   0, _
                                   HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, _
                                   HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, _
                                   1, Microsoft.VisualBasic.Left(unaGrilla.Item(vcol_descrip, unIndice).Value, 13), _
                                   "", HasarImpresoraFiscalRG3561.UnidadesMedida.Unidades)

            Next

            If unaVenta.descuentos_porc > 0 Then
                hasar.ImprimirAjuste("Descuento", unaVenta.descuentos_pesos, HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, "", HasarImpresoraFiscalRG3561.TiposDeAjustes.DescuentoGeneral)
            End If

            If unaVenta.intereses_porc > 0 Then
                hasar.ImprimirAjuste("Recargo", unaVenta.intereses_pesos, HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, HasarImpresoraFiscalRG3561.ModosDePrecio.SinImpuestosInternosNiOtrosIVA, "", HasarImpresoraFiscalRG3561.TiposDeAjustes.Recargo)
            End If

            ' Single payment for the full total; payment texts not listed in FormaDePago_2G are
            ' sent with code 8.
            Respuesta1 = hasar.ImprimirPago(unaVenta.forma_de_pago, unaVenta.total_venta(),
                                             HasarImpresoraFiscalRG3561.ModosDePago.SinDisplay,
                                             HasarImpresoraFiscalRG3561.ModosDeDisplay.MuestraAmbos, "",
                                             CInt(FormaDePago_2G(unaVenta.forma_de_pago)), 0, "", "")

            'actualizo el numero de factura
            total_fact = unaVenta.total_venta().ToString
            total_iva_fact = unaVenta.total_iva_venta_CALC.ToString

            ' cierra la factura
            Respuesta3 = hasar.CerrarDocumento()

            'carga estado_nota_credito
            Guardo_Datos_de_Factura(unaVenta.factura_numero, total_fact, total_iva_fact,
                                    NroComp_FactA, "FACTURA C", "", "", "", inicioCentral.vWSDL_PTO_VTA, Now)


            ' True only once the close and Guardo_Datos_de_Factura have both completed.
            ImprimoFacturaC_2G = True


        Catch ex As Exception

            ' False can follow an already closed document if the save throws.
            ImprimoFacturaC_2G = False

            ' en caso de error de conexion
            Dim Respuesta_error As HasarImpresoraFiscalRG3561.RespuestaConsultarUltimoError
            ' The printer's last error is read from the shared object before the message is built.
            Respuesta_error = hasar.ConsultarUltimoError()

            MsgBox("Se produjo el siguiente error al imprimir la factura C" _
                   & Respuesta_error.getDescripcion() & vbCrLf & vbCrLf & ex.Message & vbCrLf & Respuesta_error.getUltimoError(), _
                   vbCritical, "ATENCION")

        End Try

    End Function

End Module
