' Partial form logic for one selected sale. It changes the expiry and delivery-note dates, each
' saved with a history row in one ODBC transaction on the shared connection `CONN`. It checks
' stock per grid row and opens the product form. It prints or exports delivery notes, electronic
' invoices, credit notes and quotes, edits the customer's data, and steps between sale numbers.
' Nearly every action reads `vVenta_id`, where 0 means nothing is selected. The displayed labels
' `ltipo`, `lest` and `lsubtipo` decide which actions run and which print routine is chosen. Date
' changes go through a dialog, then a save method, and finally `MuestroMensajesPantalla`.
Imports System.Data.Odbc

Partial Public Class Ventas_GESTION
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Lets the user pick a new expiry date for the selected sale and saves it only if it lies
    ''' after the current moment. `vFactFechaCaduca` is held as text and converted with `CDate`
    ''' wherever it is compared or formatted.
    ''' </summary>
    Private Sub CambioFechaCaducidad()

        Dim vFechaOriginal As Date

        If Me.vVenta_id = 0 Then
            MsgBox("No se puede cambiar la fecha de caducidad " & vbCrLf & vbCrLf & "Seleccione una venta", 16 + 0, vsistema_nombre)
            Exit Sub
        End If

        ' The state check applies only to the type label "PEDIDO (X)". Sales of any other type
        ' pass whatever their state is. A pedido passes only while its state label reads
        ' "Inicial".
        If Me.lest.Text <> "Inicial" And Me.ltipo.Text = "PEDIDO (X)" Then
            MsgBox("No se puede cambiar la fecha de caducidad " & vbCrLf & vbCrLf & "Solamente los Pedidos en estado Inicial pueden cambiar la fecha de caducidad", 16 + 0, vsistema_nombre)
            Exit Sub
        End If

        ' The old value is kept so it can be put back if the dialog returns an unacceptable date.
        vFechaOriginal = CDate(Me.vFactFechaCaduca)


        Dim tmp As New Ventas_GESTION_FECHA_REMITO

        tmp.unaFechaOrig = CDate(Me.vFactFechaCaduca)

        tmp.tcad.Value = CDate(Me.vFactFechaCaduca)
        tmp.ShowDialog()

        ' The field takes the dialog's value before validation, so the rejection branch below must
        ' restore it.
        Me.vFactFechaCaduca = tmp.RetornoFechaRemito

        ' A returned value not after `Now` is discarded and nothing is written. If the dialog
        ' returns a bare date, it converts to midnight, so today's date is also rejected.
        If CDate(Me.vFactFechaCaduca) <= Now Then
            Me.vFactFechaCaduca = CStr(vFechaOriginal)
            tmp.Dispose()
            Exit Sub
        End If


        ' Persistence runs only after validation, and the screen refresh comes after the dialog is
        ' disposed.
        Me.GuardoCambioFechaCaducidad()


        tmp.Dispose()

        Me.MuestroMensajesPantalla()


    End Sub

    ''' <summary>
    ''' Writes the new expiry date and a `factura_hist` entry in one transaction, so both rows are
    ''' saved or neither is. The label and the event log are updated only after the commit succeeds.
    ''' </summary>
    Private Sub GuardoCambioFechaCaducidad()
        Dim cmd = New OdbcCommand()
        cmd.Connection = CONN

        Dim TRAN As OdbcTransaction
        TRAN = CONN.BeginTransaction
        Dim hist_accion As String

        Try

            cmd.Connection = CONN
            cmd.Transaction = TRAN

            ' The date is written as yyyy-MM-dd text built from `vFactFechaCaduca`, and `fact_id`
            ' is compared as quoted text.
            cmd.CommandText = "UPDATE factura set fecha_caduca = '" & Format(CDate(Me.vFactFechaCaduca), "yyyy-MM-dd") & "' where fact_id='" & Me.vVenta_id & "'"
            cmd.ExecuteNonQuery()


            hist_accion = "Cambio de Fecha de Caducidad a " & Me.vFactFechaCaduca

            ' ODBC binds "?" placeholders by position, not by parameter name. The four parameters
            ' must therefore be added in the same order as the column list.
            cmd.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                " VALUES(?, ?, ?, ?)"
            cmd.Parameters.Add(New OdbcParameter("fact_id", CStr(Me.vVenta_id)))
            cmd.Parameters.Add(New OdbcParameter("hst_user", vclass_login.NombreUsuario))
            cmd.Parameters.Add(New OdbcParameter("hst_accion", hist_accion))
            cmd.Parameters.Add(New OdbcParameter("ent_id", vclass_login.ent_id))
            cmd.ExecuteNonQuery()
            ' The commit comes before any UI change, so the caduca label never shows a date the
            ' database rejected.
            TRAN.Commit()

            '------------------------------------------------------------------------------------------------------------
            Me.lcaduca.Text = "Caduca " & Me.vFactFechaCaduca.ToString

            Call CargoEventoLog("Cambio de Fecha Caducidad", "Venta Nro:" & Me.vVenta_id.ToString & " | Fecha Nueva: " & Me.vFactFechaCaduca)

        Catch ex As Exception
            ' On any exception the user sees the message and the transaction is rolled back. A
            ' failure of the rollback itself is swallowed so the error dialog stays the only
            ' outcome.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, 16 + 0, "ATENCION")
            Try
                TRAN.Rollback()
            Catch
            End Try
        End Try

    End Sub

    Private Sub ComprobarStockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComprobarStockToolStripMenuItem.Click
        'Si falta stock muestro los productos
        ControloStock()
    End Sub
    ''' <summary>
    ''' Marks each grid row salmon when the product's stock is below the quantity this sale's
    ''' delivery note needs, and white otherwise. Column 0 of each row holds the product id. For
    ''' example, stock 3 against a needed quantity of 5 turns the row salmon.
    ''' </summary>
    Private Sub ControloStock()

        Dim valP As Integer = 0
        Dim cantidadPr As Double = 0
        For ca = 0 To Me.grilla.Rows.Count - 1
            valP = Stock_Producto(Me.grilla.Item(0, ca).Value, 0)
            cantidadPr = Stock_Producto_en_Remito(vVenta_id, Me.grilla.Item(0, ca).Value)
            If valP < cantidadPr Then
                Me.grilla.Rows(ca).DefaultCellStyle.BackColor = Color.Salmon
            Else
                Me.grilla.Rows(ca).DefaultCellStyle.BackColor = Color.White
            End If
        Next

    End Sub
    ''' <summary>
    ''' Colors the rows like `ControloStock` and also reports whether every row has enough stock. It
    ''' returns True for an empty grid. It keeps looping after the first shortage so that every
    ''' short row is colored.
    ''' </summary>
    Private Function ControloStock_fn() As Boolean

        Dim valP As Integer = 0
        Dim cantidadPr As Double = 0
        ControloStock_fn = True
        For ca = 0 To Me.grilla.Rows.Count - 1
            valP = Stock_Producto(Me.grilla.Item(0, ca).Value, 0)
            cantidadPr = Stock_Producto_en_Remito(Me.vVenta_id, Me.grilla.Item(0, ca).Value)
            If valP < cantidadPr Then
                Me.grilla.Rows(ca).DefaultCellStyle.BackColor = Color.Salmon
                ControloStock_fn = False
            Else
                Me.grilla.Rows(ca).DefaultCellStyle.BackColor = Color.White
            End If
        Next

    End Function
    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If Me.grilla.RowCount = 0 Then Exit Sub
        Me.AbroProducto()
    End Sub

    ''' <summary>
    ''' Opens the product form without blocking and loads the product from column 0 of the current
    ''' row. The form is shown first and then filled through `RecuperoDatosProducto` with the
    ''' login's `VPS_ID`.
    ''' </summary>
    Private Sub AbroProducto()

        If Me.grilla.Rows.Count = 0 Then Exit Sub

        Dim tmp As New Productos_ABM
        tmp.Show()
        tmp.RecuperoDatosProducto(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        tmp.Focus()

    End Sub
    ''' <summary>
    ''' Exports the delivery note to PDF without prices. It refuses when no sale is selected, when
    ''' the sale is a grouping ("Agrupado") and when it is a quote.
    ''' </summary>
    Private Sub RemitoPDFsinPreciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemitoPDFsinPreciosToolStripMenuItem.Click
        If Me.vVenta_id = 0 Then
            MsgBox("No es posible exportar a PDF. " & vbCrLf & vbCrLf & "Seleccione una venta", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede exportar un Remito de un Presupuesto", 16 + 0, vsistema_nombre)
            Exit Sub
        End If

        Dim ruta As String
        ruta = RutaDeArhivo("PDF")
        ' An empty path from the file dialog helper means the user gave no destination, so nothing
        ' is exported.
        If ruta = "" Then Exit Sub

        ' The last argument is 1 from the with-prices print item and 0 from the without-prices
        ' items.
        ImpresionREMITO_v2(Me.vVenta_id, "PDF", ruta, 0)


    End Sub
    Private Sub ImprimirRemitoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirRemito_con_precios.Click
        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir. " & vbCrLf & vbCrLf & "Seleccione una venta", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede imprimir un Remito de un Presupuesto", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        ' With the "Ticket Comandera 80mm" delivery-note format configured, the sale is reloaded
        ' into a `VENTAS_Class` and printed as a full ticket from the grid. In that case the
        ' with/without-prices choice has no effect.
        If inicioCentral.rem_format = "Ticket Comandera 80mm" Then
            Dim unaVENTA As New VENTAS_Class(0)
            Call unaVENTA.buscarUnaVenta(Me.vVenta_id)
            Call Imprimir_TICKET_COMANDERA("Todo", grilla, unaVENTA)
            Exit Sub
        End If
        ImpresionREMITO_v2(Me.vVenta_id, "Imp", "", 1)
    End Sub
    Private Sub ImprimirRemito_sinPrecios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImprimirRemito_sinPrecios.Click

        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir. " & vbCrLf & vbCrLf & "Seleccione una venta", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede imprimir un Remito de un Presupuesto", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        ' Same ticket branch as the with-prices print item, so both menu items print the same
        ' ticket under this format.
        If inicioCentral.rem_format = "Ticket Comandera 80mm" Then
            Dim unaVENTA As New VENTAS_Class(0)
            Call unaVENTA.buscarUnaVenta(Me.vVenta_id)
            Call Imprimir_TICKET_COMANDERA("Todo", grilla, unaVENTA)
            Exit Sub
        End If
        ImpresionREMITO_v2(Me.vVenta_id, "Imp", "", 0)

    End Sub
    Private Sub ImprimirRemitoConImagenesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirRemitoConImagenesToolStripMenuItem.Click

        Dim ruta As String = ""

        If Me.vVenta_id = 0 Then
            MsgBox("No es posible exportar a PDF. " & vbCrLf & vbCrLf & "Seleccione una venta", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede imprimir un Remito de un Presupuesto", 16 + 0, vsistema_nombre)
            Exit Sub
        End If

        ' Runs with an empty path and "Imp" mode, passing the customer name through to the
        ' image-based delivery-note routine.
        ImpresionRemito_CON_IMAGEN(Me.vVenta_id, "Imp", Me.vClien_name, ruta)

    End Sub

    Private Sub IimprimirEntregaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IimprimirEntregaToolStripMenuItem.Click

        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir. " & vbCrLf & vbCrLf & "Seleccione una venta", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede imprimir una Entrega de un Presupuesto", 16 + 0, vsistema_nombre)
            Exit Sub
        End If

        ' Prints the delivery printout through the no-price delivery-note routine, with empty
        ' extra arguments.
        ImpresionRemito_sin_precio(Me.vVenta_id, "Imp", "", "")

    End Sub

    ''' <summary>
    ''' Exports the electronic invoice to PDF. The routine and letter are chosen from the type
    ''' label.
    ''' </summary>
    Private Sub menu_PDF_FE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_PDF_FE.Click
        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir. " & vbCrLf & vbCrLf & "Seleccione una venta", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", 16 + 0, vsistema_nombre)
            Exit Sub
        End If

        Dim ruta As String
        ruta = RutaDeArhivo("PDF")
        ' The path is asked for before the type is checked. With a type label other than FACTURA
        ' A, B or C, nothing is exported after the path is chosen.
        If ruta = "" Then Exit Sub

        If Me.ltipo.Text = "FACTURA B" Then
            ImpresionFacturaElectronicaB(Me.vVenta_id, "PDF", ruta, "B")
        ElseIf Me.ltipo.Text = "FACTURA A" Then
            ImpresionFacturaElectronicaA(Me.vVenta_id, "PDF", ruta, "A")
        ElseIf Me.ltipo.Text = "FACTURA C" Then
            ImpresionFacturaElectronicaC(Me.vVenta_id, "PDF", ruta, "C")
        End If
    End Sub

    ''' <summary>
    ''' Prints the electronic invoice chosen by the type label alone. No selection or state check
    ''' runs here, and any other label prints nothing.
    ''' </summary>
    Private Sub menu_IMP_FE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimoFE.Click
        If Me.ltipo.Text = "FACTURA B" Then
            ImpresionFacturaElectronicaB(Me.vVenta_id, "imp", "", "B")
        ElseIf Me.ltipo.Text = "FACTURA A" Then
            ImpresionFacturaElectronicaA(Me.vVenta_id, "imp", "", "A")
        ElseIf Me.ltipo.Text = "FACTURA C" Then
            ImpresionFacturaElectronicaC(Me.vVenta_id, "imp", "", "C")
        End If
    End Sub

    ''' <summary>
    ''' Credit notes are chosen by the subtype label, not the type label. The "NOTA CREDITO A", "B"
    ''' and "C" labels map to their matching routine and letter.
    ''' </summary>
    Private Sub MenuFacturaENC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFacturaENC.Click
        If Me.lsubtipo.Text = "NOTA CREDITO A" Then
            ImpresionFacturaElectronica_NCA(Me.vVenta_id, "imp", "", "A")
        ElseIf Me.lsubtipo.Text = "NOTA CREDITO B" Then
            ImpresionFacturaElectronica_NCB(Me.vVenta_id, "imp", "", "B")
        ElseIf Me.lsubtipo.Text = "NOTA CREDITO C" Then
            ImpresionFacturaElectronica_NCC(Me.vVenta_id, "imp", "", "C")
        End If
    End Sub
    ''' <summary>
    ''' PDF version of the credit-note print. The path is requested first, and an empty path
    ''' cancels.
    ''' </summary>
    Private Sub FacturaElectronicaNCToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menu_PDF_FE_NC.Click
        Dim ruta As String = ""

        ruta = RutaDeArhivo("PDF")
        If ruta = "" Then Exit Sub

        If Me.lsubtipo.Text = "NOTA CREDITO A" Then
            ImpresionFacturaElectronica_NCA(Me.vVenta_id, "PDF", ruta, "A")
        ElseIf Me.lsubtipo.Text = "NOTA CREDITO B" Then
            ImpresionFacturaElectronica_NCB(Me.vVenta_id, "PDF", ruta, "B")
        ElseIf Me.lsubtipo.Text = "NOTA CREDITO C" Then
            ImpresionFacturaElectronica_NCC(Me.vVenta_id, "PDF", ruta, "C")
        End If
    End Sub
    Private Sub CambioDeCuitAlClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambioDeCuitAlClienteToolStripMenuItem.Click
        ModificoDatosClientes()
    End Sub

    ''' <summary>
    ''' Edits the invoice's customer data in a modal dialog. A customer id of 0 stands for a final
    ''' consumer and is refused. The form's customer fields change only when the dialog reports it
    ''' saved (`vGuarde`). Only the mail and business-name labels are refreshed here.
    ''' </summary>
    Private Sub ModificoDatosClientes()
        If vCliente_id = 0 Then
            MsgBox("No se puede modificar datos del cliente de un Remito a Consumidor Final" & vbCrLf & vbCrLf & "No hay ningun cliente seleccionado.", 16, vsistema_nombre)
            Exit Sub
        End If

        Dim TMP As Ventas_DATOS_CLIENTE
        TMP = New Ventas_DATOS_CLIENTE

        TMP.vFact_ID = Me.vVenta_id
        TMP.ClienteID = CStr(vCliente_id)
        TMP.Nombre_y_Apellido = Me.vClien_name
        TMP.Direccion = Me.vClien_Direccion
        TMP.TipoIVA = Me.vClien_IVA
        TMP.Cuit = Me.vClien_CUIT
        TMP.DocumentoTipo = Me.vClien_DocTIPO
        TMP.Mail = Me.vClienteMail
        ' The dialog also gets the invoice type text, alongside the sale id and current customer
        ' fields.
        TMP.vTipoFactura = ltipo.Text

        TMP.ShowDialog()

        If TMP.vGuarde Then
            Me.vClien_Direccion = TMP.Direccion
            Me.vClien_IVA = TMP.TipoIVA
            Me.vClien_CUIT = TMP.Cuit
            Me.vClien_DocTIPO = TMP.DocumentoTipo

            Me.vClienteMail = TMP.Mail
            vClien_name = TMP.Nombre_y_Apellido
            Me.lclie_mail.Text = "Mail: " & Me.vClienteMail
            Me.lraz.Text = "Razon Social: " & TMP.Nombre_y_Apellido
        End If

        TMP.Dispose()

    End Sub

    ''' <summary>
    ''' Prints the quote for the selected sale. Only the no-selection and "Agrupado" cases are
    ''' refused.
    ''' </summary>
    Private Sub menuPresupIMP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPresupIMP.Click
        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir el presupuesto. " & vbCrLf & vbCrLf & "Seleccione un remito", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", 16 + 0, vsistema_nombre)
            Exit Sub
        End If

        ImpresionPresupuesto(Me.vVenta_id, "Imp", "", "")

    End Sub
    Private Sub CambioDeFechaAlRemitoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCambioFechaRemito.Click
        CambiarFechaRemito()
    End Sub

    ''' <summary>
    ''' Changes the delivery-note date through the same date dialog used for expiry. FACTURA A and
    ''' FACTURA B types are refused. Cancelling the dialog leaves the database untouched.
    ''' </summary>
    Private Sub CambiarFechaRemito()

        If Me.vVenta_id = 0 Then
            MsgBox("No se puede cambiar la fecha del Remito " & vbCrLf & vbCrLf & "Seleccione una venta", 16 + 0, vsistema_nombre)
            Exit Sub
        End If

        If Me.ltipo.Text = "FACTURA A" Then
            MsgBox("Remito Facturado" & vbCrLf & vbCrLf & "No se puede modificar la fecha de un Remito ya facturado", 16 + 0, vsistema_nombre)
            Exit Sub
        End If

        If Me.ltipo.Text = "FACTURA B" Then
            MsgBox("Remito Facturado" & vbCrLf & vbCrLf & "No se puede modificar la fecha de un Remito ya facturado", 16 + 0, vsistema_nombre)
            Exit Sub
        End If


        Dim vFechaNuevaRemito As Date

        vFechaNuevaRemito = Now

        Dim tmp As New Ventas_GESTION_FECHA_REMITO
        tmp.unaFechaOrig = Me.vFecha
        tmp.tcad.Value = Me.vFecha
        tmp.ShowDialog()
        ' The returned value is converted before the cancel flag is checked. The check after it
        ' decides whether anything is saved.
        vFechaNuevaRemito = CDate(tmp.RetornoFechaRemito)
        If tmp.vCancelo Then
            tmp.Dispose()
            Exit Sub
        End If

        GuardoCambioFechaREMITO(vFechaNuevaRemito)
        tmp.Dispose()
        Me.MuestroMensajesPantalla()

    End Sub

    ''' <summary>
    ''' Saves the new delivery-note date and a history row in one transaction. The form's date field
    ''' and label change only after the commit.
    ''' </summary>
    Private Sub GuardoCambioFechaREMITO(ByVal unaFechaRemito As Date)
        Dim cmd = New OdbcCommand()
        cmd.Connection = CONN

        Dim TRAN As OdbcTransaction
        TRAN = CONN.BeginTransaction
        Dim hist_accion As String

        Try

            cmd.Connection = CONN
            cmd.Transaction = TRAN

            cmd.CommandText = "UPDATE factura set fact_fecha = '" & Format(unaFechaRemito, "yyyy-MM-dd") & "' where fact_id='" & Me.vVenta_id & "'"
            cmd.ExecuteNonQuery()

            ' The history text uses `vFecha` before it is overwritten below, so it records the old
            ' date as dd/MM/yyyy next to the new one. Updating `vFecha` earlier would log the new
            ' date twice.
            hist_accion = "Cambio de Fecha de REMITO de  " & Format(Me.vFecha, "dd/MM/yyyy").ToString & " a " & unaFechaRemito

            cmd.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                " VALUES(?, ?, ?, ?)"
            cmd.Parameters.Add(New OdbcParameter("fact_id", CStr(Me.vVenta_id)))
            cmd.Parameters.Add(New OdbcParameter("hst_user", vclass_login.NombreUsuario))
            cmd.Parameters.Add(New OdbcParameter("hst_accion", hist_accion))
            cmd.Parameters.Add(New OdbcParameter("ent_id", vclass_login.ent_id))
            cmd.ExecuteNonQuery()
            TRAN.Commit()

            ' Reformatting to dd/MM/yyyy and converting back drops the time part. For example, a
            ' chosen value of 14:30 on a day is kept as that day at midnight.
            Me.vFecha = CDate(Format(unaFechaRemito, "dd/MM/yyyy"))
            Me.lfec.Text = "Fecha: " & Format(unaFechaRemito, "dd/MM/yyyy")

            Call CargoEventoLog("Cambio de Fecha del REMITO", "Venta Nro:" & Me.vVenta_id.ToString & " | Fecha Nueva: " & unaFechaRemito)

        Catch ex As Exception
            ' Same error handling as the expiry save. The rollback is attempted, and a failure
            ' inside it is ignored.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, 16 + 0, "ATENCION")
            Try
                TRAN.Rollback()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Exports the quote to PDF. It takes the same guards as printing, plus the user's destination
    ''' path, and passes the customer name.
    ''' </summary>
    Private Sub PresupuestoPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresupuestoPDFToolStripMenuItem.Click
        If Me.vVenta_id = 0 Then
            MsgBox("No es posible imprimir el presupuesto. " & vbCrLf & vbCrLf & "Seleccione un remito", 16 + 0, vsistema_nombre)
            Exit Sub
        End If
        If Me.lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & "Seleccione un Remito válido", 16 + 0, vsistema_nombre)
            Exit Sub
        End If


        Dim ruta As String = ""
        ruta = RutaDeArhivo("PDF")
        If ruta = "" Then Exit Sub

        ImpresionPresupuesto(Me.vVenta_id, "PDF", Me.vClien_name, ruta)
    End Sub

    ''' <summary>
    ''' Moves to the next sale number for the search type in `tipobus`, but only when the number box
    ''' holds a numeric value. `vVenta_id` is set before the lookup and reset to 0 if no sale is
    ''' found, so the other actions treat the form as having no selection.
    ''' </summary>
    Private Sub bDER_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bDER.Click
        If IsNumeric(Me.tnro.Text) Then
            Me.tnro.Text = CStr(Recupero_NUMERO_SIGUIENTE(CDbl(Me.tnro.Text), Me.tipobus.Text))
            Me.vVenta_id = CDbl(Me.tnro.Text)
            If Not Me.BuscoNroVenta(CDbl(Me.tnro.Text)) Then
                Me.vVenta_id = 0
                MsgBox("No existe el remito superior.", 16 + 0, vsistema_nombre)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the right-arrow button, stepping to the previous number. A failed lookup likewise
    ''' clears `vVenta_id`.
    ''' </summary>
    Private Sub bIZQ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bIZQ.Click
        If IsNumeric(Me.tnro.Text) Then
            Me.tnro.Text = CStr(Recupero_NUMERO_ANTERIOR(CDbl(Me.tnro.Text), Me.tipobus.Text))
            Me.vVenta_id = CDbl(Me.tnro.Text)
            If Not Me.BuscoNroVenta(CDbl(Me.tnro.Text)) Then
                Me.vVenta_id = 0
                MsgBox("No existe el remito inferior", 16 + 0, vsistema_nombre)
            End If
        End If

    End Sub

    Private Sub bGenerarPagoCtaCteCliente_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bGenerarPagoCtaCteCliente.Click
        GenerarPagoCuentaCorriente()
    End Sub

    ''' <summary>
    ''' Retorna la deuda del remito actual. 
    ''' </summary>
    ''' <returns>Deuda actual</returns>
    Private Function Deuda_Remito_Actual() As Double

        ' The query subtracts what the database function `f_pagos_cliente` reports as paid for
        ' this customer and sale from the sale total. The result is then multiplied by -1. For
        ' example, a total of 1000 with 400 paid gives 600 from the query, and the function
        ' returns -600.
        Dim cmd = New OdbcCommand("SELECT (fact_total - f_pagos_cliente(clie_id,f.fact_id)) as Deuda FROM factura f INNER JOIN factura_cliente fc ON f.fact_id=fc.fact_id WHERE f.fact_id='" & vVenta_id & "' ", CONN)
        Dim res As Double = cmd.ExecuteScalar * (-1)

        Return res

    End Function

End Class
