' Lists a supplier's current-account movements for a date range in a grid, read from the
' view_prov_cta_cte view over ODBC, and offers CSV export, a Crystal summary report, opening the
' supplier and printing one payment or debt receipt. Load sets the logo, title, supplier combo and
' a default range of the last 30 days. Condiciones builds the one WHERE clause shared by the grid
' query and the print query, so both use the same dates and supplier. Code reads grid cells by
' position, so the SELECT column order in EjecutoConsulta fixes indexes 0 (ReciboID), 5
' (operacion) and 9 (prov_id).
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class PROVEEDORES_RESUMEN_CTACTE
    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter()  'traigo los datos

    Dim vtitulo As String = "RESUMEN DE CUENTA CORRIENTE DE PROVEEDORES"


    ''' <summary>
    ''' Typed apostrophes become acute accents so user text does not close the single-quoted
    ''' literals that this form builds into SQL, and Escape closes the form.
    ''' </summary>
    Private Sub Clientes_LIST_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub


    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim vcodapli As String = ""
        If vcodapli = "SELVIVO" Then
            PictureBox1.Image = My.Resources.logo_rentero
        ElseIf vcodapli = "VALVITO" Then
            PictureBox1.Image = My.Resources.logo_renvavik5
        ElseIf vcodapli = "GESTION" Then
            PictureBox1.Image = My.Resources.logo_gestion
        ElseIf vcodapli = "LANRERIX" Then
            PictureBox1.Image = My.Resources.logo_lanrerix2
        ElseIf vcodapli = "DALRITOR" Then
            PictureBox1.Image = My.Resources.logo_dalritor_300x100
        Else
            PictureBox1.Image = My.Resources.logo_mini_scc
        End If

        ltitulo.Text = vtitulo
        Me.Text = vtitulo

        ' The "Seleccione" entry of this combo is what Condiciones treats as no supplier filter.
        LlenoCombo_PROVEEDORES_SELECCIONE(cprov)
        ' The range runs from 30 days before now up to now, and Condiciones then widens it to
        ' whole days.
        fecha1.Value = Now
        fecha1.Value = fecha1.Value.AddDays(-30)
        fecha2.Value = Now

    End Sub


    Private Sub EjecutoConsulta()
        Try

            Dim da As Odbc.OdbcDataAdapter
            Dim dt As DataTable

            Dim vSQL As String


            ' Keep this column order: widths, the hidden prov_id and the receipt actions all index
            ' grid columns by position.
            vSQL = "SELECT ReciboID, prov_razsoc as Proveedor, fecha,  detalle, monto as Importe,  " & _
                    "operacion, fact_tipo as Tipo, compra_fact as FactNro, " & _
                    " obs, prov_id FROM view_prov_cta_cte   " & _
                    Condiciones()

            ' Fill opens and closes the connection itself, so no connection is held between
            ' queries.
            da = New Odbc.OdbcDataAdapter(vSQL, class_ConexionODBC.CONN_STRING)
            dt = New DataTable

            da.Fill(dt)
            grilla.DataSource = dt

            ' Columns only exist once DataSource is set, so sizing must come after binding.
            TamanioColumnas()

            lcant.Text = "Cantidad de Registros: " + grilla.RowCount.ToString

        Catch ex As Exception
            ' A failure anywhere above lands here; if Fill failed, the grid keeps its previous
            ' rows.
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)

        End Try
    End Sub

    Private Function Condiciones() As String

        ' WHERE 1= 1 lets each filter be appended with a leading "and". The time of each picker is
        ' dropped: fecha1 becomes 00:00:00 and fecha2 23:59:59, so both end days are fully
        ' included.
        Dim vWHERE As String = " WHERE 1= 1 and fecha >= '" + Format(fecha1.Value, "yyyy-MM-dd 00:00:00") + "' and fecha <= '" + Format(fecha2.Value, "yyyy-MM-dd 23:59:59") + "'  "


        ' The supplier filter is added only when a real supplier is chosen, and its id is compared
        ' as a quoted value.
        If cprov.Text <> "Seleccione" Then
            vWHERE = vWHERE & " and prov_id = '" & cprov.SelectedValue & "' "
        End If

        Condiciones = vWHERE

    End Function


    ''' <summary>
    ''' Widths follow the SELECT order. Column 9 (prov_id) is hidden but still read by
    ''' AbroProveedor.
    ''' </summary>
    Private Sub TamanioColumnas()
        Dim vsize As Integer = 8
        grilla.Font = New Font("Arial ", vsize, FontStyle.Regular)

        With grilla
            .Columns(0).Width = 35
            .Columns(1).Width = 190
            .Columns(2).Width = 110
            .Columns(3).Width = 250
            .Columns(4).Width = 70
            .Columns(5).Width = 70
            .Columns(6).Width = 60
            .Columns(7).Width = 90
            .Columns(8).Width = 140

            .Columns(9).Width = 60
            .Columns(9).Visible = False

        End With

    End Sub


    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()

        Dim LineaDatos As Object
        Dim Filas As Integer = grilla.Rows.Count
        Dim Columnas As Integer = grilla.Columns.Count
        Dim i, j As Object
        Dim Ruta As String
        Dim stream As System.IO.Stream
        Dim fecha As String
        Dim dir_tmp As String

        ' The name carries the time to the second, so an export within the same second reuses the
        ' path and the Delete below removes the earlier file.
        fecha = Format(Now, "HHmmss").ToString

        dir_tmp = System.IO.Path.GetTempPath() + "\prov_resumen_" + fecha + ".csv"
        Ruta = dir_tmp
        ' An empty grid leaves without creating a file.
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        System.IO.File.Delete(Ruta)
        stream = System.IO.File.OpenWrite(Ruta)
        ' Encoding.UTF8 writes a byte order mark at the start of the file.
        Dim writer = New System.IO.StreamWriter(stream, System.Text.Encoding.UTF8)
        'Escribo la linea con los nombres de columnas
        LineaDatos = ""
        ' The header uses each column's Name, which for bound columns is the SQL alias, separated
        ' by semicolons.
        For j = 0 To Columnas - 1
            LineaDatos = LineaDatos & grilla.Columns.Item(j).Name & ";"
        Next
        ' Mid drops the trailing semicolon left by the loop.
        LineaDatos = Mid(LineaDatos, 1, LineaDatos.ToString.Length - 1)
        writer.WriteLine(LineaDatos)
        ' Resetting to Nothing starts the next line empty, since & treats Nothing as an empty
        ' string.
        LineaDatos = Nothing

        'Sigo con las filas
        For i = 0 To Filas - 1
            'Recorro las columnas y voy agregando
            For j = 0 To Columnas - 1
                LineaDatos = LineaDatos & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next
            LineaDatos = Mid(LineaDatos, 1, LineaDatos.ToString.Length - 1)
            writer.WriteLine(LineaDatos)
            LineaDatos = Nothing
        Next
        writer.Close()
        Try
            ' Starting the file path opens the CSV with whatever application the system associates
            ' with it.
            System.Diagnostics.Process.Start(Ruta)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    Private Sub AbroProveedor()
        Dim vVentana As New Proveedores_ABM
        vVentana.Show()
        ' The supplier id comes from hidden column 9 of the selected row and is loaded after the
        ' window is shown.
        vVentana.RecuperoDatosProveedor(grilla(9, grilla.CurrentRow.Index).Value)
        vVentana.Focus()
    End Sub

    Private Sub AbrirDatosDelClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProveedor_Menu.Click

        ' Without rows there is no CurrentRow to read the supplier id from.
        If grilla.RowCount = 0 Then
            Exit Sub
        End If

        AbroProveedor()
    End Sub

    Private Sub VerEstadoDeCuentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        CrystalReport.Impresion_CLIENTE_ESTADO_DE_CTA_CTE(grilla(10, grilla.CurrentRow.Index).Value)
        CrystalReport.Show()
    End Sub


    Private Sub menuImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        ' The period text is passed to the report as a literal column, periodo.
        Dim vfechas As String = " del " + Format(fecha1.Value, "dd/MM/yyyy").ToString + " al " + Format(fecha2.Value, "dd/MM/yyyy").ToString
        Dim VSQL As String
        ' saldoInicial sums movements up to the start of fecha1 and saldoFecha up to the end of
        ' fecha2, both from the 1990-01-01 floor. Rows are ordered by supplier, date and receipt
        ' id, and the filters match the grid through Condiciones.
        VSQL = "SELECT conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, conf_com.com_cuit, " & _
            "view_prov_cta_cte.prov_razsoc, view_prov_cta_cte.prov_direccion, " & _
            "CAST(view_prov_cta_cte.operacion AS CHAR) as operacion, view_prov_cta_cte.monto, view_prov_cta_cte.fecha, view_prov_cta_cte.detalle, " & _
            "f_prov_saldo_fechas(prov_id,'1990-01-01 00:00:00','" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "') as saldoFecha, " & _
            "f_prov_saldo_fechas(prov_id,'1990-01-01 00:00:00','" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "') as saldoInicial," & _
            "'" & vfechas & "' as periodo, prov_id    " & _
            "FROM  " & _
            " view_prov_cta_cte view_prov_cta_cte " & _
            "INNER JOIN conf_com conf_com ON view_prov_cta_cte.ent_id=conf_com.ent_id " & Condiciones() & "   ORDER BY view_prov_cta_cte.prov_razsoc, fecha asc, reciboid asc "

        CrystalReport.Impresion_PROVEEDOR_RESUMEN_CUENTA_CORRIENTE(VSQL)
        CrystalReport.Show()
    End Sub

    Private Sub ImprimirReciboDePagoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirReciboDePagoToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Column 5 is operacion: values starting with "PAGO" print a payment receipt, exactly
        ' "DEUDA" prints a debt receipt, and anything else prints nothing. Column 0 supplies the
        ' movement id.
        If Strings.Left(grilla(5, grilla.CurrentRow.Index).Value, 4) = "PAGO" Then
            ImprimoRecibo(grilla(0, grilla.CurrentRow.Index).Value)
        End If
        If grilla(5, grilla.CurrentRow.Index).Value = "DEUDA" Then
            ImprimoRecibo_DEUDA(grilla(0, grilla.CurrentRow.Index).Value)
        End If
    End Sub

    Private Sub ImprimoRecibo(ByVal unCtaID As Double)

        Dim vSQL As String
        ' Fetches the single movement by id with company and supplier data. The DEUDA variant
        ' below runs the same query and differs only in the report it opens.
        vSQL = "select id, com_id, com_nombre, com_direccion, com_telefono, com_cuit, " & _
                    "operacion, monto, c.prov_id, compra_id, fecha, caja, autoriza, prov_razsoc as obs " & _
                    "from cuenta_corriente_prov c " & _
                        "INNER JOIN conf_com cc ON 1 = cc.com_id  " & _
                        " INNER JOIN proveedores pp ON pp.prov_id=c.prov_id     " & _
                    "WHERE  " & _
                    " id= " & unCtaID & " "

        CrystalReport.AbroReporte_PROVEEDOR_VER_PAGO(vSQL)
        CrystalReport.Show()
        CrystalReport.Focus()

    End Sub
    Private Sub ImprimoRecibo_DEUDA(ByVal unCtaID As Double)

        Dim vSQL As String
        vSQL = "select id, com_id, com_nombre, com_direccion, com_telefono, com_cuit, " & _
                    "operacion, monto, c.prov_id, compra_id, fecha, caja, autoriza, prov_razsoc as obs " & _
                    "from cuenta_corriente_prov c " & _
                        "INNER JOIN conf_com cc ON 1 = cc.com_id  " & _
                        " INNER JOIN proveedores pp ON pp.prov_id=c.prov_id     " & _
                    "WHERE  " & _
                    " id= " & unCtaID & " "

        CrystalReport.AbroReporte_PROVEEDOR_VER_PAGO_PROVEEDOR_DEUDA(vSQL)
        CrystalReport.Show()
        CrystalReport.Focus()

    End Sub

    Private Sub cprov_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cprov.SelectedIndexChanged
        Dim factura_reci_id As Double
        Dim vsaldo As Double
        ' The selected supplier id drives the balance: payments minus debts, so 1500 paid against
        ' 2000 owed shows "SALDO $ -500".
        factura_reci_id = cprov.SelectedValue
        vsaldo = Proveedor_Pago(factura_reci_id) - Proveedor_Deuda(factura_reci_id)

        ' A zero balance clears the label instead of showing "SALDO $ 0".
        If vsaldo = 0 Then
            lsaldo.Text = ""
        Else
            lsaldo.Text = "SALDO $ " + vsaldo.ToString
        End If

    End Sub


End Class
