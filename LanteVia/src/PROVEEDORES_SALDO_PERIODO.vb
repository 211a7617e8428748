' Lists the logged-in entity's suppliers with each one's balance between two dates, computed in
' the database by f_prov_saldo_fechas, and appends a TOTAL row. Loading the form fills the
' supplier combo, and menuNuevo runs the query into the grid. Export and the movement report both
' read from the grid, so they only have data after a query has filled it. Export writes the grid
' to a semicolon-separated CSV. The report shows one supplier's account movements for the same
' date range.
Option Explicit On
Imports System.Data.Odbc
Imports System.Data
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System
Imports System.Data.SqlClient

Public Class PROVEEDORES_SALDO_PERIODO
    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlDataAdapter()
    Dim vtitulo As String = "SALDO DE PROVEEDORES POR PERIODO"
    Dim rep_titulo As String = ""

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        LlenoCombo_PROVEEDORES(cprov)
        cprov.Items.Add("Todos")
        cprov.Text = "Todos"

    End Sub


    Private Sub EjecutoConsulta()
        Dim Adaptador As OdbcDataAdapter
        Dim DtTable As DataTable
        Dim DtRow As DataRow
        Dim sqlTxt, obs As String
        Try
            obs = ""

            sqlTxt = "select prov_id as Cod, prov_razsoc as RazonSocial, " & _
                " prov_cativa as CatIVA, prov_cuit as Cuit, " & _
                " f_prov_saldo_fechas(prov_id, '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "', '" & _
                Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "') as Saldo from proveedores" & Condiciones()

            'Establezco la propiedades del adaptador
            Adaptador = New OdbcDataAdapter(sqlTxt, (class_ConexionODBC.CONN_STRING))
            ' ODBC placeholders are positional, so the "@prov_razsoc" name plays no part; the
            ' value fills the "?" that Condiciones appends under the same case-insensitive test,
            ' and both tests must change together.
            If LCase(cprov.Text) <> LCase("Todos") Then Adaptador.SelectCommand.Parameters.AddWithValue("@prov_razsoc", cprov.Text)
            'Creamos la tabla
            DtTable = New DataTable

            DtRow = DtTable.NewRow

            Adaptador.Fill(DtTable)


            DtTable.Rows.Add(DtRow)
            grilla.DataSource = DtTable

            grilla.Item(1, grilla.RowCount - 1).Value = "TOTAL"
            grilla.Item(0, grilla.RowCount - 1).Value = "0"
            ' Column 4 is Saldo. The TOTAL row's own Saldo is still DBNull here, so SumoColumna
            ' skips it. For example, balances 100.5 and -20 give 80.5.
            grilla.Item(4, grilla.RowCount - 1).Value = SumoColumna(4)

            ' Widths are set only after binding, because the columns exist only once DataSource is
            ' assigned.
            TamanioColumnas()
            ' The TOTAL row is not counted.
            lcant.Text = "Cantidad de Registros: " & (grilla.RowCount - 1).ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub


    Private Function Condiciones() As String
        ' "1= 1" lets each extra filter start with AND, whether or not one is added.
        Dim CS As String = " WHERE 1= 1 AND ent_id = " & vclass_login.ent_id & " "

        If LCase(cprov.Text) <> LCase("Todos") Then CS &= " AND prov_razsoc = ? "

        Condiciones = CS
    End Function

    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla.Columns(0).Width = 60
        grilla.Columns(1).Width = 250
        grilla.Columns(2).Width = 120
        grilla.Columns(3).Width = 80
        grilla.Columns(4).Width = 120
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuNuevo.Click

        EjecutoConsulta()

    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        '//////////////////////////////Creacion del archivo CSV /////////////////////////////////////////////////
        Dim Fila As Object
        Dim Columna As Object
        Dim filas As Integer = grilla.Rows.Count
        Dim columnas As Integer = grilla.Columns.Count
        Dim tempo As String
        Dim Stream As Stream
        Dim Datos As StreamWriter
        Dim texto As Object
        Dim fechaax As String = Format(Now, "HHmmss").ToString
        ' The time stamp keeps exports apart. An export at 14:05:09 writes
        ' historico_saldos_prov140509.csv in the temp folder.
        tempo = System.IO.Path.GetTempPath & "\historico_saldos_prov" & fechaax & ".csv"
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        ' OpenWrite does not truncate an existing file, so a leftover file from an export in the
        ' same second could otherwise keep stale trailing bytes.
        Call File.Delete(tempo) 'Borra archivo si existe
        '/////////////////////////////Creo archivo y grabo los datos en él/////////////////////////////////
        Stream = File.OpenWrite(tempo)  'Crea el archivo con Stream
        Datos = New StreamWriter(Stream, System.Text.Encoding.UTF8)  ' crea el escritor de archivo
        '/////////////////////////////Agrega Comlumnas/////////////////////////////////////////////////////
        texto = ""
        For Columna = 0 To columnas - 1
            texto = texto & grilla.Columns(Columna).Name & ";"  'Lee en un nombre de columna
        Next
        ' Mid drops the trailing ";" left by the loop; the same trim runs for every data row.
        texto = Mid(texto, 1, texto.ToString.Length - 1)
        Datos.WriteLine((texto))
        ' Resetting to Nothing makes the next row start from an empty string, since concatenating
        ' Nothing yields the following text.
        texto = Nothing
        '//////////////////////////////////Agrega Datos de la DataGridView/////////////////////////////////
        For Fila = 0 To filas - 1

            For Columna = 0 To columnas - 1
                texto = texto & CampoCsv(grilla.Item(Columna, Fila).Value) & ";"
            Next
            texto = Mid(texto, 1, texto.ToString.Length - 1)
            Datos.WriteLine((texto))
            texto = Nothing
        Next
        Datos.Close()
        '//////////////////////////////////Abre con Excel//////////////////////////////////////////////////
        Try
            ' Opening the path hands the CSV to whatever program is associated with .csv files.
            Process.Start(tempo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub ImprimirPedidoXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirPedidoXToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' prov_id comes from column 0 of the selected row. On the TOTAL row that value is "0", and
        ' the dates match the balance query.
        Dim sql As String = "SELECT operacion, monto, fecha " & _
                            "FROM view_cta_cte_prov " & _
                            "WHERE prov_id = '" & grilla.Item(0, grilla.CurrentRow.Index).Value & _
                            "' AND fecha between '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & _
                            "' AND '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "'  "
        'Llamo a la hoja de reportes CrystalReport
        CrystalReport.AbroReporte_PROVEEDOR_MOVIMIENTO_CTA(sql)
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Close()
    End Sub

    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        ' suma los ingresos de la columna
        Dim i As Integer
        Dim tot As Double
        ' With no rows, the function returns the Double default of 0.
        If grilla.RowCount = 0 Then
            Exit Function
        End If
        i = grilla.CurrentCell.ColumnIndex
        For Each F As DataGridViewRow In grilla.Rows
            If Not IsDBNull(F.Cells(unaCol).Value) Then
                ' Val reads the leading numeric part of the cell text, so a cell that does not
                ' start with a number adds 0.
                tot += Val(F.Cells(unaCol).Value)
            End If
        Next
        ' The total is rounded to the number of decimals configured in inicioCentral.sys_cant_dec.
        Return Math.Round(tot, inicioCentral.sys_cant_dec)
    End Function

End Class
