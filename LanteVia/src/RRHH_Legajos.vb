' Edits one personnel record (legajo) in the legajos table through the shared ODBC connection
' CONN, and lists, prints and deletes that person's payments from legajos_pagos. Two flags drive
' the form: vedicion is True once the fields hold a stored row, which makes saving run UPDATE
' instead of INSERT and allows deletion. vedicion_data is a dirty flag that the TextChanged
' handlers set and that loading, saving or clearing resets, and closing or starting a new record
' asks for confirmation while it is set. RecuperoDatosRRHH fills the form from an id, and the
' payments grid loads when its tab is selected.
Imports System.Data.Odbc
Public Class RRHH_Legajos
    ''' <summary>
    ''' True while the fields show a row that exists in legajos, set by a successful save or by
    ''' RecuperoDatosRRHH and cleared by inicializoCampos.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Unsaved-changes flag, raised by the TextChanged handlers below.
    ''' </summary>
    Dim vedicion_data As Boolean
    Dim vtitulo As String = "LEGAJOS"
    Dim vlog As String = "Legajos"
    Dim vsaldo As Double = 0
    Dim bindingSource1 As New BindingSource

    Private Sub Proveedores_ABM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only asks when there are unsaved edits; Button2 (No) is the default, so pressing Enter
        ' keeps the form open.
        If vedicion_data = True Then
            Dim resp As MsgBoxResult = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & Chr(13) & " ¿Esta seguro que desea salir?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If resp = MsgBoxResult.No Then
                e.Cancel = True
            End If
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub Form1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyPreview, set in Load, lets the form see keys first, so a typed straight apostrophe is
        ' swapped for an acute accent before the focused control receives it.
        If e.KeyChar = Chr(39) Then e.KeyChar = "´"c
        ' Enter is turned into Tab so it moves focus to the next field instead of reaching the
        ' control.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        Me.Text = vtitulo
        vedicion = False
        ' Assigning the default raises tpuesto's TextChanged, which sets vedicion_data.
        tpuesto.Text = "EMPLEADO"
    End Sub

    Private Sub menuSalir_Click(sender As Object, e As EventArgs) Handles menuSalir.Click
        Me.Close()
        If Not Me.IsDisposed AndAlso Not Me.Visible Then Me.Dispose()
    End Sub

    Private Sub menuNuevo_Click(sender As Object, e As EventArgs) Handles menuNuevo.Click
        ' Same unsaved-changes guard as on closing; answering No keeps the current fields
        ' untouched.
        If vedicion_data = True Then
            Dim resp As MsgBoxResult = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS" & Chr(13) & "¿Esta seguro que desea continuar?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If resp = MsgBoxResult.Yes Then
                Me.inicializoCampos()
            End If
        Else
            Me.inicializoCampos()
        End If
    End Sub

    Private Sub inicializoCampos()
        ' Assigning each Text raises the TextChanged handlers, which set vedicion_data, so the two
        ' flags are reset last.
        On Error Resume Next
        tcod.Text = ""
        traz.Text = ""
        tmail.Text = ""
        ttel.Text = ""
        tdir.Text = ""
        tpuesto.Text = ""
        tcp.Text = ""
        tcuit.Text = ""
        tobs.Text = ""
        chab.Checked = True
        vedicion = False
        vedicion_data = False
    End Sub

    ''' <summary>
    ''' Returns the leg_id of another row with the same CUIT, excluding unLegID so a record does not
    ''' match itself; for example, editing id 7 with CUIT X only finds rows other than 7.
    ''' ExecuteScalar returns Nothing when no row matches, and in Visual Basic Nothing compares
    ''' equal to "", so the caller treats that as "not found".
    ''' </summary>
    Private Function ExisteLegajoEnSistema(ByVal unCuit As String, unLegID As Double) As String
        ' retorna el ID del legajo si es que existe en el sistema
        Dim comidClienteExistente As OdbcCommand
        Dim strCliente As String
        Dim resultado_ As String = ""
        strCliente = "SELECT leg_id FROM legajos c where leg_cuit = ? and leg_id <> '" & unLegID & "' "
        comidClienteExistente = New OdbcCommand(strCliente, CONN)
        comidClienteExistente.Parameters.Add(New OdbcParameter("@leg_cuit", unCuit))
        resultado_ = comidClienteExistente.ExecuteScalar
        Return resultado_
    End Function

    ''' <summary>
    ''' Checks fields in a fixed order and stops at the first failure, showing its message and
    ''' focusing that field; the CUIT duplicate check runs only when every earlier check passes.
    ''' </summary>
    Private Function validar() As Boolean
        Dim valido As Boolean = True
        If traz.Text = "" Then
            MsgBox("El Campo Apellido y Nombres no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            traz.Focus()
            valido = False
        ElseIf tdni.Text = "" Then
            MsgBox("El Campo DNI no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdni.Focus()
            valido = False
        ElseIf Not IsNumeric(tleg.Text) Then
            MsgBox("El Campo Legajo debe ser numerico", MsgBoxStyle.Critical, "ATENCION")
            tleg.Focus()
            valido = False
        ElseIf tpuesto.Text = "" Then
            MsgBox("El Campo puesto es obligatorio", MsgBoxStyle.Critical, "ATENCION")
            tpuesto.Focus()
            valido = False
        Else
            Dim id_Cliente As Double
            ' An empty code means the record is new, so 0 is excluded.
            If tcod.Text = "" Then
                id_Cliente = 0
            Else
                id_Cliente = tcod.Text
            End If
            ' Because And does not short-circuit, the lookup query runs even for an empty CUIT,
            ' but only a non-empty CUIT can fail the check.
            If ExisteLegajoEnSistema(tcuit.Text, id_Cliente) <> "" And tcuit.Text <> "" Then
                MsgBox("Error, el cuit que intenta ingresar ya esta asignado a otro proveedor" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Verifique el cuit ingresado.", MsgBoxStyle.Critical, vsistema_nombre)
                valido = False
            End If

        End If
        Return valido
    End Function

    Private Sub menuGuardar_Click(sender As Object, e As EventArgs) Handles menuGuardar.Click
        If validar() = False Then Exit Sub
        Dim sqlPROV As String
        Dim logEvento As String
        ' The enabled checkbox is stored as "SI" or "NO", and RecuperoDatosRRHH maps "SI" back to
        ' checked.
        Dim ipsHAB As String = IIf(chab.Checked = True, "SI", "NO")
        Dim cmdPROV As OdbcCommand
        If vedicion = False Then
            ' ODBC binds the ? markers by position, so the values passed to AgregoParametros must
            ' follow this column order exactly.
            sqlPROV = "INSERT INTO legajos(leg_nomyap,leg_dni,leg_cuit,leg_fecnac,leg_dir,leg_cp,leg_tel,leg_cel,leg_mail,leg_contacto,leg_puesto,leg_tarea,leg_obs,leg_hab, leg_numero) " &
                        " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            cmdPROV = New OdbcCommand(sqlPROV, CONN)
            ' The birth date is sent as text in yyyy-MM-dd form.
            AgregoParametros(cmdPROV, traz.Text, tdni.Text, tcuit.Text, Format(tfecnac.Value, "yyyy-MM-dd"), tdir.Text, tcp.Text, ttel.Text, tcel.Text, tmail.Text, tcontacto.Text, tpuesto.Text, ttar.Text, tobs.Text, ipsHAB, tleg.Text)
            logEvento = "Alta de RRHH: " & traz.Text & " | DNI " & tdni.Text & " | Cuit " & tcuit.Text
        Else
            sqlPROV = "UPDATE legajos SET leg_nomyap=?,leg_dni=?,leg_cuit=?,leg_fecnac=?,leg_dir=?,leg_cp=?,leg_tel=?,leg_cel=?,leg_mail=?,leg_contacto=?,leg_puesto=?,leg_tarea=?,leg_obs=?,leg_hab=?, leg_numero=? WHERE leg_id = ? "
            cmdPROV = New OdbcCommand(sqlPROV, CONN)
            ' The UPDATE receives a sixteenth value, tcod, which binds to the WHERE leg_id marker.
            AgregoParametros(cmdPROV, traz.Text, tdni.Text, tcuit.Text, Format(tfecnac.Value, "yyyy-MM-dd"), tdir.Text, tcp.Text, ttel.Text, tcel.Text, tmail.Text, tcontacto.Text, tpuesto.Text, ttar.Text, tobs.Text, ipsHAB, tleg.Text, tcod.Text)
            logEvento = "Modificacion de RRHH Codigo: " & tcod.Text & " | Razon Social: " & traz.Text & " | DNI " & tdni.Text & " | Cuit " & tcuit.Text
        End If
        Dim guardado As Boolean = False
        Try
            cmdPROV.ExecuteNonQuery()
            guardado = True
        Catch ex As System.Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf &
                  ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
        If guardado = True Then
            ' After an insert, the new id is put in tcod and vedicion is set, so the next save on
            ' this form updates the same row instead of inserting again.
            If vedicion = False Then tcod.Text = LastInsertID()
            CargoEventoLogQuery(vlog, logEvento, sqlPROV)
            vedicion = True
        End If
        Me.Text = traz.Text
        ' The dirty flag clears only on success, so a failed save still prompts on close.
        If guardado = True Then vedicion_data = False
    End Sub

    Private Sub AgregoParametros(ByVal cmd As OdbcCommand, ByVal ParamArray valores() As String)
        For i As Integer = 0 To valores.Length - 1
            cmd.Parameters.Add(New OdbcParameter("@p" & i, valores(i)))
        Next
    End Sub

    Private Sub EliminoProveedor()
        Dim result As MsgBoxResult
        Dim eliminoItemSql As String
        Dim logEvento As String
        eliminoItemSql = "DELETE FROM legajos WHERE leg_id = '" & tcod.Text & "' "
        ' The deletion is refused when the code is found in compras_v2.prov_id.
        If Existe_DatoEnTabla(tcod.Text, "compras_v2", "prov_id") = True Then
            MsgBox("El proveedor no puede ser eliminado ya que esta asociado a compras", MsgBoxStyle.Critical, "ATENCION")
            traz.Focus()
            Exit Sub
        End If
        logEvento = "Eliminacion de Legajo Codigo: " & tcod.Text & " | Razon Social: " & traz.Text
        ' Nothing is deleted unless the form holds a stored record; a new, unsaved form simply
        ' returns.
        If vedicion = True Then
            result = MessageBox.Show("Esta seguro que desea eliminar el item " & traz.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If result = MsgBoxResult.Yes Then
                ExecuteTransaction(eliminoItemSql)
                CargoEventoLogQuery(vlog, logEvento, eliminoItemSql)
                ' Clearing the fields also resets vedicion, so a second delete on the same form
                ' does nothing.
                inicializoCampos()
            End If
        End If
    End Sub

    Private Sub menuEliminar_Click(sender As Object, e As EventArgs) Handles menuEliminar.Click
        EliminoProveedor()
    End Sub

    ''' <summary>
    ''' Loads one row by leg_id into the fields; when no row matches, the form is left as it was.
    ''' </summary>
    Public Sub RecuperoDatosRRHH(unCodigo As Double)
        Dim strsql As String = "SELECT leg_id,leg_numero,leg_nomyap,leg_dni,leg_cuit,leg_fecnac,leg_dir,leg_cp,leg_tel,leg_cel,leg_mail,leg_contacto,leg_puesto,leg_tarea,leg_obs,leg_hab FROM legajos WHERE leg_id = '" & unCodigo & "' "
        Dim cmd As OdbcCommand = New OdbcCommand(strsql, CONN)
        Dim dr As OdbcDataReader = cmd.ExecuteReader
        If dr.Read Then
            tcod.Text = Convert.ToString(dr("leg_id"))
            tleg.Text = Convert.ToString(dr("leg_numero"))
            traz.Text = Convert.ToString(dr("leg_nomyap"))
            tdni.Text = Convert.ToString(dr("leg_dni"))
            tcuit.Text = Convert.ToString(dr("leg_cuit"))
            ' The value is converted to text and then implicitly to Date for the picker.
            tfecnac.Value = Convert.ToString(dr("leg_fecnac"))
            tdir.Text = Convert.ToString(dr("leg_dir"))
            tcp.Text = Convert.ToString(dr("leg_cp"))
            ttel.Text = Convert.ToString(dr("leg_tel"))
            tcel.Text = Convert.ToString(dr("leg_cel"))
            tmail.Text = Convert.ToString(dr("leg_mail"))
            tcontacto.Text = Convert.ToString(dr("leg_contacto"))
            tpuesto.Text = Convert.ToString(dr("leg_puesto"))
            ttar.Text = Convert.ToString(dr("leg_tarea"))
            tobs.Text = Convert.ToString(dr("leg_obs"))
            Dim ipsHAB As String = Convert.ToString(dr("leg_hab"))
            chab.Checked = (ipsHAB = "SI")
            Me.Text = traz.Text
            vedicion = True
            ' Filling the fields raised the TextChanged handlers, so the dirty flag is cleared
            ' after all assignments.
            vedicion_data = False
        End If
        dr.Close()
    End Sub

    Private Sub traz_TextChanged(sender As Object, e As EventArgs) Handles traz.TextChanged
        vedicion_data = True
    End Sub

    Private Sub tcon_TextChanged(sender As Object, e As EventArgs)
        vedicion_data = True
    End Sub

    Private Sub tdia_TextChanged(sender As Object, e As EventArgs)
        vedicion_data = True
    End Sub

    Private Sub tdir_TextChanged(sender As Object, e As EventArgs) Handles tdir.TextChanged
        vedicion_data = True
    End Sub

    Private Sub ttel_TextChanged(sender As Object, e As EventArgs) Handles ttel.TextChanged
        vedicion_data = True
    End Sub

    Private Sub tipo_prov_TextChanged(sender As Object, e As EventArgs) Handles tpuesto.TextChanged
        vedicion_data = True
    End Sub

    Private Sub tmail_TextChanged(sender As Object, e As EventArgs) Handles tmail.TextChanged
        vedicion_data = True
    End Sub

    Private Sub tobs_TextChanged(sender As Object, e As EventArgs) Handles tobs.TextChanged
        vedicion_data = True
    End Sub

    Private Sub Tab_TabIndexChanged(sender As Object, e As EventArgs) Handles Tab.Selecting
        ' Payments are loaded only when tcod holds a numeric id, that is, after a record was saved
        ' or loaded.
        If Not IsNumeric(tcod.Text) Then Exit Sub
        Select Case Tab.SelectedIndex
            Case 1
                Call ACTUALIZO_GRILLA_HISTORICO_PEDIDOS()
        End Select

    End Sub

    ''' <summary>
    ''' Fills the payments grid for the current leg_id, newest first, through an adapter built on
    ''' CONN_STRING rather than the shared CONN.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_HISTORICO_PEDIDOS()
        Try
            Dim filtro As String = ""
            Dim sql As String
            sql = "SELECT lpid,operacion,periodo, fecha, concepto, monto FROM legajos_pagos " &
            " WHERE leg_id = '" & tcod.Text & "'  order by fecha desc"
            Dim Da As New System.Data.Odbc.OdbcDataAdapter(sql, CONN_STRING)
            Dim Dt As New DataTable
            Da.Fill(Dt)
            grilla_pagos.DataSource = Dt
            ' Widths are set by position, so they depend on the six columns in the SELECT order;
            ' column 5 is the amount, right-aligned.
            grilla_pagos.Columns(0).Width = 60
            grilla_pagos.Columns(1).Width = 80
            grilla_pagos.Columns(2).Width = 110
            grilla_pagos.Columns(3).Width = 110
            grilla_pagos.Columns(4).Width = 200
            grilla_pagos.Columns(5).Width = 90
            grilla_pagos.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub

    Private Sub ImprimirPagoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirPagoToolStripMenuItem.Click
        If grilla_pagos.Rows.Count = 0 Then Exit Sub
        ' Column 0 of the current row holds lpid, the payment id used to select the receipt from
        ' view_leg_pagos.
        Dim codPago As Double = grilla_pagos.Item(0, grilla_pagos.CurrentRow.Index).Value
        Dim sql As String = " SELECT view_leg_pagos.leg_nomyap, view_leg_pagos.leg_dni, " &
            "view_leg_pagos.lpid, view_leg_pagos.periodo, view_leg_pagos.fecha, view_leg_pagos.concepto, view_leg_pagos.monto " &
            "    FROM  view_leg_pagos view_leg_pagos     " &
            " WHERE  view_leg_pagos.lpid= '" & codPago & "' "
        CrystalReport.AbroReporte_EMPLEADO_RECIBO_PAGO(sql)
        CrystalReport.Show()
        CrystalReport.Focus()
    End Sub

    Private Sub menuEliminarGrillaCtaCte_Click(sender As Object, e As EventArgs) Handles menuEliminarGrillaCtaCte.Click
        Dim cmd As New OdbcCommand
        If grilla_pagos.Rows.Count = 0 Then Exit Sub
        Dim trnas As OdbcTransaction
        Dim sql As String
        Dim logEvento As String
        ' Deleting a payment needs a confirmed password, and the user name returned by the dialog
        ' is written to the log.
        Dim POS_con As New Password_CONF
        POS_con.ShowDialog()
        If Not POS_con.ConfirmacionCorrecta() Then
            POS_con.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Dim USUARIO_USUARIO As String = POS_con.RecuperoUsuario
        POS_con.Dispose()
        cmd.Connection = CONN
        ' Both deletes run on one command inside one transaction, so the payment row and its rows
        ' in legajos_pagos_fp are removed together or not at all.
        trnas = CONN.BeginTransaction
        Try
            cmd.Connection = CONN
            cmd.Transaction = trnas

            sql = "DELETE FROM legajos_pagos  WHERE lpid = '" & grilla_pagos.Item(0, grilla_pagos.CurrentRow.Index).Value & "'  "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            sql = "DELETE FROM legajos_pagos_fp  WHERE lpid = '" & grilla_pagos.Item(0, grilla_pagos.CurrentRow.Index).Value & "'  "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            trnas.Commit()
            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)

            ' The grid is read before the refresh below replaces its DataSource, so the current
            ' row is still the deleted payment; the logged query is the second delete, the last
            ' one assigned to sql.
            logEvento = "Eliminacion de Pago Empleado, monto $ " & grilla_pagos.Item(5, grilla_pagos.CurrentRow.Index).Value.ToString & "  |  Legajo: " & traz.Text
            CargoEventoLogQuery_c_Usuario("Pago Empleados - Eliminacion Pago", logEvento, sql, USUARIO_USUARIO)

            Call ACTUALIZO_GRILLA_HISTORICO_PEDIDOS()

        Catch ex As System.Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf &
                  ex.Message, MsgBoxStyle.Critical, "ATENCION")
            ' Rollback has its own Try, so a failing rollback does not raise a second error out of
            ' the handler.
            Try
                trnas.Rollback()
            Catch ex2 As Exception
            End Try
        End Try

    End Sub
End Class
