Imports System.Environment 'carpeta escritorio,etcidem windows
Imports System.Data.Odbc


Imports CrystalDecisions.CrystalReports


Public Class SERVICIOS_ABM
    ''' <summary>
    ''' False means the form holds a new order, so Guardar inserts a row. True means tnroorden holds
    ''' an existing serv_id, so Guardar updates that row. It becomes True after a successful search
    ''' or save.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Unsaved-changes flag. The TextChanged handlers for client, technician, mail and repair
    ''' detail set it. FormClosing and Nuevo check it before discarding data. Save, search and
    ''' inicializoCampos clear it.
    ''' </summary>
    Dim vedicion_data As Boolean

    ''' <summary>
    ''' History text built by valido_modificaciones from the vModifi_* flags. It is written to
    ''' servicios_hist only on updates, and only when it is not empty. It is cleared after each
    ''' save, search or reset.
    ''' </summary>
    Dim vModifi_desc As String = ""
    ''' <summary>
    ''' Each vModifi_* flag is raised by a change handler on its own field and read by
    ''' valido_modificaciones. Each is cleared wherever vModifi_desc is cleared.
    ''' </summary>
    Dim vModifi_precio As Boolean = False
    Dim vModifi_estado As Boolean = False
    Dim vModifi_tecnico As Boolean = False
    Dim vModifi_equipo As Boolean = False
    Dim vModifi_cliente As Boolean = False
    Dim vtitulo As String = "SERVICIOS"
    Dim vlog As String = "Servicios"
    Dim vsaldo As Double = 0
    Dim bindingSource1 As New BindingSource
    ''' <summary>
    ''' The user is only prompted when vedicion_data is True. Answering No cancels the close; any
    ''' other answer, or no pending changes, lets the form close.
    ''' </summary>
    Private Sub SERVICIO_ABM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If vedicion_data = True Then
            Dim resp As MsgBoxResult
            resp = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & vbCr & " ¿Esta seguro que desea salir?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If resp = MsgBoxResult.No Then
                e.Cancel = True
            End If
        Else
            e.Cancel = False
        End If
    End Sub
    ''' <summary>
    ''' KeyPreview is set in Load, so this handler sees keys before the focused control does.
    ''' </summary>
    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Typed apostrophes become an acute accent, which keeps the single quote that delimits
        ' strings in the queries built here out of typed text.
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
        ' Enter (13) moves focus to the next control as if Tab were pressed. Esc (27) closes the
        ' form, which still goes through the FormClosing prompt.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        If Asc(e.KeyChar) = 27 Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The shared connection is reopened if it is closed, and the tray balloon is shown before
        ' reconnecting.
        If CONN.State = ConnectionState.Closed Then
            NofiticacionReconexion()
            CrearConexion()
        End If
        Me.KeyPreview = True
        Me.Text = vtitulo
        vedicion = False
        ' The technician combo is filled first, and then its text is blanked so no technician is
        ' preselected.
        LlenoCombo_TECNICOS(ctecnico)
        ctecnico.Text = ""
        bimprimir.Enabled = False
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Fields are cleared only when nothing is pending, or when the user confirms discarding the
    ''' pending changes.
    ''' </summary>
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        If vedicion_data = True Then
            Dim resp As MsgBoxResult
            resp = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS" & vbCr & "¿Esta seguro que desea continuar?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If resp = MsgBoxResult.Yes Then
                inicializoCampos()
            End If
        Else
            inicializoCampos()
        End If
    End Sub
    Private Sub inicializoCampos()
        ' Any assignment that raises an error is skipped, and the remaining fields are still
        ' cleared.
        On Error Resume Next
        tnroorden.Text = ""
        tclie.Text = ""
        tmail.Text = ""
        ttel.Text = ""
        tdni.Text = ""
        tnroorden.Text = ""
        ctecnico.Text = ""
        tcel.Text = ""
        tsn.Text = ""
        tpatron.Text = ""
        tdetalle_rep.Text = ""
        tfalla.Text = ""
        ' A fresh order starts in INGRESO state with importe "0", so the estado and importe checks
        ' in validar pass without user input.
        cestado.Text = "INGRESO"
        chumedad.Checked = False
        cgarantia.Checked = False
        timporte.Text = "0"
        bimprimir.Enabled = False

        ' The flags are reset after the fields are blanked because blanking fires the TextChanged
        ' handlers, which set vedicion_data and the vModifi_* flags again. Resetting them last
        ' leaves the form clean.
        vModifi_desc = ""
        vModifi_precio = False
        vModifi_estado = False
        vModifi_tecnico = False
        vModifi_equipo = False
        vModifi_cliente = False

        vedicion = False
        vedicion_data = False
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failing field, which gets the message and
    ''' the focus. For example, with both client and equipo empty, only the client message appears.
    ''' </summary>
    Private Function validar() As Boolean
        Dim val As Boolean = True
        If tclie.Text = "" Then
            MsgBox("El Campo Apellido y Nombres no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tclie.Focus()
            val = False
        ElseIf tcel.Text = "" Then
            MsgBox("El Campo equipo no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tcel.Focus()
            val = False
        ElseIf tfalla.Text = "" Then
            MsgBox("El Campo falla no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tfalla.Focus()
            val = False
        ElseIf cestado.Text = "" Then
            MsgBox("El Campo estado no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            cestado.Focus()
            val = False
        ElseIf IsNumeric(timporte.Text) = False Then
            MsgBox("El Campo importe no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            timporte.Focus()
            val = False
        End If
        Return val
    End Function
    ''' <summary>
    ''' Saving works in this order: reconnect if needed, validate, build the history text, then
    ''' insert or update depending on vedicion. After that it writes the history row, logs the query
    ''' and marks the form as saved.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim query As String
        Dim query_his As String
        Dim log As String
        Dim vfecha_retiro As String = ""
        Dim vmodifi_hist As String = ""
        Dim vhumedad As String
        Dim vgarantia As String

        If CONN.State = ConnectionState.Closed Then
            NofiticacionReconexion()
            CrearConexion()
        End If

        If validar() = False Then
            Exit Sub
        End If

        ' Checkboxes are stored as the strings SI/NO. Buscar_SERVICIO turns them back into check
        ' states by comparing with "SI".
        vhumedad = IIf(chumedad.Checked = True, "SI", "NO")
        vgarantia = IIf(cgarantia.Checked = True, "SI", "NO")
        ' Change descriptions are appended to vModifi_desc before the queries are built. Only the
        ' update branch writes that text to history.
        valido_modificaciones()

        ' A checked picker gives a quoted date literal; an unchecked one gives unquoted null. That
        ' is why both queries concatenate vfecha_retiro without quotes of their own.
        If tfec_retiro.Checked = True Then
            vfecha_retiro = " '" & Format(tfec_retiro.Value, "yyyy-MM-dd HH:mm:ss") & "' "
        Else
            vfecha_retiro = "null"
        End If
        If vedicion = False Then
            query = "INSERT INTO servicios(clie_razsoc,clie_dni,clie_tel,clie_mail,serv_fing,serv_equipo," _
                     & "serv_sn,serv_falla,serv_garantia,serv_humedad,serv_tecnico,serv_estado," _
                     & "serv_reparacion,serv_importe,serv_fretiro,ent_id, user_alta,fecha_alta, codigo_patron) " _
                     & " VALUES ('" & SqlTexto(tclie.Text) & "', '" & SqlTexto(tdni.Text) _
                     & "', '" & SqlTexto(ttel.Text) & "', '" & SqlTexto(tmail.Text) & "', '" & Format(tfecing.Value, "yyyy-MM-dd HH:mm:ss") & "', '" & SqlTexto(tcel.Text) _
                     & "', '" & SqlTexto(tsn.Text) & "', '" & SqlTexto(tfalla.Text) & "','" & vgarantia & "','" & vhumedad & "' ,'" & SqlTexto(ctecnico.Text) _
                     & "','" & SqlTexto(cestado.Text) & "','" & SqlTexto(tdetalle_rep.Text) & "','" & Convertir(timporte.Text) & "'," & vfecha_retiro _
                     & "," & vclass_login.ent_id & ",'" & vclass_login.NombreUsuario & "', '" & Format(Now(), "yyyy-MM-dd HH:mm:ss") _
                     & "', '" & SqlTexto(tpatron.Text) & "')"
            ' The insert must run before LastInsertID. The new serv_id it returns is shown in
            ' tnroorden, keys the history row below, and becomes the WHERE target for later
            ' updates.
            ExecuteTransaction(query)
            tnroorden.Text = LastInsertID()
            log = "Alta de SERVICIO: " & tnroorden.Text & " | Equipo: " & tcel.Text & " | SN:" & tsn.Text & " | Cliente: " & tclie.Text & " | CodPatron: " & tpatron.Text

            'cargo el evento de alta e historial
            vmodifi_hist = "Alta de Orden de Servicio - Importe" & timporte.Text & " | Tecnico: " & ctecnico.Text & " | Equipo: " & tcel.Text & " | Cliente: " & tclie.Text
            query_his = "INSERT INTO servicios_hist ( hist_id, detalle, usuario, host, vps_id) " _
                    & " VALUES ('" & tnroorden.Text & "', '" & SqlTexto(vmodifi_hist) & "', '" & vclass_login.NombreUsuario & "', '" & vclass_login.HostUsuario _
                     & "' , " & vclass_login.VPS_ID & " ) "
            ExecuteSimple(query_his)
        Else
            ' serv_id is compared unquoted. tnroorden is numeric at this point because it was set
            ' by an insert or by Buscar_SERVICIO.
            query = " UPDATE servicios SET clie_razsoc = '" & SqlTexto(tclie.Text) & "',clie_dni='" & SqlTexto(tdni.Text) _
           & "',clie_tel= '" & SqlTexto(ttel.Text) & "',clie_mail='" & SqlTexto(tmail.Text) & "',serv_fing='" & Format(tfecing.Value, "yyyy-MM-dd HH:mm:ss") _
           & "',serv_equipo='" & SqlTexto(tcel.Text) _
           & "',serv_sn='" & SqlTexto(tsn.Text) & "',serv_falla= '" & SqlTexto(tfalla.Text) _
           & "',serv_garantia= '" & vgarantia _
           & "',  serv_humedad='" & vhumedad & "',serv_tecnico='" & SqlTexto(ctecnico.Text) _
           & "',serv_estado='" & SqlTexto(cestado.Text) & "',serv_reparacion='" & SqlTexto(tdetalle_rep.Text) _
           & "',serv_importe='" & Convertir(timporte.Text) _
           & "',serv_fretiro=" & vfecha_retiro & ", codigo_patron= '" & SqlTexto(tpatron.Text) & "' WHERE serv_id = " & tnroorden.Text & " "
            log = "Modificacion de SERVICIO: " & tnroorden.Text & " | Equipo: " & tcel.Text & " | SN:" & tsn.Text & " | Cliente: " & tclie.Text & " | CodPatron: " & tpatron.Text
            ExecuteTransaction(query)
            ' A history row is added only when a tracked field changed. Edits to mail, phone, DNI,
            ' serial or dates alone leave no history text.
            If vModifi_desc <> "" Then
                query_his = "INSERT INTO servicios_hist ( hist_id, detalle, usuario, host, vps_id) " _
                    & " VALUES ('" & tnroorden.Text & "', '" & SqlTexto(vModifi_desc) & "', '" & vclass_login.NombreUsuario & "', '" & vclass_login.HostUsuario _
                     & "' , " & vclass_login.VPS_ID & " ) "
                ExecuteSimple(query_his)
            End If

        End If
        ' The delivered panel is shown only for RETIRADO; Buscar_SERVICIO applies the same rule.
        If cestado.Text = "RETIRADO" Then
            pentregado.Visible = True
        Else
            pentregado.Visible = False
        End If

        bimprimir.Enabled = True
        ' The event log receives the final INSERT or UPDATE text on both paths.
        CargoEventoLogQuery(vlog, log, query)

        ' With vedicion True, pressing Guardar again on the same form updates the row just saved
        ' instead of inserting a second one.
        vedicion = True
        vedicion_data = False

        vModifi_desc = ""
        vModifi_precio = False
        vModifi_estado = False
        vModifi_tecnico = False
        vModifi_equipo = False
        vModifi_cliente = False
    End Sub

    ''' <summary>
    ''' A client name change marks the form dirty and also flags the client for the history text.
    ''' </summary>
    Private Sub traz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tclie.TextChanged
        vedicion_data = True
        vModifi_cliente = True
    End Sub
    ''' <summary>
    ''' This only marks the form dirty. The technician history flag is raised separately in
    ''' ctecnico_SelectedIndexChanged.
    ''' </summary>
    Private Sub tipo_prov_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctecnico.TextChanged
        vedicion_data = True

    End Sub

    Private Sub tmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmail.TextChanged
        vedicion_data = True
    End Sub

    Private Sub tobs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdetalle_rep.TextChanged
        vedicion_data = True
    End Sub
    Private Sub Tab_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab.Selecting
        ' History is loaded only once tnroorden holds a number, that is, after a search or save.
        If Not IsNumeric(tnroorden.Text) Then
            Exit Sub
        End If
        Dim index As Integer = Tab.SelectedIndex
        Select Case index
            Case 1
                ACTUALIZO_GRILLA_HISTORICO_PEDIDOS()
        End Select
    End Sub

    ''' <summary>
    ''' Fills the grid with the history rows for the current order, newest first, through a new
    ''' adapter on CONN_STRING rather than the shared CONN. The widths cover the three selected
    ''' columns: fecha, detalle and usuario. Any failure is shown as a message and leaves the grid
    ''' as it was.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_HISTORICO_PEDIDOS()
        Try
            Dim query As String = ""
            query = "SELECT fecha, detalle, usuario FROM servicios_hist " _
                & " WHERE hist_id = " & tnroorden.Text & "  order by fecha desc"
            Dim dataadapter As New OdbcDataAdapter(query, CONN_STRING)
            Dim table As New DataTable()
            dataadapter.Fill(table)
            grilla_pagos.DataSource = table
            grilla_pagos.Columns(0).Width = 110
            grilla_pagos.Columns(1).Width = 450
            grilla_pagos.Columns(2).Width = 80
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & Chr(13) & Chr(10) & ex.Message)
        End Try

    End Sub

    Private Sub ImprimirPagoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If grilla_pagos.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The first column of the selected grid row is read as the id used in the report query.
        Dim vnro_op As Double = CType(grilla_pagos.Item(0, grilla_pagos.CurrentRow.Index).Value, Double)


        Dim query As String = " SELECT view_leg_pagos.leg_nomyap, view_leg_pagos.leg_dni, " _
                    & "view_leg_pagos.lpid, view_leg_pagos.periodo, view_leg_pagos.fecha, view_leg_pagos.concepto, view_leg_pagos.monto " _
                    & "    FROM  view_leg_pagos view_leg_pagos  " _
                    & "    WHERE  view_leg_pagos.lpid= '" & vnro_op & "' "

        CrystalReport.AbroReporte_EMPLEADO_RECIBO_PAGO(query)
        CrystalReport.Show()
        CrystalReport.Focus()
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ' Non-numeric input is ignored silently. Numeric text is converted to Double when passed
        ' to Buscar_SERVICIO.
        If Not IsNumeric(tnro.Text) Then
            Exit Sub
        End If
        If Buscar_SERVICIO(tnro.Text) = False Then
            MsgBox("El numero de servicio ingresado no existe. Ingrese un numero válido.", MsgBoxStyle.Critical, vsistema_nombre)
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when a row was read. Otherwise it returns False and leaves the fields as
    ''' they were. The connection is reopened here without the balloon notice.
    ''' </summary>
    Function Buscar_SERVICIO(ByVal vServicioNumero As Double) As Boolean
        If IsNumeric(vServicioNumero) = False Then
            MsgBox("Ingrese un Numero de Servicio correcto", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Function
        End If
        Buscar_SERVICIO = False

        If CONN.State = ConnectionState.Closed Then
            CrearConexion()
        End If

        Dim comando As System.Data.Odbc.OdbcCommand
        Dim lector As System.Data.Odbc.OdbcDataReader
        Dim query As String = ""

        query = "SELECT clie_razsoc,clie_dni,clie_tel,clie_mail,serv_fing,serv_equipo," _
                 & "serv_sn,serv_falla,serv_garantia,serv_humedad,serv_tecnico,serv_estado," _
                 & "serv_reparacion,serv_importe,serv_fretiro,ent_id, user_alta,codigo_patron  " _
                 & " FROM servicios where serv_id = '" & vServicioNumero & "'  "

        comando = New System.Data.Odbc.OdbcCommand(query, CONN)
        lector = comando.ExecuteReader()
        ' Only the first row is used, since serv_id identifies a single order.
        If lector.Read() Then
            vedicion = True
            tnroorden.Text = vServicioNumero.ToString
            tclie.Text = Convert.ToString(lector("clie_razsoc"))
            tmail.Text = Convert.ToString(lector("clie_mail"))
            ttel.Text = Convert.ToString(lector("clie_tel"))
            tdni.Text = Convert.ToString(lector("clie_dni"))
            ctecnico.Text = Convert.ToString(lector("serv_tecnico"))
            tcel.Text = Convert.ToString(lector("serv_equipo"))
            tsn.Text = Convert.ToString(lector("serv_sn"))
            tpatron.Text = Convert.ToString(lector("codigo_patron"))
            tdetalle_rep.Text = Convert.ToString(lector("serv_reparacion"))
            tfalla.Text = Convert.ToString(lector("serv_falla"))
            cestado.Text = Convert.ToString(lector("serv_estado"))
            ' IIf yields 1 or 0, which is converted to the Boolean check state.
            chumedad.Checked = IIf(Convert.ToString(lector("serv_humedad")) = "SI", 1, 0)
            cgarantia.Checked = IIf(Convert.ToString(lector("serv_garantia")) = "SI", 1, 0)
            timporte.Text = Convert.ToString(lector("serv_importe"))
            tfecing.Value = Convert.ToDateTime(lector("serv_fing"))
            ' A null retiro date unchecks the picker, so a later save writes null back instead of
            ' a date.
            If IsDBNull(lector("serv_fretiro")) Then
                tfec_retiro.Checked = False
            Else
                tfec_retiro.Checked = True
                tfec_retiro.Value = Convert.ToDateTime(lector("serv_fretiro"))
            End If
            If cestado.Text = "RETIRADO" Then
                pentregado.Visible = True
            Else
                pentregado.Visible = False
            End If

            ' vedicion_data is cleared after the controls are filled because filling them fires
            ' the TextChanged handlers that set it.
            vedicion = True
            vedicion_data = False
            Buscar_SERVICIO = True
        End If


        ' This runs whether or not a row was found. It re-enables printing and clears the change
        ' flags raised while the controls were being filled.
        lector.Close()
        bimprimir.Enabled = True
        vModifi_desc = ""
        vModifi_precio = False
        vModifi_estado = False
        vModifi_tecnico = False
        vModifi_equipo = False
        vModifi_cliente = False

    End Function

    Private Sub bAgregarTECNICO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregarTECNICO.Click
        ' The dialog is disposed and the combo refilled afterwards, so technicians added in the
        ' dialog appear in the list.
        TECNICOS_ABM.ShowDialog()
        TECNICOS_ABM.Dispose()
        LlenoCombo_TECNICOS(ctecnico)
    End Sub

    Private Sub ctecnico_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctecnico.SelectedIndexChanged
        vModifi_tecnico = True
    End Sub

    Private Sub cestado_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cestado.SelectedIndexChanged
        vModifi_estado = True
    End Sub

    Private Sub timporte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timporte.TextChanged
        vModifi_precio = True
    End Sub

    Private Sub tcel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcel.TextChanged
        vModifi_equipo = True
    End Sub
    ''' <summary>
    ''' Appends one phrase per raised flag, in the fixed order cliente, equipo, estado, importe,
    ''' técnico, each with the field's current value. For example, with equipo "A10" and importe
    ''' "150" changed, the text becomes " Modifica Equipo: A10 Modifica Importe: 150".
    ''' </summary>
    Private Sub valido_modificaciones()
        If vModifi_cliente = True Then
            vModifi_desc = vModifi_desc & " Modifica Cliente: " & tclie.Text
        End If
        If vModifi_equipo = True Then
            vModifi_desc = vModifi_desc & " Modifica Equipo: " & tcel.Text
        End If
        If vModifi_estado = True Then
            vModifi_desc = vModifi_desc & " Modifica Estado: " & cestado.Text
        End If
        If vModifi_precio = True Then
            vModifi_desc = vModifi_desc & " Modifica Importe: " & timporte.Text
        End If
        If vModifi_tecnico = True Then
            vModifi_desc = vModifi_desc & " Modifica Tecnico: " & ctecnico.Text
        End If
    End Sub

    Private Sub bimprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bimprimir.Click
        ' Printing needs an order number, which only exists after a save or search.
        If tnroorden.Text = "" Then
            MsgBox("No es posible imprimir. " & vbCrLf & vbCrLf & " servicio vacio o sin seleccionar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Imprimir_SERVICIO(tnroorden.Text, "Imp", "", "")
    End Sub
    'notificacion al reconectar a nube
    Private Sub NofiticacionReconexion()
        ' The tray icon is made visible before the balloon is shown. The 10000 passed to
        ' ShowBalloonTip is a timeout in milliseconds.
        NotStockCrit.Icon = System.Drawing.SystemIcons.Information
        NotStockCrit.BalloonTipTitle = "Reconexion a Nube"
        NotStockCrit.BalloonTipText = "Se efectuo la reconexion a Nube "
        NotStockCrit.BalloonTipIcon = ToolTipIcon.Info
        NotStockCrit.Visible = True
        NotStockCrit.ShowBalloonTip(10000)
    End Sub
End Class
