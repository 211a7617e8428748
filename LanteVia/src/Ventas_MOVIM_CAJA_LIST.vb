Imports System.Data.Odbc

''' <summary>
''' Informe de movimientos de caja (Informes / Informe de Movimientos de Caja): las filas de
''' view_movim_caja de la entidad entre dos fechas, por tipo, con su total; se imprime con
''' AbroReporte_MOVIMIENTOS_CAJA (rep_movim_caja).
''' </summary>
Public Class Ventas_MOVIM_CAJA_LIST

    ''' <summary>
    ''' Lists the cash movements of the logged-in entity between two dates, optionally by type, in a
    ''' grid with a record count and a rounded total. Load sets both dates to today, selects the
    ''' first entry of ctipo and runs the query at once; Buscar runs it again. Imprimir builds the
    ''' same filter as literal SQL for the report, so a change to the date or type rules belongs in
    ''' both EjecutoConsulta and menuImprimir.
    ''' </summary>
    Private Sub Ventas_MOVIM_CAJA_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fecha1.Value = Today
        fecha2.Value = Today
        ctipo.SelectedIndex = 0
        EjecutoConsulta()
    End Sub

    Private Sub Ventas_MOVIM_CAJA_LIST_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking the key handled keeps Escape from being processed any further once the form
        ' closes.
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub EjecutoConsulta()
        Dim da As New OdbcDataAdapter("SELECT fecha AS Fecha, Tipo, descripcion AS Descripcion, detalle AS Detalle, monto AS Monto, caja AS Caja, usuario AS Usuario " & _
                                      " FROM view_movim_caja WHERE ent_id = ? AND fecha >= ? AND fecha < ? AND (? = 'Todos' OR Tipo = ?) ORDER BY fecha", CONN)
        ' Parameters must be added in the order of the ? marks they fill.
        da.SelectCommand.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        ' .Date drops the time the picker carries, so the range starts at midnight.
        da.SelectCommand.Parameters.Add(New OdbcParameter("@desde", fecha1.Value.Date))
        da.SelectCommand.Parameters.Add(New OdbcParameter("@hasta", fecha2.Value.Date.AddDays(1)))
        da.SelectCommand.Parameters.Add(New OdbcParameter("@tipo1", ctipo.Text))
        da.SelectCommand.Parameters.Add(New OdbcParameter("@tipo2", ctipo.Text))
        Dim dt As New DataTable
        da.Fill(dt)
        grilla.DataSource = dt
        ' The column only exists once DataSource is set, and its name comes from the "Monto" alias
        ' in the SELECT.
        grilla.Columns("Monto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Summed from the DataTable rather than the grid; with no rows the total stays 0.
        Dim total As Double = 0
        For Each r As DataRow In dt.Rows
            total = total + Convert.ToDouble(r("Monto"))
        Next
        ' Rounded to sys_cant_dec decimals: 1234.5678 with 2 shows 1234.57.
        lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString & "     Total $ " & Math.Round(total, inicioCentral.sys_cant_dec)
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        ' El informe recibe la consulta ya armada: fechas de los selectores y un tipo de la lista fija.
        Dim sql As String = "SELECT * FROM view_movim_caja WHERE ent_id = " & CDbl(vclass_login.ent_id) & _
                            " AND fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd") & "' AND fecha < '" & Format(fecha2.Value.AddDays(1), "yyyy-MM-dd") & "'"
        If ctipo.Text <> "Todos" Then sql = sql & " AND Tipo = '" & ctipo.Text & "'"
        ' ORDER BY goes last, after the optional type clause; the title shows the dates as chosen,
        ' not the following day used as the end bound.
        CrystalReport.AbroReporte_MOVIMIENTOS_CAJA(sql & " ORDER BY fecha", "Movimientos de Caja del " & Format(fecha1.Value, "dd/MM/yyyy") & " al " & Format(fecha2.Value, "dd/MM/yyyy"))
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
