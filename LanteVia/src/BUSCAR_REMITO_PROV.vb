' Shows a supplier's purchases that still have unpaid balances and lets the user pick one. Load
' runs the query, binds the grid and sizes its columns. A double click or the menu item stores the
' chosen purchase ID and closes the form. The caller then reads the choice through the Retorno
' functions, so vClieID must be set before the form is shown. The grid can also be exported to a
' semicolon-separated file in the temp folder.
Imports System.IO
Imports System.Data.SqlClient
Public Class BUSCAR_REMITO_PROV
    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlDataAdapter
    ''' <summary>
    ''' This is the only query parameter. It is converted with CStr when the query is bound, so it
    ''' must hold the supplier ID before Load runs.
    ''' </summary>
    Public vClieID As Double
    ''' <summary>
    ''' "0" means no row was chosen. It changes only on a double click or the menu item.
    ''' </summary>
    Dim vRemito As String = "0"

    Private Sub BUSCAR_REMITO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Char 27 is Escape. Closing here leaves vRemito unchanged, so the caller gets "0" unless
        ' a row was picked before.
        If e.KeyChar = Chr(27) Then e.Handled = True : Me.Close()
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Columns are addressed by position, so this assumes the query's six columns in order:
    ''' CompraID, Fecha, TipoFactura, Importe, Pago, Deuda. It must run after DataSource is
    ''' assigned.
    ''' </summary>
    Private Sub TamanioColumnas()
        'Tamaño de los Columnas
        grilla.Font = New System.Drawing.Font("Arial ", 9, FontStyle.Regular)

        grilla.Columns(0).Width = 60
        grilla.Columns(1).Width = 120
        grilla.Columns(2).Width = 150
        grilla.Columns(3).Width = 70
        grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(4).Width = 70
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(5).Width = 70
        grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub
    Private Sub EjecutoConsulta()
        Try
            ' Deuda is the invoice amount minus the payments returned by f_pagos_proveedor. For
            ' example, Importe 1000 with Pago 400 gives Deuda 600. The function is evaluated
            ' separately in the select list and in the WHERE clause.
            Dim queryString As String = "SELECT compra_id as CompraID, compra_fecha as Fecha,fact_tipo as TipoFactura , compra_monto_fact as Importe , f_pagos_proveedor(prov_id,compra_id) as Pago, (compra_monto_fact - f_pagos_proveedor(prov_id,compra_id)) as Deuda FROM compras f    " & Condiciones() & " order by fecha desc"

            Dim Comando As New Odbc.OdbcDataAdapter(queryString, class_ConexionODBC.CONN_STRING)
            ' ODBC binds parameters by position, so this single value fills the one ? in
            ' Condiciones and the name is not matched.
            Comando.SelectCommand.Parameters.AddWithValue("prov_id", CStr(vClieID))
            Dim Tabla As New DataTable
            Comando.Fill(Tabla)
            Me.grilla.DataSource = Tabla
            TamanioColumnas()
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Function Condiciones() As String
        ' Excludes NCA and NCB types and any row whose balance is zero or negative, so fully paid
        ' purchases never appear.
        Condiciones = " WHERE    prov_id = ? and fact_tipo not in ( 'NCA', 'NCB') AND (compra_monto_fact - f_pagos_proveedor(prov_id,compra_id) >0 ) "
    End Function

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim iRows As Integer = grilla.Rows.Count
        Dim iCols As Integer = grilla.Columns.Count


        'Armo el Path donde el archivo sera guardado
        Dim hora As String = Format(Now, "HHmmss").ToString
        ' The name only changes each second. Two exports within the same second target the same
        ' path, which is why the file is deleted first.
        Dim sPath As String = System.IO.Path.GetTempPath & "\exportrem_" & hora & ".csv"

        'Si no hay registros no genera nada
        If grilla.Rows.Count = 0 Then Exit Sub


        'Borro el archivo si ya existe
        System.IO.File.Delete(sPath)

        'Abro el archivo para escribirlo
        Dim myStream As System.IO.Stream = System.IO.File.OpenWrite(sPath)

        'Creo el StreamWriter
        Dim osw As New System.IO.StreamWriter(myStream, System.Text.UTF8Encoding.UTF8)

        Dim sLineaParaEscribir As Object = ""

        For i As Object = 0 To iCols - 1
            sLineaParaEscribir = sLineaParaEscribir & grilla.Columns.Item(i).Name & ";"
        Next
        ' Mid drops the trailing semicolon. For example, "A;B;" becomes "A;B".
        sLineaParaEscribir = Mid(sLineaParaEscribir, 1, sLineaParaEscribir.ToString.Length - 1)
        osw.WriteLine(sLineaParaEscribir)
        sLineaParaEscribir = Nothing


        For w As Object = 0 To iRows - 1
            For i As Object = 0 To iCols - 1
                ' grilla.Item takes the column first and the row second.
                sLineaParaEscribir = sLineaParaEscribir & CampoCsv(grilla.Item(i, w).Value) & ";"
            Next
            sLineaParaEscribir = Mid(sLineaParaEscribir, 1, sLineaParaEscribir.ToString.Length - 1)
            osw.WriteLine(sLineaParaEscribir)
            sLineaParaEscribir = Nothing
        Next

        'Cierro el archivo
        osw.Close()

        Try
            'Muestro el archivo
            System.Diagnostics.Process.Start(sPath)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub
    Private Sub menuSalir_Click( _
            ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub AgregarRemitoACompactacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarRemitoACompactacionToolStripMenuItem.Click
        If grilla.CurrentRow IsNot Nothing Then vRemito = grilla(0, grilla.CurrentRow.Index).Value
        Me.Close()
    End Sub


    ''' <summary>
    ''' An empty grid forces "0", even if vRemito was set earlier.
    ''' </summary>
    Public Function RetornoRemito() As String
        If grilla.Rows.Count = 0 Then vRemito = "0"
        Return vRemito
    End Function
    Public Function RetornoFechaRemito() As String
        Dim vFechaRemito As String = ""
        ' Reads the grid's current row at call time, not the row stored in vRemito, so they match
        ' only while the current row is unchanged.
        If grilla.Rows.Count = 0 Then vFechaRemito = "" Else vFechaRemito = grilla(1, grilla.CurrentRow.Index).Value
        Return vFechaRemito
    End Function
    Public Function RetornoTipo() As String
        Dim vTipoRemito As String = ""
        If grilla.Rows.Count = 0 Then vTipoRemito = "" Else vTipoRemito = grilla(2, grilla.CurrentRow.Index).Value
        Return vTipoRemito
    End Function
    Public Function RetornoDeuda() As Double
        Dim vTipoRemito As Double = 0.0
        ' Column 5 is Deuda, the unpaid balance computed by the query.
        If grilla.Rows.Count = 0 Then vTipoRemito = 0.0 Else vTipoRemito = grilla(5, grilla.CurrentRow.Index).Value
        Return vTipoRemito
    End Function


    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        If grilla.CurrentRow Is Nothing Then Exit Sub
        vRemito = grilla(0, grilla.CurrentRow.Index).Value
        Me.Close()
    End Sub

End Class
