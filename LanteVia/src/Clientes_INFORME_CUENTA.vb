' A form that lists one customer's sales over a date range and can export, print or open them.
' Loading fills the customer combo. The query button builds a WHERE clause from the combo and the
' two date pickers, fills a DataTable over ODBC and binds it to the grid. Export, detail printing
' and the sale actions return at once while the grid is empty. The printed reports rebuild their
' SQL from the current controls, not from the grid, so changing the pickers after a query changes
' what is printed.
Imports System.Data.Odbc
Imports System.Convert
Imports System.Math
Imports System.IO
Public Class Clientes_INFORME_CUENTA
    Dim bindingSource1 As BindingSource = New BindingSource
    Dim AdaptadorDeDatos As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter
    Dim vtitulo As String = "DETALLE DE CUENTAS CORRIENTES POR CLIENTE"
    Dim rep_titulo As String = ""

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        lClieID.Text = ""

        LIBRERIAS.LlenoCombo_CLIENTES_SELECCIONE(cclie)

    End Sub
    Private Sub TamanioColumnas()
        grilla.Font = New System.Drawing.Font("Arial ", 9, FontStyle.Regular)

        ' Columns are addressed by position, so this needs the seven-column SELECT in
        ' EjecutoConsulta and must run after the DataSource is set, when binding has created them;
        ' index 6 is Total.
        grilla.Columns(0).Width = 80
        grilla.Columns(1).Width = 160
        grilla.Columns(2).Width = 160
        grilla.Columns(3).Width = 60
        grilla.Columns(4).Width = 190
        grilla.Columns(5).Width = 190
        grilla.Columns(6).Width = 80


        grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


    End Sub
    Private Sub EjecutoConsulta()

        Try

            If cclie.Text = "Seleccione" Then
                MsgBox("Seleccione un Cliente", MsgBoxStyle.Critical, mod_declaraciones.vsistema_nombre)
                Exit Sub
            End If


            ' The column order here fixes the indices used by TamanioColumnas and by the handlers
            ' that read column 0 as the sale number.
            Dim sql As String = "SELECT Numero as RemitoNro, Fecha, FormaPago, Items, Cliente,clie_cuit as Cuit, Total FROM view_ventas " + Condiciones()
            Dim da As New Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            Dim dt As New DataTable()

            da.Fill(dt)
            grilla.DataSource = dt
            TamanioColumnas()
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString

        Catch ex As Exception
            ' If the fill fails, DataSource is never reassigned, so the grid keeps the previous
            ' results.
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try

    End Sub

    Private Function Condiciones() As String
        rep_titulo = ""

        Dim vResultado As String = ""

        vResultado = " WHERE 1= 1 and fact_estado <> 'Eliminado' AND ent_id = '" & mod_declaraciones.vclass_login.ent_id & "' "

        If LCase(cclie.Text) <> LCase("Todos") Then
            vResultado = vResultado & " AND clie_id = '" & cclie.SelectedValue & "' "
        End If

        vResultado = vResultado & " and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "


        Return vResultado

    End Function
    ''' <summary>
    ''' Unlike Condiciones, this uses cliente_id and always adds the customer filter, with no state
    ''' or entity clause.
    ''' </summary>
    Private Function Condiciones_CTA_CTE() As String
        Dim vResultado As String = ""
        vResultado = " WHERE 1= 1 "
        vResultado = vResultado & " AND cliente_id = '" & cclie.SelectedValue & "' "
        vResultado = vResultado & " and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "


        Return vResultado

    End Function
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Call EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes the grid as semicolon-separated UTF-8: a header of column names, then one line per
    ''' row with each value passed through CampoCsv. It then opens the file with the program
    ''' associated with .csv.
    ''' </summary>
    Private Sub Exportar()
        Dim gFila As Integer = grilla.Rows.Count
        Dim gCol As Integer = grilla.Columns.Count
        Dim linea As Object
        Dim i As Object
        Dim j As Object
        Dim h_actual As String
        Dim cadena As String
        ' At 14:05:09 the file is detalle_cta_140509.csv, so two exports in the same second share
        ' one name.
        h_actual = Format(Now, "HHmmss").ToString

        cadena = System.IO.Path.GetTempPath & "\detalle_cta_" & h_actual & ".csv"

        If grilla.Rows.Count = 0 Then Exit Sub
        ' File.OpenWrite does not truncate an existing file, so deleting it first stops a shorter
        ' export from keeping old bytes at its end.
        File.Delete(cadena)
        Dim s As Stream = File.OpenWrite(cadena)
        Dim sw As New StreamWriter(s, System.Text.Encoding.UTF8)
        linea = ""
        For j = 0 To gCol - 1
            linea = linea & grilla.Columns.Item(j).Name & ";"
        Next

        ' Mid drops the trailing separator, so "A;B;" becomes "A;B".
        linea = Mid(linea, 1, linea.ToString.Length - 1)
        sw.WriteLine(linea)
        linea = Nothing
        For i = 0 To gFila - 1
            For j = 0 To gCol - 1
                linea = linea & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next
            linea = Mid(linea, 1, linea.ToString.Length - 1)
            sw.WriteLine(linea)
            linea = Nothing
        Next
        sw.Close()
        'Pongo a correr la planilla de calculo
        Try
            Process.Start(cadena)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        ' The detail report uses the same filter as the grid, and Condiciones_CTA_CTE is passed
        ' along for the account data.
        Dim vConsultaSQL As String = "SELECT * FROM view_ventas_detalle  " & Condiciones()
        CrystalReport.AbroReporte_CLIENTE_DETALLE_DE_CUENTA(vConsultaSQL, "DETALLE DE CUENTA DE " & cclie.Text, Condiciones_CTA_CTE)
        CrystalReport.Show()
    End Sub

    Private Sub VerGestionDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerGestionDeVentaToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        Ventas_GESTION.Show()
        Ventas_GESTION.tipobus.Text = "INT"
        ' Column 0 (RemitoNro) holds view_ventas.Numero, the sale's own number, which the "INT" search finds.
        Ventas_GESTION.SeleccionoVentaRemotamente(grilla.Item(0, grilla.CurrentRow.Index).Value)

    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only a chosen customer is required, not grid rows. The WHERE clause ignores the dates, which
    ''' feed only the two balance columns and the period label. saldoInicial sums from 1990-01-01 to
    ''' the start of fecha1, and saldoFecha sums to the end of fecha2.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim condicion As String = ""

        If cclie.Text = "Seleccione" Then
            MsgBox("Seleccione un Cliente")
            Exit Sub
        End If
        condicion = " WHERE clie_id = '" & cclie.SelectedValue & "' "

        Dim rep_fecha As String = " del " & Format(fecha1.Value, "dd/MM/yyyy").ToString & " al " & Format(fecha2.Value, "dd/MM/yyyy").ToString

        Dim vConsultaSQL As String = "SELECT view_cliente_cta_cte.clie_nombres, view_cliente_cta_cte.clie_direccion, view_cliente_cta_cte.clie_telefono, CAST(view_cliente_cta_cte.operacion AS CHAR) as operacion, view_cliente_cta_cte.monto, view_cliente_cta_cte.fecha, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, conf_com.com_cuit, view_cliente_cta_cte.SaldoClie, view_cliente_cta_cte.fact_tipo, view_cliente_cta_cte.fiscal_num, view_cliente_cta_cte.obs, view_cliente_cta_cte.remito_nro, view_cliente_cta_cte.recibo_nro, detalle , " & _
            "f_cliente_saldo_fechas(clie_id,'1990-01-01 00:00:00','" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "') as saldoFecha , " & _
            "f_cliente_saldo_fechas(clie_id,'1990-01-01 00:00:00','" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "') as saldoInicial, " & _
            "'" & rep_fecha & "' as periodo, clie_id     FROM   view_cliente_cta_cte view_cliente_cta_cte INNER JOIN conf_com conf_com ON view_cliente_cta_cte.ent_id=conf_com.ent_id " & condicion & _
 "       ORDER BY view_cliente_cta_cte.clie_nombres "
        CrystalReport.Impresion_CLIENTE_RESUMEN_CUENTA_CORRIENTE(vConsultaSQL)
        CrystalReport.Show()

    End Sub

    Private Sub ImprimirPedidoXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirPedidoXToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        Dim vConsultaSQL As String = "SELECT * FROM view_ventas_detalle  WHERE   numero= " & grilla.Item(0, grilla.CurrentRow.Index).Value & " "
        ' Column 0 of the selected row supplies the sale number to the remito printout.
        Call Configuracion_IMPRESION.ImpresionREMITO_v2(grilla.Item(0, grilla.CurrentRow.Index).Value, "Imp", "", inicioCentral.imp_rem_pre)

    End Sub

    Private Sub cclie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cclie.SelectedIndexChanged
        ' Fires whenever the combo selection changes, so the label tracks the current
        ' SelectedValue.
        lClieID.Text = "Cliente #" & cclie.SelectedValue.ToString
    End Sub
End Class
