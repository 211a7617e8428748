' Loads the line items of the sale identified by vVenta_id from view_ventas_detalle over ODBC into
' the grid, then sizes, aligns and hides its columns. TamanioColumnas addresses columns only by
' position, so it must run after binding and depends on the SELECT's field order.
Imports System.Data.Odbc
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ZedGraph
Imports System.Drawing.Printing
Imports System.Net.Mail


Partial Public Class Ventas_GESTION
    Inherits System.Windows.Forms.Form

    Private Sub BuscoDetalleProductos()
        Try
            ' The constant 0 occupies position 5 so later fields keep their indexes; PTotal is
            ' quantity times unit price, e.g. 3 × 10 = 30.
            Dim sql As String = "SELECT prod_id as Codigo, prod_desc as Descripcion, prod_cant as Cant, prod_preciou as PUnitario, (prod_cant*prod_preciou) as PTotal, 0, prod_preciou_sin_iva,prod_precos, prod_att_id, descuento as Descu, cant_ponderada_unit as CantPond FROM view_ventas_detalle WHERE numero = ? "
            Dim da As New OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            ' ODBC matches the ? marker by position, so the parameter name is ignored.
            da.SelectCommand.Parameters.AddWithValue("@numero", CStr(vVenta_id))
            Dim dt As New DataTable
            da.Fill(dt)
            grilla.DataSource = dt
            TamanioColumnas()
        Catch ex As Exception
            ' On failure the grid keeps its earlier data and column setup is skipped.
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Indexes 0 to 10 match the eleven selected fields; a shorter result would throw.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla.Columns(0).Width = 90  'codigo
        grilla.Columns(1).Width = 300  'product desc
        grilla.Columns(2).Width = 50  'cantidad
        grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(3).Width = 80 'prod preciou
        grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(4).Width = 80 'prod total
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Hidden columns stay in the bound DataTable.
        grilla.Columns(5).Width = 5  'subTotal
        grilla.Columns(5).Visible = False
        grilla.Columns(6).Width = 5 'unitario sin iva .. lo uso para NC a veces
        grilla.Columns(6).Visible = False
        grilla.Columns(7).Width = 5 'precio de costo unitario del artículo
        grilla.Columns(7).Visible = False
        grilla.Columns(8).Visible = False 'atributo_id
        grilla.Columns(9).Width = 50
        grilla.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(10).Width = 50
        grilla.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(10).Visible = False
    End Sub


End Class
