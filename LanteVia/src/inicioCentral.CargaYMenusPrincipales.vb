' Runs the main MDI window: startup, menu enabling, and the handlers that open each module's form.
' On Load the modules are disabled and the form is rebuilt under the Spanish UI culture. On Shown
' a background is chosen, login is shown modally, and then alerts and the periodic product upload
' are set up. The upload timer starts a BackgroundWorker that sends products to SCC Cloud and
' reports the result in a tray balloon. Several product and sales handlers refuse to open while
' vClass_Login.VPS_ID is 0, and the cash box handlers keep their two submenu items in step with
' caja_estado.
Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports System.Threading
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class inicioCentral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has no Handles clause here and does the same as MenuInicioSesion_Click, showing the login
    ''' form as an MDI child of this window.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs)
        inicioLogin.MdiParent = Me
        inicioLogin.Show()

    End Sub
    Private Sub StatusBarToolStripMenuItem_Click( _
ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles StatusBarToolStripMenuItem.Click
        ' Copies the item's Checked state, so the item must toggle its own check for repeated
        ' clicks to hide and then show the strip.
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub
    ''' <summary>The toolbar is the three buttons at the right of the menu (products module only with sys_precios, as in Permisos).</summary>
    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        menuAlerta.Visible = ToolBarToolStripMenuItem.Checked
        menuAlertaCTA.Visible = ToolBarToolStripMenuItem.Checked
        ' And evaluates both sides; the products button shows only when the item is checked and
        ' sys_precios is 1, so checked with sys_precios 0 leaves it hidden.
        menuMODULO_PRODUCTOS.Visible = ToolBarToolStripMenuItem.Checked And sys_precios = 1
    End Sub
    ''' <summary>
    ''' This and the next three layout handlers have no Handles clause here, so they run only if
    ''' they are wired to an event elsewhere.
    ''' </summary>
    Private Sub CascadeToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.Cascade)
    End Sub
    Private Sub TileVerticalToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.TileVertical)
    End Sub
    Private Sub TileHorizontalToolStripMenuItem_Click( _
        ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub
    Private Sub ArrangeIconsToolStripMenuItem_Click( _
        ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub
    Private Sub CloseAllToolStripMenuItem_Click( _
        ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ChildForm As Form
        ' MdiChildren returns an array snapshot, so closing children does not change the
        ' collection being looped over; a child that cancels its own close stays open.
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    Private Sub inicioCentral_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close of the main window, including the one started by
        ' SalirToolStripMenuItem_Click, and records the logged-in user's name.
        CargoEventoLog("Salida del Sistema", "Salida del sistema del usuario: " & vClass_Login.NombreUsuario)

    End Sub

    Private Sub inicioCentral_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Disables the modules until login succeeds; the call is repeated after
        ' InitializeComponent because the rebuild creates new menu items in their designer state.
        ControloMenusInicio(False)
        ' Shows today's date as day/month/four-digit year in the status bar.
        BarraEstado_Fecha.Text = Format(Now, "dd/MM/yyyy")
        ' Only the current thread's UI culture changes; formatting culture (CurrentCulture) is
        ' left as it was.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("es")
        ' Clearing the controls and calling InitializeComponent again rebuilds the whole form
        ' after the UI culture is switched to Spanish, so any localized resources are read in that
        ' culture. This also replaces every menu item created by the designer. Clear also takes
        ' away the MDI client area; dropping the flag lets InitializeComponent make a new one.
        Controls.Clear()
        IsMdiContainer = False
        InitializeComponent()
        ' Applies the disabled state again to the freshly created menu items.
        ControloMenusInicio(False)

    End Sub

    ''' <summary>
    ''' Has three outcomes: sys_control_caja "NO" disables both items; "ABIERTA" allows only
    ''' closing; "CERRADA" allows only opening. Any other caja_estado leaves both items as they
    ''' were.
    ''' </summary>
    Public Sub ControloMenuAperturaCaja()
        If sys_control_caja = "NO" Then
            SubMenuAperturaCaja.Enabled = False
            SubMenuCierreCaja.Enabled = False
            Exit Sub
        End If

        If caja_estado = "ABIERTA" Then
            SubMenuAperturaCaja.Enabled = False
            SubMenuCierreCaja.Enabled = True
        End If

        If caja_estado = "CERRADA" Then
            SubMenuAperturaCaja.Enabled = True
            SubMenuCierreCaja.Enabled = False
        End If
    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CrearConexion()

    End Sub

    Private Sub inicioCentral_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Dim LOGO As String
        'Aca permito el pasaje a un diferente fondo de pantalla
        LOGO = ""
        If LOGO = "SELVIVO" Then
            Me.BackgroundImage = My.Resources.Fondo_rentero
        ElseIf LOGO = "VALVITO" Then
            Me.BackgroundImage = My.Resources.Fondo_Valvito
        ElseIf LOGO = "GESTION" Then
            Me.BackgroundImage = My.Resources.FONDO_scc_gestion
        ElseIf LOGO = "LANRERIX" Then
            Me.BackgroundImage = My.Resources.fondo_lanrerix
        ElseIf LOGO = "DALRITOR" Then
            Me.BackgroundImage = My.Resources.fondo_dalritor
        Else
            Me.BackgroundImage = My.Resources.Fondo_SCCPLAT_v451
        End If
        ' ShowDialog blocks until login closes, so alerts and the timer are set up only after
        ' login has filled vClass_Login. Dispose makes the next use of the default instance build
        ' a fresh login form.
        inicioLogin.ShowDialog()
        inicioLogin.Dispose()
        ALERTAS_DEL_SISTEMA()
        ARRANCO_TIMER_ACTUALIZACION_DE_PRODUCTOS()


    End Sub
    ''' <summary>
    ''' Starts the product upload timer only when every guard passes: a nonzero interval, the
    ''' current user's host equal to BD_confHostAct (so only that station uploads), and all cloud
    ''' connection values filled in.
    ''' </summary>
    Private Sub ARRANCO_TIMER_ACTUALIZACION_DE_PRODUCTOS()

        If BD_tiempoMin = 0 Then
            Exit Sub
        End If

        If Not BD_confHostAct = vClass_Login.HostUsuario Then
            Exit Sub
        End If

        If BD_host_url = "" Or BD_hash = "" Or BD_host_pas = "" Or BD_host_usu = "" Or BD_tiempoMin.ToString = "" Then
            Exit Sub
        End If

        Dim canURL As String

        canURL = Replace(SCCProfAPI.VerificoEstado(), Chr(34), "")

        ' Converts minutes to milliseconds; for example, BD_tiempoMin 15 gives 900000, so the
        ' first upload runs 15 minutes after start.
        vTimer.Interval = BD_tiempoMin * 60000
        vTimer.Start()

    End Sub

    Private Sub vTimer_Tick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles vTimer.Tick
        ' RunWorkerAsync throws InvalidOperationException while the worker is still busy, so a
        ' tick that arrives while an upload is still running is skipped.
        If Not BackgroundWork_WEB.IsBusy Then BackgroundWork_WEB.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, so it must not touch controls; an exception thrown here is
    ''' caught by the worker and handed to RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundWork_WEB_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWork_WEB.DoWork
        ' Builds a fresh client for each run from the stored hash, user, password and URL, with
        ' the port given as the string "3306".
        Dim MySCC As New SCC_CLOUD(BD_hash, BD_host_usu, BD_host_pas, BD_host_url, "3306")
        MySCC.Enviar_Productos_SCC_Cloud()
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread, so the tray icon can be updated; it reports either the exception
    ''' message or success.
    ''' </summary>
    Private Sub BackgroundWork_WEB_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWork_WEB.RunWorkerCompleted

        NotifyCentral.Visible = True
        NotifyCentral.Icon = System.Drawing.SystemIcons.Application
        ' e.Error holds the exception thrown by Enviar_Productos_SCC_Cloud, if any.
        If e.Error IsNot Nothing Then
            NotifyCentral.BalloonTipTitle = "Error al actualizar SCC Cloud"
            NotifyCentral.BalloonTipText = e.Error.Message
            NotifyCentral.BalloonTipIcon = ToolTipIcon.Error
        Else
            NotifyCentral.BalloonTipTitle = "Se ha actualizado SCC Cloud"
            NotifyCentral.BalloonTipText = "La base de datos SCC Cloud se encuentra actualizada."
            NotifyCentral.BalloonTipIcon = ToolTipIcon.Info
        End If
        NotifyCentral.ShowBalloonTip(20000)
        NotifyCentral.Visible = False

    End Sub

    ''' <summary>
    ''' Refreshes the general alert button every time; the account alert button is refreshed only
    ''' when seg_aler_ctacte is nonzero.
    ''' </summary>
    Private Sub ALERTAS_DEL_SISTEMA()
        ALERTAS_TEXTO_BOTON(Me.menuAlerta)
        If seg_aler_ctacte <> 0 Then ALERTAS_TEXTO_BOTON_CTA(Me.menuAlertaCTA)

    End Sub
    ''' <summary>
    ''' Looks up the logged-in user with a positional ODBC "?" parameter and shows the fourth column
    ''' (ordinal 3) of the first matching row. If there is no row, nothing is shown. GetString
    ''' throws if that column is null.
    ''' </summary>
    Private Sub leerUnDato()
        Dim sel As String
        sel = "SELECT * from usuarios where usu_nombre = ? "

        Dim dbCmd As OdbcCommand
        Dim dbReader As OdbcDataReader
        dbCmd = New OdbcCommand(sel, CONN)
        dbCmd.Parameters.Add("usu_nombre", vClass_Login.NombreUsuario)
        ' ExecuteReader sits outside the Try, so if it fails there is no reader to close; once it
        ' returns, Finally always closes it.
        dbReader = dbCmd.ExecuteReader()
        Try
            If dbReader.Read() Then

                MsgBox(dbReader.GetString(3))

            End If
        Finally
            dbReader.Close()
        End Try

    End Sub
    Private Sub MenuInicioSesion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInicioSesion.Click
        inicioLogin.MdiParent = Me
        inicioLogin.Show()

    End Sub

    Private Sub AdminUsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdminUsuariosToolStripMenuItem.Click
        Usuarios_ABM.MdiParent = Me
        Usuarios_ABM.Show()

    End Sub

    Private Sub ABMItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABMItemToolStripMenuItem.Click

        ' A zero VPS_ID means the selected entity has no virtual product depot. The same check
        ' guards the brands, product and sales handlers below, each aborting with this message.
        If vClass_Login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " & vClass_Login.ent_id & " | " & vClass_Login.ent_descrip & vbCrLf & vbCrLf & "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        rubros_ABM.MdiParent = Me
        rubros_ABM.Show()
    End Sub

    Private Sub PrueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambioClaveToolStripMenuItem.Click
        Usuarios_PASS.MdiParent = Me
        Usuarios_PASS.Show()

    End Sub

    Private Sub ABMItem3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABMItem3ToolStripMenuItem.Click
        IVA_Tipos.MdiParent = Me
        IVA_Tipos.WindowState = FormWindowState.Normal
        IVA_Tipos.Show()

    End Sub

    Private Sub ConfiguracionDelSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracionDelSistemaToolStripMenuItem.Click

        ' Opened modally and then disposed, so each opening starts from a newly built
        ' configuration form.
        Configuracion_ABM.ShowDialog()
        Configuracion_ABM.Dispose()
    End Sub

    Private Sub SucesosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SucesosToolStripMenuItem.Click
        Logs_LIST.MdiParent = Me
        Logs_LIST.WindowState = FormWindowState.Maximized
        Logs_LIST.Show()

    End Sub
    Private Sub MarcasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarcasToolStripMenuItem.Click

        If vClass_Login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " & vClass_Login.ent_id & " | " & vClass_Login.ent_descrip & vbCrLf & vbCrLf & "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Marcas_ABM.MdiParent = Me
        Marcas_ABM.Show()
    End Sub

    Private Sub BusquedaDeProveedoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BusquedaDeProveedoresToolStripMenuItem.Click
        ' The flag is set before Show so it is already in place when the search form loads.
        Proveedores_BUS.vedicion_prov = True
        Proveedores_BUS.Show()
        Proveedores_BUS.Focus()

    End Sub

    Private Sub NuevoProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoProveedorToolStripMenuItem.Click
        ' No MdiParent is set, so the form opens as a separate top-level window; Focus brings it
        ' forward if it is already open.
        Proveedores_ABM.Show()
        Proveedores_ABM.Focus()

    End Sub

    Private Sub AltaDeProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubProductoAlta.Click

        If vClass_Login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " & vClass_Login.ent_id & " | " & vClass_Login.ent_descrip & vbCrLf & vbCrLf & "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Productos_ABM.Show()
        Productos_ABM.Focus()

    End Sub

    Private Sub BuscarProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubProductoBuscar.Click

        If vClass_Login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " & vClass_Login.ent_id & " | " & vClass_Login.ent_descrip & vbCrLf & vbCrLf & "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Productos_BUS_AT.Show()
        Productos_BUS_AT.Focus()
    End Sub
    Private Sub ModificacionMasivaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubProductoModificacionMasiva.Click

        If vClass_Login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " & vClass_Login.ent_id & " | " & vClass_Login.ent_descrip & vbCrLf & vbCrLf & "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Productos_MOD.MdiParent = Me
        Productos_MOD.WindowState = FormWindowState.Maximized
        Productos_MOD.Show()
    End Sub

    ''' <summary>
    ''' Enables or disables all module menus together, for example False before login. menuEmpleados
    ''' is hidden whatever the argument, and MenuAlquileres is shown only when cAlquilerProductos is
    ''' 1.
    ''' </summary>
    Public Sub ControloMenusInicio(ByVal unBool As Boolean)
        ProductosMenu.Enabled = unBool
        ProveedoresMenu.Enabled = unBool
        ConfiguracionesMenu.Enabled = unBool
        ClientesToolStripMenuItem.Enabled = unBool
        GestionMenu.Enabled = unBool
        VendedoresMenu.Enabled = unBool
        InformesToolStripMenuItem.Enabled = unBool
        menuAlerta.Enabled = unBool
        menuAlertaCTA.Enabled = unBool
        CambioClaveToolStripMenuItem.Enabled = unBool
        SubMenuGestion.Enabled = unBool
        EntidadesMENU.Enabled = unBool
        menuEmpleados.Visible = False
        If cAlquilerProductos = 1 Then
            MenuAlquileres.Visible = True
        Else
            MenuAlquileres.Visible = False
        End If

    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Close raises FormClosing, which logs the exit before the form is disposed.
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub GestionDePedidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuGestionDePedidos.Click

        Proveedores_PED.MdiParent = Me
        Proveedores_PED.WindowState = FormWindowState.Maximized
        Proveedores_PED.Show()
    End Sub

    Private Sub ListadoDePedidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDePedidosToolStripMenuItem.Click
        Proveedores_PED_LIST.Show()

    End Sub

    Private Sub ComprasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComprasToolStripMenuItem.Click
        Proveedores_COMPRAS.MdiParent = Me
        Proveedores_COMPRAS.WindowState = FormWindowState.Maximized
        Proveedores_COMPRAS.Show()

    End Sub

    Private Sub FormasDePagoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormasDePagoToolStripMenuItem.Click

        Formas_Pago_ABM.MdiParent = Me
        Formas_Pago_ABM.Show()

    End Sub

    Private Sub NuevoCliente_MENU(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoClienteToolStripMenuItem.Click
        Clientes_ABM.Show()
        Clientes_ABM.Focus()
    End Sub

    Private Sub BuscarClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarClientesToolStripMenuItem.Click
        Clientes_BUS.vedicion_cliente = True
        Clientes_BUS.Show()
        Clientes_BUS.Focus()

    End Sub

    Private Sub VentasToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuVentas.Click
        If vClass_Login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " & vClass_Login.ent_id & " | " & vClass_Login.ent_descrip & vbCrLf & vbCrLf & "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' Sets the sale type label from ven_tipo before the form is shown.
        VENTAS_ABM.lventa.Text = ven_tipo
        VENTAS_ABM.Show()
        VENTAS_ABM.Focus()

    End Sub

    Private Sub AperturaCajaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuAperturaCaja.Click
        ' In MULTIPLE mode each station needs a box assigned; sys_negocio "Sin Especificar" means
        ' none has been assigned, so opening is refused.
        If sys_control_caja = "MULTIPLE" And sys_negocio = "Sin Especificar" Then
            MsgBox("Error en la caja, debera asignar una caja al equipo actual", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Reloads the box configuration so the check below uses the current caja_estado rather
        ' than the value in effect when the menu was last set.
        RecuperoConf_Caja()

        If caja_estado = "ABIERTA" Then
            MsgBox("La caja se encuentra abierta", MsgBoxStyle.Critical, "ATENCION")
            ' Brings the menu items back in step with the reloaded state before leaving.
            ControloMenuAperturaCaja()
            Exit Sub
        End If

        Caja_Apertura.ShowDialog()
        Caja_Apertura.Dispose()
    End Sub

    Private Sub CierreDeCajaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuCierreCaja.Click
        ' Applies the same box-assignment and fresh-state rules as opening, in reverse: it refuses
        ' when the box is already closed.
        If sys_control_caja = "MULTIPLE" And sys_negocio = "Sin Especificar" Then
            MsgBox("Error en la caja, debera asignar una caja al equipo actual", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        RecuperoConf_Caja()

        If caja_estado = "CERRADA" Then
            MsgBox("La caja ya se encuentra cerrada", MsgBoxStyle.Critical, "ATENCION")
            ControloMenuAperturaCaja()
            Exit Sub
        End If

        ' MessageBox.Show returns a DialogResult whose No has the same numeric value as
        ' MsgBoxResult.No, so the comparison below works. Button2 (No) is the default, so pressing
        ' Enter cancels.
        Dim respuesta As MsgBoxResult = MessageBox.Show("Estas seguro que desea cerrar la caja?" & vbCr & "Al cerrar la caja no podra abrirla nuevamente", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If respuesta = MsgBoxResult.No Then Exit Sub

        Caja_Cierre.ShowDialog()
        Caja_Cierre.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the stock report as a separate window outside the MDI area.
    ''' </summary>
    Private Sub InformeDeStockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeStockToolStripMenuItem.Click
        Productos_INF_STOCK.Show()

    End Sub

    ''' <summary>
    ''' Opens the sales list as a separate window outside the MDI area.
    ''' </summary>
    Private Sub minforme_ventas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles minforme_ventas.Click
        VENTAS_LIST.Show()
    End Sub
End Class
