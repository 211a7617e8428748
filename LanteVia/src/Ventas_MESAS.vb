Imports System.Data.Odbc

''' <summary>
''' Listado de mesas cerradas (boton Listado de Mesas de RESTO_ABM): las ventas de la entidad que
''' cerro el restaurant (factura.mesa_id; las demas llevan la 'a' por defecto de la columna) entre dos
''' fechas, con su total; doble clic la abre en la gestion de ventas.
''' </summary>
Public Class Ventas_MESAS

    Private Sub Ventas_MESAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fecha1.Value = Today
        fecha2.Value = Today
        EjecutoConsulta()
    End Sub

    Private Sub Ventas_MESAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub EjecutoConsulta()
        Dim da As New OdbcDataAdapter("SELECT Numero, Fecha, mesa_id AS Mesa, Total, FormaPago, vendedor AS Vendedor, fact_tipo AS Tipo FROM view_ventas " & _
                                      " WHERE ent_id = ? AND IFNULL(mesa_id, 'a') NOT IN ('', 'a') AND Fecha >= ? AND Fecha < ? ORDER BY Numero DESC", CONN)
        da.SelectCommand.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        da.SelectCommand.Parameters.Add(New OdbcParameter("@desde", fecha1.Value.Date))
        da.SelectCommand.Parameters.Add(New OdbcParameter("@hasta", fecha2.Value.Date.AddDays(1)))
        Dim dt As New DataTable
        da.Fill(dt)
        grilla.DataSource = dt

        Dim total As Double = 0
        For Each r As DataRow In dt.Rows
            total = total + Convert.ToDouble(r("Total"))
        Next
        lcant.Text = "Mesas Cerradas: " & grilla.RowCount.ToString & "     Total $ " & Math.Round(total, inicioCentral.sys_cant_dec)
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        EjecutoConsulta()
    End Sub

    Private Sub grilla_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellDoubleClick
        If grilla.CurrentRow Is Nothing Then Exit Sub
        Ventas_GESTION.Show()
        Ventas_GESTION.tipobus.Text = "INT"
        Ventas_GESTION.SeleccionoVentaRemotamente(grilla.CurrentRow.Cells("Numero").Value)
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
