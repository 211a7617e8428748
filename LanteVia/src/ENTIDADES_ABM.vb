Imports System.Data.Odbc
''' <summary>
''' Entities (branches) of the system: name, enabled, whether they manage sales and deliveries.
''' For the chosen entity it opens ENTIDAD_VPS (its depots) and ENTIDAD_USUARIOS (its users).
''' </summary>
Public Class ENTIDADES_ABM
    ''' <summary>
    ''' True once a grid row has been clicked, so Guardar updates the entity in tcod.
    ''' inicializoCampos sets it back to False, so Guardar inserts a new one.
    ''' </summary>
    Dim vedicion As Boolean
    Dim vtitulo As String = "GESTION DE ENTIDADES"
    ''' <summary>
    ''' Passed as the first argument of every CargoEventoLog call on this form.
    ''' </summary>
    Dim vlog As String = "Entidades"

    Private Sub ENTIDADES_ABM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes the form. Handled keeps the key from reaching the focused control.
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is filled before inicializoCampos, so that its ClearSelection acts on the
        ' loaded rows.
        ActualizoGrilla()
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        inicializoCampos()
    End Sub

    Public Sub ActualizoGrilla()
        ' One search text is matched anywhere in either the id or the description. For example,
        ' "12" finds ent_id 12 and 112 and any description containing "12". An empty box gives
        ' "%%", which lists every entity.
        Dim cmd As New OdbcCommand("SELECT ent_id, ent_descrip, ent_hab, ent_ventas, ent_entregas FROM entidades WHERE ent_id like ? or ent_descrip like ? ORDER BY ent_id", CONN)
        cmd.Parameters.Add(New OdbcParameter("@id", "%" & tbus.Text & "%"))
        cmd.Parameters.Add(New OdbcParameter("@des", "%" & tbus.Text & "%"))
        Dim dr As OdbcDataReader = cmd.ExecuteReader
        grilla.Rows.Clear()
        While dr.Read
            ' The five columns go into the grid in this order, and grilla_CellClick reads them
            ' back by index 0 to 4, so both must change together.
            grilla.Rows.Add(dr.GetString(0), dr.GetString(1), dr.GetString(2), dr.GetString(3), dr.GetString(4))
        End While
        dr.Close()
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        ' CurrentRow is Nothing when the grid is empty or nothing is selected.
        If grilla.CurrentRow Is Nothing Then Exit Sub
        Dim fila As Integer = grilla.CurrentRow.Index
        tcod.Text = grilla.Item(0, fila).Value
        tdes.Text = grilla.Item(1, fila).Value
        ' A box is checked only when the cell is exactly "SI". Any other value leaves it
        ' unchecked.
        chab.Checked = (grilla.Item(2, fila).Value = "SI")
        cventas.Checked = (grilla.Item(3, fila).Value = "SI")
        centregas.Checked = (grilla.Item(4, fila).Value = "SI")
        ' The depot and user buttons are enabled only here, once tcod holds the code of an
        ' existing entity that their CInt(tcod.Text) can convert.
        vedicion = True
        bDepositos.Enabled = True
        bUsuarios.Enabled = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tdes.Focus()
    End Sub

    ''' <summary>
    ''' Defaults for a new entity: empty code and description, all three flags on, and no edit mode.
    ''' The depot and user buttons are off because an empty tcod could not be converted by CInt.
    ''' </summary>
    Private Sub inicializoCampos()
        tcod.Text = ""
        tdes.Text = ""
        chab.Checked = True
        cventas.Checked = True
        centregas.Checked = True
        vedicion = False
        bDepositos.Enabled = False
        bUsuarios.Enabled = False
        grilla.ClearSelection()
    End Sub

    Private Function validar() As Boolean
        ' Only the description is required. Trim makes a value of only spaces count as empty.
        If tdes.Text.Trim = "" Then
            MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        If validar() = False Then Exit Sub
        ' The flags are stored as "SI" or "NO", the same strings grilla_CellClick compares
        ' against.
        Dim hab As String = IIf(chab.Checked, "SI", "NO")
        Dim ventas As String = IIf(cventas.Checked, "SI", "NO")
        Dim entregas As String = IIf(centregas.Checked, "SI", "NO")
        Dim ok As Boolean
        If vedicion Then
            ' ent_id comes from tcod, which holds the code of the row last clicked.
            ok = ExecuteTransaction("UPDATE entidades SET ent_descrip = ?, ent_hab = ?, ent_ventas = ?, ent_entregas = ? WHERE ent_id = ?", tdes.Text, hab, ventas, entregas, tcod.Text)
        Else
            ' The insert leaves out ent_id. The value LastInsertID returns is then handed to
            ' CopioConfiguracion as the new entity, and this is done only on a successful insert.
            ok = ExecuteTransaction("INSERT INTO entidades (ent_descrip, ent_hab, ent_ventas, ent_entregas) VALUES (?, ?, ?, ?)", tdes.Text, hab, ventas, entregas)
            If ok Then CopioConfiguracion(LastInsertID())
        End If
        If ok Then
            ' The log text is built before inicializoCampos clears vedicion and tdes, so it
            ' records the values just saved and whether they were an insert or an update.
            CargoEventoLog(vlog, IIf(vedicion, "Modificacion", "Alta") & " de Entidad: " & tdes.Text & " | Habilitada: " & hab & " | Ventas: " & ventas & " | Entregas: " & entregas)
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub

    ''' <summary>
    ''' The login reads the entity's settings from these tables by ent_id and Configuracion_ABM only updates
    ''' them, so the new entity starts with a copy of the rows of the entity logged into.
    ''' </summary>
    Private Sub CopioConfiguracion(ByVal unaEntidad As Double)
        ' The same copy is repeated for each of these eight tables.
        For Each tabla As String In {"conf_afip", "conf_com", "conf_codebar", "conf_sistema", "conf_seguridad", "conf_ventas", "config_tickets", "conf_remoto"}
            ' Every column but ent_id and the row's own id.
            Dim cmd As New OdbcCommand("SELECT GROUP_CONCAT(COLUMN_NAME) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = ? AND COLUMN_NAME <> 'ent_id' AND EXTRA NOT LIKE '%auto_increment%'", CONN)
            cmd.Parameters.Add(New OdbcParameter("@tabla", tabla))
            ' GROUP_CONCAT returns one comma-separated string such as "a,b,c". It is used as both
            ' the column list and the select list, so the positions line up.
            Dim columnas As String = cmd.ExecuteScalar
            ' With columnas "x,y" this builds INSERT INTO t (x,y, ent_id) SELECT x,y, ? FROM t
            ' WHERE ent_id = ?. Every row of the source entity is copied with only ent_id
            ' replaced. A table where the source has no rows gets nothing.
            cmd = New OdbcCommand("INSERT INTO " & tabla & " (" & columnas & ", ent_id) SELECT " & columnas & ", ? FROM " & tabla & " WHERE ent_id = ?", CONN)
            cmd.Parameters.Add(New OdbcParameter("@nueva", unaEntidad))
            ' The source of the copy is the entity of the current login, not the row selected in
            ' the grid.
            cmd.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()
    End Sub

    Private Sub EliminarItem()
        ' Only an existing entity loaded from the grid can be deleted.
        If vedicion = False Then Exit Sub
        ' An entity keeps its depots and users until they are removed from it.
        If Existe_DatoEnTabla(tcod.Text, "entidades_vps", "ent_id") Or Existe_DatoEnTabla(tcod.Text, "entidades_usuarios", "ent_id") Then
            MsgBox("La Entidad NO puede ser eliminada, ya que tiene depositos o usuarios asociados.", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If
        ' Button2 makes No the default, so pressing Enter does not delete.
        If MessageBox.Show("Esta seguro que desea eliminar el item " & tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            If ExecuteTransaction("DELETE FROM entidades WHERE ent_id = ?", tcod.Text) Then
                CargoEventoLog(vlog, "Eliminacion de Entidad: " & tdes.Text)
                ActualizoGrilla()
                inicializoCampos()
            End If
        End If
    End Sub

    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click, MenuContextualEliminarGrilla.Click
        EliminarItem()
    End Sub

    Private Sub bDepositos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDepositos.Click
        ' The form's default instance receives the entity before ShowDialog. Dispose afterwards
        ' makes the next access build a fresh form.
        ENTIDAD_VPS.vENT_ID = CInt(tcod.Text)
        ENTIDAD_VPS.lentidad.Text = tdes.Text
        ENTIDAD_VPS.ShowDialog()
        ENTIDAD_VPS.Dispose()
    End Sub

    Private Sub bUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bUsuarios.Click
        ENTIDAD_USUARIOS.vENT_ID = CInt(tcod.Text)
        ENTIDAD_USUARIOS.lentidad.Text = tdes.Text
        ENTIDAD_USUARIOS.ShowDialog()
        ENTIDAD_USUARIOS.Dispose()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        ' Close is followed by Dispose, so the next use of this form's default instance starts
        ' from a new one.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
