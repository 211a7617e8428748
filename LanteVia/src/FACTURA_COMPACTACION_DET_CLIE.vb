' Shows, for one customer, the sales rows that pass the compaction filter, and acts on the
' selected row. The caller must set vCliente and vClieID before the form loads, because Load
' builds the query from vClieID and shows vCliente in a label. On load, EjecutoConsulta joins the
' SELECT with the WHERE text from Condiciones, fills a DataTable through ODBC, binds it to the
' grid and then sizes the columns. The menu can export the grid to a CSV file, open the selected
' sale in Ventas_GESTION, or hand its number to FACTURA_COMPACTACION.
Imports System.Data.Odbc
Imports LanteVia.class_ConexionODBC
Imports System.IO
Imports System.Data.SqlClient

Public Class FACTURA_COMPACTACION_DET_CLIE

    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlDataAdapter

    Public vCliente As String
    ''' <summary>
    ''' Bound to the single ? placeholder in Condiciones.
    ''' </summary>
    Public vClieID As Double

    Private Sub FACTURA_COMPACTACION_DET_CLIE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape closes the form, and Handled stops the key from being processed further.
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EjecutoConsulta()
        Me.Label2.Text = vCliente
    End Sub

    ''' <summary>
    ''' Widths are set by index, so they follow the six columns of the SELECT in order; column 5 is
    ''' Total and is right-aligned. This runs after binding, since the columns exist only once the
    ''' grid has a data source.
    ''' </summary>
    Private Sub TamanioColumnas()

        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla.Columns(0).Width = 60
        grilla.Columns(1).Width = 120
        grilla.Columns(2).Width = 150
        grilla.Columns(3).Width = 150
        grilla.Columns(4).Width = 55
        grilla.Columns(5).Width = 75
        grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub

    Private Sub EjecutoConsulta()
        Try


            Dim sqlconsulta As String

            sqlconsulta = "SELECT Numero, fact_tipo as Tipo,Fecha, FormaPago, Items, Total FROM view_ventas " & Condiciones()

            Dim da As New OdbcDataAdapter(sqlconsulta, CONN_STRING)
            ' ODBC matches placeholders by position, not by name, so this value fills the one ? in
            ' the WHERE clause. It is sent as text, so a vClieID of 15 goes as "15".
            da.SelectCommand.Parameters.AddWithValue("clie_id", CStr(vClieID))
            Dim dtRes As New DataTable

            da.Fill(dtRes)
            Me.grilla.DataSource = dtRes

            TamanioColumnas()

            Me.lcant.Text = "Cantidad de Registros: " & Me.grilla.RowCount.ToString

        Catch ex As Exception

            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)

        End Try

    End Sub

    Private Function Condiciones() As String

        Dim sql As String

        ' Keeps only rows in state 'Inicial', with devol_stock 'NO' and a type outside the listed
        ' five.
        sql = " WHERE  fact_estado <> 'Eliminado' AND clie_id = ? and fact_tipo not in ('FACTURA A', 'FACTURA B', 'PRESUPUESTO', 'NOTA DE CREDITO', 'FACTURADO') and devol_stock='NO' AND fact_estado = 'Inicial' "

        Return sql

    End Function

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()

    End Sub

    ''' <summary>
    ''' Writes a semicolon-separated UTF-8 file to the temp folder, named by the time of day. For
    ''' example, 14:05:09 gives export_140509.csv. The first line holds the column names and each
    ''' later line holds one grid row.
    ''' </summary>
    Private Sub Exportar()

        Dim mystr As String
        Dim i As Object
        Dim iRows As Integer = Me.grilla.Rows.Count
        Dim iCols As Integer = Me.grilla.Columns.Count
        Dim j As Object
        Dim linea As Object
        Dim currentTime As String = Format(Now(), "HHmmss").ToString

        mystr = System.IO.Path.GetTempPath & "\export_" & currentTime & ".csv"
        If grilla.Rows.Count = 0 Then Exit Sub

        ' OpenWrite does not truncate an existing file, so deleting one made in the same second
        ' keeps its old bytes out of the end of the new file.
        File.Delete(mystr)

        Dim fs As Stream = File.OpenWrite(mystr)
        Dim sw As New StreamWriter(fs, System.Text.Encoding.UTF8)

        linea = ""

        For i = 0 To iCols - 1
            linea = linea & Me.grilla.Columns.Item(i).Name & ";"
        Next

        ' Mid keeps every character but the last, dropping the trailing separator.
        linea = Mid(linea, 1, linea.ToString.Length - 1)
        sw.WriteLine(linea)

        linea = Nothing

        For j = 0 To iRows - 1
            For i = 0 To iCols - 1
                linea = linea & CampoCsv(grilla.Item(i, j).Value) & ";"
            Next
            linea = Mid(linea, 1, linea.ToString.Length - 1)

            sw.WriteLine(linea)

            linea = Nothing
        Next

        sw.Close()

        Try

            ' Opens the file with the program the shell associates with .csv.
            Process.Start(mystr)


        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)

        End Try

    End Sub

    Private Sub VerGestionDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerGestionDeVentaToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then Exit Sub

        ' Column 0 is Numero, so the selected sale's number is what gets searched.
        Ventas_GESTION.Show()

        Ventas_GESTION.tipobus.Text = "Remito"
        Ventas_GESTION.SeleccionoVentaRemotamente(grilla.Item(0, Me.grilla.CurrentRow.Index).Value)

    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()

    End Sub

    Private Sub AgregarRemitoACompactacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarRemitoACompactacionToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then Exit Sub

        ' Passes the Numero of the current row.
        FACTURA_COMPACTACION.AgregoRemito(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value)

    End Sub
End Class
