' Shows a client's open sale documents, meaning those whose total still exceeds what the client
' has paid, so that the caller can pick one. The caller sets vClieID before the form loads,
' because Load runs the ODBC query once and fills the grid. Double-clicking a row or using the add
' menu item stores the row's id in vRemito and closes the form. After closing, the caller reads
' the choice through the Retorno functions, which read the grid's current row. The grid can also
' be exported to a CSV file in the temp folder, which is then opened.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.Odbc


Public Class BUSCAR_REMITO_O_FACTURA_VINCULANTE

    Private bindingSource1 As New BindingSource
    Private AdaptadorDeDatos As New SqlDataAdapter

    ''' <summary>
    ''' Client whose documents are listed; it is concatenated into the WHERE clause, so it must be
    ''' set before the form is shown.
    ''' </summary>
    Public vClieID As Double
    ''' <summary>
    ''' Stays "0" when the form is closed with Escape or Salir without choosing a row, so callers
    ''' can tell that no choice was made.
    ''' </summary>
    Dim vRemito As String = "0"

    Private Sub BUSCAR_REMITO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If

    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        EjecutoConsulta()

    End Sub

    ''' <summary>
    ''' The column indexes follow the column order of the SELECT in EjecutoConsulta: 0 Remito, 1
    ''' Factura, 2 Fecha, 3 TipoFactura, 4 Items, 5 Importe, 6 Pago, 7 Deuda, 8 fiscal_numero.
    ''' Reordering that query shifts every width and every Retorno index.
    ''' </summary>
    Private Sub TamanioColumnas()

        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla.Columns(0).Width = 60 'remito
        grilla.Columns(1).Width = 120
        grilla.Columns(1).Visible = False
        grilla.Columns(2).Width = 120 'Fecha
        grilla.Columns(3).Width = 150 'tipofactura
        grilla.Columns(4).Width = 50 'cantidad
        grilla.Columns(5).Width = 70 'total
        grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(6).Width = 70 'pagado
        grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(7).Width = 70 'DEUDA 
        grilla.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(8).Visible = False 'fiscal numero

    End Sub


    Private Sub EjecutoConsulta()

        Dim Adaptador As OdbcDataAdapter
        Dim consulta As String
        Dim Tabla As DataTable

        Try
            ' Deuda is total minus payments, for example 1000 - 400 = 600. The newest documents
            ' come first.
            consulta = "SELECT f.fact_id as Remito, concat(fact_tipo,' ',fiscal_numero) as Factura, fact_fecha as Fecha,fact_fpago as TipoFactura ,fact_items as Items, fact_total as Importe , f_pagos_cliente(clie_id,f.fact_id) as Pago, (fact_total - f_pagos_cliente(clie_id,f.fact_id)) as Deuda,fiscal_numero  FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id " & Condiciones() & " order by fecha desc"

            Adaptador = New OdbcDataAdapter(consulta, class_ConexionODBC.CONN_STRING)
            Tabla = New DataTable()
            Adaptador.Fill(Tabla)
            grilla.DataSource = Tabla

            TamanioColumnas()

            ' The count is taken from the grid after binding, so it reflects the rows actually
            ' shown.
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try


    End Sub

    Private Function Condiciones() As String
        Dim Retorno As String = ""

        ' The balance filter repeats the Deuda expression, so a fully paid document (1000 - 1000 =
        ' 0) is left out. Estimates, credit notes, invoiced documents and deleted rows are
        ' excluded too.
        Retorno = " WHERE  fact_estado <> 'Eliminado' AND clie_id = '" & vClieID & "' and fact_tipo not in ( 'PRESUPUESTO', 'NOTA DE CREDITO', 'FACTURADO') AND (fact_total - f_pagos_cliente(clie_id,f.fact_id)) >0 "

        Return Retorno
    End Function

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()

        Dim csv_file As String
        Dim i As Integer
        Dim j As Integer
        Dim Filas As Integer
        Dim Columnas As Integer
        Dim archivoRecibo As String
        Dim rutaArchivo As Stream
        Dim escritor As StreamWriter
        Dim iniName As String

        Filas = grilla.Rows.Count
        Columnas = grilla.Columns.Count

        ' The file name uses only the time of day, for example 14:05:09 gives export_140509.csv.
        iniName = Format(Now(), "HHmmss").ToString

        csv_file = System.IO.Path.GetTempPath & "\" & "export_" & iniName & ".csv"

        ' An empty grid exits before any file is created or opened.
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        ' The old file is removed first because File.OpenWrite does not truncate, so a shorter new
        ' export would otherwise keep bytes from an earlier file with the same name.
        File.Delete(csv_file)


        rutaArchivo = File.OpenWrite(csv_file)
        escritor = New StreamWriter(rutaArchivo, System.Text.Encoding.UTF8)

        ' Grabo los encabezados

        archivoRecibo = ""

        For i = 0 To Columnas - 1

            archivoRecibo = archivoRecibo & grilla.Columns(i).Name & ";"

        Next

        ' Drops the trailing separator, so "Remito;Factura;" (15 characters) keeps its first 14.
        archivoRecibo = Mid(archivoRecibo, 1, (archivoRecibo.ToString.Length - 1))

        escritor.WriteLine(archivoRecibo)

        archivoRecibo = Nothing

        ' Grabo las lineas

        For i = 0 To Filas - 1

            For j = 0 To Columnas - 1

                ' Cells are read column by column within each row and passed through CampoCsv
                ' before being joined with ";".
                archivoRecibo = archivoRecibo & CampoCsv(grilla.Item(j, i).Value) & ";"

            Next j

            archivoRecibo = Mid(archivoRecibo, 1, (archivoRecibo.ToString.Length - 1))
            escritor.WriteLine(archivoRecibo)
            archivoRecibo = Nothing

        Next


        escritor.Close()

        Try
            ' Opens the file with the program the system associates with .csv files.
            System.Diagnostics.Process.Start(csv_file)

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, ex.Source)
        End Try

    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Close()

    End Sub

    Private Sub AgregarRemitoACompactacionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AgregarRemitoACompactacionToolStripMenuItem.Click

        If grilla.CurrentRow IsNot Nothing Then
            ' Column 0 holds fact_id, the value returned by RetornoRemito.
            vRemito = CStr(grilla.Item(0, grilla.CurrentRow.Index).Value)
        End If
        Close()

    End Sub

    Public Function RetornoRemito() As String

        If grilla.Rows.Count = 0 Then
            vRemito = "0"
        End If

        'si quiere retornar Remito
        RetornoRemito = vRemito

    End Function

    Public Function RetornoFactura() As String

        RetornoFactura = "0"

        ' With rows present, the function returns column 8, the fiscal number, of the current row
        ' only when it is not empty. Otherwise it returns "0".
        If grilla.Rows.Count = "0" Then

            RetornoFactura = "0"

        ElseIf grilla.Item(8, grilla.CurrentRow.Index).Value <> "" Then

            RetornoFactura = CStr(grilla.Item(8, grilla.CurrentRow.Index).Value)

        End If

    End Function

    ''' <summary>
    ''' Like RetornoTipo and RetornoDeuda, this reads the current row directly, so it reflects the
    ''' highlighted row even when no choice was confirmed.
    ''' </summary>
    Public Function RetornoFechaRemito() As String

        Dim vFechaRemito As String = ""

        If grilla.Rows.Count = 0 Then
            vFechaRemito = ""
        Else
            vFechaRemito = CStr(grilla.Item(2, grilla.CurrentRow.Index).Value)
        End If

        RetornoFechaRemito = vFechaRemito

    End Function
    Public Function RetornoTipo() As String

        Dim vTipo As String = ""

        If grilla.Rows.Count = 0 Then
            vTipo = ""
        Else
            vTipo = CStr(grilla.Item(3, grilla.CurrentRow.Index).Value)
        End If

        RetornoTipo = vTipo

    End Function
    Public Function RetornoDeuda() As Double

        Dim vImporte As Double = 0

        If grilla.Rows.Count = 0 Then
            vImporte = 0
        Else
            ' Column 7 is Deuda, the outstanding balance computed in the query.
            vImporte = CDbl(grilla.Item(7, grilla.CurrentRow.Index).Value)
        End If

        RetornoDeuda = vImporte

    End Function

    Private Sub grilla_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        On Error Resume Next

        vRemito = grilla.Item(0, grilla.CurrentRow.Index).Value.ToString
        Me.Close()


    End Sub

End Class
