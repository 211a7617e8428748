' Lists payments joined with their employee records in a grid, filtered by concept, employee
' number and date range, and exports the grid to a CSV file. Load sets the default filters, and
' the menu click runs EjecutoConsulta. EjecutoConsulta takes its WHERE text from Condiciones,
' binds the matching parameters, then appends a footer row whose total comes from SumoColumna.
' Exportar writes whatever the grid holds, footer included, to a semicolon-separated file beside
' the executable and opens it.
Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Public Class RRHH_REPORTE
    Dim bindingSource1 As New BindingSource
    Private vtitulo As String = "RRHH INFORME DE PAGOS REALIZADOS"
    Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        cconcepto.Text = "TODOS"
        ' The pattern keeps a literal 01 as the day, so any day in a month yields that month's
        ' first day at midnight; CDate reads it back using the current culture's date order.
        fecha1.Value = CDate(Format(Now, "01/MM/yyyy 00:00:00"))
    End Sub
    Private Sub EjecutoConsulta()
        Try
            Dim sql As String = "SELECT leg_numero, leg_nomyap, fecha, concepto, monto FROM legajos_pagos l inner join legajos leg on leg.leg_id = l.leg_id " + Condiciones() + " order by fecha"
            Dim DataAdapter As OdbcDataAdapter = New OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            ' ODBC placeholders are positional, so the parameters must be added in the same order
            ' Condiciones appends them: concepto first, then leg_numero. The names passed here are
            ' ignored.
            If cconcepto.Text <> "TODOS" Then
                DataAdapter.SelectCommand.Parameters.AddWithValue("concepto", cconcepto.Text)
            End If
            If tleg.Text <> "" Then
                DataAdapter.SelectCommand.Parameters.AddWithValue("leg_numero", tleg.Text)
            End If
            Dim DataTable As DataTable = New DataTable()
            DataAdapter.Fill(DataTable)
            ' An empty row is added as a footer; SumoColumna skips its still-DBNull amount cell,
            ' so the total covers only fetched rows.
            Dim row As DataRow = DataTable.NewRow()
            DataTable.Rows.Add(row)
            grilla.DataSource = DataTable

            grilla.Item(3, grilla.RowCount - 1).Value = "TOTAL"
            grilla.Item(4, grilla.RowCount - 1).Value = SumoColumna(4)

            TamanioColumnas()

            ' Subtracts the footer row so the count reflects data rows only.
            lcant.Text = "Cantidad de Registros: " & (grilla.RowCount - 1).ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" + Chr(13) + Chr(10) + ex.Message)
        End Try
    End Sub
    Private Function Condiciones() As String
        ' The always-true clause lets every later condition start with "and" without tracking
        ' which one comes first.
        Dim sql As String = " WHERE 1= 1 "
        If cconcepto.Text <> "TODOS" Then
            sql = sql + " and concepto = ? "
        End If
        If tleg.Text <> "" Then
            sql = sql + " and leg_numero = ? "
        End If

        ' Dates are inlined as text; the end bound uses 23:59:59 so payments anywhere on the last
        ' selected day are included.
        sql = sql + " and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "' " & _
                " and fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        Return sql
    End Function

    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 80
        grilla.Columns(1).Width = 180
        grilla.Columns(2).Width = 130
        grilla.Columns(3).Width = 200
        grilla.Columns(4).Width = 100
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim columna, rowingreso As Object
        Dim cantFilas As Integer = grilla.Rows.Count
        Dim cantColum As Integer = grilla.Columns.Count
        Dim unaLinea As Object
        Dim fic As String
        fic = Application.StartupPath & "\RRHH_Informe.csv"

        If grilla.ColumnCount = 0 Then
            Exit Sub
        End If
        Dim archi As Stream = Nothing
        Try
            ' Deleting first means OpenWrite starts from an empty file, so no bytes from a longer
            ' earlier export are left at the end.
            File.Delete(fic)
            archi = File.OpenWrite(fic)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
            Exit Sub
        End Try

        Dim strwriter As New StreamWriter(archi, Encoding.UTF8)

        ' Escribe los encabezados de la tabla 
        unaLinea = ""
        For columna = 0 To cantColum - 1
            ' Headers use each column's Name, not its header text.
            unaLinea = unaLinea & grilla.Columns.Item(columna).Name & ";"
        Next
        ' Mid drops the trailing semicolon left by the loop.
        unaLinea = Mid(unaLinea, 1, unaLinea.ToString.Length - 1)
        strwriter.WriteLine(unaLinea)
        unaLinea = Nothing

        ' Escribe las filas de la tabla 
        For rowingreso = 0 To cantFilas - 1

            For columna = 0 To cantColum - 1
                unaLinea = unaLinea & CampoCsv(grilla.Item(columna, rowingreso).Value) & ";"
            Next

            unaLinea = Mid(unaLinea, 1, unaLinea.ToString.Length - 1)
            strwriter.WriteLine(unaLinea)
            unaLinea = Nothing
        Next
        strwriter.Close()
        'Muestra en pantalla la tabla 
        Try
            ' Opens the file with whatever application the system associates with .csv.
            System.Diagnostics.Process.Start(fic)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the path picked in a save dialog filtered to the given extension, or an empty string
    ''' if the user cancels.
    ''' </summary>
    Private Function RutaDeArhivo(ByVal unTipo As String, ByVal unNombreArch As String) As String
        Dim opf As New SaveFileDialog
        Dim Resultado As String

        opf.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        opf.Title = "Guardar Archivo " & unTipo
        opf.CheckFileExists = False
        opf.CheckPathExists = True
        opf.DefaultExt = unTipo
        opf.FileName = unNombreArch
        opf.Filter = "Archivos de (*." & unTipo & ")|*." & unTipo & ""
        opf.FilterIndex = 2
        opf.RestoreDirectory = True

        If opf.ShowDialog = Windows.Forms.DialogResult.OK Then
            Resultado = opf.FileName
        Else
            Resultado = ""
        End If

        Return Resultado

    End Function
    ''' <summary>
    ''' Adds up one column across all grid rows, skipping DBNull cells; Val reads each value's
    ''' leading numeric text. For 1200.5 and 300.25 with sys_cant_dec 2, the result is 1500.75.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        Dim CeldaActual As Integer
        Dim contador, subtotal As Double
        Dim Fila As DataGridViewRow

        ' An empty grid returns 0 before CurrentCell is read.
        If grilla.RowCount = 0 Then
            Return subtotal
        End If
        CeldaActual = grilla.CurrentCell.ColumnIndex ' Guardo columna actual
        For Each Fila In grilla.Rows
            If Not IsDBNull(Fila.Cells(unaCol).Value) Then
                ' Sumo si la celda tiene un valor válido.
                contador += Val(Fila.Cells(unaCol).Value)
            End If
        Next Fila
        Return Math.Round(contador, inicioCentral.sys_cant_dec)
    End Function

End Class
