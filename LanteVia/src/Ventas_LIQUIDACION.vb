Imports System.Data.Odbc
Imports System.Data.SqlClient

Public Class Ventas_LIQUIDACION

    ''' <summary>
    ''' unVendedor is matched against fact_vendedor in every query filter and is written into
    ''' liquidaciones, while unVendedorID selects the commission percentage and filters payments by
    ''' clie_vendedor. Both should be set before the form loads, because Load runs the query
    ''' immediately.
    ''' </summary>
    Public unVendedor As String
    Public unVendedorID As Double

    Private bindingSource1 As New BindingSource
    Private AdaptadorDeDatos As New SqlDataAdapter


    Private vtitulo As String = "Listado de Liquidaciones"
    Private rep_titulo As String = ""

#Region "  Metodos iniciales"


    ''' <summary>
    ''' Escape closes the form, and marking the key as handled stops it from reaching the focused
    ''' control.
    ''' </summary>
    Private Sub Ventas_LIQUIDACION_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The method text is set to sales mode before the first query, so EjecutoConsulta starts on
    ''' the "Liquidacion segun Ventas" branch.
    ''' </summary>
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = vtitulo
        tmetodo.Text = "Liquidacion segun Ventas"
        Me.EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Builds one SELECT according to tmetodo, fills a DataTable over ODBC and binds it to grilla.
    ''' Every variant returns eight columns with Comision at index 7, which TamanioColumnas,
    ''' SumoColumna and GuardoLIQUIDACION rely on.
    ''' </summary>
    Public Sub EjecutoConsulta()
        Dim vparidad As Double = 0
        Dim soloparidad As String = ""
        Try

            ' This query is used only when tmetodo holds neither known text. Commission is a flat
            ' 5% of the amount less 21%: for monto 1000, TotalSinIva is 790 and Comision is 39.5.
            Dim unSTRING As String = "SELECT f.fact_id as Nro, fiscal_numero as Factura,fecha as Fecha,clie_nomyape  as Cliente, 'PAGO CTA CTE' as operacion,monto, round((monto - (monto*21/100)),2) as TotalSinIva, round(((monto - (monto*21/100))*5/100),2) as Comision  FROM factura f INNER JOIN cuenta_corriente cc ON f.fact_id=cc.fact_id INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id  where cc.comision_vendedor='SI' " & Condiciones() & "UNION SELECT f.fact_id as Nro, fiscal_numero as Factura,fact_fecha  as Fecha, clie_nomyape as Cliente,fact_tipo as operacion, fact_total, round((fact_total - (fact_total*21/100)),2) as TotalSinIva, round(((fact_total - (fact_total*21/100))*5/100),2) as Comision  FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id where comision_vendedor='SI' " & Condiciones()


            ' vparidad is the vendor's commission percentage, and it is embedded in the SQL
            ' through Convertir. With vparidad 3 and fact_total 1000, the plain expression gives
            ' 30.00.
            vparidad = LIBRERIAS.Recupero_Comision_Vendedor(unVendedorID)

            Dim inputSTRING As String = " round((fact_total*'" & Convertir(vparidad) & "'/100),2) "


            ' With cQuitarIVA checked, the base becomes fact_total minus fiscal_iva, and a null
            ' IVA counts as 0. For a total of 1000 with IVA 210 at 3%: (1000-210)*3/100 = 23.70.
            If cQuitarIVA.Checked = True Then
                If cQuitarInteres.Checked = True Then
                    inputSTRING = " round(((fact_total - IFNULL(fiscal_iva,0)) *'" & Convertir(vparidad) & "'/100),2) "

                Else
                    inputSTRING = " round(((fact_total - IFNULL(fiscal_iva,0)) *'" & Convertir(vparidad) & "'/100),2) "

                End If
            Else
                inputSTRING = " round(((fact_total) *'" & Convertir(vparidad) & "'/100),2) "
            End If
            ' Payment rows apply the same percentage directly to the payment amount, with no IVA
            ' adjustment.
            soloparidad = " round(((monto) *'" & Convertir(vparidad) & "'/100),2) "


            ' Sales mode lists this vendor's non-deleted invoices that are still flagged 'SI'.
            ' Deuda is the total minus whatever f_pagos_cliente reports as paid for that client
            ' and invoice.
            If tmetodo.Text = "Liquidacion segun Ventas" Then
                unSTRING = "SELECT f.fact_id as Nro, fiscal_numero as Factura,fact_fecha  as Fecha, clie_nomyape as Cliente,fact_tipo as operacion, fact_total as Total, (fact_total - f_pagos_cliente(clie_id,f.fact_id)) as Deuda , " & inputSTRING & " as Comision  FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id where comision_vendedor='SI' " & Condiciones()

            End If

            ' Payment mode combines invoices not sold on current account with PAGO movements of
            ' this vendor's clients whose flag is null. The UNION needs matching columns, so
            ' payment rows fill Factura with '' and Deuda with 0. Their Nro is the
            ' cuenta_corriente id, which GuardoLIQUIDACION later uses to mark them.
            If tmetodo.Text = "Liquidacion segun Pagos" Then
                unSTRING = "SELECT f.fact_id as Nro, fiscal_numero as Factura,fact_fecha  as Fecha, clie_nomyape as Cliente,fact_tipo as operacion, fact_total as Total, (fact_total - f_pagos_cliente(clie_id,f.fact_id)) as Deuda , " & inputSTRING & " as Comision  FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id where comision_vendedor='SI' AND fact_fpago <> 'CUENTA CORRIENTE'  " & Condiciones() & "  UNION SELECT id,'',fecha,clie_nombres,operacion, monto,0 as deuda, " & soloparidad & " as comision  FROM cuenta_corriente  c INNER JOIN clientes cc ON c.cliente_id=cc.clie_id WHERE operacion = 'PAGO' and clie_vendedor = '" & unVendedorID & "' AND comision_vendedor is null "
            End If


            ' Reading opens its own adapter from the connection string, separate from the shared
            ' connection used when saving.
            Dim MiAdaptador As New System.Data.Odbc.OdbcDataAdapter(unSTRING, class_ConexionODBC.CONN_STRING)
            Dim miTablaVenta As New DataTable
            MiAdaptador.Fill(miTablaVenta)

            grilla.DataSource = miTablaVenta
            TamanioColumnas()
            ' The count and the commission total are taken from the grid after binding, so they
            ' match what is shown.
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString
            lcom.Text = "Total Comision $ " & SumoColumna(7).ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns AND clauses only, so callers must append it after a WHERE that already has a
    ''' condition; the print query uses "WHERE 1=1" for this. It also clears rep_titulo as a side
    ''' effect.
    ''' </summary>
    Private Function Condiciones() As String
        Dim s As String

        rep_titulo = ""
        s = " and fact_estado <> 'Eliminado' "


        s = s & " AND fact_vendedor = '" & EscaparSQL(unVendedor) & "' "

        Condiciones = s
    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a single-quoted SQL
    ''' literal, so a'b becomes a''b.
    ''' </summary>
    Private Function EscaparSQL(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

#End Region

    ''' <summary>
    ''' Columns are sized by position and assume the eight-column layout produced by every query in
    ''' EjecutoConsulta. The last three numeric columns are right-aligned.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla.Columns(0).Width = 60
        grilla.Columns(1).Width = 60
        grilla.Columns(2).Width = 120
        grilla.Columns(3).Width = 180
        grilla.Columns(4).Width = 120
        grilla.Columns(5).Width = 90
        grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(6).Width = 90
        grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(7).Width = 90
        grilla.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub
  
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub

#Region " Impresion - Exportacion "

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click

        Exportar()

    End Sub

    ''' <summary>
    ''' Writes the grid as a semicolon-separated UTF-8 file in the temp folder, named by the current
    ''' time, and then opens it with the associated application.
    ''' </summary>
    Private Sub Exportar()
        Dim ArchivoCreado As String
        Dim fila As Integer = grilla.Rows.Count
        Dim Columna As Integer = grilla.Columns.Count

        ' Genera el archivo con la hora actual.
        Dim vhoy As String = Format(Now(), "HHmmss").ToString
        ArchivoCreado = System.IO.Path.GetTempPath & "\export_" & vhoy & ".csv"

        ' With an empty grid nothing is written or opened.
        If grilla.Rows.Count = 0 Then Exit Sub

        ' The old file is deleted first because OpenWrite does not truncate, so a shorter export
        ' in the same second would otherwise keep trailing bytes.
        System.IO.File.Delete(ArchivoCreado)
        Dim mioStream As IO.Stream = IO.File.OpenWrite(ArchivoCreado)
        Dim Escribe As New System.IO.StreamWriter(mioStream, System.Text.Encoding.UTF8)

        Dim s As Object = ""
        For a = 0 To Columna - 1
            s = s & grilla.Columns.Item(a).Name & ";"
        Next

        ' Drops the trailing separator, so "Nro;Factura;" becomes "Nro;Factura".
        s = Mid(s, 1, s.ToString.Length - 1)
        Escribe.WriteLine(s)
        ' s is reset so the next row starts empty; concatenating onto Nothing yields just the new
        ' text.
        s = Nothing
        For f = 0 To fila - 1
            For c = 0 To Columna - 1
                s = s & CampoCsv(grilla.Item(c, f).Value) & ";"
            Next
            s = Mid(s, 1, s.ToString.Length - 1)
            Escribe.WriteLine(s)
            s = Nothing
        Next

        Escribe.Close()

        Try
            Process.Start(ArchivoCreado)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim unSTRING As String
        ' The report selects from view_ventas using only the vendor and deleted-state filters, so
        ' it does not reflect commission flags or rows removed from the grid.
        unSTRING = "SELECT * FROM view_ventas WHERE fact_id IN (SELECT fact_id FROM factura WHERE 1=1 " & Condiciones() & ")"

        CrystalReport.AbroReporte_INFORME_VENTAS(unSTRING, rep_titulo)
        CrystalReport.Show()

    End Sub

#End Region

#Region " Ver Detalle "

    Private Sub VerResumenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If grilla.Rows.Count = 0 Then Exit Sub

        ' The Nro of the current row identifies the sale whose detail is reported.
        Dim RTA As Double = grilla(0, grilla.CurrentRow.Index).Value


        Dim unSTRING As String = "SELECT * FROM view_ventas_detalle where numero = '" & RTA & "' "

        CrystalReport.AbroReporte_VENTAS_DETALLE(unSTRING)
        CrystalReport.Show()

    End Sub

    Private Sub ImprimirPedidoXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If grilla.Rows.Count = 0 Then Exit Sub

        Dim unSTRING As String = "SELECT * FROM view_ventas_detalle  WHERE   numero= " & grilla(0, grilla.CurrentRow.Index).Value & " "

        CrystalReport.AbroReporte_REMITO_CLIENTE(unSTRING, "PEDIDO (X)")
        CrystalReport.Show()
    End Sub

    Private Sub VerGestionDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If grilla.Rows.Count = 0 Then Exit Sub
        Ventas_GESTION.Show()
        ' The search type is set to Remito before the sale number is passed to Ventas_GESTION.
        Ventas_GESTION.tipobus.Text = "Remito"
        Ventas_GESTION.SeleccionoVentaRemotamente(grilla(0, grilla.CurrentRow.Index).Value)
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

#End Region


    ''' <summary>
    ''' Each cell in the column is converted with Val and added, then the sum is rounded to
    ''' sys_cant_dec decimals; for example, 39.5 + 23.7 gives 63.2.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        If grilla.RowCount = 0 Then Return 0
        Dim vsuma As Double = 0
        For Each r As DataGridViewRow In grilla.Rows
            vsuma = vsuma + Val(r.Cells(unaCol).Value)
        Next
        Return Math.Round(vsuma, inicioCentral.sys_cant_dec)

    End Function

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim resp As MsgBoxResult
        ' The second button (No) is the default, so pressing Enter cancels the irreversible save.
        resp = MessageBox.Show("¿Esta seguro que deseea guardar la liquidacion?," & vbCr & "Una vez efectuada no puede deshacerse", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If resp = MsgBoxResult.No Then Exit Sub
        GuardoLIQUIDACION()
    End Sub

    ''' <summary>
    ''' Saves one liquidaciones header carrying the grid's commission total, then one
    ''' liquidaciones_det row per grid row, all in a single transaction on the shared connection.
    ''' Each source row is then flagged 'XX', which matches neither the 'SI' filter nor the null
    ''' filter, so the reload afterwards no longer lists it.
    ''' </summary>
    Private Sub GuardoLIQUIDACION()

        Dim nvoCommand As New OdbcCommand
        Dim trans As OdbcTransaction

        Dim idventa As Integer = 0
        Dim vfactura As Double = 0
        Dim vfecha As Date
        Dim vcliente As String = ""
        vfecha = Now()
        Dim vcom As String = ""
        Dim vmont As Double = 0
        Dim vdetalle As Double = 0
        Dim odetalle As String = ""

        ' Recupero el valor de Parida para el Vendedor
        idventa = LIBRERIAS.Recupero_Comision_Vendedor(unVendedorID)

        nvoCommand.Connection = class_ConexionODBC.conn

        'Comenzamos una transaccion
        trans = class_ConexionODBC.conn.BeginTransaction

        Try
            nvoCommand.Connection = class_ConexionODBC.conn
            nvoCommand.Transaction = trans


            nvoCommand.CommandText = "INSERT INTO liquidaciones (fecha,vendedor,monto,metodo) VALUES ('" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "','" & EscaparSQL(unVendedor) & "', '" & Convertir(SumoColumna(7)) & "', '" & tmetodo.Text & "')  "
            nvoCommand.ExecuteNonQuery()

            Dim vliq_id As Double
            ' The header id is read inside the same transaction so every detail row links to it
            ' through liq_id.
            vliq_id = LIBRERIAS.LastInsertID(trans)


            ' Grid columns map by position: 0 to fact_id, 1 to factura_fiscal, 2 to fecha, 3 to
            ' cliente, 4 to operacion, 5 to monto and 7 to comision. Only rows still in the grid
            ' are saved.
            For vfila As Integer = 0 To grilla.RowCount - 1
                vfactura = grilla(0, vfila).Value
                vcliente = grilla(1, vfila).Value.ToString
                vfecha = grilla(2, vfila).Value
                vcom = grilla(3, vfila).Value
                vmont = grilla(7, vfila).Value
                vdetalle = grilla(5, vfila).Value
                odetalle = grilla(4, vfila).Value
                nvoCommand.CommandText = "INSERT INTO liquidaciones_det (fact_id, factura_fiscal,fecha,cliente,operacion,monto,montosiniva,comision,liq_id)   VALUES ('" & vfactura & "','" & EscaparSQL(vcliente) & "','" & Format(vfecha, "yyyy-MM-dd HH:mm:ss") & "', '" & EscaparSQL(vcom) & "', '" & EscaparSQL(odetalle) & "','" & Convertir(vdetalle) & "',0,'" & Convertir(vmont) & "','" & vliq_id & "')"
                nvoCommand.ExecuteNonQuery()
                ' PAGO rows come from the payment UNION, and their Nro is a cuenta_corriente id.
                ' All other rows are invoices, updated together with Condiciones so only this
                ' vendor's non-deleted invoice changes, and each gets a history entry with its
                ' commission amount.
                If odetalle = "PAGO" Then

                    nvoCommand.CommandText = "UPDATE cuenta_corriente set comision_vendedor='XX' WHERE id = '" & vfactura & "'   "
                    nvoCommand.ExecuteNonQuery()
                Else
                    nvoCommand.CommandText = "UPDATE factura set comision_vendedor='XX' WHERE fact_id = '" & vfactura & "'   " & Condiciones()
                    nvoCommand.ExecuteNonQuery()

                    nvoCommand.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES('" & vfactura & "', '" & EscaparSQL(vclass_login.NombreUsuario) & "',concat('Liquidacion de Comision a Vendedor $ ','" & vmont.ToString & "'), " & vclass_login.ent_id & ")"
                    nvoCommand.ExecuteNonQuery()
                End If

            Next

            ' The commit happens only after every row succeeds. The event is then logged and the
            ' list reloaded.
            trans.Commit()
            class_ConexionODBC.CargoEventoLog("Liquidacion a Vendedor", unVendedor & " | Monto: " & lcom.Text)
            MsgBox("La liquidacion ha sido guardada correctamente", MsgBoxStyle.Information, vsistema_nombre)
           
            EjecutoConsulta()

        Catch ex As System.Exception
            ' The error is shown and the transaction is rolled back, and any failure in the
            ' rollback itself is ignored.
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                trans.Rollback()
            Catch
            End Try

        End Try
    End Sub

    ''' <summary>
    ''' Removing a row leaves it out of the total and the save, but only until the next reload
    ''' brings it back.
    ''' </summary>
    Private Sub QuitarRemitoDeListaDeComisionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitarRemitoDeListaDeComisionToolStripMenuItem.Click
        If grilla.RowCount > 0 Then
            grilla.Rows.Remove(grilla.CurrentRow)
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString
            lcom.Text = "Total Comision $ " & SumoColumna(7).ToString
        End If
    End Sub

    ''' <summary>
    ''' Changing the IVA option or the method reruns the query with the new commission expression.
    ''' </summary>
    Private Sub cQuitarIVA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cQuitarIVA.CheckedChanged
        EjecutoConsulta()
    End Sub

    Private Sub tmetodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmetodo.SelectedIndexChanged
        EjecutoConsulta()
    End Sub

    Private Sub cQuitarInteres_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cQuitarInteres.CheckedChanged

    End Sub
End Class
