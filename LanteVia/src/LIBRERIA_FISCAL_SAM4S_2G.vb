' Drives a Sam4s fiscal printer over a serial port to print tickets, invoices and credit notes,
' run the Z close and download a report. Every print or report routine first calls
' InicializoSAM4S_2G, which reopens the port and cancels any document still open, so a print that
' failed midway is cleared before the next one starts. Each printer command follows the same
' pattern on the shared driver: IFOpBegin names the operation, IFOpParam...Set fills its fields,
' and IFOpSend(1) sends it. A zero result from the send is turned into an exception that carries
' IFOpErrorGet and IFOpErrorDescGet. The print routines read product rows from a DataGridView by
' fixed column indices, then send discount, surcharge, payment and close in that order. They then
' store the number returned by the printer through Guardo_Datos_de_Factura or
' Guardo_Nota_de_Credito.
Imports System.Data.Odbc

Module LIBRERIA_FISCAL_SAM4S_2G

    '   *** Impresora Fiscal ***
    Public FiscalSam4s As New Sam4sFiscalDriver.Sam4sFiscalDriver 'Driver fiscal Sam4s

    Private Const TICKET = 83
    '---------CASOS DE PEDIDOS DE FACTURAS AUTOMATICAS ANSES-----
    Private Const TICKET_FACTURA_A = 81
    Private Const TICKET_FACTURA_B = 82
    Private Const TICKET_FACTURA_C = 111
    Private Const TICKET_FACTURA_M = 118
    '---------------------------Notas de Debito------------------
    Private Const NOTA_DEBITO_A = 115
    Private Const NOTA_DEBITO_B = 116
    Private Const NOTA_DEBITO_C = 117
    Private Const NOTA_DEBITO_M = 120

    '-----------------------Notas de Credito---------------------
    Private Const NOTA_CREDITO_TICKET = 110
    Private Const NOTA_CREDITO_A = 112
    Private Const NOTA_CREDITO_B = 113
    Private Const NOTA_CREDITO_C = 114
    Private Const NOTA_CREDITO_M = 119

    Private Const CIERRE_Z = 80
    ''' <summary>
    ''' Filled only as a side effect of CategoriaIVA_S_Cliente_2G. ImprimoFactura_SAM4S_2G reads it
    ''' for its error text, its failure log and the document type it saves, so it reflects the
    ''' current customer only after that call has run.
    ''' </summary>
    Public vTipoFactura As String
    ''' <summary>
    ''' Same side-effect rule as vTipoFactura. ImprimoNOTA_CREDITO_SAM4S_2G reads it after
    ''' AbrirNotaCredito has called CategoriaIVA_S_Cliente_2G for the customer being credited.
    ''' </summary>
    Public vTipoNotaCredito As String

    ''' <summary>
    ''' Column positions in the sale grid. The print loops read code, description, quantity and unit
    ''' price from each row through these indices, so reordering the grid columns changes what is
    ''' sent to the printer.
    ''' </summary>
    Private Const vcol_codigo = 0
    Private Const vcol_descrip = 1
    Private Const vcol_cant = 2
    Private Const vcol_punit = 3
    Private Const vcol_ptotal = 4
    Private Const vcol_iva = 5
    Private Const vcol_psiva = 6

    '----------------------------------------------------------------------------
    '   FUNCION DE TIPOS DE DOCUMENTOS
    '----------------------------------------------------------------------------

    Function TipoDocumento_S_Cliente_2G(ByVal unTipoDocumento As String) As String
        ' Maps the customer's document type to the value sent as ClienteTipoDocumento when opening
        ' an invoice or credit note. For example, "PASAPORTE" becomes "PASS".
        Select Case unTipoDocumento
            Case "DNI" : Return "DNI"
            Case "CUIT" : Return "CUIT"
            Case "CUIL" : Return "CUIL"
            ' An empty type and any unrecognised type both fall back to "DNI", so the printer
            ' always receives one of six values.
            Case "" : Return "DNI"
            Case "LC" : Return "LC"
            Case "LE" : Return "LE"
            Case "PASAPORTE" : Return "PASS"
            Case Else : Return "DNI"
        End Select
    End Function
    ''' <summary>
    ''' Returns the responsibility letter sent as ClienteResponsabilidad. As a side effect, it sets
    ''' both module-level document names that the invoice and credit note routines use afterwards.
    ''' </summary>
    Function CategoriaIVA_S_Cliente_2G(ByVal unaCategoria As String) As String
        vTipoFactura = ""
        ' Every branch, including Case Else, sets both vTipoFactura and vTipoNotaCredito, so
        ' neither keeps a value from a previous customer.
        Select Case unaCategoria
            ' Only "Resp. Inscripto" leads to the A documents. "Exento", the two non-responsible
            ' categories and "Consumidor Final" all lead to the B documents.
            Case "Resp. Inscripto" : vTipoFactura = "FACTURA A" : vTipoNotaCredito = "NOTA CREDITO A" : Return "I"
            Case "Exento" : vTipoFactura = "FACTURA B" : vTipoNotaCredito = "NOTA CREDITO B" : Return "E"
            Case "No Responsable" : vTipoFactura = "FACTURA B" : vTipoNotaCredito = "NOTA CREDITO B" : Return "N"
            Case "Resp. No Inscripto" : vTipoFactura = "FACTURA B" : vTipoNotaCredito = "NOTA CREDITO B" : Return "N"
            ' For example, "Responsable Monotributo" returns "M" and sets vTipoFactura to "FACTURA
            ' M" and vTipoNotaCredito to "NOTA CREDITO M".
            Case "Responsable Monotributo" : vTipoFactura = "FACTURA M" : vTipoNotaCredito = "NOTA CREDITO M" : Return "M"
            Case "Consumidor Final" : vTipoFactura = "FACTURA B" : vTipoNotaCredito = "NOTA CREDITO B" : Return "F"
            ' Any unlisted category is treated like "Consumidor Final": it returns "F" with the B
            ' documents.
            Case Else : vTipoFactura = "FACTURA B" : vTipoNotaCredito = "NOTA CREDITO B" : Return "F"
        End Select
    End Function

    '-----------------------------  FUNCION DE FORMAS DE PAGO  --------------------------------------
    '------------------------------------------------------------------------------------------------
    Function FormaDePagoS_2G(ByVal unaFormaPago As String) As Integer
        ' Translates the sale's payment method into the integer passed as CodigoTipo in the Pago
        ' command. Only exact text matches are recognised.
        Select Case unaFormaPago
            Case "EFECTIVO" : Return 8
            Case "TARJETA DE CREDITO" : Return 20
            Case "TARJETA DE DEBITO" : Return 21
            Case "CUENTA CORRIENTE" : Return 6
            Case "TRANSFERENCIA BANCARIA" : Return 23
            Case "DEPOSITO" : Return 7
            Case "CHEQUE" : Return 3
            ' Any other payment text, including an empty one, sends 99.
            Case Else : Return 99
        End Select
    End Function

    ''' <summary>
    ''' Prepares the printer before each document or report. It sets the serial speed, reopens the
    ''' configured port and cancels any document still open. It returns True on success. On failure
    ''' it shows a message and returns False, and every caller stops without sending anything
    ''' further.
    ''' </summary>
    Function InicializoSAM4S_2G() As Boolean
        Try
            'Abre el puerto Serial
            Dim BaudRate As Integer = 9600
            ' The speed is set before the port is opened, and a zero result from the driver is
            ' treated as failure.
            If FiscalSam4s.SerialBaudSet(BaudRate) = 0 Then Throw New Exception("No se pudo configurar la velocidad " & BaudRate)
            ' Any previously opened port is closed first, so calling this routine again before
            ' each print reopens the port rather than opening it twice.
            FiscalSam4s.SerialPortClose()
            ' The port number comes from the application's configuration held in inicioCentral.
            Dim PuertoSerial As Integer = inicioCentral.sys_imp_port
            If FiscalSam4s.SerialPortOpen(PuertoSerial) = 0 Then Throw New Exception("No se pudo abrir el puerto serial " & PuertoSerial)

            'Verifica si hay documento abierto
            '---------------------------------
            FiscalSam4s.IFOpBegin("DocumentoEnCurso")
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error, Documento en Curso " & BaudRate)
            ' DocumentoEnCurso returns a non-zero CodigoTipo when a document is still open, for
            ' example after a print routine threw between AbrirTique and Cerrar. Cancelar discards
            ' it so the caller can open a new one.
            If FiscalSam4s.IFOpRetIntGet("CodigoTipo") <> 0 Then
                FiscalSam4s.IFOpBegin("Cancelar")
                If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("No se pudo cancelar " & BaudRate)
            End If
            Return True
        Catch ex As Exception
            ' Assigning to the function name sets the return value. The message uses the VB Err
            ' object, which the Catch has filled from the caught exception.
            InicializoSAM4S_2G = False
            MsgBox("Se produjo el siguiente error: " & Err.Description & "" + vbCrLf + "" + vbCrLf + "Al intentar conectarse con la impresora fiscal. Codigo: " & Err.Number.ToString())
        End Try
    End Function
    ''' <summary>
    ''' Asks the printer to start a report download with TipoReporte 1 and shows the file name the
    ''' printer returns. It does nothing further if initialisation fails.
    ''' </summary>
    Sub DESCARGA_INFORME_SAM4S_2G()
        Try
            If InicializoSAM4S_2G() = False Then Exit Sub

            'Cierre Z
            '--------
            FiscalSam4s.IFOpBegin("ComenzarDescargaReporte")
            FiscalSam4s.IFOpParamIntSet("TipoReporte", 1) 'Totales y Subtotales
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al Descargar" & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())
            ' NombreArchivo is available only after the send above succeeded; on failure the Throw
            ' skips this line.
            MsgBox(FiscalSam4s.IFOpRetGet("NombreArchivo"))
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error al intentar realizar el Cierre Z" + vbCrLf + "" + vbCrLf + "Descripcion: " & Err.Description & " | Codigo: " & Err.Number, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the daily Z close, builds a summary from the values the printer returns, stores it in
    ''' the event log and then shows it. Errors are reported in a message box and are not passed to
    ''' the caller.
    ''' </summary>
    Sub CierreZ_SAM4S_2G()
        Dim vInforme As String = ""
        Try
            If InicializoSAM4S_2G() = False Then Exit Sub

            'Cierre Z
            '--------
            FiscalSam4s.IFOpBegin("CierreZ")
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error desconocido")

            ' The return fields are read after a successful CierreZ send, because IFOpRet...Get
            ' reads the results of the last sent operation. The summary is logged through
            ' CargoEventoLog before it is displayed, so the log entry exists even if the user
            ' closes the message without reading it.
            vInforme = "CIERRE Nº :" & FiscalSam4s.IFOpRetGet("Numero") & _
                       vbCrLf & " | MontoVenta: " & FiscalSam4s.IFOpRetFloatGet("MontoVenta").ToString & _
                       vbCrLf & " | MontoIvaVenta: " & FiscalSam4s.IFOpRetFloatGet("MontoIVAVenta").ToString & _
                       vbCrLf & " | MontoOtrosTributosVenta: " & FiscalSam4s.IFOpRetFloatGet("MontoOtrosTributosVenta").ToString & _
                       vbCrLf & " | MontoCredito: " & FiscalSam4s.IFOpRetFloatGet("MontoCredito").ToString & _
                       vbCrLf & " | MontoIVACredito: " & FiscalSam4s.IFOpRetFloatGet("MontoIVACredito").ToString & _
                       vbCrLf & " | MontoOtrosTributosCredito: " & FiscalSam4s.IFOpRetFloatGet("MontoOtrosTributosCredito").ToString

            'REGISTRO DEL LOG
            class_ConexionODBC.CargoEventoLog("Cierre de Caja", vInforme)
            'MUESTRA POR PANTALLA EL INFORME
            MsgBox(vInforme, MsgBoxStyle.Information, "Cierre de Caja")

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error al intentar realizar el Cierre Z" + vbCrLf + "" + vbCrLf + "Descripcion: " & Err.Description & " | Codigo: " & Err.Number, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------
    '   IMPRIMO TICKET
    '-----------------------------------------------------------------------------------------------------------------
    Public Function ImprimoTique_SAM4S_2G(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView) As Boolean
        ' Prints a ticket: open the ticket, one ItemVenta per grid row, optional discount and
        ' surcharge, payment, close. It then saves the record as a B invoice. It returns True only
        ' when every step, including the save, completed without an exception.
        Dim Sql As New OdbcCommand, l As Integer

        ' In a Boolean function, Return Nothing gives False, so a failed initialisation reads to
        ' the caller like a failed print.
        If InicializoSAM4S_2G() = False Then Return Nothing


        Sql.Connection = CONN
        Try
            'Abre el comprobante no fiscal de texto
            '--------------------------------------
            FiscalSam4s.IFOpBegin("AbrirTique")
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al intentar Abrir Ticket" & vbCrLf & _
                                                                    vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf & _
                                                                    vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())


            ' Each grid row becomes one printed item. Any exception inside the loop leaves the
            ' ticket open on the printer until the next InicializoSAM4S_2G call cancels it.
            For l = 0 To unaGrilla.Rows.Count - 1
                ' The VAT rate is looked up per row from the product code, not taken from the
                ' grid's VAT column.
                Dim unaImpoIVA As Double = LIBRERIAS.Producto_IVA(unaGrilla.Item(vcol_codigo, l).Value)


                'AGREGO UN ITEM DE VENTA
                '-----------------------
                FiscalSam4s.IFOpBegin("ItemVenta")
                ' The description is cut to 40 characters and the product code, further down, to
                ' 13. A 50-character description therefore prints only its first 40 characters.
                FiscalSam4s.IFOpParamSet("Descripcion", Left(unaGrilla.Item(vcol_descrip, l).Value, 40))
                FiscalSam4s.IFOpParamFloatSet("Cantidad", unaGrilla.Item(vcol_cant, l).Value)
                FiscalSam4s.IFOpParamFloatSet("Precio", unaGrilla.Item(vcol_punit, l).Value)
                FiscalSam4s.IFOpParamFloatSet("IVA", unaImpoIVA)
                FiscalSam4s.IFOpParamSet("CodigoProducto", Left(unaGrilla.Item(vcol_codigo, l).Value, 13))
                If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al al enviar ItemVenta Producto:" + unaGrilla.Item(vcol_descrip, l).Value + vbCrLf + vbCrLf + " | " + FiscalSam4s.IFOpErrorGet().ToString() + vbCrLf + vbCrLf + " | " + FiscalSam4s.IFOpErrorDescGet().ToString())
            Next

            ' The percentage only decides whether a discount line is sent; the printer receives
            ' the amount in pesos from descuentos_pesos. The surcharge below follows the same rule
            ' with intereses_porc and intereses_pesos.
            If unaVenta.descuentos_porc > 0 Then
                FiscalSam4s.IFOpBegin("DescuentoGeneral")
                FiscalSam4s.IFOpParamSet("Descripcion", "Descuento")
                FiscalSam4s.IFOpParamFloatSet("Monto", unaVenta.descuentos_pesos)
                If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error en Descuento General" & vbCrLf & _
                                                                       vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf & _
                                                                       vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())
            End If

            If unaVenta.intereses_porc > 0 Then
                FiscalSam4s.IFOpBegin("RecargoGeneral")
                FiscalSam4s.IFOpParamSet("Descripcion", "Recargo")
                FiscalSam4s.IFOpParamFloatSet("Monto", unaVenta.intereses_pesos)
                If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error en Recargo General" & vbCrLf & _
                                                                       vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf & _
                                                                       vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())
            End If

            '-----------------------------------------
            'PAGO Y CIERRE DEL COMPROBANTE FISCAL
            '-----------------------------------------
            FiscalSam4s.IFOpBegin("Pago")
            FiscalSam4s.IFOpParamSet("Descripcion", "Pago")
            ' A single payment line is sent for the whole sale total, using the code returned by
            ' FormaDePagoS_2G.
            FiscalSam4s.IFOpParamFloatSet("Monto", unaVenta.total_venta)
            FiscalSam4s.IFOpParamIntSet("CodigoTipo", FormaDePagoS_2G(unaVenta.forma_de_pago))
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error en Pago" & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf & _
                                                                           vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())

            'CIERRE DEL COMPROBANTE FISCAL
            '-----------------------------
            FiscalSam4s.IFOpBegin("Cerrar")
            ' Numero is read only after Cerrar has succeeded, since the printer returns it as a
            ' result of closing the document.
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al Cerrar la Venta" & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf & _
                                                                           vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())
            Dim vNumero As String = FiscalSam4s.IFOpRetGet("Numero")

            ' The sale total, as text, is passed as the second argument of Guardo_Datos_de_Factura
            ' and the calculated VAT as the third.
            Dim lNumeroFactura As String = unaVenta.total_venta.ToString()
            Dim lRetencionIVA As String = unaVenta.total_iva_venta_CALC.ToString()

            ' Tickets are always stored with the type "FACTURA B", whatever the customer's
            ' category, together with the printer number, the configured point of sale and the
            ' current time.
            Guardo_Datos_de_Factura(unaVenta.factura_numero, lNumeroFactura, lRetencionIVA, vNumero, "FACTURA B", "", "", "", inicioCentral.vWSDL_PTO_VTA, Now)

            ImprimoTique_SAM4S_2G = True
        Catch ex As Exception
            ' On any failure, the user sees ex.Message. Whatever the printer had already received
            ' stays open until the next initialisation cancels it.
            ImprimoTique_SAM4S_2G = False
            MsgBox("Se produjo el siguiente error al imprimir la Ticke" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------
    '   IMPRIMO FACTURA
    '-----------------------------------------------------------------------------------------------------------------
    Public Function ImprimoFactura_SAM4S_2G(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView) As Boolean
        ' Prints an invoice for the sale's customer. It follows the same item, discount,
        ' surcharge, payment and close sequence as the ticket, plus a SubtotalInfo step before
        ' payment. It stores the result under the type chosen by CategoriaIVA_S_Cliente_2G.
        Dim Sql As New OdbcCommand, l As Integer
        ' Starts at "0" so that the failure log shows 0 when the error happened before the printer
        ' returned a number.
        Dim vNumero As String = "0"
        Dim unaImpoIVA As Double

        If InicializoSAM4S_2G() = False Then Return Nothing


        Sql.Connection = CONN

        Try

            'ABRO FACTURA
            '------------
            FiscalSam4s.IFOpBegin("AbrirFactura")
            ' This call sets vTipoFactura and vTipoNotaCredito before IFOpSend, so the error text
            ' two statements below already names the correct invoice type.
            FiscalSam4s.IFOpParamSet("ClienteResponsabilidad", CategoriaIVA_S_Cliente_2G(unaVenta.cliente_iva_venta))
            FiscalSam4s.IFOpParamSet("ClienteRazonSocial1", unaVenta.cliente_desc_venta)
            FiscalSam4s.IFOpParamSet("ClienteTipoDocumento", TipoDocumento_S_Cliente_2G(unaVenta.cliente_tipo_doc).ToString)
            ' The customer's document number is sent as stored in cliente_cuit, whatever the
            ' document type.
            FiscalSam4s.IFOpParamSet("ClienteNumeroDocumento", unaVenta.cliente_cuit)
            FiscalSam4s.IFOpParamSet("ClienteDomicilio1", unaVenta.cliente_dir_venta)
            FiscalSam4s.IFOpParamSet("ClienteDomicilio2", unaVenta.cliente_loc_venta)

            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al intentar Abrir Factura " & vTipoFactura & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())

            For l = 0 To unaGrilla.Rows.Count - 1
                unaImpoIVA = LIBRERIAS.Producto_IVA(unaGrilla.Item(vcol_codigo, l).Value)


                'AGREGO UN ITEM DE VENTA
                '-----------------------
                FiscalSam4s.IFOpBegin("ItemVenta")
                FiscalSam4s.IFOpParamSet("Descripcion", Left(unaGrilla.Item(vcol_descrip, l).Value, 40))
                FiscalSam4s.IFOpParamFloatSet("Cantidad", unaGrilla.Item(vcol_cant, l).Value)
                FiscalSam4s.IFOpParamFloatSet("Precio", unaGrilla.Item(vcol_punit, l).Value)
                FiscalSam4s.IFOpParamFloatSet("IVA", unaImpoIVA)
                FiscalSam4s.IFOpParamSet("CodigoProducto", Left(unaGrilla.Item(vcol_codigo, l).Value, 13))
                If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al al enviar ItemVenta Producto:" + unaGrilla.Item(vcol_descrip, l).Value + vbCrLf + vbCrLf + " | " + FiscalSam4s.IFOpErrorGet().ToString() + vbCrLf + vbCrLf + " | " + FiscalSam4s.IFOpErrorDescGet().ToString())
            Next

            If unaVenta.descuentos_porc > 0 Then
                FiscalSam4s.IFOpBegin("DescuentoGeneral")
                FiscalSam4s.IFOpParamSet("Descripcion", "Descuento")
                FiscalSam4s.IFOpParamFloatSet("Monto", unaVenta.descuentos_pesos)
                If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error en Descuento General" & vbCrLf & _
                                                                       vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf + _
                                                                               vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())
            End If

            If unaVenta.intereses_porc > 0 Then
                FiscalSam4s.IFOpBegin("RecargoGeneral")
                FiscalSam4s.IFOpParamSet("Descripcion", "Recargo")
                FiscalSam4s.IFOpParamFloatSet("Monto", unaVenta.intereses_pesos)
                If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error en Recargo General" & vbCrLf & _
                                                                       vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf + _
                                                                       vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())
            End If

            ' SubtotalInfo is sent after all items and adjustments and before Pago. The ticket
            ' routine does not send it.
            FiscalSam4s.IFOpBegin("SubtotalInfo")
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al generar SubtotalInfo" & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf + _
                                                                           vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())

            '-----------------------------------------
            'PAGO Y CIERRE DEL COMPROBANTE FISCAL
            '-----------------------------------------
            FiscalSam4s.IFOpBegin("Pago")
            FiscalSam4s.IFOpParamSet("Descripcion", "Pago")
            FiscalSam4s.IFOpParamFloatSet("Monto", unaVenta.total_venta)
            FiscalSam4s.IFOpParamIntSet("CodigoTipo", FormaDePagoS_2G(unaVenta.forma_de_pago))
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error en Pago" & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf + _
                                                                           vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())

            'CIERRE DEL COMPROBANTE FISCAL
            '-----------------------------
            FiscalSam4s.IFOpBegin("Cerrar")
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al Cerrar la Venta" & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf + _
                                                                           vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())
            ' After this assignment, a failure in Guardo_Datos_de_Factura is logged with the real
            ' printer number instead of "0".
            vNumero = FiscalSam4s.IFOpRetGet("Numero")
            Dim lNumeroFactura As String = unaVenta.total_venta.ToString()
            Dim lRetencionIVA As String = unaVenta.total_iva_venta_CALC.ToString()

            ' Unlike the ticket, the document type saved here depends on the customer's VAT
            ' category, for example "FACTURA A" for "Resp. Inscripto".
            Guardo_Datos_de_Factura(unaVenta.factura_numero, lNumeroFactura, lRetencionIVA, vNumero, vTipoFactura, "", "", "", inicioCentral.vWSDL_PTO_VTA, Now)

            ImprimoFactura_SAM4S_2G = True

        Catch ex As Exception
            ImprimoFactura_SAM4S_2G = False
            ' The failure is also written to the sale's history. For example, an error before
            ' closing an A invoice records "Generacion de: FACTURA A | 0".
            class_ConexionODBC.CargoLogFacturaHIST(unaVenta.factura_numero, "Generacion de: " & vTipoFactura & " | " & vNumero.ToString)

            MsgBox("Se produjo el siguiente error al imprimir: " & vTipoFactura & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")

        End Try
    End Function

    '----------------------------------------------------------------------------------------------------------------------------------------------------
    '   NOTAS DE CREDITO
    '----------------------------------------------------------------------------------------------------------------------------------------------------
    Public Function ImprimoNOTA_CREDITO_SAM4S_2G(ByVal unaVenta As VENTAS_Class, ByVal unaGrilla As DataGridView, ByVal vRemitoVinculanteNC As Double) As Boolean
        ' Prints a credit note with the same customer header, item, adjustment, SubtotalInfo,
        ' payment and close sequence as the invoice, opened with AbrirNotaCredito. It then saves
        ' it through Guardo_Nota_de_Credito, which also receives the grid, the sale and the linked
        ' document value vRemitoVinculanteNC.
        Dim Sql As New OdbcCommand, l As Integer
        Dim vNumero As String = "0"
        Dim unaImpoIVA As Double

        If InicializoSAM4S_2G() = False Then Return Nothing


        Sql.Connection = CONN

        Try
            'ABRO NOTA DE CREDITO
            '--------------------
            FiscalSam4s.IFOpBegin("AbrirNotaCredito")
            ' As with the invoice, this call sets vTipoNotaCredito before the error message below
            ' uses it.
            FiscalSam4s.IFOpParamSet("ClienteResponsabilidad", CategoriaIVA_S_Cliente_2G(unaVenta.cliente_iva_venta))
            FiscalSam4s.IFOpParamSet("ClienteRazonSocial1", unaVenta.cliente_desc_venta)
            FiscalSam4s.IFOpParamSet("ClienteTipoDocumento", TipoDocumento_S_Cliente_2G(unaVenta.cliente_tipo_doc).ToString)
            FiscalSam4s.IFOpParamSet("ClienteNumeroDocumento", unaVenta.cliente_cuit)
            FiscalSam4s.IFOpParamSet("ClienteDomicilio1", unaVenta.cliente_dir_venta)
            FiscalSam4s.IFOpParamSet("ClienteDomicilio2", unaVenta.cliente_loc_venta)

            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al intentar Abrir NC: " & " " & vTipoNotaCredito & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())

            For l = 0 To unaGrilla.Rows.Count - 1
                unaImpoIVA = LIBRERIAS.Producto_IVA(unaGrilla.Item(vcol_codigo, l).Value)


                'AGREGO UN ITEM DE VENTA
                '-----------------------
                FiscalSam4s.IFOpBegin("ItemVenta")
                FiscalSam4s.IFOpParamSet("Descripcion", Left(unaGrilla.Item(vcol_descrip, l).Value, 40))
                FiscalSam4s.IFOpParamFloatSet("Cantidad", unaGrilla.Item(vcol_cant, l).Value)
                FiscalSam4s.IFOpParamFloatSet("Precio", unaGrilla.Item(vcol_punit, l).Value)
                FiscalSam4s.IFOpParamFloatSet("IVA", unaImpoIVA)
                FiscalSam4s.IFOpParamSet("CodigoProducto", Left(unaGrilla.Item(vcol_codigo, l).Value, 13))
                If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al al enviar ItemVenta Producto:" + unaGrilla.Item(vcol_descrip, l).Value + vbCrLf + vbCrLf + " | " + FiscalSam4s.IFOpErrorGet().ToString() + vbCrLf + vbCrLf + " | " + FiscalSam4s.IFOpErrorDescGet().ToString())
            Next

            If unaVenta.descuentos_porc > 0 Then
                FiscalSam4s.IFOpBegin("DescuentoGeneral")
                FiscalSam4s.IFOpParamSet("Descripcion", "Descuento")
                FiscalSam4s.IFOpParamFloatSet("Monto", unaVenta.descuentos_pesos)
                If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error en Descuento General" & vbCrLf & _
                                                                       vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf + _
                                                                               vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())
            End If

            If unaVenta.intereses_porc > 0 Then
                FiscalSam4s.IFOpBegin("RecargoGeneral")
                FiscalSam4s.IFOpParamSet("Descripcion", "Recargo")
                FiscalSam4s.IFOpParamFloatSet("Monto", unaVenta.intereses_pesos)
                If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error en Recargo General" & vbCrLf & _
                                                                       vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf + _
                                                                       vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())
            End If

            FiscalSam4s.IFOpBegin("SubtotalInfo")
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al generar SubtotalInfo" & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf + _
                                                                           vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())

            '-----------------------------------------
            'PAGO Y CIERRE DEL COMPROBANTE FISCAL
            '-----------------------------------------
            FiscalSam4s.IFOpBegin("Pago")
            FiscalSam4s.IFOpParamSet("Descripcion", "Pago")
            FiscalSam4s.IFOpParamFloatSet("Monto", unaVenta.total_venta)
            FiscalSam4s.IFOpParamIntSet("CodigoTipo", FormaDePagoS_2G(unaVenta.forma_de_pago))
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error en Pago" & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf + _
                                                                           vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())

            'CIERRE DEL COMPROBANTE FISCAL
            '-----------------------------
            FiscalSam4s.IFOpBegin("Cerrar")
            If FiscalSam4s.IFOpSend(1) = 0 Then Throw New Exception("Error al Cerrar la Venta" & vbCrLf & _
                                                                   vbCrLf & " | " & FiscalSam4s.IFOpErrorGet().ToString() & vbCrLf + _
                                                                           vbCrLf & " | " & FiscalSam4s.IFOpErrorDescGet().ToString())
            vNumero = FiscalSam4s.IFOpRetGet("Numero")
            Dim lNumeroFactura As String = unaVenta.total_venta.ToString()
            Dim lRetencionIVA As String = unaVenta.total_iva_venta_CALC.ToString()

            ' Besides the totals, the printer number and the type, the grid rows and the whole
            ' sale object are passed on, along with vRemitoVinculanteNC, the point of sale and the
            ' current time.
            Guardo_Nota_de_Credito(unaVenta.factura_numero, lNumeroFactura, lRetencionIVA, vNumero, vTipoNotaCredito, unaGrilla, "", "", "", unaVenta, inicioCentral.vWSDL_PTO_VTA, vRemitoVinculanteNC, Now)

            ImprimoNOTA_CREDITO_SAM4S_2G = True

        Catch ex As Exception
            ImprimoNOTA_CREDITO_SAM4S_2G = False
            ' The history entry names the credit note type and the printer number, or "0" when the
            ' failure came before Numero was read.
            class_ConexionODBC.CargoLogFacturaHIST(unaVenta.factura_numero, "Generacion de: " & vTipoNotaCredito & " | " & vNumero.ToString)

            MsgBox("Se produjo el siguiente error al imprimir: " & vTipoNotaCredito & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")

        End Try
    End Function

End Module
