Imports System.Data.Odbc
''' <summary>
''' Sub rubros de un rubro (subrubros). El llamador llena vrub_id y lrubro antes de mostrarla.
''' </summary>
Public Class SUB_Rubros_ABM

    ''' <summary>
    ''' Kept as text and read through Val, so an empty or non-numeric value becomes 0. The grid then
    ''' queries rubro_id 0, and bAgregar exits without adding.
    ''' </summary>
    Public vrub_id As String = ""

    Private Sub SUB_Rubros_ABM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub SUB_Rubros_ABM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActualizoGrilla()
    End Sub

    Private Sub ActualizoGrilla()
        Dim cmd As New OdbcCommand("SELECT id, descrip FROM subrubros WHERE rubro_id = ? ORDER BY descrip", CONN)
        cmd.Parameters.AddWithValue("rubro_id", Val(vrub_id))
        Dim dr As OdbcDataReader = cmd.ExecuteReader()
        ' The grid is filled by hand, not bound, so columns 0 and 1 are id and descrip in that
        ' order, which the delete handler relies on.
        grilla.Rows.Clear()
        While dr.Read()
            grilla.Rows.Add(dr("id"), dr("descrip"))
        End While
        dr.Close()
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
    End Sub

    Private Sub bAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregar.Click
        If tdes.Text = "" Or Val(vrub_id) = 0 Then Exit Sub
        ' The duplicate check and the insert share one transaction, so both run as one unit on the
        ' shared connection.
        Dim tran As OdbcTransaction = CONN.BeginTransaction()
        Try
            ' The duplicate check uses the upper-cased text, while AgregoSubRubro receives
            ' tdes.Text exactly as typed.
            If LIBRERIAS.Existe_SubRubroEnTabla(UCase(tdes.Text), Val(vrub_id), tran) Then
                tran.Rollback()
                MsgBox("El sub rubro ya existe en el rubro " & lrubro.Text, MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If
            LIBRERIAS.AgregoSubRubro(tdes.Text, Val(vrub_id), tran)
            tran.Commit()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            ' Rollback is wrapped because it can fail after the first error. A second error is
            ' ignored, so the user sees only the first message.
            Try
                tran.Rollback()
            Catch
            End Try
            Exit Sub
        End Try
        ' Reached only after a commit. Both early Exit Subs skip the log entry and leave tdes
        ' unchanged.
        CargoEventoLog("Sub Rubros", "Alta de Sub Rubro: " & UCase(tdes.Text) & " | Rubro: " & lrubro.Text)
        tdes.Text = ""
        ActualizoGrilla()
    End Sub

    Private Sub MenuContextualEliminarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        Dim vid As String = grilla.Item(0, grilla.CurrentRow.Index).Value.ToString
        Dim vdes As String = grilla.Item(1, grilla.CurrentRow.Index).Value
        ' Como las marcas, no se elimina un sub rubro que usan productos.
        If Existe_DatoEnTabla(vid, "productos", "subrubro_id") Then
            MsgBox("El sub rubro no puede ser eliminado ya que esta asociado a productos", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If
        If MessageBox.Show("Esta seguro que desea eliminar el sub rubro " & vdes & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
        ' Runs directly on CONN without a transaction, and is reached only after the product check
        ' and a Yes answer.
        Dim cmd As New OdbcCommand("DELETE FROM subrubros WHERE id = ?", CONN)
        cmd.Parameters.AddWithValue("id", vid)
        cmd.ExecuteNonQuery()
        CargoEventoLog("Sub Rubros", "Eliminacion de Sub Rubro: " & vdes & " | Rubro: " & lrubro.Text)
        ActualizoGrilla()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
