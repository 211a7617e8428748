Imports System.Data.Odbc
''' <summary>
''' Alta, modificacion y baja de los tecnicos que el servicio tecnico elige (tecnicos).
''' </summary>
Public Class TECNICOS_ABM

    ''' <summary>
    ''' vedicion selects the mode for Guardar and Eliminar: False inserts a new technician, True
    ''' updates or deletes the row whose id sits in tcod. It is set by a grid click and cleared on
    ''' load, by Nuevo and after each save or delete.
    ''' </summary>
    Dim vedicion As Boolean

    Private Sub TECNICOS_ABM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActualizoGrilla()
        vedicion = False
    End Sub

    Private Sub TECNICOS_ABM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Sub ActualizoGrilla()
        ' The list has no filter and is ordered by name. The reader is closed before the row count
        ' is shown.
        Dim dr As OdbcDataReader = New OdbcCommand("SELECT id, tecnico, activo FROM tecnicos ORDER BY tecnico", CONN).ExecuteReader()
        grilla.Rows.Clear()
        While dr.Read()
            grilla.Rows.Add(dr("id"), dr("tecnico"), dr("activo"))
        End While
        dr.Close()
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        If grilla.CurrentRow Is Nothing Then Exit Sub
        tcod.Text = grilla.Item(0, grilla.CurrentRow.Index).Value.ToString
        tdes.Text = Convert.ToString(grilla.Item(1, grilla.CurrentRow.Index).Value)
        ' activo is stored as text, so the box is checked only for exactly "SI". "NO", any other
        ' text or a null value all leave it unchecked.
        chab.Checked = (Convert.ToString(grilla.Item(2, grilla.CurrentRow.Index).Value) = "SI")
        vedicion = True
    End Sub

    Private Sub inicializoCampos()
        tcod.Text = ""
        tdes.Text = ""
        ' A new technician starts out active.
        chab.Checked = True
        vedicion = False
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tdes.Focus()
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        If tdes.Text = "" Then
            MsgBox("El Campo Tecnico no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If
        ' ODBC binds the ? markers by position, not by name. Parameters must therefore be added in
        ' marker order: tecnico, activo, then id or ent_id.
        Dim cmd As New OdbcCommand("", CONN)
        cmd.Parameters.AddWithValue("tecnico", tdes.Text)
        cmd.Parameters.AddWithValue("activo", IIf(chab.Checked, "SI", "NO"))
        ' An update keeps the row's ent_id. Only an insert records the logged-in user's ent_id.
        If vedicion Then
            cmd.CommandText = "UPDATE tecnicos SET tecnico = ?, activo = ? WHERE id = ?"
            cmd.Parameters.AddWithValue("id", tcod.Text)
        Else
            cmd.CommandText = "INSERT INTO tecnicos (tecnico, activo, ent_id) VALUES (?, ?, ?)"
            cmd.Parameters.AddWithValue("ent_id", vclass_login.ent_id)
        End If
        cmd.ExecuteNonQuery()
        ' The log reads vedicion before inicializoCampos resets it, so it still names the right
        ' action.
        CargoEventoLog("Tecnicos", IIf(vedicion, "Modificacion", "Alta") & " de Tecnico: " & tdes.Text)
        ActualizoGrilla()
        inicializoCampos()
    End Sub

    Private Sub EliminarItem()
        ' With no row picked from the grid, delete does nothing.
        If Not vedicion Then Exit Sub
        ' The default button is No, so pressing Enter on the prompt does not delete.
        If MessageBox.Show("Esta seguro que desea eliminar el item " & tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
        Dim cmd As New OdbcCommand("DELETE FROM tecnicos WHERE id = ?", CONN)
        cmd.Parameters.AddWithValue("id", tcod.Text)
        cmd.ExecuteNonQuery()
        CargoEventoLog("Tecnicos", "Eliminacion de Tecnico: " & tdes.Text)
        ActualizoGrilla()
        inicializoCampos()
    End Sub

    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        EliminarItem()
    End Sub

    Private Sub MenuContextualEliminarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        EliminarItem()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
