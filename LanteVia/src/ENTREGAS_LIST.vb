''' <summary>
''' Deliveries (factura of the types ENTREGAS_V2 saves: to a customer, to a branch, write-off) of the
''' logged entity in a period, by destination and type. Ver Entrega opens the selected one in
''' ENTREGAS_GESTION.
''' </summary>
Public Class ENTREGAS_LIST
    Dim vtitulo As String = "Listado de Entregas"

    Private Sub ENTREGAS_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        ctipo.Items.AddRange(New Object() {"TODOS", "ENTREGA", "ENTREGA SUCURSAL", "BAJA POR DEFECTO"})
        ctipo.Text = "TODOS"
        ' The period starts by default on the first day of the current month. fecha2 is left as
        ' the picker has it.
        fecha1.Value = DateSerial(Year(Now), Month(Now), 1)
        EjecutoConsulta()
    End Sub

    Private Sub EjecutoConsulta()
        Try
            ' The "?" are bound in order: entity, both dates, destination, then the type when one is chosen.
            Dim Consulta As String = "SELECT Numero, Fecha, fact_tipo as Tipo, fact_talonario as Talonario, cliente as Destino, Items, Total, " &
                "FormaEnvio as Envio, fact_estado as Estado FROM view_ventas " &
                "WHERE fact_tipo IN ('ENTREGA', 'ENTREGA SUCURSAL', 'BAJA POR DEFECTO') AND ent_id = ? AND Fecha >= ? AND Fecha <= ? AND cliente LIKE ? "
            ' The type condition and its parameter are added under the same test, so the number of
            ' "?" always equals the number of bound values.
            If ctipo.Text <> "TODOS" Then Consulta = Consulta & " AND fact_tipo = ? "
            Dim da As New Data.Odbc.OdbcDataAdapter(Consulta & " ORDER BY Numero DESC", CONN_STRING)
            da.SelectCommand.Parameters.AddWithValue("?", vclass_login.ent_id)
            ' The dates are widened to whole days, so every delivery on both the first and the
            ' last day is included, whatever time the pickers carry.
            da.SelectCommand.Parameters.AddWithValue("?", Format(fecha1.Value, "yyyy-MM-dd 00:00:00"))
            da.SelectCommand.Parameters.AddWithValue("?", Format(fecha2.Value, "yyyy-MM-dd 23:59:59"))
            ' An empty destination box gives "%%", which does not narrow the list.
            da.SelectCommand.Parameters.AddWithValue("?", "%" & tdestino.Text & "%")
            If ctipo.Text <> "TODOS" Then da.SelectCommand.Parameters.AddWithValue("?", ctipo.Text)
            Dim dts As New DataTable
            da.Fill(dts)
            grilla.DataSource = dts
            ' Column 4 is Destino in the select list above.
            grilla.Columns(4).Width = 250
            lcant.Text = "Cantidad en seleccion: " & grilla.Rows.Count.ToString
        Catch ex As Exception
            ' Any failure in building or running the query is shown as a message, and the grid
            ' keeps what it had.
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Reached both from the menu and by double-clicking a row. The gestion form is shown before
    ''' the number is passed, so the search runs on an open form. Column 0 is Numero.
    ''' </summary>
    Private Sub menuVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuVer.Click, grilla.CellDoubleClick
        If grilla.CurrentRow Is Nothing Then Exit Sub
        ENTREGAS_GESTION.Show()
        ENTREGAS_GESTION.Focus()
        ENTREGAS_GESTION.SeleccionoEntregaRemotamente(grilla.Item(0, grilla.CurrentRow.Index).Value)
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
