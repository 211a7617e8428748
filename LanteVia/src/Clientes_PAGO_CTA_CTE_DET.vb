' Lists a client's invoices that still have a balance, lets the user export them to a CSV file,
' and hands the chosen row back to the caller. The caller sets vClieID and vCliente before showing
' the form; Load runs the query, binds the result to grilla and sizes its columns. Choosing a row
' stores it in vRemito and closes the form, so the caller reads vRemito once the window is closed.
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO

Public Class Clientes_PAGO_CTA_CTE_DET
    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlDataAdapter()
    Public vCliente As String
    Public vClieID As Double
    ''' <summary>
    ''' The row chosen with "Seleccionar Remito" or a double click; Nothing when the window closes without one.
    ''' </summary>
    Public vRemito As DataRowView

    Private Sub FACTURA_COMPACTACION_DET_CLIE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes the form without setting vRemito.
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EjecutoConsulta()

        Label2.Text = vCliente


    End Sub
    ''' <summary>
    ''' The indexes follow the SELECT column order (Factura, Fecha, TipoFactura, Items, Importe,
    ''' Pago, Deuda), so reordering the query means changing these; the last three amount columns
    ''' are right-aligned.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Font = New System.Drawing.Font("Arial ", 9, FontStyle.Regular)
        grilla.Columns(0).Width = 60
        grilla.Columns(1).Width = 120
        grilla.Columns(2).Width = 150
        grilla.Columns(3).Width = 50

        grilla.Columns(4).Width = 70
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(5).Width = 70
        grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(6).Width = 70
        grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub
    Private Sub EjecutoConsulta()
        Try

            ' Deuda is Importe minus what f_pagos_cliente reports as paid; an invoice of 1000 with
            ' 400 paid shows Pago 400 and Deuda 600.
            Dim Sql As String = "SELECT f.fact_id as Factura, fact_fecha as Fecha,fact_fpago as TipoFactura ,fact_items as Items, fact_total as Importe , f_pagos_cliente(clie_id,f.fact_id) as Pago, (fact_total - f_pagos_cliente(clie_id,f.fact_id)) as Deuda FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id " + Condiciones() + " order by fecha desc"
            Dim ad As New Odbc.OdbcDataAdapter(Sql, class_ConexionODBC.CONN_STRING)
            ' ODBC binds parameters by position to the ? in Condiciones, so the name given here
            ' matches nothing and only the order counts.
            ad.SelectCommand.Parameters.AddWithValue("@clie_id", CStr(vClieID))
            Dim dt As New DataTable()
            ad.Fill(dt)

            ' Binding the DataTable makes each row's DataBoundItem a DataRowView, which is the
            ' type vRemito receives.
            grilla.DataSource = dt
            TamanioColumnas()

            lcant.Text = "Cantidad de Registros: " + grilla.RowCount.ToString

        Catch ex As Exception

            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
            Exit Sub
        End Try

    End Sub
    Private Function Condiciones() As String
        Dim cad As String
        ' The balance test repeats the Deuda expression because a WHERE clause cannot use a SELECT
        ' alias; with 1000 billed and 1000 paid the invoice drops out.
        cad = " WHERE  fact_estado <> 'Eliminado' AND clie_id = ? and fact_tipo not in ( 'PRESUPUESTO', 'NOTA DE CREDITO', 'FACTURADO') AND (fact_total - f_pagos_cliente(clie_id,f.fact_id)) >0 "
        Condiciones = cad
    End Function

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()

    End Sub

    Private Sub Exportar()
        Dim filas, columnas As Integer
        Dim i, j As Object
        Dim nombre As String
        Dim fs As IO.Stream
        Dim cad As Object
        filas = grilla.Rows.Count
        columnas = grilla.Columns.Count
        Dim sr As StreamWriter
        ' The file name carries the time to the second, so two exports in the same second reuse
        ' one name, which the Delete below clears first.
        Dim buscar As String = Format(Now(), "HHmmss").ToString
        nombre = IO.Path.GetTempPath & "\remclie_" & buscar & ".csv"
        If grilla.Rows.Count() = 0 Then Exit Sub


        File.Delete(nombre)

        fs = File.OpenWrite(nombre)
        sr = New StreamWriter(fs, Encoding.UTF8)
        cad = ""
        For j = 0 To columnas - 1 Step 1
            cad = cad & grilla.Columns.Item(j).Name & ";"
        Next j
        ' Mid drops the trailing separator added after the last column name.
        cad = Mid(cad, 1, cad.ToString.Length - 1)
        sr.WriteLine(cad)
        ' Resetting to Nothing lets each row start empty, since concatenating Nothing with &
        ' yields just the following text.
        cad = Nothing
        For i = 0 To filas - 1 Step 1
            For j = 0 To columnas - 1 Step 1
                cad = cad & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next j
            cad = Mid(cad, 1, cad.ToString.Length - 1)
            sr.WriteLine(cad)
            cad = Nothing
        Next i

        sr.Close()

        Try
            ' Opens the CSV with whatever program the system associates with the .csv extension.
            Process.Start(nombre)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, ex.Source)
        End Try
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub AgregarRemitoACompactacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarRemitoACompactacionToolStripMenuItem.Click, grilla.DoubleClick
        ' Guards against an empty grid, where CurrentRow would be Nothing.
        If grilla.Rows.Count = 0 Then Exit Sub
        vRemito = grilla.CurrentRow.DataBoundItem
        Me.Close()
    End Sub

End Class
