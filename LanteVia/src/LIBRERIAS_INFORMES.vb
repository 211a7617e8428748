Imports System.Data.Odbc
Imports System.IO

''' <summary>
''' Rutinas comunes de los informes del menu Informes (VENTAS_LIST, Ventas_PRESUP, Ventas_RANKING_PRODUCTOS,
''' Ventas_GANANCIA_MARCAS, Ventas_LIST_CADUCIDAD, VENTAS_TARJETAS_LIST, Movimientos_ECONOMICOS,
''' Informe_Stock_MOV): la grilla se llena con una consulta de parametros ?, la misma consulta va con sus
''' valores escritos a las rutinas de CrystalReport (que la reciben como texto) y la grilla se exporta a CSV.
''' </summary>
Module LIBRERIAS_INFORMES

    ''' <summary>Llena la grilla con la consulta; cada ? toma el valor de la lista en su orden.</summary>
    Public Function LlenoGrilla(ByVal grilla As DataGridView, ByVal sql As String, ByVal valores As List(Of Object)) As DataTable
        Dim da As New OdbcDataAdapter(sql, CONN_STRING)
        For Each v As Object In valores
            da.SelectCommand.Parameters.Add(New OdbcParameter("?", v))
        Next
        Dim dt As New DataTable
        da.Fill(dt)
        grilla.DataSource = dt
        ' Mono keeps the widths of the previous result when the grid is filled again.
        grilla.AutoResizeColumns()
        Return dt
    End Function

    ''' <summary>
    ''' La consulta con cada ? reemplazado por su valor escrito en SQL: fechas 'yyyy-MM-dd HH:mm:ss', numeros
    ''' tal cual y textos entre comillas con las comillas y barras duplicadas.
    ''' </summary>
    Public Function ConsultaLiteral(ByVal sql As String, ByVal valores As List(Of Object)) As String
        Dim partes() As String = sql.Split("?"c)
        Dim res As String = partes(0)
        For i As Integer = 1 To partes.Length - 1
            Dim v As Object = valores(i - 1)
            If TypeOf v Is Date Then
                res = res & "'" & Format(v, "yyyy-MM-dd HH:mm:ss") & "'"
            ElseIf TypeOf v Is String Then
                res = res & "'" & Replace(Replace(CStr(v), "\", "\\"), "'", "''") & "'"
            Else
                res = res & Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
            End If
            res = res & partes(i)
        Next
        Return res
    End Function

    ''' <summary>Suma de una columna de la tabla, redondeada a los decimales del sistema (0 sin filas).</summary>
    Public Function TotalColumna(ByVal dt As DataTable, ByVal columna As String) As Double
        Dim total As Object = dt.Compute("SUM(" & columna & ")", "")
        If IsDBNull(total) Then Return 0
        Return Math.Round(CDbl(total), inicioCentral.sys_cant_dec)
    End Function

    ''' <summary>
    ''' Escribe la grilla (encabezados y filas separados por ;) en un CSV de la carpeta temporal, con la hora en
    ''' el nombre, y lo abre con el programa asociado.
    ''' </summary>
    Public Sub ExportoGrilla(ByVal grilla As DataGridView, ByVal nombre As String)
        If grilla.Rows.Count = 0 Then Exit Sub
        Dim ruta As String = Path.Combine(Path.GetTempPath(), nombre & "_" & Format(Now, "HHmmss") & ".csv")
        Using sw As New StreamWriter(ruta, False, System.Text.Encoding.UTF8)
            sw.WriteLine(String.Join(";", grilla.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Name)))
            For Each fila As DataGridViewRow In grilla.Rows
                sw.WriteLine(String.Join(";", fila.Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value))))
            Next
        End Using
        Try
            Process.Start(ruta)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub
End Module
