' Builds a report of delivered product quantities grouped by carrier over a date range, and shows
' it in a grid. The query runs when the user clicks menuNuevo: EjecutoConsulta takes its WHERE
' clause from Condiciones, which reads the carrier combo and the two date pickers. It fills the
' grid over ODBC, and TamanioColumnas then sizes the five columns by position. Exportar writes
' whatever the grid holds to a semicolon-separated CSV in the temp folder and opens it.
Imports System.Data.Odbc
Public Class INFORME_TRANSPORTISTAS_ENTREGAS
    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case ""
            Case "SELVIVO" : Me.PictureBox1.Image = My.Resources.Resources.logo_rentero
            Case "VALVITO" : Me.PictureBox1.Image = My.Resources.Resources.logo_renvavik5
            Case "GESTION" : Me.PictureBox1.Image = My.Resources.Resources.logo_gestion
            Case "LANRERIX" : Me.PictureBox1.Image = My.Resources.Resources.logo_lanrerix2
            Case "DALRITOR" : Me.PictureBox1.Image = My.Resources.Resources.logo_dalritor_300x100
            Case Else : Me.PictureBox1.Image = My.Resources.Resources.logo_mini_scc
        End Select

        ltitulo.Text = vtitulo
        Me.Text = vtitulo

        ' Loads the carrier list into the combo, then blanks its text so the first query is not
        ' tied to a carrier.
        Call LIBRERIAS.LlenoCombo_TRANSPORTISTA(cTransport)
        cTransport.Text = ""

        ' The format string gives day 01 of the current month at midnight. The text is parsed back
        ' into the picker under the current culture, so the range starts at the first of the month
        ' by default.
        fecha1.Value = (Format(Now, "01/MM/yyyy 00:00:00"))

        lAyuda.Text = "Informe de Entregas segun Transportista " & vbCrLf & vbCrLf & _
               " - Emite un listado de venta de productos detallado agrupado por transportista segun una fecha." & vbCrLf & _
               " - En caso de que el transportista este vacio, buscara ventas sin asignar transportista" & vbCrLf & _
               " - Ingrese un rango de fecha y seleccione transportista / vacio y presione el boton requerir."

    End Sub

    Private Sub EjecutoConsulta()

        Try

            ' Rows are grouped by product and carrier. max(fecha) gives the latest sale date in
            ' the range and sum(prod_cant) the total quantity. The order of the five selected
            ' columns must match the indexes used in TamanioColumnas.
            Dim consulta As String = "SELECT  max(fecha) as Fecha ,  prod_id as Codigo, max(prod_desc) as Producto, sum(prod_cant) as Cant, clie_transport as Transportista  FROM view_ventas_detalle  " & Condiciones() & "  group by prod_id, clie_transport "


            Dim adaptador = New OdbcDataAdapter(consulta, class_ConexionODBC.CONN_STRING)
            Dim data = New DataTable
            adaptador.Fill(data)
            grilla.DataSource = (data)

            ' Runs only after binding, because the grid's columns exist only once the DataTable is
            ' set as its source.
            TamanioColumnas()

            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Used by the Load handler as both the heading label and the window caption.
    ''' </summary>
    Private vtitulo As String = "INFORME DE ENTREGAS POR TRANSPORTISTA"

    Private rep_titulo As String = ""

    Private Function Condiciones() As String

        rep_titulo = ""

        ' The constant "1= 1" lets every later condition begin with AND. The clause drops deleted
        ' invoices and quotes, and keeps only rows of the logged-in user's ent_id.
        Dim _where As String = " WHERE 1= 1 and fact_estado <> 'Eliminado'  AND fact_tipo<>'PRESUPUESTO' and ent_id = " & vclass_login.ent_id & " "

        ' The carrier filter is always applied. A blank combo compares clie_transport to empty
        ' text, which the help text uses to list sales with no carrier. Single quotes are doubled
        ' so a name with an apostrophe stays inside the SQL literal.
        _where = _where & " AND clie_transport = '" & Replace(cTransport.Text, "'", "''") & "' "

        ' Both bounds are inclusive and cover whole days, from 00:00:00 on the first date to
        ' 23:59:59 on the second.
        _where = _where & " and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "

        Return _where
    End Function

    Private Sub TamanioColumnas()

        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)

        ' Widths are set by position, so adding or reordering columns in the SELECT shifts them
        ' onto the wrong fields.
        grilla.Columns(0).Width = 150           'Fecha
        grilla.Columns(1).Width = 140            'Codigo
        grilla.Columns(2).Width = 340            'Producto
        grilla.Columns(3).Width = 80            'Cantidad
        grilla.Columns(4).Width = 170            'Transportista

    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Call EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Call Exportar()
    End Sub

    Private Sub Exportar()
        Dim TempFileName As String
        Dim i, j As Object
        Dim line As Object
        Dim filas As Integer = grilla.Rows.Count
        Dim colum As Integer = grilla.Columns.Count
        ' The file name uses only hours, minutes and seconds, so two exports in the same second
        ' share one file.
        Dim nombre As String = Format(Now, "HHmmss").ToString

        TempFileName = System.IO.Path.GetTempPath & "\Transport_" & nombre & ".csv"

        ' An empty grid exits before any file is created.
        If grilla.Rows.Count = 0 Then Exit Sub

        'Escribe el documento csv
        System.IO.File.Delete(TempFileName)

        Dim myOStream As System.IO.Stream
        ' OpenWrite does not truncate an existing file, so the Delete just above keeps a shorter
        ' export from leaving old bytes at the end.
        myOStream = System.IO.File.OpenWrite(TempFileName)
        Dim myFile As New System.IO.StreamWriter(myOStream, System.Text.Encoding.UTF8)
        'para recorrer el datagrid y guardar su valor
        line = ""

        For j = 0 To colum - 1
            line = line & grilla.Columns(j).Name & ";"     'En la primera linea coloca las cabeceras
        Next

        ' Removes the trailing semicolon added after the last header.
        line = Mid(line, 1, line.ToString.Length - 1)
        myFile.WriteLine(line)
        line = Nothing
        For i = 0 To filas - 1
            For j = 0 To colum - 1
                line = line & CampoCsv(grilla(j, i).Value) & ";"
            Next
            ' Same trimming for each data row, so every line has exactly one separator fewer than
            ' it has columns.
            line = Mid(line, 1, line.ToString.Length - 1)
            myFile.WriteLine(line)
            line = Nothing
        Next

        myFile.Close()
        Try
            ' Opens the CSV with whatever program the system associates with .csv.
            Process.Start(TempFileName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub
    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim sSQLx = "SELECT * FROM view_ventas " & Condiciones()

        Call CrystalReport.AbroReporte_INFORME_VENTAS(sSQLx, rep_titulo)
        CrystalReport.Show()

    End Sub

    Private Sub VerGestionDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Exits on an empty grid, because CurrentRow would have no row to read.
        If grilla.Rows.Count = 0 Then Exit Sub
        Ventas_GESTION.Show()
        Ventas_GESTION.tipobus.Text = "INT"

        Call Ventas_GESTION.SeleccionoVentaRemotamente(CDbl(grilla(0, grilla.CurrentRow.Index).Value))
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub ImprimirPedidoXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If grilla.Rows.Count = 0 Then Exit Sub
        Dim vfact_id = CDbl(grilla(0, grilla.CurrentRow.Index).Value)

        Call Configuracion_IMPRESION.ImpresionREMITO_v2(vfact_id, "Imp", "", "")

    End Sub

    Private Sub DescargarPresupuestoPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If grilla.Rows.Count = 0 Then Exit Sub
        Dim vfact_id = CDbl(grilla(0, grilla.CurrentRow.Index).Value)
        Dim v_cliedesc = CStr(grilla(9, grilla.CurrentRow.Index).Value)
        Dim miRutaDeArchivo As String = ""

        miRutaDeArchivo = RutaDeArhivo("PDF", vfact_id, v_cliedesc)

        ' An empty path means the user cancelled the save dialog, so nothing is printed.
        If miRutaDeArchivo = "" Then Exit Sub

        Call Configuracion_IMPRESION.ImpresionREMITO_v2(vfact_id, "PDF", v_cliedesc, miRutaDeArchivo)


    End Sub

    ' esta subrutina muestra al operador un cuadro de dialogo
    ' y delvuelve la ruta que el haya seleccionado para guardar, si el opera decide 
    ' cancelar, entonces el valor que devuelve es una cadena vacia

    Private Function RutaDeArhivo(ByVal unTipo As String, ByVal unID As Double, ByVal unClieDesc As String) As String

        Dim Mytrae As New Windows.Forms.SaveFileDialog

        Mytrae.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Mytrae.Title = "Guardar Archivo " & unTipo
        Mytrae.CheckFileExists = False
        Mytrae.CheckPathExists = True

        ' If the user types a name without an extension, the dialog adds this one.
        Mytrae.DefaultExt = unTipo
        ' Suggests a default name of the client description, an underscore and the id, for example
        ' a client "ACME" and id 15 give "ACME_15".
        Mytrae.FileName = unClieDesc & "_" & unID

        Mytrae.Filter = "Archivos de (*." & unTipo & ")|*." & unTipo & ""
        Mytrae.FilterIndex = 2
        ' Restores the process's current directory after the dialog closes, so browsing folders
        ' does not change later relative paths.
        Mytrae.RestoreDirectory = True

        If Mytrae.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return Mytrae.FileName
        Else
            Return ""
        End If


    End Function

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
