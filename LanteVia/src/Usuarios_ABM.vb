Imports System.Data.Odbc
''' <summary>
''' Form for listing, adding, editing and deleting the users linked to the logged-in entity
''' (vclass_login.ent_id); the vedicion flag decides whether Save inserts or updates, and whether
''' Delete and password reset act at all.
''' </summary>
Public Class Usuarios_ABM
    ''' <summary>
    ''' False while the fields describe a new user; set True only by a grid click and reset by
    ''' inicializoCampos, so Save, Delete and the reset button all follow the last row clicked.
    ''' </summary>
    Dim vedicion As Boolean
    'datos de tabla-formulario
    Dim vtabla As String = " usuarios "
    Dim vcampo_id As String = " usu_id "
    Dim vcampo_desc As String = " usu_nombre "
    Dim vtitulo As String = "Administracion de Usuarios"

    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter (character 13) is swallowed and replaced by a Tab, so Enter moves to the next
        ' control; this reaches every control because KeyPreview is set in Load.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The connection is reopened before the first grid query, since ActualizoGrilla runs a
        ' command on it right away.
        If class_ConexionODBC.CONN.State = ConnectionState.Closed Then 'controlo q siempre este conectado
            NofiticacionReconexion()
            class_ConexionODBC.CrearConexion()
        End If

        Me.KeyPreview = True
        ' At load the search box is empty, so the LIKE '%%' filters match every user of the
        ' entity.
        Call ActualizoGrilla() 'inicializo la grilla
        Me.Text = vtitulo 'titulo de la ventana
        ltitulo.Text = vtitulo
        vedicion = False

        bResetPass.Visible = False
        cinit.Text = "NO"

        'Cargo perfiles
        Call LIBRERIAS.LlenoCombo_Perfiles(cper)


        'deshabilito el menú de Guardar cambios si esta conectado a la DEMO.
        If class_ConexionODBC.vsrv = "203.0.113.10" And class_ConexionODBC.vdb = "scc_demo" Then
            MsgBox("No se pueden guardar datos de usuarios en la DEMO", MsgBoxStyle.Critical, vsistema_nombre)
            menuGuardar.Enabled = False
        End If
    End Sub
    Private Function EscaparSQL(ByVal valor As String) As String
        ' Backslashes are doubled, then single quotes, before the value goes inside a quoted SQL
        ' literal; for example O'Brien\x becomes O''Brien\\x.
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function
    Sub ActualizoGrilla()
        Dim order As String
        Dim cmd1 As OdbcCommand
        Dim dt1 As OdbcDataReader
        ' The join with entidades_usuarios limits the list to users of the current entity; the
        ' search text matches anywhere in the login or the full name.
        order = "SELECT usuarios.usu_id,usu_nombre ,usu_nomyap,usu_clave,usu_perfil,usu_dir,usu_tel,usu_activo,initctacte from " & vtabla & " INNER JOIN entidades_usuarios ee  ON ee.usu_id = usuarios.usu_id  WHERE ( usu_nombre like '%" & EscaparSQL(tbus.Text) & "%' or usu_nomyap like '%" & EscaparSQL(tbus.Text) & "%' ) and ent_id = '" & vclass_login.ent_id & "' "
        'define la consulta a ejecutar
        cmd1 = New OdbcCommand(order, class_ConexionODBC.CONN)
        dt1 = cmd1.ExecuteReader
        'recorre el datatable y muestra los datos
        grilla.Rows.Clear()
        Do While dt1.Read
            ' The grid column order follows the SELECT: 0 id, 1 login, 2 full name, 3 stored
            ' password, 4 profile id, 5 address, 6 phone, 7 active flag, 8 initctacte. GetString
            ' throws on a NULL column, so every selected column must hold a value.
            grilla.Rows.Add(dt1.GetString(0).ToString, dt1.GetString(1).ToString, dt1.GetString(2).ToString, dt1.GetString(3).ToString, dt1.GetString(4).ToString, dt1.GetString(5).ToString, dt1.GetString(6).ToString, dt1.GetString(7).ToString, dt1.GetString(8).ToString)
        Loop
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
        dt1.Close()
    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        Dim row As Integer
        ' A click outside any row leaves the fields unchanged.
        If grilla.CurrentRow Is Nothing Then Exit Sub
        row = grilla.CurrentRow.Index
        'REGISTRO EN EDICION
        tcod.Text = grilla.Item(0, row).Value
        tusu.Text = grilla.Item(1, row).Value
        tdes.Text = grilla.Item(2, row).Value
        ' Column 4 holds the profile id; it is shown as its description so that Save can map the
        ' same text back with Recupero_PERFIL_ID.
        cper.Text = LIBRERIAS.Recupero_PERFIL_DESC(CInt(grilla.Item(4, row).Value))
        tdir.Text = grilla.Item(5, row).Value
        ttel.Text = grilla.Item(6, row).Value
        ' Only the exact text "SI" checks the box; any other value clears it.
        If grilla.Item(7, row).Value = "SI" Then
            chab.Checked = True
        Else
            chab.Checked = False
        End If
        cinit.Text = grilla.Item(8, row).Value

        'INDICO QUE ES EDICION
        tusu.Enabled = False
        vedicion = True
        bResetPass.Visible = True
    End Sub
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Call inicializoCampos()
        tusu.Focus()
    End Sub
    Private Sub inicializoCampos()
        ' On Error Resume Next lets the last line be skipped when no row is selected and
        ' SelectedRows(0) throws.
        On Error Resume Next
        tcod.Text = ""
        tdes.Text = ""
        tusu.Text = ""
        ttel.Text = ""
        tdir.Text = ""
        cinit.Text = "NO"
        chab.Checked = True
        vedicion = False
        bResetPass.Visible = False
        tusu.Enabled = True 'hbilito la caja para q puedan escribir .
        grilla.SelectedRows(0).Selected = False
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, focusing that field; returns True only
    ''' when all pass.
    ''' </summary>
    Private Function validar() As Boolean
        If class_ConexionODBC.CONN.State = ConnectionState.Closed Then 'controlo q siempre este conectado
            NofiticacionReconexion()
            class_ConexionODBC.CrearConexion()
        End If

        validar = True
        If tusu.Text = "" Then
            MsgBox("El Campo Usuario no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tusu.Focus()
            validar = False
        Else
            If tdes.Text = "" Then
                MsgBox("El Campo Nombre y Apellido no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
                tdes.Focus()
                validar = False
            Else
                If cper.Text = "" Then
                    MsgBox("El Campo Perfil no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
                    cper.Focus()
                    validar = False
                Else
                    ' And (not AndAlso) means the lookup runs even when editing, but only a new
                    ' record is refused for a name already in use.
                    If LIBRERIAS.Existe_DatoEnTabla(Me.tusu.Text, "usuarios", "usu_nombre") = True And vedicion = False Then
                        MsgBox("El nombre de usuario seleccionado ya esta en uso.", MsgBoxStyle.Critical, "ATENCION")
                        tusu.Focus()
                        validar = False
                    End If
                End If
            End If
        End If
    End Function
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click

        Dim SQL As String
        Dim val_hab As String
        Dim val_cper As Integer
        Dim val_lastid As Integer = 0
        If validar() = False Then
            Exit Sub
        End If
        ' The active flag is stored as the text "SI" or "NO", matching what grilla_CellClick reads
        ' back.
        val_hab = IIf(chab.Checked = True, "SI", "NO")
        val_cper = LIBRERIAS.Recupero_PERFIL_ID(cper.Text)
        If vedicion = False Then
            'NUEVO REGISTRO ; INSERTO EN LA BASE

            SQL = "INSERT INTO " & vtabla & "(" & vcampo_desc & ",usu_nomyap,usu_clave,usu_perfil,usu_dir,usu_tel,usu_activo,initctacte,salt ) VALUES ('" & EscaparSQL(tusu.Text) & "','" & EscaparSQL(tdes.Text) & "',password('" & EscaparSQL(tusu.Text) & "'),'" & val_cper & "','" & EscaparSQL(tdir.Text) & "','" & EscaparSQL(ttel.Text) & "','" & val_hab & "','" & EscaparSQL(cinit.Text) & "','' )"

            class_ConexionODBC.ExecuteTransaction(SQL)
            ' The id of the row just inserted is read before any other insert so the entity link
            ' below points to this user.
            val_lastid = CInt(LIBRERIAS.LastInsertID())
            'REALIZO EL VINCULO CON LA ENTIDAD
            SQL = "INSERT INTO entidades_usuarios (ent_id, usu_id, defecto) VALUES ( " & vclass_login.ent_id & ", " & val_lastid & ", 'SI' )"
            class_ConexionODBC.ExecuteSimple(SQL)

        End If

        ' A separate If rather than Else; the insert branch never changes vedicion, so only one
        ' branch runs per Save.
        If vedicion = True Then
            'EDICION
            SQL = "UPDATE " & vtabla & " SET " & vcampo_desc & "='" & EscaparSQL(tusu.Text) & "',usu_nomyap='" & EscaparSQL(tdes.Text) & "',usu_perfil='" & val_cper & "',usu_dir='" & EscaparSQL(tdir.Text) & "',usu_tel='" & EscaparSQL(ttel.Text) & "',usu_activo='" & val_hab & "', initctacte='" & EscaparSQL(cinit.Text) & "' WHERE " & vcampo_id & "= '" & EscaparSQL(tcod.Text) & "'"
            class_ConexionODBC.ExecuteTransaction(SQL)

        End If

        ' The grid is refreshed before the fields are cleared, so the saved record appears and the
        ' form returns to new-record mode.
        Call ActualizoGrilla()
        Call inicializoCampos()
    End Sub
    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        Call ActualizoGrilla()
    End Sub
    Private Sub EliminoUsuario()
        Dim orden As String
        Dim result As MsgBoxResult
        ' This statement removes the row from usuarios only.
        orden = "DELETE FROM " & vtabla & " WHERE " & vcampo_id & " = '" & EscaparSQL(tcod.Text) & "' "
        ' Nothing happens unless a row was clicked first; the confirmation defaults to No.
        If vedicion = True Then
            result = MessageBox.Show("Esta seguro que desea eliminar el item " & tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If result = vbYes Then
                Call class_ConexionODBC.ExecuteTransaction(orden)
                Call ActualizoGrilla()
                Call inicializoCampos()
            End If
        End If
    End Sub
    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        Call EliminoUsuario()
    End Sub
    Private Sub MenuContextualEliminarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarUsuario.Click
        Call EliminoUsuario()
    End Sub
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Call Exportar()
    End Sub
    Private Sub Exportar()
        Dim archivo_temp As String
        Dim col As Object
        Dim row As Integer
        Dim items As Object
        Dim columnas_columnas As Integer
        Dim Fs As System.IO.Stream
        Dim StrW As System.IO.StreamWriter
        Dim renglon As Object

        row = grilla.Rows.Count
        columnas_columnas = grilla.Columns.Count
        Dim timeStamp As String
        ' The file name uses HHmmss; an older file with the same name is deleted first because
        ' OpenWrite does not truncate an existing file.
        timeStamp = Format(Now(), "HHmmss").ToString
        archivo_temp = System.IO.Path.GetTempPath & "\export_" & timeStamp & ".csv"
        System.IO.File.Delete(archivo_temp)
        Fs = System.IO.File.OpenWrite(archivo_temp)
        StrW = New System.IO.StreamWriter(Fs, System.Text.Encoding.UTF8)
        renglon = ""
        'agrego columnas.
        For col = 0 To columnas_columnas - 1
            ' The header row uses each column's Name, not its header text, joined by semicolons.
            renglon = renglon & grilla.Columns(col).Name & ";"
        Next
        ' Mid drops the trailing semicolon left by the loop.
        renglon = Mid(renglon, 1, renglon.ToString.Length - 1)
        StrW.WriteLine(renglon)
        renglon = Nothing
        'agrego filas.
        For items = 0 To row - 1
            For col = 0 To columnas_columnas - 1
                ' Every grid column is written for each row, including column 3 with the stored
                ' password value.
                renglon = renglon & CampoCsv(grilla.Item(col, items).Value) & ";"
            Next
            renglon = Mid(renglon, 1, renglon.ToString.Length - 1)
            StrW.WriteLine(renglon)
            renglon = Nothing
        Next
        StrW.Close()

        Try
            ' Opens the CSV with the program associated with the extension; any failure is shown
            ' in a message box instead of being raised.
            Process.Start(archivo_temp)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub
    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    Private Sub bResetPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bResetPass.Click
        Dim orden As String
        Dim result As MsgBoxResult
        ' The new password is password() of the login, for the user identified by tcod.
        orden = "UPDATE usuarios set usu_clave=password('" & EscaparSQL(tusu.Text) & "') WHERE usu_id= '" & EscaparSQL(tcod.Text) & "' "

        result = MessageBox.Show("Esta seguro de resetear la clave del usuario?" & vbCrLf & vbCrLf & vbCrLf & "La nueva contraseña sera igual al nombre de usuario." & vbCrLf & "Nueva Clave: " & tusu.Text, vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If result = vbYes Then
            Call class_ConexionODBC.ExecuteTransaction(orden)
            MsgBox("Se actualizo la clave del usuario", MsgBoxStyle.Information, vsistema_nombre)
        End If
    End Sub
    ''' <summary>
    ''' Balloon shown on the tray icon for up to 10000 ms whenever the connection had to be
    ''' reopened.
    ''' </summary>
    Private Sub NofiticacionReconexion()
        NotStockCrit.Icon = SystemIcons.Information
        NotStockCrit.BalloonTipTitle = "Reconexion a Nube"
        NotStockCrit.BalloonTipText = "Se efectuo la reconexion a Nube "
        NotStockCrit.BalloonTipIcon = ToolTipIcon.Info
        NotStockCrit.Visible = True
        NotStockCrit.ShowBalloonTip(10000)
    End Sub
End Class
