''' <summary>
''' Edits the observation and operation type of one factura row. The caller sets unaVenta_id, and
''' the Disposed handler calls GuardoObservacion. That call writes tobs and toperacion to the row
''' whose fact_id matches, so the text is saved on disposal rather than by a button.
''' </summary>
Public Class Ventas_GESTION_OBS
    Public unaObservacion As String
    Public unaVenta_id As Double

    Public Function GuardoObservacion() As String
        Dim sql As String
        ' Single quotes are doubled so the text stays inside the SQL string literals, and the
        ' numeric id is compared as text through CStr.
        sql = "UPDATE factura set fact_obs='" & Replace(tobs.Text, "'", "''") & "', operacion_tp ='" & Replace(toperacion.Text, "'", "''") & "' where fact_id='" & CStr(unaVenta_id) & "' "
        Dim Mensaje As String
        Mensaje = ""
        ExecuteSimple(sql)
        Return tobs.Text
    End Function

    Private Sub tobs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tobs.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Ventas_GESTION_OBS_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        GuardoObservacion()
    End Sub

    ''' <summary>
    ''' This only closes the form; the save happens in the Disposed handler.
    ''' </summary>
    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        Me.Close()
    End Sub
End Class
