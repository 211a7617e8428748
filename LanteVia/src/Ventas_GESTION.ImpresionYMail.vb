' Handles the sales form's menu actions for the loaded sale: printing, PDF export, emailing, price
' refresh, account payments and QR generation. Most print handlers check the same things in the
' same order: a sale is loaded (vVenta_id not 0), the status label is not "Agrupado", and the type
' label allows the document. They then pass the work to Configuracion_IMPRESION, using mode "Imp"
' for the printer or "PDF" with a target path. Mail handlers first write a PDF, then fill the
' public fields of Ventas_MAIL_SENDER before showing it. All handlers read the form's shared
' state: vVenta_id, vCliente_id, vClien_name, vClienteMail and the ltipo/lest label texts.
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports System.IO.StringReader
Imports System.IO.TextReader
Imports System.Data.Odbc

Partial Public Class Ventas_GESTION
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the delivery voucher to the printer. The guards run in order (no sale, grouped sale,
    ''' budget), and the first one that fails shows its own message and stops the handler.
    ''' </summary>
    Private Sub ImprimirComprobanteDeEntregaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirComprobanteDeEntregaToolStripMenuItem.Click

        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir. " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        ' This is an exact, case-sensitive match on the label text, so a status shown with other
        ' casing or spacing would not be blocked.
        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If Me.ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede imprimir una Entrega de un Presupuesto", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        Configuracion_IMPRESION.Imprimir_Comprobante_Entrega(vVenta_id, "Imp", "", "")

    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        GenerarPagoCuentaCorriente()

    End Sub

    ''' <summary>
    ''' Needs a real customer, because id 0 is rejected as a final consumer. The payment form must
    ''' also be exactly "CUENTA CORRIENTE". The current remito debt is passed through Abs, so a
    ''' value of -1500 reaches the payment form as 1500.
    ''' </summary>
    Private Sub GenerarPagoCuentaCorriente()
        If vCliente_id = 0 Then
            MsgBox("No se puede efectuar un pago de Cta Cte para un Consumidor Final", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If vFormaPago <> "CUENTA CORRIENTE" Then
            MsgBox("La forma de pago debe ser cuenta corriente", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        Clientes_PAGOS_V2.INGRESO_CON_REMITO_CLIENTE(vCliente_id, vClien_name, vVenta_id, vFecha_Remito.ToString(), "CUENTA CORRIENTE", Abs(Deuda_Remito_Actual()))
        Clientes_PAGOS_V2.ShowDialog()
        ' The payment form is disposed after its modal run. Deuda_Remito_Actual is then called
        ' again, so the balance label shows any payment recorded in the dialog rather than the
        ' amount passed in.
        Clientes_PAGOS_V2.Dispose()
        lsadoCtaCte.Text = "Saldo Remito $" & Deuda_Remito_Actual().ToString()

    End Sub

    ''' <summary>
    ''' Prints a proforma. It uses the same three guards as the delivery voucher, so grouped sales
    ''' and budgets are refused.
    ''' </summary>
    Private Sub ImprimirProformaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirProformaToolStripMenuItem.Click
        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir. " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If Me.ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede imprimir una PROFORMA de un Presupuesto", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        Configuracion_IMPRESION.ImpresionPROFORMA_v2(vVenta_id, "Imp", "")

    End Sub

    ''' <summary>
    ''' Re-prices a sale from a chosen price list. Only "PEDIDO (X)" in state "Inicial" or any
    ''' "PRESUPUESTO" gets through. A password check and the list choice follow before the update
    ''' runs.
    ''' </summary>
    Private Sub ActualizarPreciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarPreciosToolStripMenuItem.Click
        If Me.vVenta_id = 0 Then
            MsgBox("No es posible actualizar los precios. " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible actualizar los precios. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        ' Trace: "FACTURA A" makes both tests true, so it is refused. "PRESUPUESTO" makes the
        ' first test false, so it passes here and skips the state check below, because that check
        ' only applies to "PEDIDO (X)".
        If Me.ltipo.Text <> "PEDIDO (X)" And Me.ltipo.Text <> "PRESUPUESTO" Then
            MsgBox("No es posible actualizar los precios." & vbCrLf & vbCrLf & "No se puede modificar una FACTURA o NOTA DE CREDITO", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If Me.ltipo.Text = "PEDIDO (X)" And Me.vEstado <> "Inicial" Then
            MsgBox("El pedido debe estar en estado Inicial para actualizar los precios" & vbCrLf & vbCrLf & "Solo puede ser modificar un remito con estado Inicial", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        Dim pass As String = ""

        ' The password dialog is disposed on both the failure and the success path, after the
        ' confirmation and the user have been read from it.
        Dim oPassword As New Password_CONF
        oPassword.ShowDialog()
        If Not oPassword.ConfirmacionCorrecta() Then
            oPassword.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", mod_declaraciones.vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        pass = oPassword.RecuperoUsuario()
        oPassword.Dispose()

        Dim oForm As New Ventas_CAMBIO_LISTA
        oForm.LlenarCombos()
        oForm.ShowDialog()
        Dim listaID As String
        ' The list name chosen in the dialog is turned into an ID. An empty ID ends the handler
        ' with an error, and the dialog is disposed before exiting.
        listaID = LIBRERIAS.RecuperoListaPreciosID(oForm.RetornoListaPrecios())
        If listaID = "" Then
            MessageBox.Show("NO se ha actualizado la lista de precios", mod_declaraciones.vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            oForm.Dispose()
            Exit Sub
        Else
            ' A company code of 1418 sends the update to the _ALNOTRO routine, and every other
            ' code uses the standard one. Both routines receive the sale id, the total and name
            ' label texts, and the list ID.
            If inicioCentral.com_empcodigo = 1418 Then
                LIBRERIAS.ActualizoPrecioDeRemito_ALNOTRO(vVenta_id, Me.ltot.Text, Me.lraz.Text, listaID)
            Else
                LIBRERIAS.ActualizoPrecioDeRemito(vVenta_id, Me.ltot.Text, Me.lraz.Text, listaID)
            End If
        End If
        oForm.Dispose()

        ' Reloads the sale so the form shows the prices just written.
        Me.BuscoNroVenta(vVenta_id)

    End Sub

    ''' <summary>
    ''' Unlike the delivery and proforma handlers, there is no type check here, so any non-grouped
    ''' sale can be printed as a budget with images.
    ''' </summary>
    Private Sub ImprimirPresupuestoConImagenesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirPresupuestoConImagenesToolStripMenuItem.Click
        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir el presupuesto. " & vbCrLf & vbCrLf & "Seleccione un remito", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        Configuracion_IMPRESION.ImpresionPresupuesto_CON_IMAGEN(vVenta_id, "Imp", "", "")

    End Sub

    ''' <summary>
    ''' With the "Ticket Comandera 80mm" format, the sale is loaded into a VENTAS_Class and printed
    ''' as a ticket together with the form's grid. Any other format prints the credit-note remito
    ''' through ImpresionREMITO_v2_NC.
    ''' </summary>
    Private Sub imp_NotaCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imp_NotaCredito.Click

        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir. " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If Me.ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede imprimir un Remito de un Presupuesto", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If inicioCentral.rem_format = "Ticket Comandera 80mm" Then
            Dim objet2 As New VENTAS_Class(0)
            objet2.buscarUnaVenta(Me.vVenta_id)
            Configuracion_IMPRESION.Imprimir_TICKET_COMANDERA("Todo", Me.grilla, objet2)
        Else
            Configuracion_IMPRESION.ImpresionREMITO_v2_NC(vVenta_id, "Imp", "", 1)
        End If

    End Sub

    ''' <summary>
    ''' Returns the highest fact_id for the logged-in ent_id. COALESCE makes the result 0 when that
    ''' entity has no rows, and the scalar is converted implicitly to Double.
    ''' </summary>
    Private Function UltimaVenta() As Double
        Dim mysql = "SELECT COALESCE(max(fact_id), 0) as last_fact FROM factura f WHERE ent_id = " & mod_declaraciones.vclass_login.ent_id & " "
        Dim oCmd1 As New OdbcCommand(mysql, class_ConexionODBC.CONN)
        Dim rv As Double
        rv = oCmd1.ExecuteScalar
        Return rv
    End Function

    ''' <summary>
    ''' No selection check runs here. The current vVenta_id is passed to the remote insert as it is.
    ''' </summary>
    Private Sub XxxxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XxxxToolStripMenuItem.Click
        class_ConexionRemota.INSERTAR_VENTA_EN_SERVIDOR_REMOTO(Me.vVenta_id)
    End Sub

    Private Sub ImprimirFichaOpticaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirFichaOpticaToolStripMenuItem.Click
        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir la ficha. " & vbCrLf & vbCrLf & "Seleccione un remito", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        ' The report query filters view_optica_det by the sale id, written as a quoted literal.
        ' The report window is shown after the query is loaded.
        CrystalReport.AbroReporte_OPTICA("SELECT * FROM view_optica_det WHERE fact_id= '" & vVenta_id & "' ")
        CrystalReport.Show()

    End Sub

    Private Sub EditarFichaOpticaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFichaOpticaEDIT.Click


        ' vNumeroOptica must be set before RECUPERO_DATOS, because the data is loaded for that
        ' number before the dialog opens.
        MODULO_OPTICA.vNumeroOptica = vVenta_id
        MODULO_OPTICA.RECUPERO_DATOS()
        MODULO_OPTICA.ShowDialog()
    End Sub

    Private Sub lclie_mail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lclie_mail.Click
        ' Opens the customer edit only when both a sale and a customer are loaded. Or evaluates
        ' both sides, which is harmless for these plain comparisons.
        If Me.vVenta_id = 0 Or Me.vCliente_id = 0 Then Exit Sub
        Me.ModificoDatosClientes()
    End Sub

    Private Sub menuMAIL_REMITO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMAIL_REMITO.Click
        Dim archivo_pdf As String = ""

        ' The PDF goes to the temp folder under a name built from the sale id, for example
        ' Remito_345.PDF for sale 345. That same path is then handed to the mail form as the
        ' attachment.
        archivo_pdf = System.IO.Path.GetTempPath() & "\Remito_" & Me.vVenta_id.ToString & ".PDF"
        Configuracion_IMPRESION.ImpresionREMITO_v2(Me.vVenta_id, "PDF", archivo_pdf, 1)

        ' Ventas_MAIL_SENDER is used through its default instance and is not disposed here. Every
        ' field it reads must be assigned before ShowDialog.
        Ventas_MAIL_SENDER.vUnTipo = "REMITO"
        Ventas_MAIL_SENDER.vAdjuntoPath = archivo_pdf
        Ventas_MAIL_SENDER.vTitulo = "Envio de Remito - " & Me.vClien_name.ToString()
        Ventas_MAIL_SENDER.vNumeroRemito = Me.vVenta_id.ToString()
        Ventas_MAIL_SENDER.vUnCliente = Me.vClien_name.ToString()
        Ventas_MAIL_SENDER.vMailCliente = Me.vClienteMail
        Ventas_MAIL_SENDER.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMail_FE.Click

        Dim archivo_pdf As String = ""

        ' This file name is built from the customer name, not the sale id, so different documents
        ' for the same customer share one path.
        archivo_pdf = System.IO.Path.GetTempPath() & "\FacturaElectronica_" & Me.vClien_name.ToString() & ".PDF"

        ' Only the six listed types write a PDF. Any other type is refused and nothing is mailed.
        Select Case ltipo.Text
            Case "FACTURA A"
                Configuracion_IMPRESION.ImpresionFacturaElectronicaA(Me.vVenta_id, "PDF", archivo_pdf, "A")
            Case "FACTURA B"
                Configuracion_IMPRESION.ImpresionFacturaElectronicaB(Me.vVenta_id, "PDF", archivo_pdf, "B")
            Case "FACTURA C"
                Configuracion_IMPRESION.ImpresionFacturaElectronicaC(Me.vVenta_id, "PDF", archivo_pdf, "C")
            Case "NOTA CREDITO A"
                Configuracion_IMPRESION.ImpresionFacturaElectronica_NCA(vVenta_id, "PDF", archivo_pdf, "A")
            Case "NOTA CREDITO B"
                Configuracion_IMPRESION.ImpresionFacturaElectronica_NCB(vVenta_id, "PDF", archivo_pdf, "B")
            Case "NOTA CREDITO C"
                Configuracion_IMPRESION.ImpresionFacturaElectronica_NCC(vVenta_id, "PDF", archivo_pdf, "C")
            Case Else
                MsgBox("No es posible enviar por mail este tipo de comprobante", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
                Exit Sub
        End Select
        ' Past the Select, the type label text becomes both the mail type and part of the subject,
        ' for example "Envio de FACTURA B - " followed by the customer name.
        Ventas_MAIL_SENDER.vUnTipo = Me.ltipo.Text
        Ventas_MAIL_SENDER.vAdjuntoPath = archivo_pdf
        Ventas_MAIL_SENDER.vTitulo = "Envio de " & Me.ltipo.Text & " - " & Me.vClien_name.ToString()
        Ventas_MAIL_SENDER.vNumeroRemito = Me.vVenta_id.ToString()
        Ventas_MAIL_SENDER.vUnCliente = Me.vClien_name.ToString()
        Ventas_MAIL_SENDER.vMailCliente = Me.vClienteMail
        Ventas_MAIL_SENDER.ShowDialog()

    End Sub

    Private Sub menuMAIL_PRESUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMAIL_PRESUP.Click
        Dim archivo_pdf As String = ""

        ' ImpresionPresupuesto takes the customer name before the path. The remito call above
        ' takes only the path, so the argument order differs between the two.
        archivo_pdf = System.IO.Path.GetTempPath() & "\PRESUP_" & Me.vVenta_id.ToString & ".PDF"
        Configuracion_IMPRESION.ImpresionPresupuesto(Me.vVenta_id, "PDF", Me.vClien_name, archivo_pdf)

        Ventas_MAIL_SENDER.vUnTipo = "PRESUPUESTO"
        Ventas_MAIL_SENDER.vAdjuntoPath = archivo_pdf
        Ventas_MAIL_SENDER.vTitulo = "Envio de PRESUPUESTO - " & Me.vClien_name.ToString()
        Ventas_MAIL_SENDER.vNumeroRemito = Me.vVenta_id.ToString()
        Ventas_MAIL_SENDER.vUnCliente = Me.vClien_name.ToString()
        Ventas_MAIL_SENDER.vMailCliente = Me.vClienteMail
        Ventas_MAIL_SENDER.ShowDialog()

    End Sub

    Private Sub menuGenerarQR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGenerarQR.Click
        ' Removes the sale's QR rows with tipo '' or 'NC' before generating again, so the new
        ' image is not added next to earlier rows of those kinds. The success message is shown
        ' regardless of what the generator did.
        class_ConexionODBC.ExecuteSimple("DELETE FROM factura_qr WHERE fact_id = '" & vVenta_id & "' AND tipo in ('','NC') ")

        CodigoFacturaElectronica_QR.GeneroQR_to_File(vVenta_id, "")
        MsgBox("Se genero la imagen QR a la factura", MsgBoxStyle.Information, mod_declaraciones.vsistema_nombre)
    End Sub

    Private Sub PresupuestoPDFSinPreciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresupuestoPDFSinPreciosToolStripMenuItem.Click
        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir el presupuesto. " & vbCrLf & vbCrLf & "Seleccione un remito", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        ' RutaDeArhivo returns an empty string when no path is chosen, and in that case the
        ' handler stops without writing anything.
        Dim archivo_Path As String = RutaDeArhivo("PDF")
        If archivo_Path = "" Then Exit Sub

        Configuracion_IMPRESION.ImpresionPresupuesto_SIN_PRECIOS(Me.vVenta_id, "PDF", Me.vClien_name, archivo_Path)
    End Sub

    ''' <summary>
    ''' This is the printer version of the PDF handler above, with the same guards and no type
    ''' check.
    ''' </summary>
    Private Sub ImprimirPresupuestoSinPreciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirPresupuestoSinPreciosToolStripMenuItem.Click
        If vVenta_id = 0 Then
            MsgBox("No es posible imprimir el presupuesto. " & vbCrLf & vbCrLf & "Seleccione un remito", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        If lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
            Exit Sub
        End If

        Configuracion_IMPRESION.ImpresionPresupuesto_SIN_PRECIOS(vVenta_id, "Imp", "", "")

    End Sub

    ''' <summary>
    ''' Only the three debit-note types print. Any other type falls through the Select with no
    ''' message and nothing printed.
    ''' </summary>
    Private Sub FacturaElectronicaNotaDebitoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MenuFacturaNOTADEBITO.Click
        Select Case ltipo.Text
            Case "NOTA DEBITO A"
                Configuracion_IMPRESION.ImpresionFacturaElectronica_NDA(vVenta_id, "imp", "", "A")
            Case "NOTA DEBITO B"
                Configuracion_IMPRESION.ImpresionFacturaElectronica_NDB(vVenta_id, "imp", "", "B")
            Case "NOTA DEBITO C"
                Configuracion_IMPRESION.ImpresionFacturaElectronica_NDC(vVenta_id, "imp", "", "C")
        End Select
    End Sub

    Private Sub menu_PDF_FE_NOTADEBITO_Click(sender As System.Object, e As System.EventArgs) Handles menu_PDF_FE_NOTADEBITO.Click
        ' The path is requested before the type is checked. For a type that is not a debit note,
        ' the user picks a path and nothing is written there.
        Dim archivo_Path As String = RutaDeArhivo("PDF")
        If archivo_Path = "" Then Exit Sub

        Select Case ltipo.Text
            Case "NOTA DEBITO A"
                Configuracion_IMPRESION.ImpresionFacturaElectronica_NDA(vVenta_id, "PDF", archivo_Path, "A")
            Case "NOTA DEBITO B"
                Configuracion_IMPRESION.ImpresionFacturaElectronica_NDB(vVenta_id, "PDF", archivo_Path, "B")
            Case "NOTA DEBITO C"
                Configuracion_IMPRESION.ImpresionFacturaElectronica_NDC(vVenta_id, "PDF", archivo_Path, "C")
        End Select

    End Sub

End Class
