Imports System.Data.Odbc

''' <summary>
''' Informe de cierres de caja (Informes / Informe de Cierre de Caja): las filas de caja de la entidad
''' abiertas entre dos fechas, con reimpresion del informe de la caja elegida.
''' </summary>
Public Class Caja_LIST

    ''' <summary>
    ''' The default range runs from 30 days before today through today, and it is queried as soon as
    ''' the form opens.
    ''' </summary>
    Private Sub Caja_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fecha1.Value = DateAdd(DateInterval.Day, -30, Today)
        fecha2.Value = Today
        EjecutoConsulta()
    End Sub

    Private Sub Caja_LIST_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub EjecutoConsulta()
        ' The column aliases become the grid column names, which menuImprimir reads as Estado and
        ' Nro.
        Dim da As New OdbcDataAdapter("SELECT caja_id AS Nro, caja_estado AS Estado, caja_fecha_apertura AS Apertura, caja_resp_apertura AS Responsable, caja_monto_apertura AS Monto_Apertura, " & _
                                      " caja_fecha_cierre AS Cierre, caja_resp_cierre AS Resp_Cierre, caja_monto_cierre AS Total_en_Caja, caja_total_real AS Total_Contado, caja_diferencia AS Diferencia, negocio AS Negocio " & _
                                      " FROM caja WHERE ent_id = ? AND caja_fecha_apertura >= ? AND caja_fecha_apertura < ? ORDER BY caja_id DESC", CONN)
        da.SelectCommand.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        da.SelectCommand.Parameters.Add(New OdbcParameter("@desde", fecha1.Value.Date))
        ' The upper bound is midnight of the day after fecha2, compared with a strict less-than,
        ' so every caja opened on fecha2 at any hour is included.
        da.SelectCommand.Parameters.Add(New OdbcParameter("@hasta", fecha2.Value.Date.AddDays(1)))
        Dim dt As New DataTable
        da.Fill(dt)
        grilla.DataSource = dt
        lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        If grilla.CurrentRow Is Nothing Then Exit Sub
        ' Only CERRADA rows carry the totals that the closing update writes, and those totals are
        ' what the report prints.
        If Convert.ToString(grilla.CurrentRow.Cells("Estado").Value) <> "CERRADA" Then
            MsgBox("Seleccione una caja cerrada", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Caja_Cierre.ImprimoInforme("SELECT * FROM caja WHERE caja_id = " & CDbl(grilla.CurrentRow.Cells("Nro").Value))
    End Sub

    Private Sub grilla_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellDoubleClick
        ' Reuses the print handler, so a double-click goes through the same checks.
        menuImprimir.PerformClick()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
