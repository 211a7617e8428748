Imports System.Data.Odbc
''' <summary>
''' Towns of the customers, with their province. Saving inserts or updates depending on vedicion;
''' a town still used by a customer can't be deleted.
''' </summary>
Public Class Localidades_ABM
    Dim vedicion As Boolean
    Dim vtitulo As String = "ALTA de Localidades"
    Dim vlog As String = "Localidades"

    Private Sub Localidades_ABM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The grid is filled before the fields are reset, so the ClearSelection in inicializoCampos
    ''' removes whatever row selection the fresh fill left behind.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActualizoGrilla()
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        inicializoCampos()
    End Sub

    Public Sub ActualizoGrilla()
        ' Both placeholders get the same pattern, so the search text may match either the id or
        ' the description. An empty search box becomes "%%", which lists every town. IFNULL turns
        ' a missing province into an empty string, so GetString(2) always has a string to read.
        Dim cmd As New OdbcCommand("SELECT id, descrip, IFNULL(provincia,'') FROM localidades WHERE id like ? or descrip like ? ORDER BY descrip", CONN)
        cmd.Parameters.Add(New OdbcParameter("@id", "%" & tbus.Text & "%"))
        cmd.Parameters.Add(New OdbcParameter("@des", "%" & tbus.Text & "%"))
        Dim dr As OdbcDataReader = cmd.ExecuteReader
        ' The old rows are removed only once the reader is open, and the count label is set after
        ' the last row is read, so it matches what is shown.
        grilla.Rows.Clear()
        While dr.Read
            grilla.Rows.Add(dr.GetString(0), dr.GetString(1), dr.GetString(2))
        End While
        dr.Close()
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        If grilla.CurrentRow Is Nothing Then Exit Sub
        ' The id stays in tcod because the UPDATE and DELETE use it as their WHERE value. The
        ' description and province are only copied for editing.
        tcod.Text = grilla.Item(0, grilla.CurrentRow.Index).Value
        tdes.Text = grilla.Item(1, grilla.CurrentRow.Index).Value
        tprov.Text = grilla.Item(2, grilla.CurrentRow.Index).Value
        ' From here on, saving becomes an UPDATE and deleting is allowed, until inicializoCampos
        ' sets this back to False.
        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tdes.Focus()
    End Sub

    Private Sub inicializoCampos()
        tcod.Text = ""
        tdes.Text = ""
        tprov.Text = ""
        ' With this False, the next save inserts and EliminarItem exits without doing anything.
        vedicion = False
        grilla.ClearSelection()
    End Sub

    Private Function validar() As Boolean
        If tdes.Text.Trim = "" Then
            MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        ' Only the trimmed description is checked. The province may be left empty.
        If validar() = False Then Exit Sub
        Dim ok As Boolean
        If vedicion Then
            ' The values go in the order of the placeholders: description, province, then id.
            ok = ExecuteTransaction("UPDATE localidades SET descrip = ?, provincia = ? WHERE id = ?", tdes.Text, tprov.Text, tcod.Text)
        Else
            ' The INSERT supplies no id, so tcod is ignored for new towns.
            ok = ExecuteTransaction("INSERT INTO localidades (descrip, provincia) VALUES (?, ?)", tdes.Text, tprov.Text)
        End If
        If ok Then
            ' vedicion is read here, before inicializoCampos resets it, so the log says
            ' Modificacion or Alta to match the statement that ran.
            CargoEventoLog(vlog, IIf(vedicion, "Modificacion", "Alta") & " de Localidad: " & tdes.Text)
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()
    End Sub

    Private Sub EliminarItem()
        If vedicion = False Then Exit Sub
        ' A town referenced by any clientes.loc_id row is blocked before the user is asked to
        ' confirm.
        If Existe_DatoEnTabla(tcod.Text, "clientes", "loc_id") Then
            MsgBox("La localidad no puede ser eliminada ya que esta asociada a clientes", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If
        ' The default button is No (Button2), so pressing Enter does not delete.
        If MessageBox.Show("Esta seguro que desea eliminar el item " & tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            If ExecuteTransaction("DELETE FROM localidades WHERE id = ?", tcod.Text) Then
                CargoEventoLog(vlog, "Eliminacion de Localidad: " & tdes.Text)
                ActualizoGrilla()
                inicializoCampos()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The menu item and the grid's context menu item both lead to the same delete path.
    ''' </summary>
    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click, MenuContextualEliminarGrilla.Click
        EliminarItem()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
