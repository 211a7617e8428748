' Lists service orders from the servicios table in a grid, filtered by technician, status, client
' name and intake date range. Condiciones builds the WHERE clause used both by the grid query and
' by the printed report. The menu actions then work on what the grid holds: export every row to a
' semicolon-separated CSV, or take column 0 (ServID) of the current row to print, export to PDF or
' open the edit form. Until menuNuevo runs the query the grid is empty, and the per-row actions
' exit without doing anything.
Imports System.IO
Imports System.Text

Public Class SERVICIOS_LIST
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter()
    Dim vtitulo As String = "LISTADO DE SERVICIOS"
    Dim rep_titulo As String = ""
    ''' <summary>
    ''' Clearing the combo text after filling it means Condiciones adds no technician filter until
    ''' the user picks one.
    ''' </summary>
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        LIBRERIAS.LlenoCombo_TECNICOS(Me.ctecnico)
        ctecnico.Text = ""
    End Sub

    Private Sub EjecutoConsulta()
        Try
            Dim cadena As String = ""
            ' The alias order fixes the column indexes. TamanioColumnas sizes columns by position,
            ' and every per-row action reads ServID from column 0.
            Dim Sql = "SELECT serv_id as ServID, clie_razsoc as Cliente,clie_dni as DNI,clie_tel as Telefono,clie_mail as Mail,serv_fing as FecIngreso,serv_equipo as Equipo,serv_sn as SN,serv_falla as Falla,serv_tecnico as Tecnico,serv_estado as Estado,serv_importe as Importe,serv_fretiro as FechaRetiro FROM servicios  " & Condiciones()
            Dim adp As New Odbc.OdbcDataAdapter(Sql, class_ConexionODBC.CONN_STRING)
            Dim tabla As New DataTable()
            adp.Fill(tabla)
            grilla.DataSource = tabla
            TamanioColumnas()
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Function Condiciones() As String
        Dim cadena As String = ""
        ' rep_titulo is reset on every call and later passed to the report as its title, so on
        ' this path it stays empty.
        rep_titulo = ""
        ' "1= 1" lets each optional filter below begin with AND whether or not earlier ones were
        ' added. vCondicionAdmin is appended verbatim, so it must be a fragment that fits after
        ' the ent_id test.
        Dim vcondiciones = " WHERE 1= 1 AND ent_id = " & vclass_login.ent_id & "  " & inicioCentral.vCondicionAdmin
        If LCase(ctecnico.Text) <> LCase("") Then
            ' Doubling quotes keeps the text a single SQL literal, so a name such as O'Neil
            ' becomes 'O''Neil'.
            vcondiciones = vcondiciones & " AND serv_tecnico = '" & Replace(ctecnico.Text, "'", "''") & "' "
        End If
        If LCase(cestado.Text) <> LCase("") Then
            vcondiciones = vcondiciones & " AND serv_estado = '" & Replace(cestado.Text, "'", "''") & "' "
        End If
        If tclie.Text <> "" Then
            ' The %…% pattern matches the typed text anywhere in the client name.
            vcondiciones = vcondiciones & " and (clie_razsoc like '%" & Replace(tclie.Text, "'", "''") & "%' ) "
        End If
        ' Both bounds include the whole day. If both pickers show the same day, rows from 00:00:00
        ' through 23:59:59 of that day are kept.
        vcondiciones = vcondiciones & " and serv_fing >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and serv_fing <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        Return vcondiciones
    End Function

    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)
        ' Widths are set only for indexes 0 to 10. Importe (11) and FechaRetiro (12) keep their
        ' default width.
        grilla.Columns(0).Width = 60
        grilla.Columns(1).Width = 200
        grilla.Columns(2).Width = 90
        grilla.Columns(3).Width = 90
        grilla.Columns(4).Width = 120
        grilla.Columns(5).Width = 110
        grilla.Columns(6).Width = 110
        grilla.Columns(7).Width = 100
        grilla.Columns(8).Width = 100
        grilla.Columns(9).Width = 70
        grilla.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(10).Width = 110
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim Fila
        Dim Columna
        Dim vrenglon

        Dim fila_cantidad As Integer = grilla.Rows.Count
        Dim columna_cantidad As Integer = grilla.Columns.Count

        Dim vfecha As String = Format(Now, "HHmmss").ToString
        ' The name carries only HHmmss, so two exports in the same second produce the same path.
        Dim ruta As String = System.IO.Path.GetTempPath & "\servicios_list_" & vfecha & ".csv"

        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        ' OpenWrite does not truncate an existing file, so this delete stops leftover bytes from
        ' an earlier, longer export of the same name.
        File.Delete(ruta)

        Dim flujo As Stream = File.OpenWrite(ruta)
        Dim archivo As New StreamWriter(flujo, System.Text.Encoding.UTF8)

        vrenglon = ""
        For Columna = 0 To (columna_cantidad - 1)
            vrenglon = vrenglon & grilla.Columns.Item(Columna).Name & ";"
        Next Columna
        ' Mid trims the trailing separator: "A;B;" has length 4, so the first 3 characters "A;B"
        ' are kept.
        vrenglon = Mid(vrenglon, 1, CInt(vrenglon.ToString.Length - 1))
        archivo.WriteLine(vrenglon)
        ' Concatenating onto Nothing yields the plain string, so each row starts from an empty
        ' line.
        vrenglon = Nothing

        For Fila = 0 To (fila_cantidad - 1)
            For Columna = 0 To (columna_cantidad - 1)
                vrenglon = vrenglon & CampoCsv(grilla.Item(Columna, Fila).Value) & ";"
            Next Columna
            vrenglon = Mid(vrenglon, 1, CInt(vrenglon.ToString.Length - 1))
            archivo.WriteLine(vrenglon)
            vrenglon = Nothing
        Next Fila

        ' Closing flushes the writer, so the file is complete before the shell opens it.
        archivo.Close()

        Try
            ' Starting a path opens it with the application associated with .csv. If that fails
            ' the error is shown and the file stays in the temp folder.
            System.Diagnostics.Process.Start(ruta)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        ' The report reuses the grid's filter text, so it reads the same table as the grid.
        Dim Sql As String = "SELECT * FROM servicios " & Condiciones()
        CrystalReport.AbroReporte_INFORME_VENTAS(Sql, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub VerResumenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Column 0 of the current row is read as a number and used as the venta numero for the
        ' detail view.
        Dim venta As Double = grilla(0, grilla.CurrentRow.Index).Value
        Dim Sql As String = "SELECT * FROM view_ventas_detalle where numero = '" & venta & "' "
        CrystalReport.AbroReporte_VENTAS_DETALLE(Sql)
        CrystalReport.Show()
    End Sub

    Private Sub ImprimirPedidoXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirPedidoXToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Mode "Imp" is passed with an empty name and path. The PDF handler passes "PDF" together
        ' with both.
        Configuracion_IMPRESION.Imprimir_SERVICIO(grilla(0, grilla.CurrentRow.Index).Value, "Imp", "", "")
    End Sub

    Private Sub VerGestionDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerGestionDeVentaToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The edit form is shown first, then asked to load the selected ServID.
        SERVICIOS_ABM.Show()
        SERVICIOS_ABM.Buscar_SERVICIO(grilla(0, grilla.CurrentRow.Index).Value)
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sums column unaCol over all grid rows, skips DBNull, and rounds to sys_cant_dec decimals.
    ''' Val reads leading numeric text, so non-numeric cells add 0. For example, 10.5, DBNull and
    ''' 4.25 give 14.75. An empty grid returns the Double default 0.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        If grilla.RowCount = 0 Then Exit Function

        Dim unaFila As DataGridViewRow
        Dim vsuma As Double
        Dim unaColumna As Integer

        unaColumna = grilla.CurrentCell.ColumnIndex

        For Each unaFila In grilla.Rows
            If Not IsDBNull(unaFila.Cells(unaCol).Value) Then
                vsuma = vsuma + Val(unaFila.Cells(unaCol).Value)
            End If
        Next

        Return Math.Round(vsuma, inicioCentral.sys_cant_dec)
    End Function

    Private Sub ExportarAPDFOrdenDeServicioToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportarAPDFOrdenDeServicioToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim nombre_archivo As String
        Dim ruta As String = ""
        ruta = RutaDeArhivo("PDF", grilla(0, grilla.CurrentRow.Index).Value)
        ' An empty path means the dialog was cancelled, so nothing is printed.
        If ruta = "" Then Exit Sub
        nombre_archivo = "Servicio_" & grilla(0, grilla.CurrentRow.Index).Value.ToString
        Configuracion_IMPRESION.Imprimir_SERVICIO(grilla(0, grilla.CurrentRow.Index).Value, "PDF", nombre_archivo, ruta)
    End Sub

    Private Function RutaDeArhivo(unTipo As String, unnumero As Double) As String
        Dim d As New SaveFileDialog()
        d.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        d.Title = "Guardar Archivo " & unTipo
        d.CheckFileExists = False
        d.CheckPathExists = True
        d.DefaultExt = unTipo
        ' The number is concatenated as text, so a ServID of 42 suggests "Servicio_42".
        d.FileName = "Servicio_" & unnumero
        d.Filter = "Archivos de (*." & unTipo & ")|*." & unTipo & ""
        d.FilterIndex = 2
        d.RestoreDirectory = True

        ' Only OK returns the chosen path. Any other result returns "", which the caller treats as
        ' cancel.
        If (d.ShowDialog() = DialogResult.OK) Then
            Return d.FileName
        End If
        Return ""
    End Function

End Class
