' Shows the unpaid invoices of one client, chosen through the public vClieID, in a grid, and hands
' the row the user picks back to the caller. On load, EjecutoConsulta resets a server session
' variable, fills a DataTable through the shared ODBC connection with the filter from Condiciones,
' recomputes the running total and sizes the columns. A double-click or the menu item stores the
' first column of the current row in vRemito and closes the form. The Retorno functions then read
' that value or cells of the current row, and Exportar writes the grid to a CSV file.
Imports System.Data.Odbc
Imports System.Text
Imports System.IO

Public Class BUSCAR_REMITO

    Dim bindingSource1 As New BindingSource
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter
    Public vClieID As Double
    ''' <summary>
    ''' Holds "0" until a row is chosen, so a caller gets "0" when nothing was picked.
    ''' </summary>
    Dim vRemito As String = "0"

    Private Sub BUSCAR_REMITO_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Logs_LIST_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        EjecutoConsulta()
    End Sub

    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)
        ' Indexes 0 to 7 follow the eight columns of the SELECT; 4 to 7 are amounts, so they are
        ' right-aligned.
        grilla.Columns(0).Width = 60
        grilla.Columns(1).Width = 120
        grilla.Columns(2).Width = 150
        grilla.Columns(3).Width = 50
        grilla.Columns(4).Width = 80
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(5).Width = 80
        grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(6).Width = 80
        grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(7).Width = 80
        grilla.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub EjecutoConsulta()
        Try
            ' The SELECT below reads @acumulador on this same connection, so it must start at zero
            ' before each query.
            Using cmmd As New OdbcCommand("SET @acumulador = 0;", class_ConexionODBC.CONN)
                cmmd.ExecuteNonQuery()
            End Using

            ' Acumulado adds each row's Deuda to the running total in the displayed order, e.g.
            ' debts 100.5 and 50 give 100.5 then 150.5.
            Dim vSql As String = " SELECT f.fact_id as Factura, fact_fecha as Fecha,fact_fpago as TipoFactura ,fact_items as Items, fact_total as Importe , f_pagos_cliente(clie_id,f.fact_id) as Pago, (fact_total - f_pagos_cliente(clie_id,f.fact_id)) as Deuda, round(@acumulador:=@acumulador +  (fact_total - f_pagos_cliente(clie_id,f.fact_id)),2) as Acumulado" & _
            " FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id " & Condiciones() & " order by fecha desc"

            Using da As New OdbcDataAdapter(vSql, class_ConexionODBC.CONN)
                ' ODBC binds parameters by position, so this value fills the single ? in
                ' Condiciones whatever its name.
                da.SelectCommand.Parameters.Add(New OdbcParameter("@clie_id", CStr(vClieID)))
                Dim dt As New DataTable
                da.Fill(dt)
                Dim vAcum As Double = 0
                ' The total is summed again here in DataTable order and overwrites the server's
                ' Acumulado, so the grid's running total depends only on the rows as filled.
                For Each r As DataRow In dt.Rows
                    vAcum += CDbl(r("Deuda"))
                    r("Acumulado") = Math.Round(vAcum, 2)
                Next
                grilla.DataSource = dt
            End Using

            TamanioColumnas()

            lcant.Text = "Cantidad de Registros: " + grilla.RowCount.ToString
        Catch ex As System.Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Function Condiciones() As String
        Dim vSql As String
        ' Keeps only rows for this client that are not deleted, not of the three excluded types,
        ' and still owe more than zero.
        vSql = " WHERE  fact_estado <> 'Eliminado' AND clie_id = ? and fact_tipo not in ( 'PRESUPUESTO', 'NOTA DE CREDITO', 'FACTURADO') AND (fact_total - f_pagos_cliente(clie_id,f.fact_id)) >0 "
        Return vSql
    End Function

    Private Sub menuExportar_Click(sender As System.Object, e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        ' The time-of-day suffix gives each export its own file name within a day.
        Dim fName As String = System.IO.Path.GetTempPath & "\export_" & Format(Now(), "HHmmss").ToString & ".csv"
        Dim row, Col As Object
        Dim line As Object
        Dim intFilas As Integer
        Dim intColumnas As Integer

        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        intFilas = grilla.Rows.Count
        intColumnas = grilla.Columns.Count

        Dim fs As Stream
        Dim Escribir As StreamWriter
        ' OpenWrite does not truncate, so an existing file is removed first to avoid leftover
        ' bytes past the new content.
        File.Delete(fName)
        fs = File.OpenWrite(fName)
        Escribir = New StreamWriter(fs, System.Text.Encoding.UTF8)

        line = ""

        For Col = 0 To intColumnas - 1
            line = line & grilla.Columns.Item(Col).Name & ";"
        Next

        ' Drops the trailing ";" added after the last column.
        line = Mid(line, 1, line.ToString.Length - 1)
        Escribir.WriteLine(line)
        line = Nothing

        For row = 0 To intFilas - 1
            For Col = 0 To intColumnas - 1
                line = line & CampoCsv(grilla.Item(Col, row).Value) & ";"
            Next

            line = Mid(line, 1, line.ToString.Length - 1)
            Escribir.WriteLine(line)
            line = Nothing

        Next

        Escribir.Close()

        Try
            ' Opens the CSV with the program associated with that file type; a failure is only
            ' reported.
            Process.Start(fName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    Private Sub menuSalir_Click(sender As System.Object, e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub AgregarRemitoACompactacionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AgregarRemitoACompactacionToolStripMenuItem.Click
        ' With no current row, vRemito keeps its earlier value.
        If grilla.CurrentRow IsNot Nothing Then vRemito = grilla.Item(0, grilla.CurrentRow.Index).Value
        Me.Close()
    End Sub

    ''' <summary>
    ''' An empty grid forces "0" even if a value was stored before.
    ''' </summary>
    Public Function RetornoRemito() As String
        If grilla.Rows.Count = 0 Then
            vRemito = "0"
        End If
        Return vRemito
    End Function

    Public Function RetornoFechaRemito() As String
        Dim vFecha As String = ""
        If grilla.Rows.Count = 0 Then
            vFecha = ""
        Else
            ' Column 1 is Fecha; column 2 is TipoFactura and column 6 is Deuda in the two
            ' functions below.
            vFecha = grilla.Item(1, grilla.CurrentRow.Index).Value
        End If

        Return vFecha
    End Function

    Public Function RetornoTipo() As String
        Dim vTipo As String = ""
        If grilla.Rows.Count = 0 Then
            vTipo = ""
        Else
            vTipo = grilla.Item(2, grilla.CurrentRow.Index).Value
        End If

        Return vTipo
    End Function

    Public Function RetornoDeuda() As Double
        Dim vDeuda As Double = 0
        If grilla.Rows.Count = 0 Then
            vDeuda = 0
        Else
            vDeuda = grilla.Item(6, grilla.CurrentRow.Index).Value
        End If

        Return vDeuda
    End Function

    Private Sub grilla_DoubleClick(sender As Object, e As System.EventArgs) Handles grilla.DoubleClick
        ' If there is no current row, the assignment fails silently and the form still closes with
        ' vRemito unchanged.
        On Error Resume Next
        vRemito = grilla.Item(0, grilla.CurrentRow.Index).Value
        Me.Close()
    End Sub
End Class
