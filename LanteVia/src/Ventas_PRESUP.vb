''' <summary>
''' Listado de Presupuestos (Informes / Listado de Presupuestos): los presupuestos de view_ventas de la entidad
''' entre dos fechas, por cliente, con su total; se imprime con AbroReporte_INFORME_VENTAS (rep_ventas).
''' </summary>
Public Class Ventas_PRESUP
    ''' <summary>
    ''' Lists the quotes (PRESUPUESTO) of the logged-in entity between two dates, optionally
    ''' filtered by client text, in a grid with a count and a total, and sends the same filter to a
    ''' report or an export. Condiciones builds the shared WHERE text and appends, in order, the
    ''' value for each ? mark. The grid query passes that list along, while Imprimir runs it through
    ''' ConsultaLiteral to build the text the report receives. Condiciones also sets rep_titulo, so
    ''' the title is current only after it has run.
    ''' </summary>
    Private rep_titulo As String = ""

    Private Sub Ventas_PRESUP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The dates default to the first of the month through today; no query runs until Nuevo.
        fecha1.Value = New Date(Today.Year, Today.Month, 1)
        fecha2.Value = Today
    End Sub

    ''' <summary>Filtros de la grilla y del informe; valores recibe el de cada ?, en orden.</summary>
    Private Function Condiciones(ByVal valores As List(Of Object)) As String
        Dim sql As String = " WHERE ent_id = ? AND fact_tipo = 'PRESUPUESTO' AND Fecha >= ? AND Fecha < ? "
        ' Values go in the order of the ? marks. Using the day after fecha2 with "<" includes the
        ' whole last day.
        valores.AddRange(New Object() {vclass_login.ent_id, fecha1.Value.Date, fecha2.Value.Date.AddDays(1)})
        rep_titulo = "- Presupuestos del " & Format(fecha1.Value, "dd/MM/yyyy") & " al " & Format(fecha2.Value, "dd/MM/yyyy")
        ' A substring match: "ana" becomes "%ana%". A blank box adds neither a clause nor a value,
        ' so the two stay aligned.
        If tclie.Text.Trim <> "" Then sql = sql & " AND cliente LIKE ? " : valores.Add("%" & tclie.Text.Trim & "%")
        Return sql
    End Function

    Private Sub EjecutoConsulta()
        Try
            ' A new list on each run, because Condiciones appends to whatever it receives.
            Dim valores As New List(Of Object)
            Dim dt As DataTable = LlenoGrilla(grilla, "SELECT Numero, Fecha, cliente AS Cliente, vendedor AS Vendedor, fact_estado AS Estado, Items, Total FROM view_ventas " & Condiciones(valores) & " ORDER BY Fecha", valores)
            grilla.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The column is aligned after LlenoGrilla has filled the grid, since it is created by
            ' the Total alias.
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString & "     Total $ " & TotalColumna(dt, "Total")
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        ExportoGrilla(grilla, "presupuestos")
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim valores As New List(Of Object)
        Dim sql As String = ConsultaLiteral("SELECT * FROM view_ventas " & Condiciones(valores) & " ORDER BY Fecha", valores)
        CrystalReport.AbroReporte_INFORME_VENTAS(sql, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
