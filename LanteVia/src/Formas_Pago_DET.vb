Imports System.Data.Odbc
''' <summary>
''' Cuotas de una forma de pago (formas_pago_det): descripcion y recargo %, que la venta ofrece
''' por LlenoCombo_Formas_de_Pago_Detalle. El llamador llena vtitulo y vfpago_id.
''' </summary>
Public Class Formas_Pago_DET

    ''' <summary>
    ''' Caption shown in lforma and appended to every event-log entry. The caller must set it before
    ''' showing the form, because VisibleChanged reads it.
    ''' </summary>
    Public vtitulo As String
    ''' <summary>
    ''' Filters the grid, becomes fpago_id of each new cuota and limits deletes to this forma de
    ''' pago. It must be set before the form becomes visible.
    ''' </summary>
    Public vfpago_id As Integer

    ''' <summary>La instancia se reabre para cada forma de pago, por eso se carga cada vez que se muestra.</summary>
    Private Sub Formas_Pago_DET_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the form is hidden, so it reloads only when it becomes
        ' visible.
        If Not Me.Visible Then Exit Sub
        lforma.Text = vtitulo
        ActualizoGrilla()
    End Sub

    Private Sub ActualizoGrilla()
        ' The query has no ORDER BY, so rows appear in whatever order the database returns them.
        Dim cmd As New OdbcCommand("SELECT valor, descrip FROM formas_pago_det WHERE fpago_id = ?", CONN)
        cmd.Parameters.AddWithValue("fpago_id", vfpago_id)
        Dim dr As OdbcDataReader = cmd.ExecuteReader()
        ' Column 0 holds valor and column 1 holds descrip. The delete handler reads them back by
        ' these indexes.
        grilla.Rows.Clear()
        While dr.Read()
            grilla.Rows.Add(dr("valor"), dr("descrip"))
        End While
        dr.Close()
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
    End Sub

    Private Sub bAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregar.Click
        If tdes.Text = "" Or Not IsNumeric(tvalor.Text) Then
            MsgBox("Ingrese la descripcion y el recargo de la cuota", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim cmd As New OdbcCommand("INSERT INTO formas_pago_det (fpago_id, valor, descrip) VALUES (?, ?, ?)", CONN)
        cmd.Parameters.AddWithValue("fpago_id", vfpago_id)
        ' CDbl follows the current culture, so under a comma-decimal culture "10,5" is stored as
        ' 10.5.
        cmd.Parameters.AddWithValue("valor", CDbl(tvalor.Text))
        cmd.Parameters.AddWithValue("descrip", tdes.Text)
        cmd.ExecuteNonQuery()
        CargoEventoLog("Formas de Pago", "Alta de Cuota: " & tdes.Text & " (" & tvalor.Text & "%) | Forma de Pago: " & vtitulo)
        ' The fields are cleared only after the log line on the previous line has used their text.
        tdes.Text = "" : tvalor.Text = ""
        ActualizoGrilla()
    End Sub

    Private Sub MenuContextualEliminarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        ' An empty grid has no current row, so it exits before CurrentRow is read.
        If grilla.Rows.Count = 0 Then Exit Sub
        ' The grid holds no id, so the row is identified by its value and description.
        Dim vvalor As Double = grilla.Item(0, grilla.CurrentRow.Index).Value
        Dim vdes As String = grilla.Item(1, grilla.CurrentRow.Index).Value
        If MessageBox.Show("Esta seguro que desea eliminar la cuota " & vdes & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
        ' The row is matched on forma de pago, description and value. If identical rows exist,
        ' LIMIT 1 removes just one, and the reload shows the rest.
        Dim cmd As New OdbcCommand("DELETE FROM formas_pago_det WHERE fpago_id = ? AND descrip = ? AND valor = ? LIMIT 1", CONN)
        cmd.Parameters.AddWithValue("fpago_id", vfpago_id)
        cmd.Parameters.AddWithValue("descrip", vdes)
        cmd.Parameters.AddWithValue("valor", vvalor)
        cmd.ExecuteNonQuery()
        CargoEventoLog("Formas de Pago", "Eliminacion de Cuota: " & vdes & " | Forma de Pago: " & vtitulo)
        ActualizoGrilla()
    End Sub

    Private Sub Formas_Pago_DET_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Setting Handled stops the Escape key from being processed further once the form closes.
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
