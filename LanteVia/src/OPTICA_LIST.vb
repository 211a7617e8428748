' Lists optical prescription records from view_optica_det in a grid, filtered by client and by a
' range of invoice dates. The user can export the grid to a CSV file, open a report for the
' selected row, or open that row in another form. Running the query calls Condiciones to build the
' WHERE clause, adds the client parameter, fills the grid and then sizes its columns. The "?"
' placeholder and the parameter that fills it are both guarded by FiltraCliente, so they appear
' together.
Imports System.IO
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient

Public Class OPTICA_LIST
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter()
    Private vtitulo As String = "INFORME DE RECETAS"

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = vtitulo
        LIBRERIAS.LlenoCombo_CLIENTES(cclie)
    End Sub
    Private Sub EjecutoConsulta()
        Try
            ' Column order matters. TamanioColumnas and the row handlers use positions, and column
            ' 0 is fact_id. Total adds the four lens and frame prices.
            Dim SQL As String = "Select fact_id as Remito, fact_fecha as FechaRemito, fec_receta as FechaReceta, osocial as ObraSocial, doc_receta as Medico, concat (le_cristal,' ',le_armazon,' ', ce_cristal,' ', ce_armazon,' ' ) as Detalle ,(le_cristal_pre+ le_armazon_pre+ce_cristal_pre+ ce_armazon_pre) as total, senia, clie_nomyape as Cliente " _
                      & "FROM view_optica_det " & Condiciones()

            Dim adaptador As New Odbc.OdbcDataAdapter(SQL, class_ConexionODBC.CONN_STRING)
            ' ODBC binds "?" placeholders by position, so the name "@clie_id" is not used for
            ' matching.
            If FiltraCliente() Then
                adaptador.SelectCommand.Parameters.AddWithValue("@clie_id", Convert.ToString(cclie.SelectedValue))
            End If
            Dim tabla As New DataTable

            adaptador.Fill(tabla)

            Me.grilla.DataSource = tabla
            TamanioColumnas()

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Function FiltraCliente() As Boolean
        Return LCase(cclie.Text) <> LCase("Todos") And cclie.Text <> ""
    End Function
    Private Function Condiciones() As String
        ' "1= 1" lets each later clause start with AND, whether or not the client clause is added.
        Dim condicion As String = " WHERE 1= 1  "

        If FiltraCliente() Then
            condicion = condicion + " AND clie_id = ? "
        End If


        ' Covers whole days, from the start of fecha1 to the last second of fecha2. If both
        ' pickers show the same day, only that day's rows are returned.
        condicion = condicion + " and fact_fecha >= '" + Format(fecha1.Value, "yyyy-MM-dd 00:00:00") + "'  and fact_fecha <=  '" + Format(fecha2.Value, "yyyy-MM-dd 23:59:59") + "' "

        Return condicion
    End Function
    Private Sub TamanioColumnas()
        ' The widths assume the nine columns of the SELECT, in order. Changing the query needs
        ' these indexes changed too.
        Me.grilla.Columns(0).Width = 70
        Me.grilla.Columns(1).Width = 110
        Me.grilla.Columns(2).Width = 110
        Me.grilla.Columns(3).Width = 130
        Me.grilla.Columns(4).Width = 140
        Me.grilla.Columns(5).Width = 140

        Me.grilla.Columns(6).Width = 70
        ' Total and senia are numbers, so they are right-aligned.
        Me.grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.grilla.Columns(7).Width = 70
        Me.grilla.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.grilla.Columns(8).Width = 180

    End Sub
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim Archivo As String
        ' The file name uses the time of day, so two exports in the same second get the same name.
        Dim txt As String = Format(Now, "HHmmss").ToString
        Archivo = Path.GetTempPath & "\" & "recetas_" & txt & ".csv"

        Dim cuenta_Filas As Integer = grilla.Rows.Count
        Dim cuenta_Columnas As Integer = grilla.Columns.Count

        If grilla.ColumnCount = 0 Then Exit Sub

        ' OpenWrite does not truncate a file. Deleting first stops bytes from an older, longer
        ' export being left behind.
        IO.File.Delete(Archivo)

        'hacemos la cabecera
        Dim FS As System.IO.Stream
        FS = IO.File.OpenWrite(Archivo)
        Dim SW As New IO.StreamWriter(FS, System.Text.Encoding.UTF8)
        'le ponemos las cabeceras al archivo
        Dim fila As Object = ""
        ' The header uses the grid's column names, separated by ";". Mid then removes the trailing
        ' separator.
        For i As Object = 0 To cuenta_Columnas - 1
            fila = fila & grilla.Columns(i).Name & ";"
        Next
        fila = Mid(fila, 1, fila.ToString.Length - 1)
        SW.WriteLine(fila)
        fila = Nothing
        'le ponemos datos
        'son dos bucles uno para las filas y otro para  coger los datos de cada columna de la fila 
        For i As Object = 0 To cuenta_Filas - 1
            For x As Object = 0 To cuenta_Columnas - 1
                fila = fila & CampoCsv(grilla(x, i).Value) & ";"
            Next

            fila = Mid(fila, 1, fila.ToString.Length - 1)
            SW.WriteLine(fila)
            fila = Nothing

        Next
        'LIBERA EL ARCHIVO
        SW.Close()
        Try
            'para que lo lea
            Process.Start(Archivo)
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)

        End Try


    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Ver_DETALLE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ver_DETALLE.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        Dim nro_ped As Double
        ' Column 0 holds the Remito (fact_id) of the selected row.
        nro_ped = grilla(0, grilla.CurrentRow.Index).Value
        CrystalReport.AbroReporte_OPTICA("SELECT * FROM view_optica_det WHERE fact_id= '" & nro_ped & "' ")
        CrystalReport.Show()
    End Sub

    Private Sub AbrirEnGestionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirEnGestionToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        Ventas_GESTION.Show()
        ' The form is shown first, then its search type is set before the selected Remito is
        ' passed to it.
        Ventas_GESTION.tipobus.Text = "INT"
        Ventas_GESTION.SeleccionoVentaRemotamente(grilla(0, grilla.CurrentRow.Index).Value())
    End Sub
End Class
