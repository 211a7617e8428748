' Handles follow-up changes to the selected sale on the sales management form: it changes the
' salesperson, customer and payment method, issues credit notes and exports the delivery note to
' PDF or Excel. Each save routine runs an UPDATE and an INSERT into factura_hist inside one
' transaction on the shared CONN. The form fields and labels are refreshed only after that
' transaction commits. The customer and payment changes first collect the new value from a modal
' dialog, and the payment change ends with MuestroMensajesPantalla, which rebuilds the status
' labels and menu visibility from those fields.
Imports System.Data.Odbc

Partial Public Class Ventas_GESTION
    Inherits System.Windows.Forms.Form

#Region "Declaracion de Variables"

#End Region

#Region " Cambiar Cliente "

    ''' <summary>
    ''' Stores a new salesperson on the current sale and sets comision_vendedor to 'SI' in the same
    ''' statement. An empty name returns before any database work. The factura update and the
    ''' history row are committed or rolled back together, so neither can exist without the other.
    ''' </summary>
    Private Sub GuardoCambioVendedor(ByVal unNuevoVendedor As String)

        Dim comm1 As New OdbcCommand
        Dim NuevoEstado As String

        'Controlo el Ingresos de Datos
        If unNuevoVendedor = "" Then Exit Sub

        ' The connection is set again inside the Try, so this assignment only matters if code is
        ' added between here and the transaction.
        comm1.Connection = CONN

        'GUARDO EL NUEVO ESTADO 
        Dim MITRANS As OdbcTransaction = CONN.BeginTransaction

        Try
            comm1.Connection = CONN
            comm1.Transaction = MITRANS

            ' ODBC binds "?" placeholders by position, not by the names given to OdbcParameter, so
            ' the Add calls must stay in the same order as the placeholders. Here that is the
            ' salesperson first and the sale id second.
            comm1.CommandText = "UPDATE factura set fact_vendedor = ?, comision_vendedor = 'SI' where fact_id=?"
            comm1.Parameters.Clear()
            comm1.Parameters.Add(New OdbcParameter("@fact_vendedor", If(unNuevoVendedor, "")))
            comm1.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))
            comm1.ExecuteNonQuery()

            ' The history text is "Cambio de Vendedor a " plus the name, so a change to a
            ' salesperson named "Gomez" is recorded as "Cambio de Vendedor a Gomez".
            NuevoEstado = "Cambio de Vendedor a " & unNuevoVendedor
            comm1.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                                " VALUES(?, ?, ?, " & vclass_login.ent_id & ")"
            comm1.Parameters.Clear()
            comm1.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))
            comm1.Parameters.Add(New OdbcParameter("@hst_user", If(vclass_login.NombreUsuario, "")))
            comm1.Parameters.Add(New OdbcParameter("@hst_accion", NuevoEstado))
            comm1.ExecuteNonQuery()

            ' Until this commit, neither the updated factura row nor the history row is visible. A
            ' failure in either statement jumps to the Catch, which rolls both back.
            MITRANS.Commit()

            ' The label and the event log are updated only after the commit, so after an error the
            ' screen still shows the old salesperson.
            lvend.Text = "Vendedor: " & unNuevoVendedor

            'GUARDO EL EVENTO EN EL LOG
            CargoEventoLog("Cambio de Vendedor", "Venta Nro:" & vVenta_id.ToString & " | Estado: " & unNuevoVendedor)

        Catch ex As Exception

            MsgBox("Se produjo el siguiente error: " & vbCrLf _
                    & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")

            ' The rollback is wrapped in its own Try, so a failure while rolling back is swallowed
            ' and the user sees only the first error message.
            Try
                MITRANS.Rollback()
            Catch ex2 As Exception

            End Try

        End Try

    End Sub


#End Region

    ''' <summary>
    ''' The button and the SubMenu_Cambiar_Cliente menu item both run the same routine.
    ''' </summary>
    Private Sub bCambiarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCambiarCliente.Click
        CambiarCliente()
    End Sub

    ''' <summary>
    ''' Checks that a sale is selected and that the sale is not a printed type A or B invoice. It
    ''' then lets the user pick a customer and saves the choice. A FACTURA A or B counts as printed
    ''' when lfac holds any text, and this check does not look at other document types.
    ''' </summary>
    Private Sub CambiarCliente()

        If vVenta_id = 0 Then
            MsgBox("No se puede cambiar el cliente " & vbCrLf & vbCrLf & _
                   "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If (ltipo.Text = "FACTURA A" Or ltipo.Text = "FACTURA B") And Not lfac.Text = "" Then
            MsgBox("No se puede cambiar el cliente" & vbCrLf & vbCrLf & _
                   "La factura ya fue impresa y la venta esta cerrada", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        'Muestro el formulario y SI presiono cancelar => NO CONTINUO
        Dim x As New Clientes_BUS
        Dim nuevoCliente As Clientes_CLASS

        x.vedicion_cliente = False

        ' ShowDialog blocks until the search form closes. The customer object is built from
        ' RetornoProducto even when nothing was picked, but it is saved only when vseleccion
        ' reports a selection.
        x.ShowDialog()
        nuevoCliente = New Clientes_CLASS(x.RetornoProducto)

        x.Dispose()

        'SI PRESIONO ENTER EN UN cliente ENTONCES SELECCIONO EL cliente 
        If Not x.vseleccion Then
            Exit Sub
        End If

        'GUARDO EL CAMBIO DE cliente EN LA FACTURA
        GuardoCambioCliente(nuevoCliente)

    End Sub

    ''' <summary>
    ''' Asks for a password before anything is written. It then copies the chosen customer's data
    ''' into the sale's factura_cliente row, adds a history row and, for credit-account sales, moves
    ''' the cuenta_corriente entry to the new customer. All writes share one transaction.
    ''' </summary>
    Private Sub GuardoCambioCliente(ByVal unCliente As Clientes_CLASS)

        Dim comm1 As New OdbcCommand
        Dim MITRANS As OdbcTransaction
        Dim NuevoEstado As String
        Dim vUsuario As String = ""

        ' Verifico ingresos de datos
        Dim passform As New Password_CONF_USER
        ' A failed confirmation disposes the password form and exits before a transaction is
        ' opened, so no database state changes.
        passform.ShowDialog()
        If Not passform.ConfirmacionCorrecta Then
            passform.Dispose()
            ' The user returned here is the one who confirmed the password. It goes to the event
            ' log below, while factura_hist still records vclass_login.NombreUsuario.
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Recupero el usuario 
        vUsuario = passform.RecuperoUsuario
        'Libero memoria
        passform.Dispose()

        comm1.Connection = CONN
        MITRANS = CONN.BeginTransaction

        Try
            comm1.Connection = CONN
            comm1.Transaction = MITRANS

            ' The sale keeps its own copy of the customer's name, address, phone, locality, VAT
            ' condition, CUIT and document type, so every one of these columns is overwritten, not
            ' just clie_id. Any customer property that is Nothing is stored as an empty string.
            comm1.CommandText = "Update factura_cliente set clie_id = ?, clie_nomyape=?, clie_direccion=?, " & _
                                "clie_telefono=?,clie_localidad=?,clie_iva=?,clie_cuit=?, " & _
                                "clie_tipo_doc=? WHERE fact_id= ? "
            comm1.Parameters.Clear()
            comm1.Parameters.Add(New OdbcParameter("@clie_id", If(unCliente.codigo_cliente, "")))
            comm1.Parameters.Add(New OdbcParameter("@clie_nomyape", If(unCliente.nombre_cliente, "")))
            comm1.Parameters.Add(New OdbcParameter("@clie_direccion", If(unCliente.direccion_cliente, "")))
            comm1.Parameters.Add(New OdbcParameter("@clie_telefono", If(unCliente.telefono_cliente, "")))
            comm1.Parameters.Add(New OdbcParameter("@clie_localidad", If(unCliente.direccion_localidad, "")))
            comm1.Parameters.Add(New OdbcParameter("@clie_iva", If(unCliente.cliente_iva, "")))
            comm1.Parameters.Add(New OdbcParameter("@clie_cuit", If(unCliente.cliente_cuit, "")))
            comm1.Parameters.Add(New OdbcParameter("@clie_tipo_doc", If(unCliente.cliente_tipo_doc, "")))
            comm1.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))
            comm1.ExecuteNonQuery()

            NuevoEstado = "Cambio de Cliente a " & unCliente.nombre_cliente
            comm1.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                                " VALUES(?, ?, ?, " & vclass_login.ent_id & ")"
            comm1.Parameters.Clear()
            comm1.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))
            comm1.Parameters.Add(New OdbcParameter("@hst_user", If(vclass_login.NombreUsuario, "")))
            comm1.Parameters.Add(New OdbcParameter("@hst_accion", NuevoEstado))
            comm1.ExecuteNonQuery()

            ' Only sales whose payment method is exactly "CUENTA CORRIENTE" have their account row
            ' repointed. For any other method, cuenta_corriente is left untouched.
            If vFormaPago = "CUENTA CORRIENTE" Then
                comm1.CommandText = "Update cuenta_corriente set cliente_id = ? WHERE fact_id= ? "
                comm1.Parameters.Clear()
                comm1.Parameters.Add(New OdbcParameter("@cliente_id", If(unCliente.codigo_cliente, "")))
                comm1.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))
                comm1.ExecuteNonQuery()
            End If

            ' The customer fields below take the new values only after this commit runs.
            MITRANS.Commit()

            'Actualizo las variables! para el cliente
            vCliente_id = unCliente.codigo_cliente
            ' These form fields feed later actions, for example vClien_name is passed to the
            ' export routines. They are therefore set from the same object that was written to the
            ' database.
            vClien_IVA = unCliente.cliente_iva
            vClien_Direccion = unCliente.direccion_cliente
            vClien_CUIT = unCliente.cliente_cuit
            vClien_name = unCliente.nombre_cliente

            lraz.Text = "Razon Social: " & unCliente.nombre_cliente

            'Grabo cambios en el log
            Dim vMemo As String = "Cambio de Cliente en Factura"
            ' The log entry combines the sale number, the new customer name and the current
            ' payment method. For example, sale 42 with customer "Perez" and "CONTADO" gives
            ' "Venta Nro:42 | Cliente: Perez | FormaPago: CONTADO".
            CargoEventoLogQuery_c_Usuario(vMemo, "Venta Nro:" & vVenta_id.ToString & " | " & _
                                         "Cliente: " & unCliente.nombre_cliente & " | FormaPago: " & vFormaPago, "", vUsuario)

        Catch ex As Exception

            MsgBox("Se produjo el siguiente error: " & vbCrLf _
                    & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")

            Try
                MITRANS.Rollback()
            Catch ex2 As Exception


            End Try

        End Try

    End Sub

#Region "Cambio forma de pago"

    ''' <summary>
    ''' The button and the SubMenu_Cambiar_Forma_Pago menu item both run the same routine.
    ''' </summary>
    Private Sub bcambioFPAGO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcambioFPAGO.Click
        CambiarForma_PAGO()
    End Sub

    ''' <summary>
    ''' Opens the payment dialog preloaded with the sale's current four payment values. It saves
    ''' only when at least one value came back different. Budgets (PRESUPUESTO) and cases with no
    ''' selected sale are rejected before the dialog is created.
    ''' </summary>
    Private Sub CambiarForma_PAGO()

        If vVenta_id = 0 Then
            MsgBox("No se puede cambiar la forma de pago " & vbCrLf & vbCrLf & _
                   "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede cambiar la forma de pago a un presupuesto " & vbCrLf & vbCrLf & _
                   "No se puede cambiar un PRESUPUESTO", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Abro formulario posibilitando la carga de la forma de pago
        Dim oFPAgo As VENTAS_GESTION_FORMAPAGO_V2
        Dim nuevaFormaPago As String
        Dim nuevaFormaPagoDetalle As String
        Dim nuevaFormaPagoPostnet As String
        Dim nuevaFormaPagoTarjeta As String

        oFPAgo = New VENTAS_GESTION_FORMAPAGO_V2
        ' The combos are initialised first. The four current values are then assigned, and
        ' CARGO_VALORES_INICIALES applies them to the dialog's controls.
        oFPAgo.INCIALIZO_COMBOS()

        ' Cargo valores iniciales para mostrar si los hubiese
        oFPAgo.vFormaPago = vFormaPago
        oFPAgo.vFormaPagoDet = vFormaPagoDET
        oFPAgo.vTarjeta = vFormaPagoTAR
        oFPAgo.vPosnet = vFormaPagoPOSTNET
        oFPAgo.CARGO_VALORES_INICIALES()

        oFPAgo.ShowDialog()
        'Recupero la nueva forma de pago
        nuevaFormaPago = oFPAgo.Retorno_FormaPago
        nuevaFormaPagoDetalle = oFPAgo.Retorno_FormaPagoDetalle
        nuevaFormaPagoTarjeta = oFPAgo.Retorno_FormaPagoTarjeta
        nuevaFormaPagoPostnet = oFPAgo.Retorno_FormaPostnet

        ' The comparison uses all four values. For example, keeping the same payment method but
        ' choosing another card still saves, while returning all four unchanged writes nothing and
        ' adds no history row.
        If Not (nuevaFormaPago = vFormaPago) Or Not (nuevaFormaPagoDetalle = vFormaPagoDET) Or
            Not (nuevaFormaPagoTarjeta = vFormaPagoTAR) Or Not (nuevaFormaPagoPostnet = vFormaPagoPOSTNET) Then
            'HAY UN CAMBIO EN LA FORMA DE PAGO
            'Guardo los cambios en la Forma de pago
            GuardoCambioFPAGO(nuevaFormaPago, nuevaFormaPagoDetalle, nuevaFormaPagoTarjeta, nuevaFormaPagoPostnet)
        End If
        'Libero memoria
        oFPAgo.Dispose()

    End Sub

    ''' <summary>
    ''' The last three parameters have the same names as the form fields, so inside this method the
    ''' bare names refer to the new values. The fields themselves are reached only through Me.
    ''' </summary>
    Private Sub GuardoCambioFPAGO(unaFormaPago As String, vFormaPagoDET As String, vFormaPagoTAR As String, vFormaPagoPOSTNET As String)

        Dim comm1 As New OdbcCommand
        Dim NuevoEstado As String

        comm1.Connection = CONN

        'GUARDO EL NUEVO ESTADO 
        Dim MITRANS As OdbcTransaction = CONN.BeginTransaction

        Try
            comm1.Connection = CONN
            comm1.Transaction = MITRANS

            ' The four payment columns and the sale id are bound by position, in exactly this
            ' order.
            comm1.CommandText = "UPDATE factura set fact_fpago = ?, " &
                                "fact_fpago_det = ?, " &
                                "tarjeta = ?, " &
                                "postnet = ? " &
                                "where fact_id=?"
            comm1.Parameters.Clear()
            comm1.Parameters.Add(New OdbcParameter("@fact_fpago", If(unaFormaPago, "")))
            comm1.Parameters.Add(New OdbcParameter("@fact_fpago_det", If(vFormaPagoDET, "")))
            comm1.Parameters.Add(New OdbcParameter("@tarjeta", If(vFormaPagoTAR, "")))
            comm1.Parameters.Add(New OdbcParameter("@postnet", If(vFormaPagoPOSTNET, "")))
            comm1.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))

            comm1.ExecuteNonQuery()

            ' lpag still shows the old payment text at this point, so the history records both the
            ' previous and the new value. For example, the text could be "Cambio de <old lpag
            ' text> a TARJETA | 3 CUOTAS | VISA | P1", where the old text may span several lines
            ' as built by MuestroMensajesPantalla.
            NuevoEstado = "Cambio de " & lpag.Text & " a " & unaFormaPago & " | " & vFormaPagoDET & " | " & vFormaPagoTAR & " | " & vFormaPagoPOSTNET
            comm1.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                                " VALUES(?, ?, ?, " & vclass_login.ent_id & ")"
            comm1.Parameters.Clear()
            comm1.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))
            comm1.Parameters.Add(New OdbcParameter("@hst_user", If(vclass_login.NombreUsuario, "")))
            comm1.Parameters.Add(New OdbcParameter("@hst_accion", NuevoEstado))
            comm1.ExecuteNonQuery()

            MITRANS.Commit()

            ' Me. names the fields, which the parameters hide; they take the new values only now.
            vFormaPago = unaFormaPago
            Me.vFormaPagoDET = vFormaPagoDET
            Me.vFormaPagoPOSTNET = vFormaPagoPOSTNET
            Me.vFormaPagoTAR = vFormaPagoTAR

            ' MuestroMensajesPantalla, called after the log entry, rebuilds lpag from the updated
            ' fields. It also recalculates the account balance label, which depends on vFormaPago.
            lpag.Text = "Forma de Pago " & unaFormaPago

            'GUARDO EL EVENTO EN EL LOG
            CargoEventoLog("Cambio de Forma de Pago", "Venta Nro:" & vVenta_id.ToString & " | Forma de Pago: " & unaFormaPago)

            'Muestro Mensajes en pantalla cuando recupero
            MuestroMensajesPantalla()

        Catch ex As Exception

            MsgBox("Se produjo el siguiente error: " & vbCrLf _
                    & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")

            Try
                MITRANS.Rollback()
            Catch ex2 As Exception

            End Try

        End Try

    End Sub


#End Region

    ''' <summary>
    ''' A vCliente_id of 0 means no customer is loaded, so clicking the company-name label does
    ''' nothing.
    ''' </summary>
    Private Sub lraz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lraz.Click
        If vCliente_id = 0 Then Exit Sub

        AbroCliente()

    End Sub

    ''' <summary>
    ''' Opens the customer maintenance form without blocking this form, but only when
    ''' vPermisoCliente is set. The form is shown first, then filled with the current customer's
    ''' data, then brought to the front.
    ''' </summary>
    Private Sub AbroCliente()
        'SI NO ES EL USUARIO ADMINISTRADOR NO ABRO EL CLIENTE
        If vPermisoCliente = False Then Exit Sub

        Dim x As New Clientes_ABM
        x.Show()
        x.RecuperoDatosCLIENTE(vCliente_id)
        x.Focus()
    End Sub

    ''' <summary>
    ''' PDF export without images. This handler and the three below apply the same guards in the
    ''' same order: a sale must be selected, and grouped remitos (state "Agrupado") and budgets are
    ''' refused.
    ''' </summary>
    Private Sub SubMenuPDF_SIN_IMG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuPDF_SIN_IMG.Click
        If vVenta_id = 0 Then
            MsgBox("No es posible exportar a PDF. " & vbCrLf & vbCrLf & _
                   "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & _
                   "Seleccione un Remito válido", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede exportar un Remito de un Presupuesto", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        'Verifico antes que exista la ruta donde genero el archivo
        Dim vRuta As String
        ' RutaDeArhivo returns an empty string when no usable output path is available, and the
        ' export is skipped in that case.
        vRuta = RutaDeArhivo("PDF")
        If vRuta = "" Then Exit Sub

        ImpresionREMITO_v2(vVenta_id, "PDF", vRuta, 1)

    End Sub

    ''' <summary>
    ''' PDF export with images, which passes the customer name from vClien_name to the report
    ''' routine.
    ''' </summary>
    Private Sub SubMenuPDF_CON_IMG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuPDF_CON_IMG.Click
        If vVenta_id = 0 Then
            MsgBox("No es posible exportar a PDF. " & vbCrLf & vbCrLf & _
                   "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & _
                   "Seleccione un Remito válido", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede exportar un Remito de un Presupuesto", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        'Verifico antes que exista la ruta donde genero el archivo
        Dim vRuta As String
        vRuta = RutaDeArhivo("PDF")
        If vRuta = "" Then Exit Sub

        ImpresionRemito_CON_IMAGEN(vVenta_id, "PDF", vClien_name, vRuta)

    End Sub

    ''' <summary>
    ''' Excel export without images, which uses ImpresionRemito with the "XLS" format.
    ''' </summary>
    Private Sub SubMenuXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuXLS.Click
        If vVenta_id = 0 Then
            MsgBox("No es posible exportar a EXCEL. " & vbCrLf & vbCrLf & _
                   "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & _
                   "Seleccione un Remito válido", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede exportar un Remito de un Presupuesto", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        'Verifico antes que exista la ruta donde genero el archivo
        Dim vRuta As String
        vRuta = RutaDeArhivo("XLS")
        If vRuta = "" Then Exit Sub

        ImpresionRemito(vVenta_id, "XLS", vClien_name, vRuta)

    End Sub

    ''' <summary>
    ''' Excel export with images, which shares ImpresionRemito_CON_IMAGEN with the PDF variant and
    ''' differs only in the format argument.
    ''' </summary>
    Private Sub SubMenuXLS_CON_IMAGEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuXLS_CON_IMAGEN.Click
        If vVenta_id = 0 Then
            MsgBox("No es posible exportar a EXCEL. " & vbCrLf & vbCrLf & _
                   "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If lest.Text = "Agrupado" Then
            MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbCrLf & vbCrLf & _
                   "Seleccione un Remito válido", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede exportar un Remito de un Presupuesto", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        'Verifico antes que exista la ruta donde genero el archivo
        Dim vRuta As String
        vRuta = RutaDeArhivo("XLS")
        If vRuta = "" Then Exit Sub

        ImpresionRemito_CON_IMAGEN(vVenta_id, "XLS", vClien_name, vRuta)

    End Sub

    ''' <summary>
    ''' The remaining menu items route to the same routines used by the form's buttons, so a change
    ''' to a routine affects both entry points.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Nuevo()
    End Sub

    Private Sub SubMenu_Cambiar_Forma_Pago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenu_Cambiar_Forma_Pago.Click
        CambiarForma_PAGO()
    End Sub

    Private Sub SubMenu_Cambiar_Cliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenu_Cambiar_Cliente.Click
        CambiarCliente()
    End Sub

    Private Sub SubMenu_Cambiar_Vendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenu_Cambiar_Vendedor.Click
        CambiarVendedor()
    End Sub

    Private Sub SubMenu_Cambiar_Obs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenu_Cambiar_Obs.Click
        CambioObservaciones()
    End Sub

    Private Sub SubMenu_Cambiar_Estado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenu_Cambiar_Estado.Click
        CambioEstado()
    End Sub

    Private Sub SubMenu_Cambiar_Transportista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenu_Cambiar_Transportista.Click
        CambioTransportista()
    End Sub

    Private Sub GenerarNotaDeCreditoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GenerarNotaDeCreditoToolStripMenuItem.Click

        GeneroNotaCredito()

    End Sub
    ''' <summary>
    ''' Opens the credit-note form for the selected sale, pre-filled with the amount held in
    ''' vNotaCreditoMonto. After the form closes, it stores the form's GuardoNotaCredito value back
    ''' into that field. The note is printed only if the form's checkbox was ticked.
    ''' </summary>
    Private Sub GeneroNotaCredito()

        Dim ImprimoNotaCredito As Boolean

        If vVenta_id = 0 Then
            'ME ASEGURO Q HAY ALGUNA VENTA
            MsgBox("No se puede Generar una Nota de Credito. " & vbCrLf & vbCrLf & _
                   "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        'GENERAR NOTA DE CREDITO
        Dim x As New Ventas_NOTA_CREDITO

        ' The form needs the sale id before ShowDialog, because the credit note is built inside
        ' that modal form.
        x.unaVenta_id = vVenta_id

        'ENVIO EL MONTO A DEVOLVER
        x.tcant.Text = vNotaCreditoMonto
        x.ShowDialog()

        'Recupero si debo imprimir la Nota de Credito
        ImprimoNotaCredito = False
        ' The checkbox is read before Dispose, and its value decides the printing step at the end.
        ImprimoNotaCredito = x.CheckBox1.Checked
        x.Dispose()

        'GENERO LA NOTA DE CREDITO / PUEDE SER TOTAL O PARCIAL
        vNotaCreditoMonto = x.GuardoNotaCredito

        If ImprimoNotaCredito Then
            Imprimo_Nota_Credito_Remito()
        End If

    End Sub
    ''' <summary>
    ''' Builds a query on view_ventas_detalle filtered by the sale number and hands it to the report
    ''' form, which is then shown without blocking this one.
    ''' </summary>
    Private Sub Imprimo_Nota_Credito_Remito()

        Dim remito As String

        ' The sale id is compared as quoted text against the numero column.
        remito = "SELECT * from view_ventas_detalle where numero = '" & vVenta_id & "' "

        CrystalReport.AbroReporte_NOTA_CREDITO(remito)
        CrystalReport.Show()

    End Sub
    ''' <summary>
    ''' Recomputes every status label and the visibility of the invoice, credit-note and debit-note
    ''' menus from the current sale fields. The order matters because later steps overwrite earlier
    ''' ones: a credit note's CAE replaces the invoice CAE labels, and a debit note hides the
    ''' electronic-invoice menus at the end.
    ''' </summary>
    Private Sub MuestroMensajesPantalla()

        'Debo verificar Si tuvo devolucion de Stock o cambio de cliente
        l_mensajes.Text = ""
        lcaduca.Text = ""
        lnro.Text = "Nro Interno: " & "INT-" & RELLENAR_CEROS(vVenta_id, 10)

        'Muestro el talonario
        vFactTalonario = RECUPERO_NUMERACION_TALONARIO(vVenta_id)
        ' The talonario number is read from the database for each refresh and also stored in
        ' vFactTalonario.
        ltalonario.Text = ltipo.Text & ": " & vFactTalonario

        ' Cargo las formas de PAgo
        lpag.Text = vFormaPago & vbCrLf & vFormaPagoDET & vbCrLf & vFormaPagoTAR & " " & vFormaPagoPOSTNET

        ' The debit-note menus and ToolStripMenuItem1 start hidden, and only the CAE and
        ' document-type checks below turn them back on.
        ToolStripMenuItem1.Visible = False
        MenuFacturaNOTADEBITO.Visible = False
        menu_PDF_FE_NOTADEBITO.Visible = False

        '1) Verifico devoluciones de stock
        vDevStock = TUVO_DEVOLUCION_DE_STOCK(vVenta_id)
        ' The message is built up step by step. With stock returned, an edited remito and an
        ' optics prescription, the result is "EL STOCK HA SIDO DEVUELTO - REMITO EDITADO - PEDIDO
        ' CON RECETA". With only stock returned and a prescription, the trailing "-" gets a single
        ' space, giving "EL STOCK HA SIDO DEVUELTO - PEDIDO CON RECETA". With only a prescription,
        ' it is just "PEDIDO CON RECETA".
        If vDevStock = "SI" Then l_mensajes.Text = "EL STOCK HA SIDO DEVUELTO " & "-"

        '2) Verifico si la factura fue Editada
        If vFactEditada = "SI" Then l_mensajes.Text = l_mensajes.Text & " REMITO EDITADO"

        '3) Verifico si tiene Fecha de Caducidad
        If Not vFactFechaCaduca = "" And Not lest.Text = "Finalizado" Then
            ' An expiry date is shown only when one is set and the sale is not "Finalizado". CDate
            ' requires vFactFechaCaduca to be a parseable date, and the result is shown as
            ' day/month/year.
            lcaduca.Text = "Caduca " & Format(CDate(vFactFechaCaduca), "dd/MM/yyyy").ToString
        End If

        '4) Verifico si fue con recete de OPTICA
        If vFact_OPTICA = "SI" Then l_mensajes.Text = l_mensajes.Text & If(l_mensajes.Text = "", "", If(l_mensajes.Text.EndsWith("-"), " ", " - ")) & "PEDIDO CON RECETA"

        'Si tiene CAE Visualizo
        If Len(vCAE) > 3 Then
            ' A CAE longer than three characters counts as issued, which turns on the
            ' electronic-invoice print, PDF, mail and QR menus. A CAE of three characters or fewer
            ' hides them and clears the CAE labels.
            lCAE.Text = "CAE " & vCAE
            lCAE_vto.Text = "CAE Vto: " & vCAE_vto
            menu_PDF_FE.Visible = True
            menuImprimoFE.Visible = True
            ToolStripMenuItem1.Visible = True
            menuMail_FE.Visible = True
            menuGenerarQR.Visible = True
        Else
            lCAE.Text = ""
            lCAE_vto.Text = ""
            menuImprimoFE.Visible = False
            menu_PDF_FE.Visible = False
            ToolStripMenuItem1.Visible = False
            menuMail_FE.Visible = False
            menuGenerarQR.Visible = False
        End If

        'Envio Mail con el REMITO
        menuMAIL_REMITO.Visible = True
        ' The remito mail menu is hidden for budgets, and the electronic-invoice mail menu is
        ' hidden whenever no mail host is configured in inicioCentral.
        menuMAIL_PRESUP.Visible = True
        If ltipo.Text = "PRESUPUESTO" Then menuMAIL_REMITO.Visible = False
        'No se presenta el menu para enviar mail de FE
        If inicioCentral.vmail_host = "" Then
            menuMail_FE.Visible = False
        End If

        'PARA FACTURAS QUE FALTA FACTURAR MUESTRO "FACTURA NO EMITIDA"
        If (ltipo.Text = "FACTURA A" Or ltipo.Text = "FACTURA B" Or ltipo.Text = "FACTURA C") And vCAE = "" Then
            ' An A, B or C invoice with an empty CAE is labelled as not issued. This replaces the
            ' blank CAE label set above.
            lCAE.Text = " - FACTURA NO EMITIDA - "
        End If


        'VERIFICO SI TUVO NOTA DE CREDITO
        MenuFacturaENC.Visible = False
        menu_PDF_FE_NC.Visible = False
        menuMail_FE_NC.Visible = False

        ' lsubtipo shows whatever Tiene_Nota_Credito returns. Any non-empty value counts as having
        ' a credit note and enables the credit-note print option.
        lsubtipo.Text = Tiene_Nota_Credito(vVenta_id)
        If lsubtipo.Text <> "" Then
            'TIENE NOTA DE CREDITO
            imp_NotaCredito.Visible = True

        Else
            imp_NotaCredito.Visible = False
        End If

        Dim vCAE_NC As String
        ' When the credit note has its own CAE, that CAE and its expiry replace the invoice values
        ' in the CAE labels, and the credit-note PDF, print and mail menus are shown.
        vCAE_NC = Tiene_CAE_Nota_Credito(vVenta_id)
        'Si tiene CAE Visualizo
        If vCAE_NC <> "" Then
            lCAE.Text = "CAE " & vCAE_NC
            lCAE_vto.Text = "CAE Vto: " & Tiene_CAEVTO_Nota_Credito(vVenta_id)
            'muestro los menu
            MenuFacturaENC.Visible = True
            menu_PDF_FE_NC.Visible = True
            ToolStripMenuItem1.Visible = True
            menuMail_FE_NC.Visible = True
        End If

        ' verifico si el cliente tiene saldos pendientes en ctacte
        If vFormaPago = "CUENTA CORRIENTE" Then
            ' The remito balance is shown only for credit-account sales. For any other payment
            ' method the label is cleared.
            lsadoCtaCte.Text = "Saldo Remito $" & Deuda_Remito_Actual.ToString
        Else
            lsadoCtaCte.Text = ""
        End If

        'Si es NOTA DE DEBITO desactivo opciones
        If ltipo.Text = "NOTA DEBITO A" Or ltipo.Text = "NOTA DEBITO B" Or ltipo.Text = "NOTA DEBITO C" Then
            ' Debit notes of type A, B or C hide the invoice menus enabled earlier and show the
            ' debit-note menus instead. This block runs last, so it wins over the CAE checks.
            menu_PDF_FE.Visible = False
            menuImprimoFE.Visible = False
            ToolStripMenuItem1.Visible = False
            menuMail_FE.Visible = False
            menuGenerarQR.Visible = False
            MenuFacturaNOTADEBITO.Visible = True
            menu_PDF_FE_NOTADEBITO.Visible = True
        End If

    End Sub

#Region " Cambio de Fecha de Caducidad "

    ''' <summary>
    ''' Opens the expiry-date change for the current sale.
    ''' </summary>
    Private Sub CambiarFechaCaducidadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarFechaCaducidadToolStripMenuItem.Click
        CambioFechaCaducidad()
    End Sub

#End Region


End Class
