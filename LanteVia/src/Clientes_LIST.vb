Imports System.IO
Imports System.Text
Imports System.Data.SqlClient

Public Class Clientes_LIST
    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlDataAdapter()

    ''' <summary>
    ''' Shown both in the title label and in the window caption when the form loads.
    ''' </summary>
    Dim vtitulo As String = "INFORME DE CLIENTES CON CUENTA CORREINTE"

    ''' <summary>
    ''' Each apostrophe typed is swapped for an acute accent, so typed text never carries a single
    ''' quote into the SQL text built below. Escape (character 27) is marked handled and closes the
    ''' form.
    ''' </summary>
    Private Sub Clientes_LIST_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If

        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()

        End If
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ltitulo.Text = vtitulo
        Me.Text = vtitulo

        LIBRERIAS.LlenoCombo_LOCALIDADES(cloc)
        cloc.Text = "TODOS"

        LIBRERIAS.LlenoCombo_Categoria_IVA(civa)
        civa.Items.Add("TODOS")
        civa.Text = "TODOS"


        LIBRERIAS.LlenoCombo_Vendedores_NomYApellido(cven)
        cven.Items.Add("TODOS")
        cven.Text = "TODOS"

        LIBRERIAS.LlenoCombo_Listas_Precios(clis)
        clis.Items.Add("TODOS")
        clis.Text = "TODOS"


        chab.Text = "TODOS"

       
        Dim vnombrelogoempresa As String = ""


        Select Case vnombrelogoempresa
            Case "SELVIVO"
                PictureBox2.Image = My.Resources.Resources.logo_rentero
            Case "VALVITO"
                PictureBox2.Image = My.Resources.Resources.logo_renvavik5
            Case "GESTION"
                PictureBox2.Image = My.Resources.Resources.logo_gestion
            Case "LANRERIX"
                PictureBox2.Image = My.Resources.Resources.logo_lanrerix2
            Case "DALRITOR"
                PictureBox2.Image = My.Resources.Resources.logo_dalritor_300x100
            Case Else
                PictureBox2.Image = My.Resources.Resources.logo_mini_scc
        End Select

    End Sub



    ''' <summary>
    ''' Runs the grid query through ODBC with the current filters. The inner join to
    ''' cuenta_corriente keeps only clients with at least one account movement. No cuenta_corriente
    ''' column is selected, so DISTINCT folds the one-row-per-movement result back to one row per
    ''' client. On any error a message box is shown and the grid keeps whatever it showed before.
    ''' </summary>
    Private Sub EjecutoConsulta()
        Try
            Dim sSql As String
            sSql = "SELECT distinct clie_id as Nro, clie_nombres as Cliente, concat(clie_direccion,' - ',localidad) as Direccion, clie_telefono as Telefono, clie_mail as Mail, vendedor as Vendedor, clie_lista_precio as LPrecio, saldoclie as Saldo, DiasUltPay as DiasUltPago FROM view_clientes_dias v INNER JOIN cuenta_corriente cc ON v.clie_id=cc.cliente_id " + Condiciones()

            Dim AdaptadorDeDatos As New Odbc.OdbcDataAdapter(sSql, class_ConexionODBC.CONN_STRING)
            Dim t1 As New DataTable
            AdaptadorDeDatos.Fill(t1)
            grilla.DataSource = t1

            ' Column widths are set by index, so this must run after the new DataSource has
            ' created the columns.
            TamanioColumnas()

            lcant.Text = "Cantidad de Registros: " + grilla.RowCount.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" + vbNewLine + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Escapes text for a single-quoted SQL literal by doubling backslashes and single quotes:
    ''' O'Brien\A becomes O''Brien\\A.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Builds the WHERE clause shared by the grid query and the balance report. "WHERE 1= 1" lets
    ''' every filter be appended uniformly as an AND.
    ''' </summary>
    Private Function Condiciones() As String
        Dim vcond_cliente_ent_id As String = ""
        ' When clients are not shared, rows are limited to the logged-in entity. The v. prefix
        ' resolves the column against the view alias, because the grid query also joins
        ' cuenta_corriente.
        If inicioCentral.vClientesPublicos = "NO" Then
            vcond_cliente_ent_id = " AND v.ent_id =  '" + vclass_login.ent_id + "' "
        End If

        Dim sSql As String = " WHERE 1= 1 " + vcond_cliente_ent_id
        If cloc.Text <> "TODOS" Then
            sSql = sSql + " and localidad = '" + TextoSQL(cloc.Text) + "' "
        End If

        If civa.Text <> "TODOS" Then
            sSql = sSql + " and clie_iva = '" + TextoSQL(civa.Text) + "' "
        End If

        If cven.Text <> "TODOS" Then
            sSql = sSql + " and vendedor = '" + TextoSQL(cven.Text) + "' "
        End If

        If clis.Text <> "TODOS" Then
            sSql = sSql + " and clie_lista_precio = '" + TextoSQL(clis.Text) + "' "
        End If
        ' The name filter is always added as a substring match on the text box, after escaping.
        sSql = sSql + " AND clie_nombres like '%" + TextoSQL(tape.Text) + "%' "


        ' Account status filters on clie_hab_cta. Any value other than the three listed adds
        ' nothing.
        Select Case chab.Text
            Case "TODOS"
                sSql = sSql + " "
            Case "BLOQUEADAS"
                sSql = sSql + " AND (clie_hab_cta = 'NO') "
            Case "NO BLOQUEADAS"
                sSql = sSql + " AND (clie_hab_cta = 'SI') "
        End Select

        ' With the debtors box checked, only clients with a negative balance remain.
        If cdeu.Checked = True Then
            sSql = sSql + " AND (saldoclie <0) "
        End If

        ' Only added when the box holds a number. For example, 30 gives DiasUltPay >= '30',
        ' keeping clients whose last payment is at least that many days old.
        If IsNumeric(tcanDiasUltPago.Text) Then
            sSql = sSql + " and DiasUltPay >= '" + tcanDiasUltPago.Text + "' "
        End If

        Return sSql
    End Function


    ''' <summary>
    ''' Same filters as Condiciones, but with no entity condition and no days-since-payment
    ''' condition, and blocked status read from clie_habilitado. Its callers append the entity
    ''' restriction themselves.
    ''' </summary>
    Private Function Condiciones2() As String
 
        Dim sSql As String = " WHERE 1= 1 "
        If cloc.Text <> "TODOS" Then
            sSql = sSql + " and localidad = '" + TextoSQL(cloc.Text) + "' "
        End If

        If civa.Text <> "TODOS" Then
            sSql = sSql + " and clie_iva = '" + TextoSQL(civa.Text) + "' "
        End If

        If cven.Text <> "TODOS" Then
            sSql = sSql + " and vendedor = '" + TextoSQL(cven.Text) + "' "
        End If

        If clis.Text <> "TODOS" Then
            sSql = sSql + " and clie_lista_precio = '" + TextoSQL(clis.Text) + "' "
        End If
        sSql = sSql + " AND clie_nombres like '%" + TextoSQL(tape.Text) + "%' "


        Select Case chab.Text
            Case "TODOS"
                sSql = sSql + " "
            Case "BLOQUEADAS"
                sSql = sSql + " AND (clie_habilitado = 'NO') "
            Case "NO BLOQUEADAS"
                sSql = sSql + " AND (clie_habilitado = 'SI') "
        End Select

        If cdeu.Checked = True Then
            sSql = sSql + " AND (saldoclie <0) "
        End If

        Return sSql
    End Function

    ''' <summary>
    ''' Identical to Condiciones except that ent_id is unqualified. Its caller aliases the view as
    ''' view_clientes, so the v. prefix would not resolve there.
    ''' </summary>
    Private Function Condiciones3() As String 'tubo que hacer otra funcion de condiciones debido a un conflicto de nombres de campos
        Dim vcond_cliente_ent_id As String = ""
        If inicioCentral.vClientesPublicos = "NO" Then
            vcond_cliente_ent_id = " AND ent_id =  '" + vclass_login.ent_id + "' "
        End If

        Dim sSql As String = " WHERE 1= 1 " + vcond_cliente_ent_id
        If cloc.Text <> "TODOS" Then
            sSql = sSql + " and localidad = '" + TextoSQL(cloc.Text) + "' "
        End If

        If civa.Text <> "TODOS" Then
            sSql = sSql + " and clie_iva = '" + TextoSQL(civa.Text) + "' "
        End If

        If cven.Text <> "TODOS" Then
            sSql = sSql + " and vendedor = '" + TextoSQL(cven.Text) + "' "
        End If

        If clis.Text <> "TODOS" Then
            sSql = sSql + " and clie_lista_precio = '" + TextoSQL(clis.Text) + "' "
        End If
        sSql = sSql + " AND clie_nombres like '%" + TextoSQL(tape.Text) + "%' "


        Select Case chab.Text
            Case "TODOS"
                sSql = sSql + " "
            Case "BLOQUEADAS"
                sSql = sSql + " AND (clie_hab_cta = 'NO') "
            Case "NO BLOQUEADAS"
                sSql = sSql + " AND (clie_hab_cta = 'SI') "
        End Select

        If cdeu.Checked = True Then
            sSql = sSql + " AND (saldoclie <0) "
        End If

        If IsNumeric(tcanDiasUltPago.Text) Then
            sSql = sSql + " and DiasUltPay >= '" + tcanDiasUltPago.Text + "' "
        End If

        Return sSql
    End Function

    ''' <summary>
    ''' Assumes the nine columns of the grid query, in select order. Columns 7 and 8 (balance and
    ''' days since last payment) are right-aligned as numbers.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Font = New System.Drawing.Font("Arial ", 8, FontStyle.Regular)
        grilla.Columns(0).Width = 35
        grilla.Columns(1).Width = 170
        grilla.Columns(2).Width = 260
        grilla.Columns(3).Width = 100
        grilla.Columns(4).Width = 150
        grilla.Columns(5).Width = 100
        grilla.Columns(6).Width = 50
        grilla.Columns(7).Width = 70
        grilla.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(8).Width = 70
        grilla.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes the grid to a semicolon-separated UTF-8 file in the temp folder, then opens it with
    ''' the program the system associates with .csv.
    ''' </summary>
    Private Sub Exportar()
        '***************cargo los datos del listado en una matriz
        Dim Fila, Columna, lData As Object
        Dim FilaMax, ColumnaMax As Integer

        FilaMax = grilla.Rows.Count - 1
        ColumnaMax = grilla.Columns.Count - 1

        '***************generar nombre dinamico
        Dim sfecha As String
        Dim savePath As String
        ' The name only carries hours, minutes and seconds. An export at the same time of day on
        ' another day reuses the name, and the delete below replaces that file.
        sfecha = Format(Now(), "HHmmss").ToString
        savePath = Path.GetTempPath & "\clientes_" & sfecha & ".csv"

        '*********************control de vacio
        Dim lDataRow As Object
        ' An empty grid ends the export before any file is created.
        If (grilla.Rows.Count = 0) Then
            Exit Sub
        End If

        '*************************Creacion del Archivo
        File.Delete(savePath)
        Dim Str As Stream = File.OpenWrite(savePath)
        Dim sw As New StreamWriter(Str, Encoding.UTF8)
        lDataRow = ""
        For Columna = 0 To ColumnaMax
            ' The header uses the grid column names, which come from the query aliases such as Nro
            ' and Cliente.
            lDataRow = lDataRow & grilla.Columns.Item(Columna).Name & ";"
        Next
        ' Drops the trailing separator left by the loop: "Nro;Cliente;" becomes "Nro;Cliente".
        lDataRow = Mid(lDataRow, 1, lDataRow.ToString.Length - 1)
        sw.WriteLine(lDataRow)
        lDataRow = Nothing

        For Fila = 0 To FilaMax
            For Columna = 0 To ColumnaMax
                ' Each cell goes through CampoCsv before being joined with semicolons, and the row
                ' is trimmed the same way as the header.
                lDataRow = lDataRow & CampoCsv(grilla.Item(Columna, Fila).Value) & ";"
            Next
            lDataRow = Mid(lDataRow, 1, lDataRow.ToString.Length - 1)
            sw.WriteLine(lDataRow)
            lDataRow = Nothing
        Next
        '*************************Cierro el archivo
        sw.Close()

        ' A failure to launch the viewer is only reported. The file is already written and closed.
        Try
            System.Diagnostics.Process.Start(savePath)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Ignores double clicks on an empty grid and opens the selected client otherwise.
    ''' </summary>
    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        If grilla.RowCount > 0 Then
            AbroCliente()
        End If
    End Sub

    ''' <summary>
    ''' Opens a new client form each time and loads it with the Nro value (column 0) of the current
    ''' row, converted to Double.
    ''' </summary>
    Private Sub AbroCliente()
        Dim rnew As New Clientes_ABM
        rnew.Show()
        rnew.RecuperoDatosCLIENTE(CDbl(grilla(0, grilla.CurrentRow.Index).Value))
        rnew.Focus()
    End Sub
    Private Sub AbrirDatosDelClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirDatosDelClienteToolStripMenuItem.Click
        If (grilla.RowCount = 0) Then
            Exit Sub
        End If
        AbroCliente()
    End Sub

    ''' <summary>
    ''' Opens the account-statement report for the client in the current row.
    ''' </summary>
    Private Sub VerEstadoDeCuentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerEstadoDeCuentaToolStripMenuItem.Click
        If (grilla.Rows.Count = 0) Then
            Exit Sub
        End If
        CrystalReport.Impresion_CLIENTE_ESTADO_DE_CTA_CTE(CDbl(grilla(0, grilla.CurrentRow.Index).Value))
        CrystalReport.Show()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      
    End Sub

    ''' <summary>
    ''' Sends the balance report the same filters as the grid, with the alias v that Condiciones
    ''' expects. It queries the view alone, without the cuenta_corriente join, and orders by client
    ''' name.
    ''' </summary>
    Private Sub ImprimirSaldosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirSaldosToolStripMenuItem.Click
        If (grilla.Rows.Count = 0) Then
            Exit Sub
        End If

        Dim sconSQL As String = "SELECT *  from view_clientes_dias v " + Condiciones() + " order by clie_nombres "
        CrystalReport.AbroReporte_LISTADO_CLIENTES_SALDO(sconSQL)
        CrystalReport.Show()
    End Sub

    ''' <summary>
    ''' Builds the account-summary report for every client matching the filters, labelled with
    ''' today's date as the period. saldoFecha asks f_cliente_saldo_fechas for the balance from
    ''' 1990-01-01 to the end of today. The conf_com join supplies company header data per entity.
    ''' Movements of type INICIALIZACION are left out.
    ''' </summary>
    Private Sub ImprimirResumenDeCuentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirResumenDeCuentaToolStripMenuItem.Click
        Dim pperiodo As String
        pperiodo = " al " + Format(Now(), "dd/MM/yyyy").ToString
        Dim vcond_cliente_ent_id As String = ""
        ' Here the entity column is clie_ent_id, appended after Condiciones2, which adds none of
        ' its own.
        If inicioCentral.vClientesPublicos = "NO" Then
            vcond_cliente_ent_id = " AND clie_ent_id =  '" + vclass_login.ent_id + "' "
        End If
        Dim strSQL As String = "SELECT view_cliente_cta_cte.clie_nombres, view_cliente_cta_cte.clie_direccion, view_cliente_cta_cte.clie_telefono, view_cliente_cta_cte.operacion, view_cliente_cta_cte.monto, view_cliente_cta_cte.fecha, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, conf_com.com_cuit, view_cliente_cta_cte.SaldoClie, f_cliente_saldo_fechas(clie_id,'1990-01-01 00:00:00','" + Format(Now(), "yyyy-MM-dd 23:59:59") + "') as saldoFecha , 0 as saldoInicial, '" + pperiodo + "' as periodo, clie_id ,detalle    FROM   view_cliente_cta_cte view_cliente_cta_cte INNER JOIN conf_com conf_com ON view_cliente_cta_cte.ent_id=conf_com.ent_id " + Condiciones2() + vcond_cliente_ent_id + "   AND operacion <> 'INICIALIZACION'    ORDER BY view_cliente_cta_cte.clie_nombres, fecha "
        CrystalReport.Impresion_CLIENTE_RESUMEN_CUENTA_CORRIENTE(strSQL)

        CrystalReport.Show()
    End Sub

    ''' <summary>
    ''' Client-data-plus-balance report. DiasUltPay is sent under the alias transp_des, the field
    ''' name this report reads.
    ''' </summary>
    Private Sub ImprimirDatosDelClienteYSaldosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirDatosDelClienteYSaldosToolStripMenuItem.Click
        If (grilla.Rows.Count = 0) Then
            Exit Sub
        End If
        Dim sconSQL As String = "SELECT clie_id, clie_nombres, clie_direccion, clie_telefono, clie_mail, clie_obs, clie_habilitado, clie_iva, clie_lista_precio, clie_cuit, localidad, vendedor, SaldoClie, DiasUltPay as transp_des   from view_clientes_dias view_clientes " + Condiciones3() + " order by clie_nombres "
        CrystalReport.AbroReporte_LISTADO_CLIENTES_SALDO_DATOS(sconSQL)
        CrystalReport.Show()
    End Sub

    ''' <summary>
    ''' Closes the form and then disposes it explicitly.
    ''' </summary>
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Debt-only summary: it keeps DEUDA movements whose amount minus f_pagos_cliente is still
    ''' above zero. An invoice of 1000 with 400 paid stays, showing 400 as pagado. It is always
    ''' limited to the logged-in entity, whatever vClientesPublicos holds.
    ''' </summary>
    Private Sub ImprimirResumenDeCuentaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirResumenDeCuentaToolStripMenuItem1.Click
        Dim pperiodo As String = ""

        Dim strSQL As String = "SELECT view_cliente_cta_cte.clie_nombres, view_cliente_cta_cte.clie_direccion, view_cliente_cta_cte.clie_telefono, view_cliente_cta_cte.operacion, view_cliente_cta_cte.monto, view_cliente_cta_cte.fecha, com_nombre, com_direccion, com_telefono, com_cuit, view_cliente_cta_cte.SaldoClie, f_cliente_saldo_fechas(clie_id,'1990-01-01 00:00:00','" + Format(Now(), "yyyy-MM-dd 23:59:59") + "') as saldoFecha , 0 as saldoInicial, '" + pperiodo + "' as periodo, clie_id , f_pagos_cliente(clie_id,fact_id) as pagado,detalle     FROM   view_cliente_cta_cte view_cliente_cta_cte  " + Condiciones2() + "   AND operacion = 'DEUDA' AND  (monto - f_pagos_cliente(clie_id,fact_id))>0 AND view_cliente_cta_cte.ent_id='" + vclass_login.ent_id + "'   ORDER BY view_cliente_cta_cte.clie_nombres, fecha "
        CrystalReport.Impresion_CLIENTE_RESUMEN_CUENTA_CORRIENTE_DEUDA(strSQL)
        CrystalReport.Show()
    End Sub
End Class
