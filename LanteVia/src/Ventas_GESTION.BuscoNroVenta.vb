' Looks up one sale by the number and search type chosen in tipobus, fills the form's labels and
' its shared form-level fields from the first matching row of view_ventas_detalle, and can mark
' that sale deleted. BuscoNroVenta sets vVenta_id and vEdicion, and the print shortcut and delete
' menu both read them, so a sale must be loaded before either does anything. Load resets the
' labels, fills the search-type list according to the company's IVA condition, and enables or
' disables menus from the user's permission level. Deletion runs its database changes in one ODBC
' transaction on the shared CONN and reloads the form with Nuevo afterwards.
Imports System.Data.Odbc
Imports System.Math
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class Ventas_GESTION
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a row is found. Any runtime error jumps to errores, so the function
    ''' then returns the default False.
    ''' </summary>
    Private Function BuscoNroVenta(ByVal unNumero As Double) As Boolean

        On Error GoTo errores

        If Not IsNumeric(unNumero) Then
            MsgBox("Ingrese un Numero de " & (tipobus.Text), MsgBoxStyle.Critical, vsistema_nombre)
            Exit Function
        End If
        Dim sSQL As String = ""


        ' Each search type filters on its own column: numero for INT, fact_talonario for Remito
        ' and Presupuesto, fiscal_numero for the Factura types. All of them skip rows marked
        ' 'Eliminado' and restrict to the logged-in entity. A value not listed here leaves sSQL
        ' empty.
        Select Case tipobus.Text
            Case "INT"
                sSQL = "SELECT * from view_ventas_detalle where numero = ? and fact_estado <> 'Eliminado' AND ent_id = ? and fact_tipo not in ('ENTREGA SUCURSAL', 'ENTREGA','BAJA POR DEFECTO','ALQUILER') "
            Case "Remito"
                sSQL = "SELECT * from view_ventas_detalle where fact_talonario = ? and fact_estado <> 'Eliminado' AND ent_id = ?  AND   fact_tipo = 'PEDIDO (X) '"
            Case "Presupuesto"
                sSQL = "SELECT * from view_ventas_detalle where fact_talonario = ? and fact_estado <> 'Eliminado' AND ent_id = ?  AND   fact_tipo = 'PRESUPUESTO '"
            Case "Factura A"
                sSQL = "SELECT * from view_ventas_detalle where fiscal_numero = ? and fact_estado <> 'Eliminado' and fact_tipo = 'FACTURA A' AND ent_id = ? "
            Case "Factura B"
                sSQL = "SELECT * from view_ventas_detalle where fiscal_numero = ? and fact_estado <> 'Eliminado' and fact_tipo = 'FACTURA B'" & " AND ent_id = ? "
            Case "Factura C"
                sSQL = "SELECT * from view_ventas_detalle where fiscal_numero = ? and fact_estado <> 'Eliminado' and fact_tipo = 'FACTURA C'" & " AND ent_id = ? "
        End Select

        Dim oComm As New OdbcCommand(sSQL, CONN)
        ' ODBC binds "?" placeholders by position, not by name. Every query above puts the number
        ' first and ent_id second, so the parameters must be added in this order.
        oComm.Parameters.Add(New OdbcParameter("?", CStr(unNumero)))
        oComm.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
        Dim oDr As OdbcDataReader
        Dim encontrado As Boolean = False


        Dim ElConvenio As String = ""

        ' These form-level fields are cleared before the query runs, so a failed search does not
        ' leave values from the previous sale in them.
        vEdicion = False

        vCliente_id = 0
        vDescuento_porc = 0
        vFormaPago = ""
        vFormaPagoDET = ""
        vFormaPagoTAR = ""
        vFormaPagoPOSTNET = ""
        vFormaEntrega = ""
        lsubtipo.Text = ""
        vFecPresup = ""
        vClienteMail = ""
        vClien_DocTIPO = ""
        vFactura_Numero = 0
        oDr = oComm.ExecuteReader

        ' Only the first returned row is read, and all header fields are taken from it.
        If oDr.Read Then

            encontrado = True
            vVenta_id = oDr("numero")
            lraz.Text = "Razon Social: " & Convert.ToString(oDr("cliente"))
            vClienteMail = Convert.ToString(oDr("clie_mail"))
            lclie_mail.Text = "Mail: " & vClienteMail
            vClien_DocTIPO = Convert.ToString(oDr("clie_tipo_doc"))
            lfec.Text = "Fecha: " & Convert.ToString(oDr("fecha"))
            vFecPresup = Convert.ToString(oDr("fec_presup"))
            lfor.Text = "Forma Entrega: " & Convert.ToString(oDr("formaenvio"))
            vFormaEntrega = Convert.ToString(oDr("formaenvio"))
            lresp.Text = "Responsable: " & Convert.ToString(oDr("responsable"))
            lvend.Text = "Vendedor: " & Convert.ToString(oDr("fact_vendedor"))
            vVendedor = Convert.ToString(oDr("fact_vendedor"))
            lpag.Text = Convert.ToString(oDr("formapago")) & vbNewLine & Convert.ToString(oDr("fact_fpago_det")) & vbNewLine & Convert.ToString(oDr("tarjeta")) & " " & Convert.ToString(oDr("postnet"))

            vFormaPago = Convert.ToString(oDr("formapago"))
            vFormaPagoDET = Convert.ToString(oDr("fact_fpago_det"))
            vFormaPagoTAR = Convert.ToString(oDr("tarjeta"))
            vFormaPagoPOSTNET = Convert.ToString(oDr("postnet"))

            ltot.Text = "Total $ " & Convert.ToString(oDr("total"))
            vTotalVenta = Convert.ToDouble(oDr("total"))
            vCliente_id = Convert.ToDouble(oDr("clie_id"))
            vClien_name = Convert.ToString(oDr("cliente"))
            vClien_Direccion = Convert.ToString(oDr("clie_direccion"))
            vClien_IVA = Convert.ToString(oDr("clie_iva"))
            vClien_CUIT = Convert.ToString(oDr("clie_cuit"))
            lest.Text = Convert.ToString(oDr("fact_estado"))
            vTransportista = Convert.ToString(oDr("clie_transport"))
            ltransport.Text = Convert.ToString(oDr("clie_transport"))
            vDevStock = Convert.ToString(oDr("devol_stock"))
            vFactEditada = Convert.ToString(oDr("fact_editada"))
            vFactFechaCaduca = Convert.ToString(oDr("fecha_caduca"))
            vCAE = Convert.ToString(oDr("cae"))
            vCAE_vto = Convert.ToString(oDr("cae_venc"))
            vTALONARIO = Convert.ToDouble(oDr("fact_talonario"))

            ' If the row has a credit-note date, it overwrites the invoicing date shown in lfac.
            If Convert.ToString(oDr("fact_fecha_facturacion")) <> "" Then
                lfac.Text = "Fecha Facturacion: " & Convert.ToString(oDr("fact_fecha_facturacion"))
            Else
                lfac.Text = ""
            End If

            If Convert.ToString(oDr("nota_credito_fecha")) <> "" Then
                lfac.Text = "Fecha Nota Credito: " & Convert.ToString(oDr("nota_credito_fecha"))
            End If


            ' vFactura_Numero stays 0 when the sale has no fiscal number. The delete menu uses a
            ' separate nonzero check of the same idea to block deletion.
            If Not IsDBNull(oDr!fiscal_numero) Then
                vFactura_Numero = oDr("fiscal_numero")
            End If

            ltipo.Text = Convert.ToString(oDr("fact_tipo"))
            vEstado = Convert.ToString(oDr("fact_estado"))
            vObs = Convert.ToString(oDr("fact_obs"))
            vFecha = Convert.ToDateTime(oDr("fecha"))
            vFecha_Remito = Convert.ToDateTime(oDr("fecha")) 'guardo por las dudas la fecha del remito

            Dim vdescuentoENC As Double = 0
            Dim vrecargoENC As Double = 0

            vrecargoENC = Convert.ToDouble(oDr("fact_recargo"))

            ' A surcharge label is prepared first and used only when there is no discount. With
            ' recargo 10 and desc 0, ldesc shows "Recargo % 10". With desc 5, it shows "Descuento
            ' % 5" whatever the surcharge is.
            ElConvenio = IIf(vrecargoENC = 0, "", "Recargo % " & vrecargoENC.ToString)

            vdescuentoENC = Convert.ToDouble(oDr("fact_desc"))

            ldesc.Text = IIf(vdescuentoENC = 0, ElConvenio, "Descuento % " & vdescuentoENC.ToString)

            ' The subtotal is shown only when a discount or surcharge label is shown, that is,
            ' when either value is nonzero.
            If ldesc.Text <> "" Then
                lsubtotal.Text = "Subtotal $ " & Convert.ToString(oDr("fact_subtotal"))
            Else
                lsubtotal.Text = ""
            End If

            ' A non-null fact_optica marks the sale as having an optical record. This enables the
            ' optical-record menus and sets vFact_OPTICA to "SI".
            If Not IsDBNull(oDr!fact_optica) Then
                ImprimirFichaOpticaToolStripMenuItem.Visible = True
                menuFichaOpticaEDIT.Visible = True
                vFact_OPTICA = "SI"
            Else
                ImprimirFichaOpticaToolStripMenuItem.Visible = False
                menuFichaOpticaEDIT.Visible = False
                vFact_OPTICA = ""
            End If

            ' The client name and mail labels are styled like links only when there is a client id
            ' or a mail address to act on.
            If vCliente_id <> 0 Then
                lraz.Cursor = Cursors.Hand
                lraz.ForeColor = Color.Blue
            Else
                lraz.Cursor = Cursors.Default
                lraz.ForeColor = Color.Black
            End If

            If vClienteMail <> "" Then
                lclie_mail.Cursor = Cursors.Hand
                lclie_mail.ForeColor = Color.DarkRed
            Else
                lclie_mail.Cursor = Cursors.Default
                lclie_mail.ForeColor = Color.Black
            End If

            ' Tab3 is attached to the TabControl only for current-account sales. Setting Parent to
            ' Nothing removes the tab from view.
            If vFormaPago = "CUENTA CORRIENTE" Then
                Tab3.Parent = Me.TabControl1
            Else
                Tab3.Parent = Nothing
            End If

            ' Runs while the header reader is still open. vEdicion is set to True only after the
            ' details load without error.
            BuscoDetalleProductos()

            vEdicion = True


        End If
        oDr.Close()

        ' Runs whether or not a sale was found.
        MuestroMensajesPantalla()

        BuscoNroVenta = encontrado

        Exit Function
' On any error the sale is cleared, the error is shown, the connection is recreated and the
' function returns False.
errores:
        vVenta_id = 0
        vEdicion = False
        MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & Err.Description, vbCritical + vbOKOnly, vsistema_nombre)
        CrearConexion()

    End Function

    ''' <summary>
    ''' Closes the form and then disposes it explicitly.
    ''' </summary>
    Private Sub menuSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Ctrl+P prints the loaded sale. The Modifiers check is an exact match, so Ctrl combined with
    ''' another modifier key does not trigger it. Printing is refused when no sale is loaded
    ''' (vVenta_id = 0) and when the sale's state is "Agrupado".
    ''' </summary>
    Private Sub Ventas_GESTION_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            If vVenta_id = 0 Then
                MsgBox("No es posible imprimir. " & vbNewLine & vbNewLine & "Seleccione una venta", vbCritical + vbOKOnly, vsistema_nombre)
                Exit Sub
            Else

                If lest.Text = "Agrupado" Then

                    MsgBox("No es posible imprimir una Factura de Agrupamiento de Remitos. " & vbNewLine & vbNewLine & "Seleccione un Remito válido", vbCritical + vbOKOnly, vsistema_nombre)
                    Exit Sub
                End If

                ImpresionREMITO_v2(vVenta_id, "Imp", "", inicioCentral.imp_rem_pre)

            End If

        End If

    End Sub

    Private Sub Ventas_GESTION_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress

        ' Chr(27) is Escape. Marking the key handled stops further processing before the form
        ' closes.
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Resets the labels and sets the default search type to INT. It also hides the
    ''' electronic-invoice and mail menus and Tab3, picks a logo from vsist_carpeta, and applies
    ''' permission rules. Any error skips the remaining steps and only recreates the connection,
    ''' with no message shown.
    ''' </summary>
    Private Sub Ventas_GESTION_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error GoTo errores

        vEdicion = False

        ltipo.Text = "Seleccione un Remito"
        ltransport.Text = ""
        l_mensajes.Text = ""
        lcaduca.Text = ""
        ldesc.Text = ""
        lsubtipo.Text = ""
        lCAE.Text = ""
        lCAE_vto.Text = ""
        lsubtotal.Text = ""

        tipobus.Text = "INT"

        lsadoCtaCte.Text = ""

        ' The transport label and menu appear only when sys_transp is 1.
        ltransport.Visible = IIf(inicioCentral.sys_transp = 1, True, False)
        SubMenu_Cambiar_Transportista.Visible = IIf(inicioCentral.sys_transp = 1, True, False)

        If inicioCentral.com_empcodigo = "1639" Then
            ComprobarStockToolStripMenuItem.Visible = False
            menuCambioFechaRemito.Visible = False
        End If

        menu_PDF_FE.Visible = False
        menuImprimoFE.Visible = False
        MenuFacturaENC.Visible = False
        menu_PDF_FE_NC.Visible = False
        menuMail_FE_NC.Visible = False
        menuMail_FE.Visible = False
        menuMAIL_PRESUP.Visible = False
        menuMAIL_REMITO.Visible = False
        Tab3.Parent = Nothing


        Select Case vsist_carpeta

            Case "SELVIVO"
                PictureBox1.Image = My.Resources.logo_rentero

            Case "VALVITO"
                PictureBox1.Image = My.Resources.logo_renvavik5

            Case "GESTION"
                PictureBox1.Image = My.Resources.logo_gestion

            Case "LANRERIX"
                PictureBox1.Image = My.Resources.logo_lanrerix2

            Case "DALRITOR"
                PictureBox1.Image = My.Resources.logo_dalritor_300x100

            Case Else

                PictureBox1.Image = My.Resources.logo_mini_scc_gest

        End Select


        ' AbrirProducto is off by default. It is enabled for administrators (level 1) always, and
        ' for sellers (3) or managers (2) only when their corresponding security flag is set.
        AbrirProductoToolStripMenuItem.Enabled = False
        If (inicioCentral.seg_prodopen_ven And vclass_login.PermisosUsuario = 3) Then AbrirProductoToolStripMenuItem.Enabled = True
        If (inicioCentral.seg_prodopen_enc And vclass_login.PermisosUsuario = 2) Then AbrirProductoToolStripMenuItem.Enabled = True


        ' For sellers and managers, the matching seg_gedit flag disables both delete and edit. The
        ' flag turns these menus off; it does not turn them on.
        If (inicioCentral.seg_gedit_ven And vclass_login.PermisosUsuario = 3) Then
            menuEliminar.Enabled = False
            MenuEditarVenta.Enabled = False
        End If

        If (inicioCentral.seg_gedit_enc And vclass_login.PermisosUsuario = 2) Then
            menuEliminar.Enabled = False
            MenuEditarVenta.Enabled = False
        End If


        If vclass_login.PermisosUsuario = 1 Then AbrirProductoToolStripMenuItem.Enabled = True

        ' Load sets tipobus.Text to "INT" before this runs. "INT" is in both lists, so the default
        ' stays valid.
        SeleccionoDeAcuerdoTipoFacturacion()

        Permisos_ClientesEdit()


        Exit Sub
errores:
        CrearConexion()
    End Sub
    Private Sub SeleccionoDeAcuerdoTipoFacturacion()

        ' Responsable Inscripto companies can search Factura A and B, and all other companies
        ' Factura C. Each entry matches a Case in BuscoNroVenta.
        tipobus.Items.Clear()

        If inicioCentral.com_IVA = "Responsable Inscripto" Then
            'responsable inscripto
            'inhabilito factura C

            tipobus.Items.Add("INT")
            tipobus.Items.Add("Remito")
            tipobus.Items.Add("Presupuesto")
            tipobus.Items.Add("Factura A")
            tipobus.Items.Add("Factura B")

        Else
            'habilito factura C

            tipobus.Items.Add("INT")
            tipobus.Items.Add("Remito")
            tipobus.Items.Add("Presupuesto")
            tipobus.Items.Add("Factura C")

        End If


    End Sub

    ''' <summary>
    ''' Sets vPermisoCliente from the user's level: always denied for guests and Postnet operators,
    ''' always allowed for administrators, and flag-controlled for sellers and managers. Any other
    ''' level leaves the previous value unchanged.
    ''' </summary>
    Private Sub Permisos_ClientesEdit()

        'agregado para control de acceso a edicion o alta de clientes

        Select Case vclass_login.PermisosUsuario
            Case 5 'Invitado
                vPermisoCliente = False
            Case 4 'Operador Postnet
                vPermisoCliente = False
            Case 3 'Vendedor
                vPermisoCliente = IIf(inicioCentral.seg_clialt_ven, True, False)
            Case 2 'Encargado
                vPermisoCliente = IIf(inicioCentral.seg_clialt_enc, True, False)
            Case 1 'Administrador
                vPermisoCliente = True
        End Select

    End Sub

    ''' <summary>
    ''' The checks run in order, and each exits with a message: a sale must be loaded and still
    ''' exist, must have no stock return or credit note, must have no fiscal invoice, and must have
    ''' no linked current-account payments. Only after that is the password dialog shown.
    ''' </summary>
    Private Sub menuEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEliminar.Click

        If vVenta_id = 0 Then
            MsgBox("No es posible Eliminar la venta. " & vbNewLine & vbNewLine & "Seleccione una venta", vbCritical + vbOKOnly, vsistema_nombre)
            Exit Sub
        End If

        If Not Existe_Venta(vVenta_id) Then
            MsgBox("El numero de remito ingresado NO existe.", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If TUVO_DEVOLUCION_DE_STOCK(vVenta_id) = "SI" Then
            MsgBox("No es posible Eliminar la venta. " & vbNewLine & vbNewLine & "ya tiene una nota de credito o devolucion de stock", vbCritical + vbOKOnly, vsistema_nombre)
            Exit Sub
        End If

        If TIENE_FISCAL_NUMERO(vVenta_id) <> 0 Then
            MsgBox("El remito actual tiene una Factura Fiscal y no puede ser eliminado.", MsgBoxStyle.Exclamation, vsistema_nombre)
            Exit Sub
        End If

        If Validacion_Edicion_Remito_por_Cuenta_Corriente(vVenta_id) > 0 Then
            MsgBox("ATENCION, elimine todos los pagos de cuenta corriente vinculados al remito actual. ", MsgBoxStyle.Exclamation, vsistema_nombre)
            Exit Sub
        End If

        Dim miComando As OdbcCommand
        Dim i As Integer
        Dim sSQL As String
        Dim transaction As OdbcTransaction

        Dim pasw_conf As New Password_CONF
        pasw_conf.ShowDialog()

        ' The dialog is disposed on both paths. The confirmed user name is read before disposal so
        ' it can be written to the log.
        If Not pasw_conf.ConfirmacionCorrecta Then
            pasw_conf.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim txt_user As String = pasw_conf.RecuperoUsuario
        pasw_conf.Dispose()

        Dim miMOTIVO As String = ""

        miComando = New OdbcCommand
        miComando.Connection = CONN

        ' Comienzo la transaccion
        transaction = CONN.BeginTransaction()

        Try


            miComando.Connection = CONN
            miComando.Transaction = transaction


            ' Both UPDATEs, the stock changes and the DELETE share one transaction. A failure at
            ' any step rolls back all of them.
            sSQL = "UPDATE factura set fact_estado = 'Eliminado' where fact_id= '" & vVenta_id & "'  "
            miComando.CommandText = sSQL
            miComando.ExecuteNonQuery()

            sSQL = "UPDATE factura_notas_credito set fact_estado = 'Eliminado' where fact_id= '" & vVenta_id & "'  "
            miComando.CommandText = sSQL
            miComando.ExecuteNonQuery()


            Dim unProdId As Double
            ' Stock is restored for every grid row unless the loaded type is PRESUPUESTO. The
            ' transaction is passed along so these stock changes commit or roll back together with
            ' the rest.
            If ltipo.Text <> "PRESUPUESTO" Then
                For i = 0 To grilla.Rows.Count - 1
                    unProdId = grilla.Item(2, i).Value
                    miMOTIVO = "Eliminacion de Remito Nro " & vVenta_id.ToString

                    ALTERO_STOCK_PRODUCTO_O_Atributo(grilla.Item(8, i).Value, grilla.Item(0, i).Value, unProdId, miMOTIVO, vVenta_id, transaction)

                Next
            End If

            ' Only the 'DEUDA' rows for this sale are removed. Payment rows were already required
            ' to be absent by the earlier check.
            sSQL = "DELETE FROM cuenta_corriente where fact_id= '" & vVenta_id & "' and operacion='DEUDA'  "
            miComando.CommandText = sSQL
            miComando.ExecuteNonQuery()


            ' Confirmo la transaccion
            transaction.Commit()

            Dim thistambien As String
            thistambien = "Eliminacion de Pedido (X)"
            ' Logging runs after Commit and receives sSQL, which at this point holds the DELETE
            ' statement.
            CargoEventoLogQuery_c_Usuario(thistambien, "Eliminacion de INT Nro: " & vVenta_id.ToString & " |  " & lpag.Text & " |  " & lraz.Text, sSQL, txt_user)


            vEdicion = True

            MsgBox("La operación fue realizada correctamente", vbInformation + vbOKOnly, vsistema_nombre)

            Nuevo()


        Catch myerror As Exception

            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & myerror.Message, vbCritical + vbOKOnly, vsistema_nombre)
            ' Rollback has its own empty Try, so a failure there does not raise a second error.
            ' That covers an exception thrown after Commit already ran.
            Try
                transaction.Rollback()
            Catch
            End Try
            Exit Sub

        End Try

    End Sub

    Private Sub menuOPCIONES_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuOpciones.Click

    End Sub

End Class
