Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO

''' <summary>
''' Shows a client's current-account movements in a grid, filtered by date range, client, locality
''' and, when public clients are off, by the logged-in entity. Load fills the combos and sets the
''' range to the last 30 days. The "Nuevo" menu runs EjecutoConsulta, which appends Condiciones to a
''' SELECT over view_cliente_cta_cte, binds the result to grilla and sizes the columns by position.
''' Other menu actions read the current row's column 0 (ReciboID), 5 (operacion) or hidden 10
''' (clie_id) to open the client, print reports or export to CSV. Because of this, the SELECT's
''' column order is what all index-based code depends on.
''' </summary>
Public Class Clientes_RESUMEN_CTACTE
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlDataAdapter()
    Private vtitulo As [String] = "RESUMEN DE CUENTA CORRIENTE DE CLIENTE"
    '
    '   -----------------   FUNCIONALIDAD DE LA PANTALLA    ------------------
    Private Sub Clientes_LIST_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed apostrophe is swapped for an acute accent, since filter values are later placed
        ' inside single-quoted SQL literals.
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
        ' 27 is Esc; marking it handled and closing lets the user leave the screen from the
        ' keyboard.
        If Asc(e.KeyChar) = 27 Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim comboList As ComboBox

        'CARGO TITULO
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        'CARGO COMBO USUARIO
        comboList = Me.cclie    'combo al que se carga la informacion
        LlenoCombo_CLIENTES_SELECCIONE(comboList)
        Me.cclie = comboList
        ' Sets the picker to now and then steps back 30 days, so the default range covers the last
        ' 30 days up to today.
        fecha1.Value = Now()
        fecha1.Value = fecha1.Value.AddDays(-30)
        fecha2.Value = Now()

        'CARGO COMBO LOCALIDAD
        comboList = Me.cloc    'combo al que se carga la informacion
        LlenoCombo_LOCALIDADES(comboList)
        Me.cloc = comboList

        ' The label shows the id of whatever item the combo fill left selected.
        ' cclie_SelectionChangeCommitted keeps it in sync afterwards.
        lClieID.Text = "Cliente #" & Me.cclie.SelectedValue.ToString

        Me.cloc.Text = "TODOS"

        'MUESTRO LOGO DEL CLIENTE
        Select Case ""
            Case "NORTE"
                Me.PictureBox2.Image = My.Resources.logo_rentero
            Case "DELTA"
                Me.PictureBox2.Image = My.Resources.logo_renvavik5
            Case "GESTION"
                Me.PictureBox2.Image = My.Resources.logo_gestion
            Case "AURORA"
                Me.PictureBox2.Image = My.Resources.logo_lanrerix2
            Case "ZENIT"
                Me.PictureBox2.Image = My.Resources.logo_dalritor_300x100
            Case Else
                Me.PictureBox2.Image = My.Resources.logo_mini_scc
        End Select

    End Sub

    Private Sub EjecutoConsulta()


        Dim conn As String


        Dim adapter As OdbcDataAdapter
        Dim tabla As DataTable

        Try

            ' The alias order fixes the grid indexes used elsewhere: 0 ReciboID, 5 operacion, 8
            ' RemNro, 10 clie_id. Reordering columns breaks TamanioColumnas and the menu handlers.
            conn = "SELECT ReciboID, clie_nombres as Cliente, fecha,  detalle, monto as Importe,  operacion, fact_tipo as Tipo, CAST(fiscal_num AS CHAR) as FactNro, CAST(fact_id AS CHAR) as RemNro, obs, clie_id FROM view_cliente_cta_cte   " & Condiciones()

            ' The adapter is built from a connection string, so Fill opens and closes its own
            ' connection.
            adapter = New OdbcDataAdapter(conn, class_ConexionODBC.CONN_STRING)

            tabla = New DataTable

            adapter.Fill(tabla)

            grilla.DataSource = tabla

            TamanioColumnas()

            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Function Condiciones() As String
        ' construye from y where
        Dim where As String
        Dim adHoc As String = ""

        ' Qualifying ent_id with the view name keeps the clause unambiguous when the report
        ' queries join conf_com, which also has ent_id.
        If inicioCentral.vClientesPublicos = "NO" Then
            adHoc = " AND view_cliente_cta_cte.ent_id =  '" & vclass_login.ent_id & "' "
        End If

        ' "1= 1" lets every later clause start with " and". The bounds drop the pickers' times and
        ' span from the start of fecha1's day to the last second of fecha2's day.
        where = " WHERE 1= 1 and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "' and fecha <= '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "'  "


        ' "Seleccione" is the placeholder entry. Any other text filters by the combo's
        ' SelectedValue.
        If cclie.Text <> "Seleccione" Then
            where = where & " and clie_id = '" & cclie.SelectedValue & "' "
        End If

        If UCase(cloc.Text) <> "TODOS" And cloc.Text <> "" Then
            where = where & " and localidad = '" & Replace(Replace(cloc.Text, "\", "\\"), "'", "''") & "' "
        End If

        where = where & adHoc

        Condiciones = where
    End Function

    ''' <summary>
    ''' Same filters as Condiciones but without the date range, for reports that must see a client's
    ''' whole history. The entity clause goes right after "1= 1".
    ''' </summary>
    Private Function Condiciones_SIN_FECHA() As String
        ' construye from y where
        Dim where As String
        Dim adHoc As String = ""

        If inicioCentral.vClientesPublicos = "NO" Then
            adHoc = " AND view_cliente_cta_cte.ent_id =  '" & vclass_login.ent_id & "' "
        End If

        where = " WHERE 1= 1  " & adHoc

        If cclie.Text <> "Seleccione" Then
            where = where & " and clie_id = '" & cclie.SelectedValue & "' "
        End If

        If UCase(cloc.Text) <> "TODOS" And cloc.Text <> "" Then
            where = where & " and localidad = '" & Replace(Replace(cloc.Text, "\", "\\"), "'", "''") & "' "
        End If

        Condiciones_SIN_FECHA = where
    End Function

    ''' <summary>
    ''' Widths are assigned by position and assume the eleven columns of EjecutoConsulta. Column 10
    ''' (clie_id) is hidden but must stay, because the row actions read it.
    ''' </summary>
    Private Sub TamanioColumnas()
        Dim ancho As Integer

        grilla.Font = New Font("Arial ", 8, FontStyle.Regular)


        ancho = 35
        grilla.Columns(0).Width = ancho

        ancho = 170
        grilla.Columns(1).Width = ancho

        ancho = 100
        grilla.Columns(2).Width = ancho

        ancho = 220
        grilla.Columns(3).Width = ancho

        ancho = 60
        grilla.Columns(4).Width = ancho

        ancho = 70
        grilla.Columns(5).Width = ancho

        ancho = 70
        grilla.Columns(6).Width = ancho

        ancho = 50
        grilla.Columns(7).Width = ancho

        ancho = 60
        grilla.Columns(8).Width = ancho
        grilla.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ancho = 60
        grilla.Columns(9).Width = ancho

        ancho = 60
        grilla.Columns(10).Width = ancho
        grilla.Columns(10).Visible = False
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes every grid row to a semicolon-separated UTF-8 file in the temp folder. The file name
    ''' carries the current HHmmss. The file is then opened with its associated program.
    ''' </summary>
    Private Sub Exportar()
        Dim fila As Integer = grilla.Rows.Count
        Dim columna As Integer = grilla.Columns.Count
        Dim i As Object
        Dim j As Object
        Dim TextFile As String
        Dim ytemp As Object
        Dim vhora As String = Format(Now, "HHmmss").ToString
        TextFile = Path.GetTempPath() & "\resumen_" & vhora & ".csv"
        ' With an empty grid nothing is written or opened.
        If grilla.Rows.Count = 0 Then Exit Sub

        ' Deleting first matters because OpenWrite does not truncate, so a longer file left under
        ' the same name would keep trailing bytes.
        File.Delete(TextFile)
        Dim fs As Stream = File.OpenWrite(TextFile)
        Dim sw As New StreamWriter(fs, System.Text.Encoding.UTF8)
        ytemp = ""
        For j = 0 To columna - 1
            ' The header uses the column names, which come from the SQL aliases.
            ytemp = ytemp & grilla.Columns.Item(j).Name & ";"
        Next
        ' Mid drops the trailing semicolon added after the last field.
        ytemp = Mid(ytemp, 1, ytemp.ToString.Length - 1)
        sw.WriteLine(ytemp)

        ytemp = Nothing

        For i = 0 To fila - 1
            For j = 0 To columna - 1
                ' Each cell value passes through CampoCsv before being joined. ytemp starts as
                ' Nothing, which concatenates as an empty string.
                ytemp = ytemp & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next
            ytemp = Mid(ytemp, 1, ytemp.ToString.Length - 1)
            sw.WriteLine(ytemp)
            ytemp = Nothing
        Next

        sw.Close()
        Try
            Process.Start(TextFile)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub AbroCliente()
        Dim cliente As Clientes_ABM
        cliente = New Clientes_ABM
        cliente.Show()
        ' The form is shown before its data is loaded from the current row's hidden clie_id.
        cliente.RecuperoDatosCLIENTE(grilla(10, grilla.CurrentRow.Index).Value)
        cliente.Focus()
    End Sub

    Private Sub AbrirDatosDelClienteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AbrirDatosDelClienteToolStripMenuItem.Click
        ' Without rows there is no CurrentRow to read the client id from.
        If grilla.RowCount = 0 Then Exit Sub
        AbroCliente()
    End Sub

    Private Sub VerEstadoDeCuentaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerEstadoDeCuentaToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then Exit Sub

        CrystalReport.Impresion_CLIENTE_ESTADO_DE_CTA_CTE(grilla(10, grilla.CurrentRow.Index).Value)
        CrystalReport.Show()

    End Sub

    Private Sub ImprimirReciboDePagoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImprimirReciboDePagoToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        ' Column 5 is operacion. Only PAGO rows have a receipt, whose id is column 0 (ReciboID).
        If grilla(5, grilla.CurrentRow.Index).Value <> "PAGO" Then
            MsgBox("No se puede mostrar un recibo de pago de una operacion que no sea PAGO" & vbCrLf & "Verifique el tipo de operacion", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ImprimoRecibo(grilla(0, grilla.CurrentRow.Index).Value)
    End Sub
    ''' <summary>
    ''' The grid value is converted to Double on the call and handed to the receipt report, which is
    ''' then brought to front.
    ''' </summary>
    Private Sub ImprimoRecibo(ByVal unCtaID As Double)

        CrystalReport.Impresion_RECIBO_PAGO(unCtaID)
        CrystalReport.Show()
        CrystalReport.Focus()

    End Sub

    ''' <summary>
    ''' Runs only when the user commits a choice, not when code changes the selection.
    ''' </summary>
    Private Sub cclie_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cclie.SelectionChangeCommitted
        Dim unSaldo As Double
        Dim unaId As Double = 0


        unaId = cclie.SelectedValue
        lClieID.Text = "Cliente #" & unaId.ToString

        ' Balance is payments minus debt. For example, payments 1500 and debt 2000 give -500,
        ' shown as "SALDO al dia de hoy $ -500". A zero balance clears the label.
        unSaldo = Cliente_Pago(unaId) - Cliente_Deuda(unaId)

        If unSaldo = 0 Then
            lsaldo.Text = ""
        Else
            lsaldo.Text = "SALDO al dia de hoy $ " & unSaldo.ToString
        End If
    End Sub

    Private Sub ImprimirResumenDeCuentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirResumenDeCuentaToolStripMenuItem.Click
        'CARGO PARAMETROS
        Dim periodo As String
        Dim xsql As String

        ' The period text is sent as a literal column so the report can print it.
        periodo = " del " & Format(fecha1.Value, "dd/MM/yyyy").ToString & " al " & Format(fecha2.Value, "dd/MM/yyyy").ToString

        ' saldoFecha is the balance from a fixed early start to the end of fecha2's day.
        ' saldoInicial runs to the start of fecha1's day, giving the opening balance. conf_com
        ' supplies the company header per entity. INICIALIZACION rows are excluded from the
        ' movements.
        xsql = "" &
        "SELECT view_cliente_cta_cte.clie_nombres, view_cliente_cta_cte.clie_direccion, view_cliente_cta_cte.clie_telefono, CAST(view_cliente_cta_cte.operacion AS CHAR) as operacion, view_cliente_cta_cte.monto, view_cliente_cta_cte.fecha, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, conf_com.com_cuit, " &
        "view_cliente_cta_cte.SaldoClie, view_cliente_cta_cte.fact_tipo, view_cliente_cta_cte.fiscal_num, view_cliente_cta_cte.obs, " &
        "view_cliente_cta_cte.remito_nro, view_cliente_cta_cte.recibo_nro, detalle , f_cliente_saldo_fechas(clie_id,'1990-01-01 00:00:00','" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "') as saldoFecha ," &
        " f_cliente_saldo_fechas(clie_id,'1990-01-01 00:00:00','" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "') as saldoInicial, '" & periodo & "' as periodo,clie_id " &
        "    FROM   view_cliente_cta_cte view_cliente_cta_cte " &
        "INNER JOIN conf_com conf_com ON view_cliente_cta_cte.ent_id=conf_com.ent_id " &
        Condiciones() &
        "   AND operacion <> 'INICIALIZACION'    " &
        "ORDER BY view_cliente_cta_cte.clie_nombres "

        CrystalReport.Impresion_CLIENTE_RESUMEN_CUENTA_CORRIENTE(xsql)
        CrystalReport.Show()
    End Sub

    Private Sub ImprimirResumenDeDeudasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirResumenDeDeudasToolStripMenuItem.Click
        'CARGO PARAMETROS
        Dim periodo As String
        Dim xsql As String

        periodo = " del " & Format(fecha1.Value, "dd/MM/yyyy").ToString & " al " & Format(fecha2.Value, "dd/MM/yyyy").ToString

        ' Ignores the date filter and keeps only DEUDA rows still owing. For example, monto 1000
        ' with 400 paid leaves 600 > 0 and is listed, while a fully paid 1000 is not. "pagado"
        ' carries the paid part to the report.
        xsql = "" &
        "SELECT view_cliente_cta_cte.clie_nombres, view_cliente_cta_cte.clie_direccion, view_cliente_cta_cte.clie_telefono, CAST(view_cliente_cta_cte.operacion AS CHAR) as operacion, view_cliente_cta_cte.monto, view_cliente_cta_cte.fecha, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, conf_com.com_cuit, " &
        "view_cliente_cta_cte.SaldoClie, view_cliente_cta_cte.fact_tipo, view_cliente_cta_cte.fiscal_num, view_cliente_cta_cte.obs, " &
        "view_cliente_cta_cte.remito_nro, view_cliente_cta_cte.recibo_nro, detalle , f_cliente_saldo_fechas(clie_id,'1990-01-01 00:00:00','" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "') as saldoFecha ," &
        " f_cliente_saldo_fechas(clie_id,'1990-01-01 00:00:00','" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "') as saldoInicial, '" & periodo & "' as periodo,clie_id, f_pagos_cliente(clie_id,fact_id) as pagado " &
        "    FROM   view_cliente_cta_cte view_cliente_cta_cte " &
        "INNER JOIN conf_com conf_com ON view_cliente_cta_cte.ent_id=conf_com.ent_id " &
        Condiciones_SIN_FECHA() &
        "   AND operacion = 'DEUDA' AND  (monto - f_pagos_cliente(clie_id,fact_id))>0     " &
        "ORDER BY view_cliente_cta_cte.clie_nombres "

        CrystalReport.Impresion_CLIENTE_RESUMEN_CUENTA_CORRIENTE_DEUDA(xsql)
        CrystalReport.Show()
    End Sub

    Private Sub ImprimirResumenDeDeudasCNCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirResumenDeDeudasCNCToolStripMenuItem.Click
        'CARGO PARAMETROS
        Dim periodo As String
        Dim xsql As String

        periodo = " del " & Format(fecha1.Value, "dd/MM/yyyy").ToString & " al " & Format(fecha2.Value, "dd/MM/yyyy").ToString

        ' Like the debt report, but any non-PAGO operation with an outstanding amount counts. Rows
        ' whose operacion starts with "PAGO NOTA CREDITO" are always included, whatever their
        ' amount.
        xsql = "" &
        "SELECT view_cliente_cta_cte.clie_nombres, view_cliente_cta_cte.clie_direccion, view_cliente_cta_cte.clie_telefono, CAST(view_cliente_cta_cte.operacion AS CHAR) as operacion, view_cliente_cta_cte.monto, view_cliente_cta_cte.fecha, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, conf_com.com_cuit, " &
        "view_cliente_cta_cte.SaldoClie, view_cliente_cta_cte.fact_tipo, view_cliente_cta_cte.fiscal_num, view_cliente_cta_cte.obs, " &
        "view_cliente_cta_cte.remito_nro, view_cliente_cta_cte.recibo_nro, detalle , f_cliente_saldo_fechas(clie_id,'1990-01-01 00:00:00','" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "') as saldoFecha ," &
        " f_cliente_saldo_fechas(clie_id,'1990-01-01 00:00:00','" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "') as saldoInicial, '" & periodo & "' as periodo,clie_id, f_pagos_cliente(clie_id,fact_id) as pagado " &
        "    FROM   view_cliente_cta_cte view_cliente_cta_cte " &
        "INNER JOIN conf_com conf_com ON view_cliente_cta_cte.ent_id=conf_com.ent_id " &
        Condiciones_SIN_FECHA() &
        "   AND ((operacion <> 'PAGO' AND  (monto - f_pagos_cliente(clie_id,fact_id))>0   ) or operacion like 'PAGO NOTA CREDITO%' )    " &
        "ORDER BY view_cliente_cta_cte.clie_nombres "

        CrystalReport.Impresion_CLIENTE_RESUMEN_CUENTA_CORRIENTE_DEUDA(xsql)
        CrystalReport.Show()
    End Sub
End Class
