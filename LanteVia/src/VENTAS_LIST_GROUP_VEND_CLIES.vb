''' <summary>
''' Windows form that lists sold quantities per product for a date range, optionally broken down by
''' customer and by seller and filtered by category and brand. Load fills the filter combos and sets
''' the default range from the first day of the current month to the end of today. The refresh menu
''' runs EjecutoConsulta, which gets its WHERE clause from Condiciones, unions sales and credit-note
''' rows, appends a TOTAL row and sizes the columns. Export writes the grid to a semicolon-separated
''' file in the temp folder and opens it. Report and per-row actions pass SQL text, or the value in
''' grid column 6, to report, printing and sales-management forms.
''' </summary>
Public Class VENTAS_LIST_GROUP_VEND_CLIES
    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter()
    Dim vtitulo As String = "Listado de Ventas Detallado"
    Dim rep_titulo As String = ""

    Private Sub Logs_LIST_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = vtitulo
        ' The seller combo starts empty, so by default there is no seller filter and no Vendedor
        ' column.
        LIBRERIAS.LlenoCombo_Vendedores_NomYApellido(cvend)
        cvend.Text = ""

        LIBRERIAS.LlenoCombo_RUBROS(crub, vclass_login.VPS_ID)
        crub.Items.Add("Todos")
        crub.Text = "Todos"

        LIBRERIAS.LlenoCombo_MARCAS(cmar, vclass_login.VPS_ID)
        cmar.Items.Add("Todos")
        cmar.Text = "Todos"

        LIBRERIAS.LlenoCombo_CLIENTES(cclie)
        cclie.Text = ""


        ' The format fixes day 01 and time 00:00:00 (e.g. today 17/05 gives 01/05 00:00:00), and
        ' the string is converted back to a date using the current culture's parsing.
        fecha1.Value = Format(Now, "01/MM/yyyy 00:00:00")
        fecha2.Value = Format(Now, "dd/MM/yyyy 23:59:59")


        Select Case ""
            Case "SELVIVO"
                PictureBox1.Image = My.Resources.logo_rentero
            Case "VALVITO"
                PictureBox1.Image = My.Resources.logo_renvavik5
            Case "GESTION"
                PictureBox1.Image = My.Resources.logo_gestion
            Case "LANRERIX"
                PictureBox1.Image = My.Resources.logo_lanrerix2
            Case "DALRITOR"
                PictureBox1.Image = My.Resources.logo_dalritor_300x100
            Case Else
                PictureBox1.Image = My.Resources.logo_mini_scc
        End Select
    End Sub


    Private Sub EjecutoConsulta()
        Try


            ' These add the Cliente and Vendedor columns to both the SELECT list and the GROUP BY,
            ' so a product gets one row per customer/seller combination; each is cleared when its
            ' combo is empty.
            Dim est2 As String = ", Cliente "
            Dim est3 As String = ", Vendedor "


            If cclie.Text = "" Then
                est2 = ""
            End If

            If cvend.Text = "" Then
                est3 = ""
            End If


            Dim cmd As New Odbc.OdbcCommand()
            cmd.Connection = New Odbc.OdbcConnection(class_ConexionODBC.CONN_STRING)
            ' Each call appends its own parameters to cmd, and ODBC binds ? markers by position,
            ' so calling once per UNION half, in query order, lines the first set up with the
            ' first WHERE and the second set with the second.
            Dim cond1 As String = Condiciones(cmd)
            Dim cond2 As String = Condiciones(cmd)

            ' UNION ALL returns sales and credit-note rows separately; quantities are not netted
            ' between the two views.
            Dim sql As String = "SELECT prod_id as Codigo, prod_desc as Producto, sum(prod_cant) as Cant " & est2 & "  " & est3 & " FROM view_ventas_detalle    " & cond1 & " group by prod_id " & est2 & " " & est3 & "  UNION ALL SELECT prod_id as Codigo, prod_desc as Producto, sum(prod_cant) as Cant " & est2 & "  " & est3 & " FROM view_ventas_detalle_nc " & cond2 & " group by prod_id " & est2 & " " & est3 & " "
            cmd.CommandText = sql

            Dim Dta As New Odbc.OdbcDataAdapter(cmd)
            Dim dta2 As DataTable = New DataTable()
            Dim row As DataRow = dta2.NewRow()

            Dta.Fill(dta2)
            ' The blank row added after Fill becomes the last grid row, where the TOTAL label and
            ' sum are written.
            dta2.Rows.Add(row)
            grilla.DataSource = dta2



            grilla.Item(1, grilla.RowCount - 1).Value = "TOTAL"
            ' Column 2 of the blank row is still DBNull here, so SumoColumna skips it and sums
            ' only the query rows.
            grilla.Item(2, grilla.RowCount - 1).Value = SumoColumna(2)

            TamanioColumnas()
            ' The TOTAL row is not counted.
            lcant.Text = "Cantidad de Registros: " & (grilla.RowCount - 1).ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub


    Private Function Condiciones() As String
        rep_titulo = ""

        Dim consult As String = " WHERE 1= 1 AND ent_id = " & vclass_login.ent_id & " AND fact_estado <> 'Agrupado'   AND fact_tipo not in ('PRESUPUESTO','NOTA DE CREDITO','ENTREGA') " & inicioCentral.vCondicionAdmin

        If LCase(cvend.Text) <> LCase("Todos") And cvend.Text <> "" Then
            consult = consult & " AND vendedor = '" & Replace(cvend.Text, "'", "''") & "' "
        End If

        If LCase(cclie.Text) <> LCase("Todos") And cclie.Text <> "" Then
            ' Filters by the combo's SelectedValue (the bound id), not the displayed name.
            consult = consult & " AND clie_id = '" & Replace(Convert.ToString(cclie.SelectedValue), "'", "''") & "' "
        End If

        If crub.Text <> "Todos" Then
            ' Prefix match: "BEB" matches every rubro starting with BEB.
            consult = consult & " and (rubro like '" & Replace(crub.Text, "'", "''") & "%' ) "
        End If

        If cmar.Text <> "Todos" Then
            consult = consult & " and (marca like '" & Replace(cmar.Text, "'", "''") & "%' ) "
        End If

        ' Minutes are kept and seconds forced: a 10:30:45 start becomes 10:30:00, a 10:30:45 end
        ' becomes 10:30:59, so the end minute is inclusive.
        consult = consult & " and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd HH:mm:00") & "'  and fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd HH:mm:59") & "' "

        Return consult
    End Function

    ''' <summary>
    ''' Builds the same clause as the parameterless overload but with ? markers; ODBC ignores the
    ''' parameter names, so the order of AddWithValue calls must match the order of the markers.
    ''' </summary>
    Private Function Condiciones(ByVal cmd As Odbc.OdbcCommand) As String
        rep_titulo = ""

        Dim consult As String = " WHERE 1= 1 AND ent_id = " & vclass_login.ent_id & " AND fact_estado <> 'Agrupado'   AND fact_tipo not in ('PRESUPUESTO','NOTA DE CREDITO','ENTREGA') " & inicioCentral.vCondicionAdmin

        If LCase(cvend.Text) <> LCase("Todos") And cvend.Text <> "" Then
            consult = consult & " AND vendedor = ? "
            cmd.Parameters.AddWithValue("@vendedor", cvend.Text)
        End If

        If LCase(cclie.Text) <> LCase("Todos") And cclie.Text <> "" Then
            consult = consult & " AND clie_id = ? "
            cmd.Parameters.AddWithValue("@clie_id", Convert.ToString(cclie.SelectedValue))
        End If

        If crub.Text <> "Todos" Then
            consult = consult & " and (rubro like ? ) "
            ' The % wildcard goes into the parameter value, keeping the LIKE prefix match.
            cmd.Parameters.AddWithValue("@rubro", crub.Text & "%")
        End If

        If cmar.Text <> "Todos" Then
            consult = consult & " and (marca like ? ) "
            cmd.Parameters.AddWithValue("@marca", cmar.Text & "%")
        End If

        consult = consult & " and fecha >= ?  and fecha <=  ? "
        cmd.Parameters.AddWithValue("@fecha1", Format(fecha1.Value, "yyyy-MM-dd HH:mm:00"))
        cmd.Parameters.AddWithValue("@fecha2", Format(fecha2.Value, "yyyy-MM-dd HH:mm:59"))

        Return consult
    End Function

    Private Sub TamanioColumnas()
        Dim mas As Integer = 0


        grilla.Font = New Drawing.Font("Arial ", 9, CType(FontStyle.Regular, FontStyle))
        grilla.Columns(0).Width = 90
        grilla.Columns(1).Width = 350
        grilla.Columns(2).Width = 80

        ' When a customer is chosen, column 3 is Cliente and Vendedor moves to column 4, matching
        ' the order est2 then est3 in the SELECT.
        If cclie.Text <> "" Then
            mas = 1
            grilla.Columns(3).Width = 230
        End If

        If cvend.Text <> "" Then
            grilla.Columns(3 + mas).Width = 230
        End If

    End Sub

    ''' <summary>
    ''' Non-numeric cells count as 0 through Val; the sum is rounded to the configured decimal
    ''' places, and with no rows the function returns the Double default of 0.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        If grilla.RowCount <> 0 Then
            Dim actualIndice As Integer = grilla.CurrentCell.ColumnIndex
            Dim total As Double
            For Each row As DataGridViewRow In grilla.Rows
                If Not IsDBNull(row.Cells(unaCol).Value) Then
                    total = total + Val(row.Cells(unaCol).Value)
                End If
            Next
            Return Math.Round(total, inicioCentral.sys_cant_dec)
        End If
    End Function

    Private Sub menuNuevo_Click(sender As System.Object, e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(sender As Object, e As EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim FILA_TOTALES As Integer = grilla.Rows.Count
        Dim COLUMNAS_TOTALES As Integer = grilla.Columns.Count
        Dim fila, columnacabecera, nombrecolumna As Object


        ' The name uses only the time of day, so two exports in the same second share a file name.
        Dim stringNombre = Format(Now(), "HHmmss").ToString

        Dim stringFilename As String = System.IO.Path.GetTempPath() & "\export_" & stringNombre & ".csv"


        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' OpenWrite does not truncate an existing file, so deleting first stops leftover bytes
        ' from a longer earlier export; File.Delete does not fail when the file is absent.
        System.IO.File.Delete(stringFilename)
        Dim outchivo As System.IO.Stream = System.IO.File.OpenWrite(stringFilename)
        Dim writer As New IO.StreamWriter(outchivo, System.Text.Encoding.UTF8)
        nombrecolumna = ""
        For columnacabecera = 0 To COLUMNAS_TOTALES - 1
            nombrecolumna = nombrecolumna & grilla.Columns(columnacabecera).Name & ";"
        Next
        ' Mid drops the trailing semicolon.
        nombrecolumna = Mid(nombrecolumna, 1, nombrecolumna.ToString.Length - 1)
        writer.WriteLine(nombrecolumna)
        nombrecolumna = Nothing

        ' Every grid row is written, including the TOTAL row.
        For fila = 0 To FILA_TOTALES - 1
            For columnacabecera = 0 To COLUMNAS_TOTALES - 1
                nombrecolumna = nombrecolumna & CampoCsv(grilla.Item(columnacabecera, fila).Value) & ";"
            Next
            nombrecolumna = Mid(nombrecolumna, 1, nombrecolumna.ToString.Length - 1)
            writer.WriteLine(nombrecolumna)
            nombrecolumna = Nothing

        Next
        writer.Close()
        Try
            ' Opens the file with the application associated with .csv.
            System.Diagnostics.Process.Start(stringFilename)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try


    End Sub


    Private Sub menuImprimir_Click(sender As Object, e As EventArgs)
        ' The report receives a complete SQL string, so this uses the overload that embeds values
        ' with doubled quotes; Condiciones also resets rep_titulo to "" before it is passed.
        Dim est As String = "SELECT * FROM view_ventas_detalle " & Condiciones()
        'Llamo al reporte
        CrystalReport.AbroReporte_INFORME_VENTAS_DETALLE(est, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub VerResumenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerResumenToolStripMenuItem.Click
        ' The guard ensures column 6 exists before it is read.
        If grilla.Rows.Count = 0 OrElse grilla.Columns.Count <= 6 Then
            Exit Sub
        End If

        Dim idcomprobante As Double
        Dim est As String
        ' The current row's column 6 value is converted to Double and used as the receipt number.
        idcomprobante = grilla.Item(6, grilla.CurrentRow.Index).Value
        est = "SELECT * FROM view_ventas_detalle where numero = '" & idcomprobante & "' "

        'Llamo al reporte
        CrystalReport.AbroReporte_VENTAS_DETALLE(est)
        CrystalReport.Show()
    End Sub

    Private Sub ImprimirPedidoXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirPedidoXToolStripMenuItem.Click
        If grilla.Rows.Count = 0 OrElse grilla.Columns.Count <= 6 Then
            Exit Sub
        End If

        Dim sql As String = "SELECT * FROM view_ventas_detalle " & " WHERE   numero= " & grilla.Item(0, grilla.CurrentRow.Index).Value & " "

        ' Passes the current row's column 6 value to delivery-note printing with the configured
        ' printer setting.
        Configuracion_IMPRESION.ImpresionREMITO_v2(grilla.Item(6, grilla.CurrentRow.Index).Value, "Imp", "", inicioCentral.imp_rem_pre)

    End Sub

    Private Sub VerGestionDeVentaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerGestionDeVentaToolStripMenuItem.Click
        If grilla.Rows.Count = 0 OrElse grilla.Columns.Count <= 6 Then
            Exit Sub
        End If

        Ventas_GESTION.Show()
        ' tipobus is set before the selection call, which receives the current row's column 6
        ' value.
        Ventas_GESTION.tipobus.Text = "Remito"
        Ventas_GESTION.SeleccionoVentaRemotamente(grilla.Item(6, grilla.CurrentRow.Index).Value)

    End Sub

    Private Sub cest_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub menuSalir_Click(sender As Object, e As EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub bImprimirGanancia_Click(sender As Object, e As EventArgs)
        Dim est As String = "SELECT * FROM view_ventas_detalle " & Condiciones()
        'Llamo al reporte
        CrystalReport.AbroReporte_INFORME_VENTAS_DETALLE_CON_GANANCIAS(est, vtitulo)
        CrystalReport.Show()
    End Sub


End Class
