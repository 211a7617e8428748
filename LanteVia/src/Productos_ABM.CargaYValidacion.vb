' Sets up and checks the product maintenance form in its new-record state. On load it opens the
' shared connection if needed, fills every lookup combo and shows or hides controls and tab pages
' according to flags read from inicioCentral and vclass_login. Nuevo asks for confirmation only
' while vedicion_data marks unsaved edits, and then calls inicializoCampos, which blanks the
' inputs and puts the form back into new-record mode. validar checks required text and lookup
' values in a fixed order, stopping at the first failure. When every check passes, it fills blank
' numeric fields with defaults so later code can read them as numbers.
Partial Public Class Productos_ABM
    Inherits System.Windows.Forms.Form

    ' VARIABLES

#Region "EVENTOS DEL FORMULARIO"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The lookup fills below query through CONN, so the connection is created first whenever
        ' it is closed.
        If CONN.State = ConnectionState.Closed Then
            CrearConexion()
        End If

        ' Fixed help texts for the bundle, sub-product and attribute tabs are set once at load;
        ' nothing else in this form changes them.
        lAyudaBulto.Text = "Alta de Productos por Bulto" & vbCrLf & _
                              " El sistema le permitira vender un mismo productos segun diferentes cantidades, " & _
                              "asi mismo podra ingresarle diferentes precios y difentes codigos segun la cantidad del bulto." & vbCrLf & vbCrLf & _
                              " - Ingrese un Codigo de Bulto (puede ser un codigo de barras), Cantidad y Precio y Presione Guardar" & vbCrLf & _
                              " - Para modificar, haga clic con boton derecho sobre la grilla y modifique los datos del bulto y presione el boton Guardar" & vbCrLf & _
                              " - Por cantidades acumuladas, el sistema vendera con el precio segun las cantidades exactas e intermedias."

        layudaSubProd.Text = "La gestion de Sub-Productos le permitira afectar al Stock en el momento de la venta del Producto. " & _
                                    "Si un producto contiene varios sub-productos, al venderse el producto principal, el sistema afectara al stock de los sub-productos  " & vbCrLf & vbCrLf & _
                                    " -Para agregar / modificar / eliminar un producto, utilice el boton derecho del mouse. " & vbCrLf & _
                                    " -El boton Enviar a Precio, sumara los precios de los subproductos y los aplicara a la Lista de Precios 1. " & vbCrLf & _
                                    " -Podra seleccionar la gestion de costos para automatizar los cambios de precios. Valide calculo por rentabilidad se encuentre habilitado. "

        layudaAtrib.Text = "Alta de Atributos segun Tipo de Mercaderia  " & vbCrLf & vbCrLf & _
                            " -El sistema le permitira utilizar la plantilla de atributos para importar mercaderia al sistema. " & vbCrLf & _
                            " -Dar de alta diferentes tipos de mercaderia y luego sus atributos desde el modulo de configuracion. " & vbCrLf & _
                            " -Ingresar tantos atributos como requiera, asignando el stock correspondiennte a cada articulo. " & vbCrLf & _
                            " -El sistema le permitira elegir al momento de la venta de que atributo va a descontar el stock "

        ' The scale-product checkbox is shown only when ctic_balanza is exactly the string "1";
        ' any other value, including empty, hides it.
        If inicioCentral.ctic_balanza = "1" Then
            cprod_bal.Visible = True
        Else
            cprod_bal.Visible = False
        End If
        Me.KeyPreview = True
        graficoStock()

        Me.Text = vtitulo

        LlenoCombo_IVA(civa)
        LlenoCombo_PROVEEDORES(cprov)
        ' Rubros, marcas and tipos de mercaderia are filtered by the logged-in VPS_ID, while both
        ' sub-rubro levels are filled with 0 as their second argument.
        LlenoCombo_RUBROS(crub, vclass_login.VPS_ID)
        LlenoCombo_SUBRUBROS(crub2, 0)
        LlenoCombo_SUBRUBROS3(crub3, 0)
        LlenoCombo_MARCAS(cmar, vclass_login.VPS_ID)
        LlenoCombo_TIPO_MERCADERIA(ctipo, vclass_login.VPS_ID)
        LlenoCombo_MONEDAS(cmoneda)
        LlenoCombo_UNIDADES(cunid)
        LlenoCombo_VPS_SegunEntidad(cvps, vclass_login.ent_id)
        cvps.Text = vclass_login.VPS_DESC
        ' The first rubro and sub-rubro entries become the default selection only when at least
        ' one rubro was loaded.
        If crub.Items.Count > 0 Then
            crub.Text = crub.Items(0)
            crub2.Text = crub2.Items(0)
            crub3.Text = crub3.Items(0)
        End If


        If cmar.Items.Count > 0 Then
            cmar.Text = cmar.Items(0)
        End If
        cmoneda.Text = "PESO"
        cAlertaON.Checked = True
        cprod_bal.Checked = False

        'Precios
        lLista1.Text = inicioCentral.ven_lista1
        lLista2.Text = inicioCentral.ven_lista2
        lLista3.Text = inicioCentral.ven_lista3
        lLista4.Text = inicioCentral.ven_lista4
        lLista5.Text = inicioCentral.ven_lista5

        cprov.AutoCompleteMode = AutoCompleteMode.Suggest
        cprov.AutoCompleteSource = AutoCompleteSource.ListItems

        crub.AutoCompleteMode = AutoCompleteMode.Suggest
        crub.AutoCompleteSource = AutoCompleteSource.ListItems

        crub2.AutoCompleteMode = AutoCompleteMode.Suggest
        crub2.AutoCompleteSource = AutoCompleteSource.ListItems

        cmar.AutoCompleteMode = AutoCompleteMode.Suggest
        cmar.AutoCompleteSource = AutoCompleteSource.ListItems

        vModificaCosto = False

        ' IIf returns an Object that Visible converts to Boolean, so the control is visible
        ' exactly when the flag equals 1.
        lmoneda.Visible = IIf(inicioCentral.sys_usa_cotiz = 1, True, False)
        cmoneda.Visible = IIf(inicioCentral.sys_usa_cotiz = 1, True, False)
        cmatprim.Visible = IIf(inicioCentral.sys_prod = 1, True, False)
        cproduccion.Visible = IIf(inicioCentral.sys_prod = 1, True, False)
        ' Assigning Nothing as Parent removes the tab page from the Tab control, which hides the
        ' whole page; assigning Tab puts it back.
        TabPage5.Parent = IIf(inicioCentral.sys_prod = 1, Tab, Nothing)
        csubprod.Visible = IIf(inicioCentral.sys_subprod = 1, True, False)
        calquiler.Visible = IIf(inicioCentral.cAlquilerProductos = 1, True, False)
        cEstado.Visible = IIf(inicioCentral.cAlquilerProductos = 1, True, False)

        ' Services controls are hidden only when sys_serv is 0, so any non-zero value, not just 1,
        ' shows them.
        cserv.Visible = IIf(inicioCentral.sys_serv = 0, False, True)
        lserv.Visible = IIf(inicioCentral.sys_serv = 0, False, True)

        TabPage6.Parent = IIf(inicioCentral.sys_subprod = 1, Tab, Nothing)

        ' With no web store, the web checkbox is hidden and the send-to-web button shown; when
        ' vTiendaWeb is True neither control is touched here.
        If inicioCentral.vTiendaWeb = False Then
            cweb.Visible = False
            bEnviarWeb.Visible = True
        End If

        ' When cBultoRentabilidad is 0, bundle prices are typed directly, and the margin field is
        ' disabled and pinned to "0".
        If inicioCentral.cBultoRentabilidad = 0 Then
            tc_prebul.Enabled = True
            tc_rent.Enabled = False
            tc_rent.Text = "0"
        End If
        tcosto_flete.Text = "0"
        ' Reset here and again in inicializoCampos, so every new record starts with both
        ' cost-related flags cleared.
        vFechaUltimActualizacion = False

        ' Forzar alta
        vedicion = False
        tcod.ReadOnly = False


        Select Case ""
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
                PictureBox1.Image = My.Resources.logo_mini_scc
        End Select

        ' For company code 1604 combined with permission level 3, the current stock is masked with
        ' asterisks and cannot be edited.
        If inicioCentral.com_empcodigo = 1604 And vclass_login.PermisosUsuario = 3 Then
            tstoact.PasswordChar = "*"
            tstoact.Enabled = False
        End If

        ' Only the user named "admin" sees the update-all-deposits option; at company code 1700 it
        ' also starts checked. For other users it is hidden and unchecked, so it cannot stay set.
        If vclass_login.NombreUsuario = "admin" Then
            cActualizarTodosDepositos.Visible = True
            If inicioCentral.com_empcodigo = 1700 Then
                cActualizarTodosDepositos.Checked = True
            End If
        Else
            cActualizarTodosDepositos.Visible = False
            cActualizarTodosDepositos.Checked = False
        End If


    End Sub
    ' SALIR
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click

        ' The form is closed and then explicitly disposed, so this instance cannot be shown again
        ' after Salir.
        Me.Close()
        Me.Dispose()

    End Sub
#End Region

#Region "TOOLBAR"

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Nuevo()
    End Sub
    ' NUEVO
    Private Sub Nuevo()
        Dim aux As MsgBoxResult
        ' vedicion_data marks unsaved edits. The warning defaults to the second button (No), so
        ' pressing Enter keeps the current data. DialogResult.Yes and MsgBoxResult.Yes share the
        ' value 6, which lets the comparison work.
        If vedicion_data Then
            aux = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS" & Chr(13) & "¿Esta seguro que desea continuar?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If aux = MsgBoxResult.Yes Then
                inicializoCampos()
            End If
        Else
            inicializoCampos()
        End If
    End Sub
    ' INICIALIZA LOS CAMPOS DEL ABM
    Private Sub inicializoCampos()
        ' On Error Resume Next lets the reset continue past a failing line, such as Items(0) on an
        ' empty combo, leaving that control unchanged instead of aborting.
        On Error Resume Next
        ' LIMPIO CAMPOS
        tcod.Text = ""
        tdes.Text = ""
        tprecos.Text = ""
        civa.Text = civa.Items(0)
        tpre1.Text = ""
        tpre2.Text = ""
        tpre3.Text = ""
        tpre4.Text = ""
        tpre5.Text = ""
        ' The clone marker and the two attribute variables are cleared along with the controls, so
        ' values from the previous product do not carry over.
        vSeClono = ""
        tren1.Text = ""
        tren2.Text = ""
        tren3.Text = ""
        tren4.Text = ""
        tren5.Text = ""
        tstoact.Text = ""
        tstocri.Text = ""
        tstoped.Text = ""
        crub.Text = crub.Items(0)
        crub2.Text = crub2.Items(0)
        crub3.Text = crub3.Items(0)
        cmar.Text = cmar.Items(0)
        ctipo.Text = ""
        cunid.Text = cunid.Items(0)
        cmoneda.Text = "PESO"
        cmatprim.Checked = False
        cproduccion.Checked = False
        csubprod.Checked = False
        calquiler.Checked = False
        cEstado.Text = cEstado.Items(0)
        cserv.SelectedIndex = 0
        cAlertaON.Checked = True
        cprod_bal.Checked = False
        cOferta.Checked = False
        tcodalt.Text = ""
        tcod_sku.Text = ""
        tubi.Text = ""
        tcosto_flete.Text = "0"
        tcostoProv.Text = "0"
        tp1.Text = "0"
        tp2.Text = "0"
        tp3.Text = "0"

        vModificaCosto = False
        vFechaUltimActualizacion = False
        vAtributo1 = ""
        vAtributo2 = ""
        cprov.Text = "Sin Especificar"
        tobs.Text = ""
        chab.Checked = True
        cman.Checked = False
        crent.Checked = False

        Me.Text = "ALTA DE PRODUCTOS"

        ' vedicion False with tcod editable puts the form in insert mode. vedicion_data False
        ' means a later Nuevo will not ask for confirmation.
        vedicion = False
        tcod.ReadOnly = False
        vedicion_data = False
        tbus_prod_aso.Enabled = False
        CargarImagen()
        ' The original stock is reset to 0, matching the blank current-stock field of a new
        ' product.
        vstock_orig = 0

    End Sub


#End Region

#Region "FUNCIONES"
    ' FUNCION VALIDAR
    Private Function validar() As Boolean
        ' The function result defaults to True. Each failing branch shows a message, focuses the
        ' control and returns False, so only the first problem found is reported.
        validar = True

        If tcod.Text = "" Then
            MsgBox("El Campo Codigo no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tcod.Focus()
            Return False
        ElseIf tdes.Text = "" Then
            MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Return False
        ElseIf Not IsNumeric(tpre1.Text) Then
            MsgBox("El Campo Precio no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tpre1.Focus()
            Return False
        ElseIf Not Existe_DatoEnCombo(crub.Text, "rubros", "descrip") Then
            MsgBox("Verifique el rubro seleccionado", MsgBoxStyle.Critical, "ATENCION")
            crub.Focus()
            Return False
        ElseIf Not Existe_DatoEnCombo(crub2.Text, "subrubros", "descrip") And Not crub2.Text = "SIN ESPECIFICAR" Then
            MsgBox("Verifique el subrubro seleccionado", MsgBoxStyle.Critical, "ATENCION")
            crub2.Focus()
            Return False
        ElseIf Not Existe_DatoEnCombo(crub3.Text, "subrubros3", "descrip") And Not crub3.Text = "SIN ESPECIFICAR" Then
            MsgBox("Verifique la 3era Categoria Subrubro seleccionado", MsgBoxStyle.Critical, "ATENCION")
            crub3.Focus()
            Return False
        ElseIf Not Existe_DatoEnCombo(cmar.Text, "marcas", "descrip") Then
            MsgBox("Verifique la marca seleccionada", MsgBoxStyle.Critical, "ATENCION")
            cmar.Focus()
            Return False
        ElseIf Not Existe_DatoEnCombo(cprov.Text, "proveedores", "prov_razsoc") Then
            MsgBox("Verifique el Proveedor seleccionado", MsgBoxStyle.Critical, "ATENCION")
            cprov.Focus()
            Return False
        ElseIf Not Existe_DatoEnCombo(ctipo.Text, "productos_tipo", "descrip") And Not ctipo.Text = "" Then
            MsgBox("Verifique la Tipo de Mercaderia seleccionado", MsgBoxStyle.Critical, "ATENCION")
            ctipo.Focus()
            Return False
        ElseIf Not Existe_DatoEnCombo(cmoneda.Text, "cotizaciones", "mon_descrip") Then
            MsgBox("Verifique la moneda seleccionada", MsgBoxStyle.Critical, "ATENCION")
            cmoneda.Focus()
            Return False
        Else
            ' Defaults are applied only after every check has passed, so a rejected save leaves
            ' the blank fields as the user left them.
            If Not IsNumeric(tstoact.Text) Then
                tstoact.Text = "0"
            End If
            If Not IsNumeric(tstocri.Text) Then
                tstocri.Text = "0"
            End If
            If Not IsNumeric(tstoped.Text) Then
                tstoped.Text = "0"
            End If

            ' Cost and prices 2 to 5 fall back to price 1. For example, with tpre1 = "150" and
            ' tpre3 empty, tpre3 becomes "150", while a numeric tpre2 = "140" stays as it is.
            If Not IsNumeric(tprecos.Text) Then
                tprecos.Text = tpre1.Text
            End If
            If Not IsNumeric(tpre2.Text) Then
                tpre2.Text = tpre1.Text
            End If
            If Not IsNumeric(tpre3.Text) Then
                tpre3.Text = tpre1.Text
            End If
            If Not IsNumeric(tpre4.Text) Then
                tpre4.Text = tpre1.Text
            End If
            If Not IsNumeric(tpre5.Text) Then
                tpre5.Text = tpre1.Text
            End If

            ' Blank or non-numeric margin fields become "0" rather than copying price 1.
            If Not IsNumeric(tren1.Text) Then
                tren1.Text = "0"
            End If
            If Not IsNumeric(tren2.Text) Then
                tren2.Text = "0"
            End If
            If Not IsNumeric(tren3.Text) Then
                tren3.Text = "0"
            End If
            If Not IsNumeric(tren4.Text) Then
                tren4.Text = "0"
            End If
            If Not IsNumeric(tren5.Text) Then
                tren5.Text = "0"
            End If


            If Not IsNumeric(timpInterno.Text) Then
                timpInterno.Text = "0"
            End If
            ' The weighted quantity defaults to "1", unlike the other numeric fields, which
            ' default to "0".
            If Not IsNumeric(tcantponderada.Text) Then
                tcantponderada.Text = "1"
            End If

            If Not IsNumeric(tcosto_flete.Text) Then
                tcosto_flete.Text = "0"
            End If

            If Not IsNumeric(tcostoProv.Text) Then
                tcostoProv.Text = "0"
            End If


        End If
    End Function
#End Region

    ''' <summary>
    ''' The toolbar save only delegates to Guardar; any validation happens inside that call.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Guardar()
    End Sub
End Class
