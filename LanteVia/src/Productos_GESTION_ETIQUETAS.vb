' Keeps a working list of products to print as labels in the productos_temp table, shows it in
' grilla, and prints or exports it. EjecutoConsulta reloads the grid from that table, and most
' handlers that insert, delete or rewrite rows call it afterwards so the grid matches the table.
' Writes go through the shared connection CONN, while reads open their own adapter on CONN_STRING.
' Button1_Click picks a report routine from the format text in cetiqueta and passes it a SELECT
' over productos_temp. Some formats first copy supplier, color and size data from view_productos
' into the temporary rows.
Imports System.Data.Odbc
Imports System.IO
Imports System.IO.StreamWriter

Public Class Productos_GESTION_ETIQUETAS

    ''' <summary>
    ''' Win32 call, ANSI form, used to switch the system default printer to the label printer for
    ''' the reports that print there, and then to switch it back.
    ''' </summary>
    Public Declare Function SetDefaultPrinter Lib "winspool.drv" Alias "SetDefaultPrinterA" (ByVal pszPrinter As String) As Boolean

    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Turns a typed straight apostrophe into an acute accent, so text typed here carries no single
    ''' quote, the SQL string delimiter.
    ''' </summary>
    Private Sub Productos_LIST_BARRAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = "´"c
        End If
    End Sub

    ''' <summary>
    ''' Sets the logo and the price mode, loads the grid, then fills the format list and applies the
    ''' stored default format. Menu permissions are set last.
    ''' </summary>
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim logo_chico As String = ""
        If logo_chico = "SELVIVO" Then
            PictureBox2.Image = My.Resources.logo_rentero
        ElseIf logo_chico = "VALVITO" Then
            PictureBox2.Image = My.Resources.logo_renvavik5
        ElseIf logo_chico = "GESTION" Then
            PictureBox2.Image = My.Resources.logo_gestion
        ElseIf logo_chico = "LANRERIX" Then
            PictureBox2.Image = My.Resources.logo_lanrerix2
        ElseIf logo_chico = "DALRITOR" Then
            PictureBox2.Image = My.Resources.logo_dalritor_300x100
        Else
            PictureBox2.Image = My.Resources.logo_mini_scc
        End If
        ' Button1_Click compares this exact text to decide whether the label query includes the
        ' price column.
        cPrecio.Text = "Con Precio"
        EjecutoConsulta()
        ' Each string must be spelled exactly like a Case label in Button1_Click, or pressing the
        ' print button does nothing for that choice.
        cetiqueta.Items.Add("SATO 54x24.5")
        cetiqueta.Items.Add("ZEBRA 38x20")
        cetiqueta.Items.Add("ZEBRA 29x20")
        cetiqueta.Items.Add("ZEBRA 29x20 v2")
        cetiqueta.Items.Add("ZEBRA 40x30")
        cetiqueta.Items.Add("ZEBRA 24x60")
        cetiqueta.Items.Add("ZEBRA 50x25")
        cetiqueta.Items.Add("BROTHER 90x29")
        cetiqueta.Items.Add("BROTHER 17x54")
        cetiqueta.Items.Add("BROTHER 25x15")
        cetiqueta.Items.Add("BROTHER 62x20 x 2")
        cetiqueta.Items.Add("BROTHER 62x20")
        cetiqueta.Items.Add("BROTHER 62x20 Art.")
        cetiqueta.Items.Add("BROTHER 62x29")
        cetiqueta.Items.Add("BROTHER 29x42")
        cetiqueta.Items.Add("BROTHER 30x15")
        cetiqueta.Items.Add("TSC 54x24.5")
        cetiqueta.Items.Add("TSC 38x20")
        cetiqueta.Items.Add("TSC 34x15")
        cetiqueta.Items.Add("HONEYWEEL 50x25")
        cetiqueta.Items.Add("XPRINTER 57x31")
        cetiqueta.Items.Add("Hoja A4 80x60")
        cetiqueta.Items.Add("Hoja A4 80x60 PDF")
        cetiqueta.Items.Add("Hoja A4 70x37 Troquelada")
        cetiqueta.Items.Add("Hoja A4 38x21 Troquelada")
        cetiqueta.Items.Add("Hoja A4 40x20")
        ' The stored default is assigned as text, so it selects a listed format only when it is
        ' spelled identically.
        cetiqueta.Text = inicioCentral.ctic_def
        ' For any other company code, these two menu items keep their designer setting.
        If inicioCentral.com_empcodigo = 1679 Then
            menuEtiquetasTalnorex.Visible = True
            menuEtiquetasTalnorex2.Visible = True
        End If
        Call Permisos()
    End Sub

    ''' <summary>
    ''' Starts with the menu disabled and enables it by level: levels 1 and 5 always, level 3 only
    ''' with seg_prodopen_ven, level 2 only with seg_prodopen_enc. For example, level 2 with that
    ''' flag off stays disabled, and any other level stays disabled.
    ''' </summary>
    Private Sub Permisos()
        AbrirProductoToolStripMenuItem.Enabled = False
        If inicioCentral.seg_prodopen_ven And vclass_login.PermisosUsuario = 3 Then AbrirProductoToolStripMenuItem.Enabled = True
        If inicioCentral.seg_prodopen_enc And vclass_login.PermisosUsuario = 2 Then AbrirProductoToolStripMenuItem.Enabled = True
        If vclass_login.PermisosUsuario = 1 Then AbrirProductoToolStripMenuItem.Enabled = True
        If vclass_login.PermisosUsuario = 5 Then AbrirProductoToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's data from productos_temp on each call, with columns in the order code,
    ''' description, code. Other methods depend on that order: row actions read the code from column
    ''' 0 and the description from column 1. On any error the message is shown and the grid keeps
    ''' its previous data.
    ''' </summary>
    Public Sub EjecutoConsulta()
        Try
            Dim sql As String
            sql = "SELECT prod_id as Codigo, prod_descrip as Producto, prod_id as CodigoBarras FROM productos_temp"
            Dim MiAdaptador As New Odbc.OdbcDataAdapter(sql, CONN_STRING)
            Dim MiDataSet As New DataTable
            MiAdaptador.Fill(MiDataSet)
            grilla.DataSource = MiDataSet
            ' Column 2 repeats prod_id in a barcode font, so each row previews its barcode.
            grilla.Columns(2).DefaultCellStyle.Font = New Font("IDAutomationHC39M", 12, FontStyle.Regular, GraphicsUnit.Point)
            Call TamanioColumnas()
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 150
        grilla.Columns(1).Width = 400
        grilla.Columns(2).Width = 300
    End Sub

    Private Sub tbus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Escape) Then e.Handled = True : Me.Close()
        If e.KeyChar = Chr(Keys.Return) Then e.Handled = True : SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Enter opens the current row's product. SuppressKeyPress stops the grid from also moving to
    ''' the next row.
    ''' </summary>
    Private Sub grilla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            If grilla.RowCount > 0 Then AbroProducto()
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the product editor without blocking and loads it with the code in column 0 of the
    ''' current row. Callers first check RowCount, because CurrentRow has no row on an empty grid.
    ''' </summary>
    Private Sub AbroProducto()
        Dim nform As New Productos_ABM()
        nform.Show()
        nform.RecuperoDatosProducto(grilla(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        nform.Focus()
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then e.Handled = True : Me.Close()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim nform As New Productos_ABM()
        nform.Show()
        nform.Focus()
    End Sub

    Private Sub menuRequerir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Builds a barcode list, ordered by description, through the BCODE2 report, and shows it in
    ''' the report form.
    ''' </summary>
    Private Sub LISTA_CODIGOS_DE_BARRAS(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boton_Resumen_diario.Click
        Dim sSQL As String = "SELECT prod_descrip,  prod_id FROM productos_temp  order by prod_descrip "
        CrystalReport.AbroReporte_BCODE2(sSQL)
        CrystalReport.Show()
    End Sub

    ''' <summary>
    ''' Same query as the barcode list, but sent to the BCODE1 report.
    ''' </summary>
    Private Sub LISTA_TIKETEADORA_BARRAS(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim sSQL As String = "SELECT prod_descrip,  prod_id FROM productos_temp  order by prod_descrip "
        CrystalReport.AbroReporte_BCODE1(sSQL)
        CrystalReport.Show()
    End Sub

    ''' <summary>
    ''' The multiselect dialog returns SQL text that is appended after the INSERT column list. Its
    ''' columns must therefore line up as code, description, price. A product already in the list
    ''' gets another row, because each row is one label. This is why the single-row delete uses
    ''' LIMIT 1.
    ''' </summary>
    Private Sub MenuBUSCAR_PRODUCTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBUSCAR_PRODUCTOS.Click
        Dim nform As New Productos_MULTISELECT
        Dim sql As String = ""
        Dim str As String = ""
        Dim cmd As New OdbcCommand
        nform.ShowDialog()
        sql = nform.RetornoProducto()
        nform.Dispose()
        ' When no selection was made, nothing is inserted and the grid is not reloaded.
        If nform.vseleccion = False Then Exit Sub
        str = "INSERT INTO productos_temp (prod_id, prod_descrip, prod_precio) " & sql
        cmd.CommandText = str
        cmd.Connection = CONN
        cmd.ExecuteNonQuery()
        Call EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Empties the whole label list after a confirmation whose default button is No.
    ''' DialogResult.No and MsgBoxResult.No share the same numeric value, so the comparison holds.
    ''' </summary>
    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        Dim str As String = ""
        Dim cmd As New OdbcCommand
        Dim da As MsgBoxResult
        da = MessageBox.Show("Esta seguro que desea eliminar todas las etiquetas cargadas ?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If da = MsgBoxResult.No Then Exit Sub
        str = "DELETE FROM productos_temp  "
        cmd.CommandText = str
        cmd.Connection = CONN
        cmd.ExecuteNonQuery()
        Call EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Despite its name, this handles the context menu's delete item. It removes one row with the
    ''' current code through a positional ODBC parameter. LIMIT 1 keeps the other copies of that
    ''' product.
    ''' </summary>
    Private Sub MenuContextualImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminar.Click
        Dim str As String = ""
        Dim cmd As New OdbcCommand
        If grilla.RowCount = 0 Then Exit Sub
        str = "DELETE FROM productos_temp WHERE prod_id = ? LIMIT 1 "
        cmd.CommandText = str
        cmd.Parameters.Add(New OdbcParameter("prod_id", grilla(0, grilla.CurrentRow.Index).Value))
        cmd.Connection = CONN
        cmd.ExecuteNonQuery()
        Call EjecutoConsulta()
    End Sub

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        AbroProducto()
    End Sub

    ''' <summary>
    ''' Copies prod_pre1 from productos into every temporary row, matched by code. A code with no
    ''' match in productos gets NULL. The grid is not reloaded, because it shows no price column.
    ''' </summary>
    Private Sub toolACTUALIZARPRECIOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolACTUALIZARPRECIOS.Click
        Dim str As String = "UPDATE productos_temp set productos_temp.prod_precio= (SELECT prod_pre1 from productos where productos.prod_id=productos_temp.prod_id )  "
        ExecuteTransaction(str)
    End Sub

    ''' <summary>
    ''' The price is aliased to prod_pre1, so the price reports see the same field name in either
    ''' mode. The A4 formats ignore sSQL and run their own query with supplier, color and size
    ''' columns.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sSQL As String = ""
        If cPrecio.Text = "Con Precio" Then
            sSQL = "SELECT prod_descrip,  prod_id, prod_precio as prod_pre1 FROM productos_temp  order by prod_descrip "
        Else
            sSQL = "SELECT prod_descrip,  prod_id FROM productos_temp  order by prod_descrip "
        End If
        Dim printer As String
        Select Case cetiqueta.Text
            Case "ZEBRA 38x20"
                CONFIGURACION_IMPRESION.AbroReporte_ZEBRA_38x20(sSQL)
            Case "ZEBRA 29x20"
                CONFIGURACION_IMPRESION.AbroReporte_ZEBRA_29x20(sSQL)
            Case "ZEBRA 40x30"
                CONFIGURACION_IMPRESION.AbroReporte_ZEBRA_40x30(sSQL)
            Case "ZEBRA 29x20 v2"
                CONFIGURACION_IMPRESION.AbroReporte_ZEBRA_29x20_NEW(sSQL)
            Case "SATO 54x24.5"
                ' Odd counts are rejected before any printing. For example, 5 rows shows the
                ' message and returns.
                If grilla.RowCount Mod 2 = 1 Then MsgBox("Atencion, el numero de etiquetas tiene que ser par", MsgBoxStyle.Critical, "SCC Profesional") : Exit Sub
                ' The current default printer is saved, the configured label printer is made
                ' default while the report runs, and the saved one is restored afterwards.
                printer = CONFIGURACION_IMPRESION.ImpresoraPorDefecto
                SetDefaultPrinter(inicioCentral.ctic_imp_eti)
                CONFIGURACION_IMPRESION.AbroReporte_SATO_51x24(sSQL)
                SetDefaultPrinter(printer)
            Case "Hoja A4 80x60"
                ' The 80x60 query reads prod_prov, prod_color and prod_temporada, so those columns
                ' are filled first.
                Call RELLENO_CON_DATOS_COLOR_PROV_ETC()
                Call ETIQUETAS_A4_80x60("")
            Case "Hoja A4 80x60 PDF"
                Call RELLENO_CON_DATOS_COLOR_PROV_ETC()
                Call ETIQUETAS_A4_80x60("PDF")
            Case "BROTHER 90x29"
                CONFIGURACION_IMPRESION.AbroReporte_BROTHER_90x29(sSQL)
            Case "BROTHER 25x15"
                CONFIGURACION_IMPRESION.AbroReporte_BROTHER_25x15(sSQL)
            Case "BROTHER 29x42"
                CONFIGURACION_IMPRESION.AbroReporte_BROTHER_29x42(sSQL)
            Case "BROTHER 30x15"
                CONFIGURACION_IMPRESION.AbroReporte_BROTHER_30x15(sSQL)
            Case "BROTHER 17x54"
                CONFIGURACION_IMPRESION.AbroReporte_BROTHER_17x54(sSQL)
            Case "BROTHER 62x20 x 2"
                CONFIGURACION_IMPRESION.AbroReporte_BROTHER_62x20_x2(sSQL)
            Case "BROTHER 62x20"
                CONFIGURACION_IMPRESION.AbroReporte_BROTHER_62x20_x1(sSQL)
            Case "BROTHER 62x20 Art."
                CONFIGURACION_IMPRESION.AbroReporte_BROTHER_62x20_Art(sSQL)
            Case "BROTHER 62x29"
                CONFIGURACION_IMPRESION.AbroReporte_BROTHER_62x29(sSQL)
            Case "HONEYWEEL 50x25"
                CONFIGURACION_IMPRESION.AbroReporte_HONEYWEEL_50x25(sSQL)
            Case "XPRINTER 57x31"
                CONFIGURACION_IMPRESION.AbroReporte_XPRINTER_57x31(sSQL)
            Case "BROTHER 62x29 sin precio"
                CONFIGURACION_IMPRESION.AbroReporte_BROTHER_62x29_sp(sSQL)
            ' Unlike the 80x60 cases, these three formats read the supplier, color and size
            ' columns as they already stand, without refilling them.
            Case "Hoja A4 70x37 Troquelada"
                Call ETIQUETAS_A4_70x37("")
            Case "Hoja A4 38x21 Troquelada"
                Call ETIQUETAS_A4_38x21("")
            Case "Hoja A4 40x20"
                Call ETIQUETAS_A4_40x20("")
            Case "ZEBRA 24x60"
                CONFIGURACION_IMPRESION.AbroReporte_ZEBRA_24x60(sSQL)
            Case "ZEBRA 50x25"
                CONFIGURACION_IMPRESION.AbroReporte_ZEBRA_50x25(sSQL)
            Case "TSC 54x24.5"
                CONFIGURACION_IMPRESION.AbroReporte_TSC_51x24(sSQL)
            Case "TSC 38x20"
                CONFIGURACION_IMPRESION.AbroReporte_TSC_38x20(sSQL)
            Case "TSC 34x15"
                CONFIGURACION_IMPRESION.AbroReporte_TSC_34x15(sSQL)
        End Select
    End Sub

    ''' <summary>
    ''' Sends the list, with supplier, color and season columns and ordered by description, to the
    ''' 70x37 report, then shows it.
    ''' </summary>
    Private Sub ETIQUETAS_A4_70x37(ByVal unTipo As String)
        Dim sSQL As String = "SELECT prod_descrip,  prod_id, prod_prov, prod_color, prod_temporada FROM productos_temp  order by prod_descrip "
        Dim ruta As String = ""
        CrystalReport.AbroReporte_ETIQUETA_A4_70x37(sSQL)
        CrystalReport.Show()
    End Sub

    Private Sub ETIQUETAS_A4_38x21(ByVal unTipo As String)
        Dim sSQL As String = "SELECT prod_descrip,  prod_id, prod_prov, prod_color, prod_temporada FROM productos_temp  order by prod_descrip "
        Dim ruta As String = ""
        CrystalReport.AbroReporte_ETIQUETA_A4_38x21(sSQL)
        CrystalReport.Show()
    End Sub

    Private Sub ETIQUETAS_A4_40x20(ByVal unTipo As String)
        Dim sSQL As String = "SELECT prod_descrip,  prod_id, prod_prov, prod_color, prod_temporada FROM productos_temp  order by prod_descrip "
        Dim ruta As String = ""
        CrystalReport.AbroReporte_ETIQUETA_A4_40x20(sSQL)
        CrystalReport.Show()
    End Sub

    ''' <summary>
    ''' In PDF mode the user picks a file path first. An empty path, as on cancel, ends without
    ''' building a report.
    ''' </summary>
    Private Sub ETIQUETAS_A4_80x60(ByVal unTipo As String)
        Dim sSQL As String = "SELECT prod_descrip,  prod_id, prod_prov, prod_color, prod_temporada FROM productos_temp  order by prod_descrip "
        Dim ruta As String = ""
        If unTipo = "PDF" Then
            ruta = RutaDeArhivo_Exportado("PDF")
            If ruta = "" Then Exit Sub
            CrystalReport.AbroReporte_ETIQUETA_A4_80x60_PDF(sSQL, ruta)
            CrystalReport.Show()
        Else
            CrystalReport.AbroReporte_ETIQUETA_A4_80x60(sSQL)
            CrystalReport.Show()
        End If

    End Sub

    ''' <summary>
    ''' Three correlated subqueries fill each temporary row's supplier name, color and talle from
    ''' view_productos, matched by code. Talle is stored in prod_temporada. A code missing from the
    ''' view gets NULL in all three columns.
    ''' </summary>
    Private Sub RELLENO_CON_DATOS_COLOR_PROV_ETC()
        Dim sUPDATE As String = "UPDATE productos_temp set productos_temp.prod_prov= (SELECT prov_razsoc from view_productos where view_productos.prod_id=productos_temp.prod_id ) , productos_temp.prod_color= (SELECT color from view_productos where view_productos.prod_id=productos_temp.prod_id ) , productos_temp.prod_temporada= (SELECT talle from view_productos where view_productos.prod_id=productos_temp.prod_id );"
        ExecuteTransaction(sUPDATE)
    End Sub

    ''' <summary>
    ''' Adds one more copy of the current product. The description comes from grid column 1 and the
    ''' price is looked up fresh, so the new row may carry a different price than the existing
    ''' copies.
    ''' </summary>
    Private Sub AgregarUnoIgualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarUnoIgualToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim precio As Double = Recupero_PRECIO_PRODUCTO(grilla(0, grilla.CurrentRow.Index).Value)
        INSERTO_ETIQUETA_PRODUCTO(grilla(0, grilla.CurrentRow.Index).Value, grilla(1, grilla.CurrentRow.Index).Value, precio)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        Call EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Asks for a quantity in a modal dialog. If vHuboError is set, the dialog is disposed and
    ''' nothing is inserted. Otherwise that many labels of the current product are added, at its
    ''' looked-up price.
    ''' </summary>
    Private Sub EnviarAEtiquetasPorCantToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasPorCantToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim nform As New Ventas_Cant_Man
        Dim cant As Integer
        nform.ShowDialog()
        If nform.vHuboError Then nform.Dispose() : Exit Sub
        cant = nform.RetornoCantidad
        nform.Dispose()
        Dim precio As Double = Recupero_PRECIO_PRODUCTO(grilla(0, grilla.CurrentRow.Index).Value)
        INSERTO_ETIQUETA_PRODUCTO_CANT(grilla(0, grilla.CurrentRow.Index).Value, grilla(1, grilla.CurrentRow.Index).Value, precio, cant)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        Call EjecutoConsulta()
    End Sub

    Private Sub mrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mrefresh.Click
        Call EjecutoConsulta()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sSQL As String = "SELECT prod_descrip,  prod_id FROM productos_temp  order by prod_descrip "
        Dim impresora As String = CONFIGURACION_IMPRESION.ImpresoraPorDefecto()
        SetDefaultPrinter(inicioCentral.ctic_imp_eti)
        CrystalReport.AbroReporte_ETIQUETA_SATO_TEMP(sSQL)
        CrystalReport.Show()
        SetDefaultPrinter(impresora)
    End Sub

    ''' <summary>
    ''' The gondola reports always include the stored price, whatever cPrecio says.
    ''' </summary>
    Private Sub EtiquetaTamañoGondolaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EtiquetaTamañoGondolaToolStripMenuItem.Click
        Dim sSQL As String = "SELECT prod_descrip,  prod_id, prod_precio as prod_pre1 FROM productos_temp  order by prod_descrip "
        CrystalReport.AbroReporte_GONDOLA(sSQL)
        CrystalReport.Show()
    End Sub

    Private Sub EtiquetaA5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EtiquetaA5ToolStripMenuItem.Click
        Dim sSQL As String = "SELECT prod_descrip,  prod_id, prod_precio as prod_pre1 FROM productos_temp  order by prod_descrip "
        CrystalReport.AbroReporte_GONDOLA_A5(sSQL)
        CrystalReport.Show()
    End Sub

    Private Sub Etiqueta10x10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Etiqueta10x10ToolStripMenuItem.Click
        Dim sSQL As String = "SELECT prod_descrip,  prod_id, prod_precio as prod_pre1 FROM productos_temp  order by prod_descrip "
        CrystalReport.AbroReporte_GONDOLA_10x10(sSQL)
        CrystalReport.Show()
    End Sub

    ''' <summary>
    ''' Rewrites every hyphen in the codes as a slash, for example "12-34" becomes "12/34". Later
    ''' price updates and view lookups then match by the rewritten code.
    ''' </summary>
    Private Sub CambiarCodigoDeProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarCodigoDeProductosToolStripMenuItem.Click
        Dim sSQL As String = "UPDATE productos_temp set  prod_id = replace(prod_id,'-','/')"
        ExecuteTransaction(sSQL)
        Call EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes the grid as a semicolon-separated UTF-8 file in the temp folder, named by the current
    ''' time as HHmmss, then opens it with its associated program. The header line uses the grid's
    ''' column names.
    ''' </summary>
    Private Sub Exportar()
        Dim filas As Integer
        Dim columnas As Integer
        Dim i As Object
        Dim j As Object
        filas = Me.grilla.Rows.Count
        columnas = Me.grilla.Columns.Count
        Dim hora As String = Format(Now, "HHmmss").ToString
        Dim filename As String
        ' GetTempPath already ends in a separator, so the path holds a doubled backslash, which
        ' Windows accepts.
        filename = IO.Path.GetTempPath & "\productos_etiqueta_" & hora & ".csv"
        ' OpenWrite does not truncate an existing file, so a same-second file is deleted first.
        ' Otherwise a shorter export would leave old bytes at the end.
        File.Delete(filename)
        Dim stream As System.IO.Stream
        stream = System.IO.File.OpenWrite(filename)
        Dim sw As New System.IO.StreamWriter(stream, System.Text.Encoding.UTF8)
        Try
        Dim tempstr As Object = ""
        For j = 0 To columnas - 1
            tempstr = tempstr & grilla.Columns(j).Name & ";"
        Next
        ' Drops the trailing semicolon left by the loop.
        tempstr = Mid(tempstr, 1, tempstr.ToString.Length - 1)
        sw.WriteLine(tempstr)
        ' With &, Nothing acts as an empty string, so resetting to Nothing starts the next line
        ' empty.
        tempstr = Nothing
        For i = 0 To filas - 1
            For j = 0 To columnas - 1
                If j = 0 Then
                    ' The code column is written raw, not through CampoCsv, and prefixed with a
                    ' non-breaking space.
                    tempstr = tempstr & ("" & ChrW(160))
                    tempstr = tempstr & Convert.ToString(grilla.Item(j, i).Value) & ";"
                Else
                    tempstr = tempstr & CampoCsv(grilla.Item(j, i).Value) & ";"
                End If

            Next
            tempstr = Mid(tempstr, 1, tempstr.ToString.Length - 1)
            sw.WriteLine(tempstr)
            tempstr = Nothing
        Next
        Finally
            ' Closing in Finally releases the file even when a write fails, so Process.Start below
            ' can open it.
            sw.Close()
        End Try
        Try
            Process.Start(filename)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Sorting by bundle quantity in descending order with LIMIT 1 sends only one row to the
    ''' report: the product with the largest prod_cantbul.
    ''' </summary>
    Private Sub Etiqueta5x15ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Etiqueta5x15ToolStripMenuItem.Click
        Dim sSQL As String = "SELECT * FROM productos_temp pt LEFT JOIN view_productos_bultos p on p.prod_id=pt.prod_id order by p.prod_cantbul desc limit 1 "
        CrystalReport.AbroReporte_GONDOLA_5x15(sSQL)
        CrystalReport.Show()
    End Sub

    ''' <summary>
    ''' Sends every column of both tables to the report, with no ordering.
    ''' </summary>
    Private Sub Etiquetas70x50ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Etiquetas70x50ToolStripMenuItem.Click
        Dim sSQL As String = "SELECT * FROM productos_temp pt LEFT JOIN view_productos p on p.prod_id=pt.prod_id "
        CrystalReport.AbroReporte_GONDOLA_70x50(sSQL)
        CrystalReport.Show()
    End Sub

    Private Sub EtiquetaTamañoGondolaAmpliadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EtiquetaTamañoGondolaAmpliadaToolStripMenuItem.Click
        Dim sSQL As String = "SELECT prod_descrip,  prod_id, prod_precio as prod_pre1 FROM productos_temp  order by prod_descrip "
        CrystalReport.AbroReporte_GONDOLA_AMP(sSQL)
        CrystalReport.Show()
    End Sub

    Private Sub menuEtiquetasTalnorex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEtiquetasTalnorex.Click
        ' The VPS filter sits in the LEFT JOIN condition. A temporary row with no view row for
        ' this VPS still appears, but its p.prod_id and prod_pre1 come back NULL.
        Dim sSQL As String = "SELECT p.prod_id, UPPER(pt.prod_descrip) as prod_descrip, prod_pre1  FROM productos_temp pt LEFT JOIN view_productos p on p.prod_id=pt.prod_id and vps_id = " & vclass_login.VPS_ID & " "
        CrystalReport.AbroReporte_GONDOLA_TALNOREX(sSQL)
        CrystalReport.Show()
    End Sub

    Private Sub EtiquetasTalnorex64ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEtiquetasTalnorex2.Click
        ' Same query as the Talnorex menu item, but sent to the second Talnorex report.
        Dim sSQL As String = "SELECT p.prod_id, UPPER(pt.prod_descrip) as prod_descrip, prod_pre1  FROM productos_temp pt LEFT JOIN view_productos p on p.prod_id=pt.prod_id and vps_id = " & vclass_login.VPS_ID & " "
        CrystalReport.AbroReporte_GONDOLA_TALNOREX_2(sSQL)
        CrystalReport.Show()
    End Sub
End Class
