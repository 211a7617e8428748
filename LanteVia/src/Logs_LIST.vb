Imports System.Data.Odbc
''' <summary>
''' Event log of the current entity (what CargoEventoLog writes) between two dates, all types or
''' the one chosen in the combo that LlenoCombo_TipoSucesos fills.
''' </summary>
Public Class Logs_LIST
    Private vtitulo As String = "Registro de Sucesos del Sistema"

    Private Sub Logs_LIST_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        ' Both dates start at today, so the first query shows only today's events.
        fecha1.Value = Today
        fecha2.Value = Today
        ' The combo is filled before the query because EjecutoConsulta reads ctipo.Text to decide
        ' whether to filter by type.
        LlenoCombo_TipoSucesos(ctipo)
        EjecutoConsulta()
    End Sub

    Public Sub EjecutoConsulta()
        Dim sql As String = "SELECT log_fecha as Fecha, log_usu as Usuario, log_tipo as Tipo, log_detalle as Detalle, log_host as Host FROM logs WHERE ent_id = ? AND log_fecha BETWEEN ? AND ? "
        If ctipo.Text <> "TODOS" Then sql &= " AND log_tipo = ? "
        ' Ordering by log_id DESC puts the newest events first.
        Dim da As New OdbcDataAdapter(sql & " ORDER BY log_id DESC", CONN)
        da.SelectCommand.Parameters.AddWithValue("@ent_id", vclass_login.ent_id)
        ' The range runs from the start of the first day to 23:59:59 of the second, both ends
        ' included, so picking the same day in both boxes covers that whole day.
        da.SelectCommand.Parameters.AddWithValue("@desde", Format(fecha1.Value, "yyyy-MM-dd 00:00:00"))
        da.SelectCommand.Parameters.AddWithValue("@hasta", Format(fecha2.Value, "yyyy-MM-dd 23:59:59"))
        If ctipo.Text <> "TODOS" Then da.SelectCommand.Parameters.AddWithValue("@tipo", ctipo.Text)
        Dim tabla As New DataTable
        da.Fill(tabla)
        ' The column names come from the SQL aliases, so Columns("Fecha") and Columns("Detalle")
        ' are found after each rebind.
        grilla.DataSource = tabla
        grilla.Columns("Fecha").Width = 140
        grilla.Columns("Detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        lcant.Text = "Cantidad de Registros: " & grilla.RowCount
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
