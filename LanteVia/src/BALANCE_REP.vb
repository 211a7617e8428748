' Builds a balance query for the chosen date range and the logged-in entity, then hands it to the
' report form and shows it. Invoices give one row with sales income and cost, credit notes give
' one row with their profit, and expenses give one row with their total, joined with UNION.
Imports LanteVia.mod_declaraciones
Imports System.Data.SqlClient
Imports LanteVia.conexion
Imports LanteVia.mod_procedimientos

Public Class BALANCE_REP

    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlDataAdapter()

    Private Sub bcerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcerrar.Click


        Dim SQL_FECHA_FACTURA, SQL_FECHA_GASTO As String
        Dim SQL As String = ""
        SQL_FECHA_FACTURA = ""
        SQL_FECHA_GASTO = ""

        ' The range runs from the start of fecha1's day to the last second of fecha2's day, so
        ' both end days count in full. Quotes in ent_id are doubled so it stays inside its
        ' literal.
        SQL_FECHA_FACTURA = " and fact_fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and fact_fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "'     and ent_id = '" & Replace(vclass_login.ent_id, "'", "''") & "' "
        SQL_FECHA_GASTO = " and gasto_fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and gasto_fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "'  and ent_id = '" & Replace(vclass_login.ent_id, "'", "''") & "' "


        ' Columns match up by position, so the later selects' aliases are ignored. Deleted
        ' invoices, quotes and credit notes are left out of the sales row.
        SQL = "SELECT 'Ingreso por Ventas' as fact_host,sum(fact_total) as fact_total, 'Costos' as fact_responsable,sum(fact_costo) as fact_costo  FROM factura WHERE fact_estado <> 'Eliminado' AND fact_tipo <> 'PRESUPUESTO' AND fact_tipo <> 'NOTA DE CREDITO' " & _
                SQL_FECHA_FACTURA & _
                " UNION SELECT '' as fact_host, 0 as ingresos, 'Notas de Creditos (Ganancia)' as fact_responsable, sum(fact_total)-sum(fact_costo) as Egreso  FROM factura_notas_credito WHERE 1=1 " & _
                SQL_FECHA_FACTURA & _
                " UNION select '' as fact_host, 0 as ingresos, 'Gastos' as fact_responsable,            sum(gasto_monto) as Egreso FROM gastos as gastos WHERE 1=1 " & _
                SQL_FECHA_GASTO

        CrystalReport.AbroReporte_BALANCE(SQL)
        CrystalReport.Show()


    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

End Class
