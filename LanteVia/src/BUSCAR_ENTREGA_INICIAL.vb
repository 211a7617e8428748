' Shows the web orders whose state is 'Inicial' so the user can pick one. On load, EjecutoConsulta
' adds the Condiciones filter to its query, fills a DataTable over ODBC and binds it to the grid.
' Double-clicking a row or using the menu item stores that row's first column, the order number,
' and closes the form. A caller then reads the choice through RetornoRemito. Exportar writes the
' grid to a semicolon-separated CSV file in the temp folder and opens it.
Imports System.IO
Public Class BUSCAR_ENTREGA_INICIAL
    Dim bindingSource1 As New BindingSource
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter
    Public vClieID As Double
    ''' <summary>
    ''' Starts at "0", so RetornoRemito yields "0" when the form is closed with Escape or Salir
    ''' before any row is picked.
    ''' </summary>
    Dim vRemito As String = "0"
    Private Sub BUSCAR_REMITO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call EjecutoConsulta()

    End Sub
    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)
        ' The widths follow the query's five columns in order (PedidoNro, Fecha, Operador, Estado,
        ' Host), so changing the SELECT list means changing these indexes too.
        grilla.Columns(0).Width = 60
        grilla.Columns(1).Width = 120
        grilla.Columns(2).Width = 150
        grilla.Columns(3).Width = 120
        grilla.Columns(4).Width = 120

    End Sub
    Private Sub EjecutoConsulta()
        Try
            ' Detail rows are grouped per order, so each order is shown once with its latest
            ' detail date.
            Dim consulta As String = "SELECT p.ped_id as PedidoNro, max(pd.fecha) as Fecha, operador as Operador, estado as Estado,host as Host FROM pedidos_web_det pd INNER JOIN pedidos_web p ON p.ped_id = pd.ped_id  " + Condiciones() + " group by p.ped_id, operador, estado, host order by max(pd.fecha) desc"
            Dim dAdapter As New Odbc.OdbcDataAdapter(consulta, class_ConexionODBC.CONN_STRING)
            Dim dTable As New DataTable
            dAdapter.Fill(dTable)
            grilla.DataSource = dTable
            TamanioColumnas()
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" + vbNewLine + ex.Message)
        End Try
    End Sub
    Private Function Condiciones() As String
        ' This text is inserted between the join and the group by, so it has to begin with WHERE
        ' and keep its spaces.
        Condiciones = " WHERE  estado = 'Inicial'  "
    End Function
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Call Exportar()
    End Sub
    Private Sub Exportar()
        Dim path_files As String
        Dim columnN As Integer, rowN As Object
        Dim sb, n As Object
        Dim rowCount As Integer = grilla.Rows.Count
        columnN = grilla.Columns.Count
        ' The name uses only the time of day, so two exports in the same second share a file. For
        ' example, 14:05:09 gives export_140509.csv, and the File.Delete call clears the earlier
        ' file.
        Dim hora_file As String = Format(Now(), "HHmmss").ToString
        path_files = Path.GetTempPath & "\export_" & hora_file & ".csv"
        ' When the grid is empty, the method returns before any file is created.
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        File.Delete(path_files)
        Dim ruta As Stream = System.IO.File.OpenWrite(path_files)
        Dim OutputWrite As New StreamWriter(ruta, System.Text.Encoding.UTF8)
        sb = ""
        For n = 0 To (columnN - 1)
            sb = sb & grilla.Columns.Item(n).Name & ";"
        Next
        ' Mid removes the trailing separator, so "A;B;" becomes "A;B".
        sb = Mid(sb, 1, sb.ToString.Length - 1)
        OutputWrite.WriteLine(sb)
        'for each lines in the datagrid
        sb = Nothing
        For rowN = 0 To (rowCount - 1)
            'for each columns
            For n = 0 To (columnN - 1)
                ' Each cell value goes through CampoCsv before it is joined. Concatenating onto
                ' Nothing gives a string in VB, which is why the Nothing reset works.
                sb = sb & CampoCsv(grilla.Item(n, rowN).Value) & ";"

            Next n

            sb = Mid(sb, 1, sb.ToString.Length - 1)
            OutputWrite.WriteLine(sb)
            sb = Nothing
        Next rowN

        ' Closing the writer flushes it before the file is handed to the shell.
        OutputWrite.Close()
        Try
            System.Diagnostics.Process.Start(path_files)
        Catch e As Exception
            MsgBox(e.Message, MsgBoxStyle.Critical, e.Source)
        End Try

    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub AgregarRemitoACompactacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarRemitoACompactacionToolStripMenuItem.Click
        If grilla.CurrentRow IsNot Nothing Then
            vRemito = grilla.Item(0, grilla.CurrentRow.Index).Value
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' An empty grid always gives "0", even if a value was stored earlier.
    ''' </summary>
    Public Function RetornoRemito() As String
        If grilla.Rows.Count = 0 Then
            vRemito = "0"
        End If
        Return vRemito
    End Function

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        ' If CurrentRow is Nothing, the assignment fails silently, the form still closes, and
        ' vRemito keeps its previous value.
        On Error Resume Next
        vRemito = grilla.Item(0, grilla.CurrentRow.Index).Value
        Me.Close()
    End Sub
End Class
