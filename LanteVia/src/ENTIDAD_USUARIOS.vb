' Manages which existing users can access the entity whose id is in vENT_ID, and which of those
' accesses is each user's default. Loading the form fills the grid from a join of users,
' entity-user links and profiles, and fills the user combo. Adding, removing, unsetting the
' default and setting the default each build SQL, run it through ExecuteTransaction, and only on
' success write an event-log entry under vlog and reload the grid. vENT_ID is public and used by
' every query, so the caller must set it before the form loads.
Imports System.Data.Odbc

Public Class ENTIDAD_USUARIOS
    Dim vedicion As Boolean
    Dim vtitulo As String = "ACCESO A USUARIOS A ENTIDAD"
    Dim vlog As String = "USUARIOS/Entidad"
    Public vENT_ID As Integer


    Private Sub SUB_Rubros_ABM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Chr(27) is the Escape key; marking it handled stops further processing before the form
        ' closes.
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            MyClass.Close()
        End If


    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lAyuda.Text = "ACCESO DE USUARIOS A ENTIDAD: " & vbCrLf & vbCrLf & " - Desde aqui podra agregar / eliminar Usuarios con acceso a la ENTIDAD." & vbCrLf & " - Indique el Acceso por Defecto (aquel que va a operar en el sistema cada vez que ingrese al mismo." & vbCrLf & " - El usuario debe estar ya cargado en el sistema, seleccione de la lista e incorporelo a la ENTIDAD."

        menuNuevo.Visible = False
        ' The new-item menu stays hidden except for that one login name.
        If vclass_login.NombreUsuario = "usuario_demo" Then menuNuevo.Visible = True


        ActualizoGrilla()
        Me.Text = vtitulo
        ltitulo.Text = vtitulo

        LlenoCombo_USUARIOS(cuser)


        vedicion = False

    End Sub
    Public Sub ActualizoGrilla()

        Dim tSql As String
        ' Column order fixes the grid layout: 0 is usu_id, 1 the user's name, 2 the default flag,
        ' 3 the profile description, 4 the active flag. The row actions below read columns 0 and 1
        ' from the current row.
        tSql = "SELECT u.usu_id, usu_nomyap,defecto,p.descrip, usu_activo from usuarios u INNER JOIN entidades_usuarios ue ON u.usu_id = ue.usu_id INNER JOIN perfiles p ON p.id= usu_perfil WHERE ent_id= '" & vENT_ID & "'  "
        Dim cmd As New OdbcCommand(tSql, CONN)
        Dim rs As OdbcDataReader
        ' The reader is opened before the Try, so the Finally only runs once a reader exists to
        ' close.
        rs = cmd.ExecuteReader
        Try
        ' Clearing first means each reload replaces the grid rather than appending to it.
        grilla.Rows.Clear()
        Do While rs.Read
            grilla.Rows.Add(
            rs.GetString(0), rs.GetString(1), rs.GetString(2), rs.GetString(3), rs.GetString(4))
        Loop
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
        Finally
            rs.Close()
            cmd.Dispose()
        End Try


    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        MyClass.Close() : MyClass.Dispose()
    End Sub


    Private Sub bAgregoVPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregoVPS.Click

        ' Exits when the combo has no usable id selected, such as when nothing is chosen.
        If Not IsNumeric(cuser.SelectedValue) Then Exit Sub

        Dim tSql As String
        ' New links always start with defecto 'NO'; a default must be set afterwards from the grid
        ' menu.
        tSql = "INSERT INTO entidades_usuarios ( ent_id, usu_id, defecto) VALUES (" & vENT_ID & ", " & cuser.SelectedValue & ",'NO' )"

        Dim tLog As String
        tLog = "Acceso de Usuario a Entidad: " & lentidad.Text & " | Usuario: " & cuser.Text


        If ExecuteTransaction(tSql) Then
            CargoEventoLog(vlog, tLog)
            ActualizoGrilla()
        End If


    End Sub
    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ActualizoGrilla()
    End Sub
    Private Sub EliminarItem()
        If grilla.Rows.Count = 0 Then Exit Sub

        Dim tSql, tLog, tUSU As String
        Dim tID As Double
        ' The id comes from column 0 of the selected row, which ActualizoGrilla fills with usu_id.
        tID = grilla.Item(0, grilla.CurrentRow.Index).Value
        tUSU = grilla.Item(1, grilla.CurrentRow.Index).Value


        tSql = "DELETE FROM entidades_usuarios WHERE ent_id = " & vENT_ID & " AND usu_id = " & tID & " "

        tLog = ""
        tLog = "Eliminacion de Acceso de Usuario a Entidad: " & lentidad.Text & " | Usuario: " & tUSU


        Dim vRespuesta As MsgBoxResult
        ' Button2 is No, so pressing Enter cancels the removal.
        vRespuesta = MessageBox.Show("Esta seguro que desea eliminar el acceso al usuario " & tUSU & " de la Entidad  " & lentidad.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        ' DialogResult.Yes and MsgBoxResult.Yes share the value 6, so this comparison matches a
        ' Yes answer.
        If vRespuesta = MsgBoxResult.Yes Then
            If ExecuteTransaction(tSql) Then
                CargoEventoLog(vlog, tLog)
                ActualizoGrilla()
            End If
        End If


    End Sub
    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EliminarItem()

    End Sub

    Private Sub MenuContextualEliminarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        EliminarItem()

    End Sub
    Private Sub QuitarComoDEFECTOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitarComoDEFECTOToolStripMenuItem.Click

        If grilla.Rows.Count = 0 Then Exit Sub

        Dim tSql, tLog, tUSU As String
        Dim tID As Double
        tID = grilla.Item(0, grilla.CurrentRow.Index).Value
        tUSU = grilla.Item(1, grilla.CurrentRow.Index).Value

        tLog = "Quitar como Defecto Acceso a Usuario a " & " | Entidad: " & lentidad.Text & " | Usuario: " & tUSU
        ' Filtering on both ent_id and usu_id clears the flag only for this entity's link.
        tSql = "UPDATE  entidades_usuarios SET defecto = 'NO' WHERE ent_id = " & vENT_ID & " AND usu_id = " & tID & " "


        If ExecuteTransaction(tSql) Then
            CargoEventoLog(vlog, tLog)
            ActualizoGrilla()
        End If

    End Sub


    Private Sub menuConfigDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuConfigDefault.Click

        If grilla.Rows.Count = 0 Then Exit Sub

        Dim tSql, tLog, tVPS As String
        Dim tID As Double
        tID = grilla.Item(0, grilla.CurrentRow.Index).Value
        tVPS = grilla.Item(1, grilla.CurrentRow.Index).Value

        tLog = "Agregar como Defecto Acceso a Usuario a " & " | Entidad: " & lentidad.Text & " | VPS: " & tVPS

        ' Clearing the flag in every entity for this user keeps at most one default per user. For
        ' example, if user 7 is default in entity 3 and is made default in entity 5, this sets
        ' both links to 'NO' and the next update sets entity 5 to 'SI'. The result here is not
        ' checked, so the second update runs either way.
        tSql = "UPDATE  entidades_usuarios SET defecto = 'NO' WHERE  usu_id = " & tID & " "
        ExecuteTransaction(tSql)


        tSql = "UPDATE  entidades_usuarios SET defecto = 'SI' WHERE ent_id = " & vENT_ID & " AND usu_id = " & tID & " "


        If ExecuteTransaction(tSql) Then
            CargoEventoLog(vlog, tLog)
            ActualizoGrilla()
        End If
    End Sub
End Class
