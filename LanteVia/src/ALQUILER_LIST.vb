''' <summary>
''' Rentals (factura of type ALQUILER, as ALQUILER_V2 saves them) of the logged entity in a period,
''' by customer and state. Ver Alquiler opens the selected one in ALQUILER_GESTION.
''' </summary>
Public Class ALQUILER_LIST
    ''' <summary>
    ''' Used for both the heading and the caption.
    ''' </summary>
    Dim vtitulo As String = "Listado de Alquileres"

    Private Sub ALQUILER_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        cestado.Items.AddRange(New Object() {"TODOS", "Pendiente", "Finalizado"})
        cestado.Text = "TODOS"
        ' The period starts on the first day of the current month; fecha2 keeps the value it
        ' already has.
        fecha1.Value = DateSerial(Year(Now), Month(Now), 1)
        EjecutoConsulta()
    End Sub

    Private Sub EjecutoConsulta()
        Try
            ' The "?" are bound in order: entity, both dates, customer, then the state when one is chosen.
            Dim Consulta As String = "SELECT Numero, Fecha, fact_talonario as Talonario, cliente as Cliente, fecha_retiro as Retiro, fecha_devolucion as Devolucion, " &
                "alq_garantia as Garantia, alq_senia as Senia, Total, fact_estado as Estado FROM view_ventas " &
                "WHERE fact_tipo = 'ALQUILER' AND ent_id = ? AND Fecha >= ? AND Fecha <= ? AND cliente LIKE ? "
            If cestado.Text <> "TODOS" Then Consulta = Consulta & " AND fact_estado = ? "
            Dim da As New Data.Odbc.OdbcDataAdapter(Consulta & " ORDER BY Numero DESC", CONN_STRING)
            da.SelectCommand.Parameters.AddWithValue("?", vclass_login.ent_id)
            ' The times 00:00:00 and 23:59:59 make both end days count in full.
            da.SelectCommand.Parameters.AddWithValue("?", Format(fecha1.Value, "yyyy-MM-dd 00:00:00"))
            da.SelectCommand.Parameters.AddWithValue("?", Format(fecha2.Value, "yyyy-MM-dd 23:59:59"))
            ' Wrapping in % matches any part of the name; an empty box matches every customer.
            da.SelectCommand.Parameters.AddWithValue("?", "%" & tcliente.Text & "%")
            If cestado.Text <> "TODOS" Then da.SelectCommand.Parameters.AddWithValue("?", cestado.Text)
            Dim dts As New DataTable
            da.Fill(dts)
            grilla.DataSource = dts
            ' Column 3 is Cliente.
            grilla.Columns(3).Width = 250
            lcant.Text = "Cantidad en seleccion: " & grilla.Rows.Count.ToString
        Catch ex As Exception
            ' Any failure, including a bad bind, only shows a message, and the grid keeps its
            ' previous data.
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' This also handles a double click on a cell. Cell 0 of the row is Numero, which
    ''' ALQUILER_GESTION searches again on its own.
    ''' </summary>
    Private Sub menuVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuVer.Click, grilla.CellDoubleClick
        If grilla.CurrentRow Is Nothing Then Exit Sub
        ALQUILER_GESTION.Show()
        ALQUILER_GESTION.Focus()
        ALQUILER_GESTION.SeleccionoAlquilerRemotamente(grilla.Item(0, grilla.CurrentRow.Index).Value)
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
