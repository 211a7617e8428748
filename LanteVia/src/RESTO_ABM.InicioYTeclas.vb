' Drives the restaurant table-sale form: it starts the form, resets a sale or a whole table, and
' turns keystrokes into actions. Load builds the grids and a VENTAS_Class in vventa, and sets the
' default price list. The reset routines rely on vMESA_ACTUAL_DESC until their final steps. The
' Enter key runs a fixed chain on the code in tcod: price list, then manual price, then a
' critical-stock alert, then stock checks. Only when the stock checks pass is the product written
' to the mesas_temp table of the selected table.
Imports System.Drawing.Printing
Imports System.Data.Odbc

Partial Public Class RESTO_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a SQL fragment for filtering tables. Each fragment starts with " AND", so it must be
    ''' appended after an existing WHERE clause. If no radio button is checked, vFiltroMesas keeps
    ''' its previous value.
    ''' </summary>
    Private Sub FiltroMesas()

        If radTodas.Checked = True Then
            vFiltroMesas = ""
        End If

        If radEnUso.Checked = True Then
            ' "In use" means the first mesas_temp row whose mesa_id equals the table's descrip has
            ' a total above zero.
            vFiltroMesas = " AND (select total from mesas_temp where mesa_id=mesas.descrip limit 1 ) >0 "
        End If

        If radCobrar.Checked = True Then
            vFiltroMesas = " AND (select estado from mesas_temp where mesa_id=mesas.descrip limit 1 ) = 'A COBRAR' "
        End If

    End Sub
#Region "INICIO_FORMA"
    ''' <summary>
    ''' The order matters here: vventa must exist before InicializoDatosVenta, because that routine
    ''' reads vventa.factura_numero for the last-number label.
    ''' </summary>
    Private Sub VENTAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '*************************
        '01- CONFIGURA LA GRILLA
        '*************************

        InicializoGrilla()
        InicializoGrillaMesas()

        'CREA OBJETO VENTA 
        vventa = New VENTAS_Class(0)

        'carga datos de la venta
        InicializoDatosVenta()

        ' Price list "1" makes VerificoListaPrecios use precio1_producto, which matches the
        ' ven_lista1 caption set further down.
        vlista_precio = "1"

        llistas.Visible = True
        'LIMPIO LABELS 
        lcuenta.Text = ""
        lsaldo.Text = ""
        lmodo.Visible = True
        lmodo.Text = ""


        vMESA_ACTUAL_DESC = ""
        lmesa.Text = ""


        vModoEliminacion = False


        menuListaPrecios.Text = inicioCentral.ven_lista1
        llistas.Text = inicioCentral.ven_lista1


        vTotalMesas = 0

        '*********************************
        '02- LLENO COMBOS
        '*********************************
        LIBRERIAS_RESTO.LlenoCombo_Productos(Me.cdescrip)
        Me.cdescrip.Text = ""


        ' 900000 ms is 15 minutes; the timer runs only while com_sincroniza is 1.
        If inicioCentral.com_sincroniza = 1 Then
            vTimer.Interval = 900000
            vTimer.Start()
        Else
            vTimer.Stop()
        End If

        VERIFICO_TipoVenta()

    End Sub

    ''' <summary>
    ''' Stops the timer once com_sincroniza has turned to 0, so no further ticks arrive.
    ''' </summary>
    Private Sub vTimer_Tick(sender As System.Object, e As System.EventArgs) Handles vTimer.Tick
        If inicioCentral.com_sincroniza = 0 Then
            vTimer.Stop()
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Fills the header labels. The "last closed table" label reads vMESA_ACTUAL_DESC, so callers
    ''' must run this before they clear that variable, as InicializoVenta and InicializoMESA do.
    ''' </summary>
    Private Sub InicializoDatosVenta()

        'SUMO MONTOS DE LAS MESAS
        vTotalMesas = SumoColumna_MESAS(2)

        lfecha.Text = "Fecha: " & Format(Now(), "dd/MM/yyyy").ToString
        lnumero.Text = "Ultimo Nro: " & (vventa.factura_numero).ToString
        lresp.Text = "Responsable: " & vclass_login.DatosUsuario

        lultimaMesa.Text = "Ultima Mesa Cerrada: " & vMESA_ACTUAL_DESC


    End Sub

    ''' <summary>
    ''' Resets the sale and its screen fields to a walk-in customer paying cash. It neither touches
    ''' mesas_temp nor clears the lmesa label; that is what separates it from InicializoMESA.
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
        vMESA_ACTUAL_DESC = ""

        lentrega.Text = inicioCentral.ven_entrega
        lventa.Text = inicioCentral.ven_tipo
        VERIFICO_TipoVenta()


        ActualizoDatosEnPantalla()

        'MODO ELIMINACION
        lmodo.Text = ""
        vModoEliminacion = False
        tcan.Text = "1"
        tcod.Text = ""

        vTotalMesas = 0

        vVentaEDICION_ID = 0
        ' When the price list is not meant to carry over between sales, ListaPrecioCliente sets it
        ' again.
        If inicioCentral.ven_conserva_lista = False Then
            ListaPrecioCliente()
        End If
        cdescrip.Focus()
    End Sub

    ''' <summary>
    ''' Clears the current table completely: it deletes the table's mesas_temp rows, logs the event
    ''' with the amount shown in ltotal, and then performs the same screen reset as InicializoVenta.
    ''' It also clears the table label and hides the delivery controls.
    ''' </summary>
    Private Sub InicializoMESA()

        '*********************************************
        '1- BORRO LAS TABLAS TEMPORALES, MESA ACTUAL
        '*********************************************
        Dim sql As String
        ' ODBC binds "?" parameters by position, not by name. The DELETE must run before
        ' vMESA_ACTUAL_DESC is emptied at the end of this routine, or it would target mesa_id "".
        sql = "DELETE FROM mesas_temp where mesa_id = ? "
        Dim cmd As OdbcCommand
        cmd = New OdbcCommand()
        cmd.Connection = class_ConexionODBC.CONN
        cmd.CommandText = sql
        cmd.Parameters.Add(New OdbcParameter("mesa_id", vMESA_ACTUAL_DESC))
        cmd.ExecuteNonQuery()
        class_ConexionODBC.CargoEventoLogQuery("Inicializacion de Mesa", "Inicializacion de Mesa: " & vMESA_ACTUAL_DESC & "  | Monto Abonar: " & ltotal.Text, sql)

        '--------------------------------------------------------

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
        vMESA_ACTUAL_DESC = ""
        lmesa.Text = ""

        lentrega.Text = inicioCentral.ven_entrega
        lventa.Text = inicioCentral.ven_tipo

        '********************************
        ' 12-VERIFICO LISTA DE PRECIOS 
        '********************************
        llistas.Text = menuListaPrecios.Text


        VERIFICO_TipoVenta()
        ActualizoDatosEnPantalla()

        'MODO ELIMINACION

        lmodo.Text = ""
        vModoEliminacion = False
        tcan.Text = "1"
        tcod.Text = ""

        'VERIFICO DELIVERY
        bRepartidor.Visible = False
        lRepartidor.Visible = False

        vVentaEDICION_ID = 0
        If inicioCentral.ven_conserva_lista = False Then
            ListaPrecioCliente()
        End If

        cdescrip.Focus()
        cdescrip.Text = ""

        ' Needs a current row in GrillaMesas, because CurrentRow is used without a check. Column 3
        ' holds the table state, and COLOR_A_MESA_SEGUN_ESTADO repaints the tables from it.
        GrillaMesas.Item(3, GrillaMesas.CurrentRow.Index).Value = "INICIAL"

        COLOR_A_MESA_SEGUN_ESTADO()
    End Sub

#End Region

#Region "NUEVA_VENTA"
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim nruevo As New VENTAS_Class(0)
    End Sub

#End Region

#Region "TECLAS ESPECIALES EN FORMULARIO"
    ''' <summary>
    ''' Key codes 112 to 123 are F1 to F12 in the Keys enumeration. For example, 121 is F10 and
    ''' clears the table after asking, and 123 is F12 and closes the sale, the same as Ctrl+A.
    ''' </summary>
    Private Sub CAPTURO_TECLAS_ESPECIALES_EN_FORMULARIO(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = 112 Then Call BuscoProducto()
        If e.KeyCode = 113 Then Call BuscoCliente()
        If e.KeyCode = 114 Then Call ModoEliminacion() 'F3
        If e.KeyCode = 115 Then Call AbrirRapidamenteGestion() 'F4
        If e.KeyCode = 116 Then Call EntregaDomicilio() 'F5
        If e.KeyCode = 117 Then Call MovimientosCaja() 'F6
        If e.KeyCode = 121 Then Call InicializoMesaConMensaje()
        If e.KeyCode = 122 Then Call FormasDePago()
        If e.KeyCode = 123 Then Call Cerrar_Venta_Completa()
        If e.KeyCode = Keys.A AndAlso e.Modifiers = Keys.Control Then Call Cerrar_Venta_Completa()
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then Call CambioListaPrecios()
        ' After the sale type changes, focus and an empty text go back to the product combo so
        ' typing can continue.
        If e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control Then
            TipoVenta()
            cdescrip.Focus()
            cdescrip.Text = ""
        End If


    End Sub
    Private Sub MovimientosCaja()
        ' F6 and the menu item both come here, so the closed-register rule of the main menu applies to both.
        If inicioCentral.caja_estado = "CERRADA" And inicioCentral.sys_control_caja <> "NO" Then
            MsgBox("No se puede procesar el movimiento de caja, inicie caja para continuar." & vbCrLf & vbCrLf & "La caja no fue abierta." & vbCrLf & vbCrLf & "Por directivas del administrador, se debe iniciar la caja, puede configurarlo desde el menu de Configuracion de Sistema" & vbCrLf & vbCrLf & "Para abrir la caja haga click sobre el menu Gestion / Apertura de Caja", vbCritical, vsistema_nombre)
            Exit Sub
        End If
        ' The dialog is modal and is disposed once it closes; focus then returns to product entry.
        Dim frm As New Ventas_MOVIM_CAJA
        frm.ShowDialog()
        frm.Dispose()

        cdescrip.Focus()
    End Sub
#End Region


#Region "TECLAS PRESIONADAS CON KEY PRESS EVENT"
    ''' <summary>
    ''' Handles Enter, which adds the product in tcod to the table, plus '+' and '*', which step the
    ''' quantity in tcan.
    ''' </summary>
    Private Sub CAPTURO_PRESION_TECLAS_EN_FORMULARIO(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress


        Dim busco_producto As New Productos_BUS_OBJ
        Dim unprod As Productos_CLASS
        Dim cantidad_bulto As Boolean

        'verifico que sea acento de la flecha ´ tecla ==> qAntErIOR
        cantidad_bulto = False
        ' The apostrophe is swapped for the acute accent character ChrW(180).
        If CStr(e.KeyChar) = "'" Then
            e.KeyChar = ChrW(180)
        End If

        '**********************************************
        '1-ENTER PARA PRESIONAR PRODUCTOS
        '**********************************************

        If e.KeyChar = Chr(Keys.Enter) Then

            ' Marking Enter as handled stops the focused control from also processing it.
            e.Handled = True
            ' Under Mono the product combo's suggestion list takes the Enter key down, so the
            ' combo's own handler never ran and still shows the product it picked.
            If ActiveControl Is cdescrip AndAlso cdescrip.Text <> "" Then ComboBox1_KeyDown(cdescrip, New KeyEventArgs(Keys.Enter))

            'NEMONICO PRODUCTO BLANCO ==> SALIR
            If tcod.Text = "" Then Exit Sub


            ' A product can only be added to a selected table, because the mesas_temp rows are
            ' keyed by the table description.
            If vMESA_ACTUAL_DESC = "" Then
                MsgBox("Seleccione una Mesa", MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If

            unprod = New Productos_CLASS(tcod.Text, vclass_login.VPS_ID, 0)

            ' The price list sets precio_utilizado first, so a manual price entered next overrides
            ' it.
            VerificoListaPrecios(unprod)

            VerificoPrecioManual(unprod)

            VerificoALERTA_STOCK_CRITICO(unprod)

            If VerificoALERTA_STOCK(unprod, tcan.Text) = True Then
                ENVIO_PRODUCTO_A_TABLA_MESA_TEMP(unprod)
            End If


            ' Code and quantity are reset after every Enter, whether or not the product was
            ' accepted.
            tcod.Text = ""
            tcan.Text = "1"

        End If

        '**********************************************
        '2-turbo
        '**********************************************
        If CStr(e.KeyChar) = "+" Then
            e.Handled = True
            ' VB converts the text to a number for +, so "1" becomes 2. Text that is not numeric
            ' throws a cast error.
            tcan.Text = tcan.Text + 1
        End If

        ' Lowers the quantity but never below 1: "3" becomes 2, while "1" stays 1.
        If CStr(e.KeyChar) = "*" Then
            If tcan.Text > 1 Then
                tcan.Text = IIf(tcan.Text > 1, tcan.Text - 1, 1)
            End If
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Any value of vlista_precio other than "1", "2" or "3" leaves precio_utilizado as it was.
    ''' </summary>
    Private Sub VerificoListaPrecios(ByVal unProd As Productos_CLASS)

        Select Case vlista_precio
            Case "1" : unProd.precio_utilizado = unProd.precio1_producto
            Case "2" : unProd.precio_utilizado = unProd.precio2_producto
            Case "3" : unProd.precio_utilizado = unProd.precio3_producto
        End Select

    End Sub

    ''' <summary>
    ''' For products flagged as manual-price, a modal dialog asks for the price, and its
    ''' RetornoPrecio result replaces precio_utilizado.
    ''' </summary>
    Private Sub VerificoPrecioManual(ByVal unProd As Productos_CLASS)
        Dim frmPrecioM As Ventas_PRE_Man

        If unProd.precio_manual = True Then
            frmPrecioM = New Ventas_PRE_Man
            frmPrecioM.ShowDialog()
            unProd.precio_utilizado = frmPrecioM.RetornoPrecio()
            frmPrecioM.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' When the typed code is the product's bulk code, the quantity becomes the number of units in
    ''' one bulk.
    ''' </summary>
    Private Sub VerificoCodigoBultos(ByVal unProd As Productos_CLASS)
        '7- VERIFICO CODIGO DE BULTO
        If tcod.Text = "" Then Exit Sub

        If unProd.codigo_bulto_producto = tcod.Text Then
            tcan.Text = unProd.cantidad_bulto_producto
        End If

    End Sub

    ''' <summary>
    ''' Runs the checks in order, and the first failure shows its message and returns False. A
    ''' credit note or a quote skips the stock check and returns True. The requested quantity
    ''' arrives as tcan's text and is converted to Double.
    ''' </summary>
    Private Function VerificoALERTA_STOCK(ByVal unProd As Productos_CLASS, ByVal vStockSolicitado As Double) As Boolean

        Dim retorno As Boolean
        Dim vREMITIDO As Double ' vSTOCK_ACTUAL
        Dim vYA_SELECCIONADO As Double
        Dim msg As String


        vYA_SELECCIONADO = 0

        msg = ""
        retorno = True



        '************************************
        '2- VERIFICO SI ESTA HABILITADO
        '************************************
        If unProd.habilitado_producto = False Then
            MsgBox("Error, el producto NO esta Habilitado para la venta.", MsgBoxStyle.Critical, vsistema_nombre)
            retorno = False
            GoTo sub_salir

        End If

        '************************************
        '3- VERIFICO QUE FUE PESADO EN BALANZA 
        '************************************

        If unProd.balanza = "SI" And Len(tcod.Text) <> vcol_att2 Then

            MsgBox("Error, el codigo de barras del pesable es incorrecto.", MsgBoxStyle.Critical, vsistema_nombre)
            retorno = False
            GoTo sub_salir

        End If


        '*****************************************
        '6- VERIFICO QUE NO SE ACTUALICE Stock (att)
        '*****************************************
        If unProd.HABILITADO_ATT_PRODUCTO = "NO" Then
            MsgBox("Error, el producto no esta habilitado para la venta.", MsgBoxStyle.Critical, vsistema_nombre)
            retorno = False
            GoTo sub_salir

        End If

        '*****************************************
        '9- VERIFICO STOCK
        '*****************************************

        If vventa.venta_tipo = "NOTA DE CREDITO" Or vventa.venta_tipo = "PRESUPUESTO" Then
            GoTo sub_salir
        End If

        ' When an existing sale is being edited, the quantity already on its remito is passed to
        ' OtorgoStock along with the other amounts.
        If vVentaEDICION_ID <> 0 Then
            vREMITIDO = LIBRERIAS.Cantidad_En_Remitoo_de_Un_Producto(unProd.codigo_producto, vVentaEDICION_ID)
        Else
            vREMITIDO = 0
        End If

        '***** Verifico CANTIDAD YA SELECCIONADA **************
        vYA_SELECCIONADO = SumoColumna_Producto(2, unProd.codigo_producto)


        ' OtorgoStock returns "OKA" when stock is granted; otherwise it returns the text of the
        ' error message to show.
        msg = unProd.OtorgoStock(vYA_SELECCIONADO, vStockSolicitado, vREMITIDO)

        If msg <> "OKA" Then
            retorno = False
            MsgBox(msg, MsgBoxStyle.Critical, vsistema_nombre)
            GoTo sub_salir


        End If

sub_salir:
        Return retorno

    End Function


#End Region

End Class
