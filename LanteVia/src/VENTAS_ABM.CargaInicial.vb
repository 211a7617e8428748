' Sets up the point-of-sale form and resets it between sales. On load it builds the grid, creates
' an empty sale object, and applies defaults from inicioCentral: the price list, the delivery
' mode, the per-role button permissions and the sale type. It also shows optional menus.
' InicializoVenta repeats most of these steps to clear the screen for the next sale. A form-wide
' KeyDown handler maps function keys and Ctrl combinations to sale actions. The cash-movement
' dialog opens only when the register state allows it.
Option Explicit On
Imports LanteVia.class_ConexionODBC
Imports LanteVia.mod_declaraciones

Partial Public Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

    Private Sub VENTAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any runtime error after this line jumps to BaseBloqueo, which calls CrearConexion and
        ' ends the handler, so the steps after the failing line (such as creating wOptica) do not
        ' run.
        On Error GoTo BaseBloqueo

        InicializoGrilla()

        ' vventa must exist before InicializoDatosVenta runs, because that method reads
        ' vventa.factura_numero for the last-number label.
        vventa = New VENTAS_Class(0)
        InicializoDatosVenta()
        ' The first list's name is shown as a starting value; BuscoListaPrecioPorDefecto
        ' overwrites both labels only when tven_lprec names one of the five lists.
        menuListaPrecios.Text = inicioCentral.ven_lista1
        llistas.Text = inicioCentral.ven_lista1
        llistas.Visible = True
        'controlo la lista de precios de venta
        BuscoListaPrecioPorDefecto(inicioCentral.tven_lprec)
        lcuenta.Text = ""
        lsaldo.Text = ""
        lmodo.Visible = True
        lmodo.Text = ""
        vModoEliminacion = False
        lentrega.Text = inicioCentral.ven_entrega
        ' The label and the sale object are given the same delivery value so the screen and the
        ' stored sale agree.
        vventa.entrega_forma_venta = inicioCentral.ven_entrega
        Permisos_Ventas()
        VERIFICO_TipoVenta()
        ' Only a sys_serv value of 2 shows the optics menu; any other value hides it.
        If inicioCentral.sys_serv = 2 Then
            menuOPTICA.Visible = True
        Else
            menuOPTICA.Visible = False
        End If

        'cargo el logo 
        Dim tipo_logo As String = ""
        Select Case tipo_logo
            Case "SELVIVO"
                PictureBox2.Image = My.Resources.logo_rentero
            Case "VALVITO"
                PictureBox2.Image = My.Resources.logo_renvavik5
            Case "GESTION"
                PictureBox2.Image = My.Resources.logo_gestion
            Case "LANRERIX"
                PictureBox2.Image = My.Resources.logo_lanrerix2
            Case "DALRITOR"
                PictureBox2.Image = My.Resources.logo_dalritor_300x100
            Case Else
                PictureBox2.Image = My.Resources.logo_mini_scc
        End Select

        ' Both remote-branch query controls start hidden and are shown only when
        ' sys_consulta_neg_remoto equals 1.
        lConsultarSucursal.Visible = False
        mConsultarSucursal.Visible = False
        If inicioCentral.sys_consulta_neg_remoto = 1 Then
            lConsultarSucursal.Visible = True
            mConsultarSucursal.Visible = True
        End If


        wOptica = New MODULO_OPTICA()
        Exit Sub
BaseBloqueo:
        CrearConexion()
    End Sub


    ''' <summary>
    ''' Maps a list name to the vlista_precio digit and copies that list's configured name to both
    ''' labels; for example "Lista 3" gives vlista_precio "3" and shows ven_lista3, while any
    ''' unmatched string leaves vlista_precio and the labels as they were.
    ''' </summary>
    Private Sub BuscoListaPrecioPorDefecto(ByVal unaLista As String)

        Select Case unaLista
            Case "Lista 1"
                vlista_precio = "1"
                menuListaPrecios.Text = inicioCentral.ven_lista1
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista1
            Case "Lista 2"
                vlista_precio = "2"
                menuListaPrecios.Text = inicioCentral.ven_lista2
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista2
            Case "Lista 3"
                vlista_precio = "3"
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista3
                menuListaPrecios.Text = inicioCentral.ven_lista3
            Case "Lista 4"
                vlista_precio = "4"
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista4
                menuListaPrecios.Text = inicioCentral.ven_lista4
            Case "Lista 5"
                vlista_precio = "5"
                llistas.Visible = True
                llistas.Text = inicioCentral.ven_lista5
                menuListaPrecios.Text = inicioCentral.ven_lista5
        End Select


    End Sub

    Private Sub InicializoDatosVenta()
        Dim lafecha As Date
        ' The date comes from the server rather than the local clock, and it is shown with
        ' two-digit day and month.
        lafecha = LIBRERIAS.Fecha_Servidor()
        lfecha.Text = "Fecha: " + Format(lafecha, "dd/MM/yyyy").ToString
        lnumero.Text = "Ultimo Nro: " + vventa.factura_numero.ToString
        lresp.Text = "Responsable: " + vclass_login.DatosUsuario
        lvend.Text = "Vendedor: " + vclass_login.DatosUsuario
    End Sub

    ''' <summary>
    ''' Clears the form for the next sale: the customer labels go back to the consumer-final
    ''' defaults, payment goes back to cash, and delivery and sale type are reloaded from
    ''' inicioCentral.
    ''' </summary>
    Private Sub InicializoVenta()
        InicializoDatosVenta()
        InicializoGrilla()
        vventa.inicializo()
        lclie_dir.Text = "Sin Datos"
        lclie_nom.Text = "Consumidor Final"
        lclie_tel.Text = "Sin Datos"
        lclie_cuit.Text = "Sin Datos"
        lsaldo.Text = ""
        lformapago.Text = "EFECTIVO"
        lcuenta.Text = ""
        lentrega.Text = inicioCentral.ven_entrega
        vventa.entrega_forma_venta = inicioCentral.ven_entrega
        lventa.Text = inicioCentral.ven_tipo
        VERIFICO_TipoVenta()
        ActualizoDatosEnPantalla()

        lmodo.Text = ""
        vModoEliminacion = False
        ' When vAnclarCantidad is set, the quantity typed for the previous sale is kept instead of
        ' being reset to 1.
        If vAnclarCantidad = False Then
            tcan.Text = "1"
        End If

        tcod.Text = ""
        vTipoVentaAnt = ""
        ' The edit id is cleared to 0 along with vTipoVentaAnt when a sale is reset.
        vVentaEDICION_ID = 0
        Permisos_Ventas()
        wOptica = New MODULO_OPTICA()
        lreceta.Visible = False
        ' With ven_conserva_lista set, the price list chosen during the previous sale stays
        ' active; otherwise ListaPrecioCliente chooses it again.
        If inicioCentral.ven_conserva_lista Then
            'no hace nada
        Else

            ListaPrecioCliente()

        End If

        ' Focus returns to the product-code box so the cashier can scan the next item straight
        ' away.
        tcod.Focus()
    End Sub

    Private Sub Permisos_Ventas()
        ' Programador and Administrador both disable both buttons. Supervisor and Vendedor each
        ' read their own pair of inicioCentral flags. Cajero enables both buttons, and any other
        ' level leaves them unchanged.
        Select Case vclass_login.PermisosUsuario
            Case NivelDeSeguridad.Programador
                bGestion.Enabled = False
                bAltaCliente.Enabled = False
            Case NivelDeSeguridad.Administrador
                bGestion.Enabled = False
                bAltaCliente.Enabled = False
            Case NivelDeSeguridad.Supervisor
                bGestion.Enabled = IIf(inicioCentral.seg_gest_ven, True, False)
                bAltaCliente.Enabled = IIf(inicioCentral.seg_clialt_ven, True, False)
            Case NivelDeSeguridad.Vendedor
                bGestion.Enabled = IIf(inicioCentral.seg_gest_enc, True, False)
                bAltaCliente.Enabled = IIf(inicioCentral.seg_clialt_enc, True, False)
            Case NivelDeSeguridad.Cajero
                bGestion.Enabled = True
                bAltaCliente.Enabled = True
        End Select
    End Sub
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim vVentaNew As VENTAS_Class
        vVentaNew = New VENTAS_Class(0)
    End Sub


    ''' <summary>
    ''' Each key is tested separately. F12 and Ctrl+A both close the sale. Because Modifiers must
    ''' equal Keys.Control exactly, Ctrl+Shift+A does not match.
    ''' </summary>
    Private Sub CAPTURO_TECLAS_ESPECIALES_EN_FORMULARIO(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            BuscoProducto("Ventas")
        End If
        If e.KeyCode = Keys.F2 Then
            BuscoCliente()
        End If
        If e.KeyCode = Keys.F3 Then
            ModoEliminacion()
        End If
        If e.KeyCode = Keys.F4 Then
            AbrirRapidamenteGestion()
        End If
        If e.KeyCode = Keys.F5 Then
            EntregaDomicilio()
        End If
        If e.KeyCode = Keys.F6 Then
            Boton_MOVIMIENTO_CAJA_Click(sender, EventArgs.Empty)
        End If
        If e.KeyCode = Keys.F7 Then
            Configuracion_de_Modos("Devolucion")
        End If

        If e.KeyCode = Keys.F9 Then
            CambioFacturaBC()
        End If
        If e.KeyCode = Keys.F10 Then
            InicializoVentaConMensaje()
        End If
        If e.KeyCode = Keys.F11 Then
            FormasDePago()
        End If
        If e.KeyCode = Keys.F12 Then
            Cerrar_Venta_Completa()
        End If
        If e.KeyCode = Keys.A AndAlso e.Modifiers = Keys.Control Then
            Cerrar_Venta_Completa()
        End If
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            CambioListaPrecios()
        End If
        If e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then
            AbroCantidadManual()
        End If
        If e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control Then
            TipoVenta()
            tcod.Focus()
        End If

    End Sub

    Private Sub Boton_MOVIMIENTO_CAJA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bmovimiento_caja.Click

        ' Blocked only when the register is "CERRADA" and sys_control_caja is anything other than
        ' "NO"; with control set to "NO", movements are allowed even with the register closed.
        If inicioCentral.caja_estado = "CERRADA" And inicioCentral.sys_control_caja <> "NO" Then
            MsgBox("No se puede procesar el movimiento de caja, inicie caja para continuar." & vbCrLf & vbCrLf & "La caja no fue abierta." & vbCrLf & vbCrLf & "Por directivas del administrador, se debe iniciar la caja, puede configurarlo desde el menu de Configuracion de Sistema" & vbCrLf & vbCrLf & "Para abrir la caja haga click sobre el menu Gestion / Apertura de Caja", vbCritical, vsistema_nombre)

        Else
            MovimientosCaja()
        End If


    End Sub
    ''' <summary>
    ''' The movements window is modal, so Dispose runs only after it closes, and focus then goes
    ''' back to the code box.
    ''' </summary>
    Private Sub MovimientosCaja()
        Dim movimientos As Ventas_MOVIM_CAJA
        movimientos = New Ventas_MOVIM_CAJA()
        movimientos.ShowDialog()
        movimientos.Dispose()
        tcod.Focus()
    End Sub


End Class
