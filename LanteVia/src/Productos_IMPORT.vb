' Imports products from a worksheet named Importacion into the productos table and its related
' tables, and separately bulk-loads product images from a folder. MenuArchivo picks the workbook
' and Cargar fills grilla through OLE DB. MenuControl then runs CorreccionGrilla, which normalizes
' cells, fills default prices, writes error text into an extra column and sets vcomprob.
' MenuImportar writes each error-free row inside one ODBC transaction, inserting new products or
' updating existing ones. varchivo and vcomprob gate the import, and the vCol_ fields fix the
' column positions that every step reads.
Imports System.Data.OleDb
Imports System.Data.Odbc
Public Class Productos_IMPORT

#Region "Variables"
    Private bindingSource1 As New System.Windows.Forms.BindingSource
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Full path of the loaded workbook. An empty value tells MenuControl and MenuImportar that
    ''' nothing has been loaded yet.
    ''' </summary>
    Private varchivo As String
    ''' <summary>
    ''' Counts of rows that failed or passed the last check; they hold only whole counts. Nuevo and
    ''' MenuControl reset both before CorreccionGrilla adds to them.
    ''' </summary>
    Private vcant_reg_err As Double
    Private vcant_reg_ok As Double
    ''' <summary>
    ''' Set to True only after CorreccionGrilla has run, and MenuImportar refuses to write until it
    ''' is True. Nuevo and crub_CheckedChanged set it back to False.
    ''' </summary>
    Private vcomprob As Boolean = False
    'Nombre de las Columnas
    Private vCol_Cod As Integer = 0
    Private vCol_Des As Integer = 1
    Private vCol_Pcos As Integer = 2
    Private vCol_Pven As Integer = 3
    Private vCol_P2 As Integer = 4
    Private vCol_P3 As Integer = 5
    Private vCol_P4 As Integer = 6
    Private vCol_P5 As Integer = 7
    Private vCol_Stock As Integer = 8
    Private vCol_Rub As Integer = 9
    Private vCol_Pro As Integer = 10
    Private vCol_Marca As Integer = 11
    Private vCol_CodAlt As Integer = 12
    Private vCol_Error As Integer = 13
#End Region
    ''' <summary>
    ''' Sets widths and editability after Cargar binds the sheet, then appends the unbound error
    ''' column. Because it is added after the 13 bound columns it takes index 13, which is why
    ''' vCol_Error is 13 even though the column key is "9".
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Columns(vCol_Cod).Width = 100
        grilla.Columns(vCol_Cod).ReadOnly = False
        grilla.Columns(vCol_Des).Width = 200
        grilla.Columns(vCol_Des).ReadOnly = True
        grilla.Columns(vCol_Pcos).Width = 60
        grilla.Columns(vCol_Pven).Width = 60
        grilla.Columns(vCol_P2).Width = 60
        grilla.Columns(vCol_P3).Width = 60
        grilla.Columns(vCol_P4).Width = 60
        grilla.Columns(vCol_P5).Width = 60
        grilla.Columns(vCol_Stock).Width = 60
        grilla.Columns(vCol_Rub).Width = 100
        grilla.Columns(vCol_Pro).Width = 150
        grilla.Columns(vCol_Marca).Width = 100
        grilla.Columns(vCol_CodAlt).Width = 40
        grilla.Columns.Add("9", "Errores Detectados")
        grilla.Columns(vCol_Error).Width = 300
        grilla.Columns(vCol_Error).ReadOnly = True
    End Sub
    ''' <summary>
    ''' Escape closes the form. Enter is swallowed and replaced with a Tab key press, so focus moves
    ''' to the next control.
    ''' </summary>
    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        ' Clearing varchivo after Nuevo makes MenuControl and MenuImportar ask for a file again.
        Nuevo()
        varchivo = ""
    End Sub
    Private Sub Nuevo()
        On Error Resume Next
        grilla.DataSource = Nothing
        grilla.Columns.RemoveAt(0)
        vcant_reg_ok = 0
        vcant_reg_err = 0
        tren1.Text = "0"
        tren2.Text = "0"
        tren3.Text = "0"
        tren4.Text = "0"
        tren5.Text = "0"
        lcant.Text = "Total de Registros: 0"
        lcanimp.Text = "Registros a Importar: 0"
        lcanerr.Text = "Registros con Error: 0"
        vcomprob = False
    End Sub
    ''' <summary>
    ''' Loads the sheet sHoja of the workbook SLibro into grilla. Nuevo runs first, so the counters,
    ''' labels and vcomprob reflect a fresh load.
    ''' </summary>
    Public Sub Cargar(ByVal dgView As DataGridView, ByVal SLibro As String, ByVal sHoja As String)
        Dim sConnection As String = ""
        Nuevo()
        Try
            If IO.File.Exists(SLibro) = False Then
                MsgBox("No se encontró el Libro: " & SLibro, MsgBoxStyle.Critical, "Ruta inválida")
                Exit Sub
            End If
            ' The extension picks the connection string: .xls uses Excel 8.0 properties and .xlsx
            ' uses Excel 12.0. The comparison is case-sensitive, so any other value, upper-case
            ' included, throws and ends in the Catch message. HDR=YES treats the first sheet row
            ' as headers, and IMEX=1 reads mixed-type columns as text.
            Dim sExt As String = IO.Path.GetExtension(SLibro)
            If sExt = ".xls" Then
                sConnection &= "Provider=Microsoft.ACE.OLEDB.12.0" & ";Data Source=" & SLibro &
                               ";Extended Properties=""Excel 8.0;HDR=YES;IMEX=1;"""
            ElseIf sExt = ".xlsx" Then
                sConnection &= "Provider=Microsoft.ACE.OLEDB.12.0" & ";"
                sConnection &= "Data Source=" & SLibro
                sConnection &= ";Extended Properties=""Excel 12.0;HDR=YES;IMEX=1;"""
            Else
                Throw New ArgumentException("La extensión " & sExt &
                                            " del archivo no está permitida.")
            End If
            Dim oconn As New OleDbConnection(sConnection)
            ' OLE DB addresses a worksheet as [name$], so "Importacion" becomes [Importacion$].
            ' The adapter opens and closes its own connection from the string.
            Dim oad As New OleDbDataAdapter("Select  * From [" _
                                            & sHoja & "$]  ", sConnection)
            Dim ds As New System.Data.DataSet
            oad.Fill(ds)
            grilla.DataSource = ds.Tables(0)
            TamanioColumnas()
            ' These counters are still 0 here because Nuevo just reset them; they change only
            ' after MenuControl runs the check.
            lcanimp.Text = "Registros a Importar: " & vcant_reg_ok.ToString
            lcanerr.Text = "Registros con Error: " & vcant_reg_err.ToString
            lcant.Text = "Total de Registros: " & grilla.Rows.Count.ToString
        Catch ex As Exception
            MsgBox("Error, el archivo no contiene el formato de Archivo de Importacion de Productos, utilice la plantilla" & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' The filter lists both .xls and .xlsx. The chosen file is read from the sheet named
    ''' Importacion, which the workbook must contain.
    ''' </summary>
    Private Sub MenuArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuArchivo.Click
        OpenFileDialog1.Title = "Seleccione un Archivo a Importar"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Archivos de Excel (*.xls)|*.xls;*.xlsx"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            varchivo = OpenFileDialog1.FileName
            Cargar(grilla, varchivo, "Importacion")
        End If
    End Sub
    Private Sub MenuPlantilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPlantilla.Click
        Try
            ' Opens the template file in the application folder with whatever program the system
            ' associates with .xlt files. A missing file ends in the message below.
            System.Diagnostics.Process.Start(Application.StartupPath() & "\PlantillaSCC_Simple.xlt")
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Validates and fills every grid row in place, in a fixed order. Prices are derived and
    ''' defaulted before rounding. P2 to P5 are rounded only while the row has no error yet, because
    ''' those cells may still hold DBNull and CDbl would throw. Each error appends a tagged phrase
    ''' to the error cell: a row with no code and no description ends with "CODIGO VACIO;
    ''' DESCRIPCION VACIA; ", and MenuImportar skips it.
    ''' </summary>
    Private Sub CorreccionGrilla()
        Dim verror As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        For i = 0 To grilla.RowCount - 1
            ' Reset per row, so running the check again rebuilds the message instead of appending
            ' to the previous one.
            grilla(vCol_Error, i).Value = ""
            verror = False
            If IsDBNull(grilla(vCol_Cod, i).Value) Then
                grilla(vCol_Error, i).Value = "CODIGO VACIO; "
                verror = True
            Else
                ' Apostrophes become the ´ character and non-breaking spaces (ChrW(160)) are
                ' dropped. A code pasted with those characters is therefore stored and compared in
                ' the same plain form.
                grilla(vCol_Cod, i).Value = reemplazarTexto(grilla(vCol_Cod, i).Value, "'", "´")
                grilla(vCol_Cod, i).Value = reemplazarTexto(grilla(vCol_Cod, i).Value, ChrW(160), "")
                If Not IsDBNull(grilla(vCol_CodAlt, i).Value) Then
                    grilla(vCol_CodAlt, i).Value = reemplazarTexto(grilla(vCol_CodAlt, i).Value, ChrW(160), "")
                End If
            End If
            If IsDBNull(grilla(vCol_Des, i).Value) Then
                grilla(vCol_Error, i).Value += "DESCRIPCION VACIA; "
                verror = True
            Else
                grilla(vCol_Des, i).Value = reemplazarTexto(grilla(vCol_Des, i).Value, "'", "´")
            End If
            If IsDBNull(grilla(vCol_Pcos, i).Value) Then
                grilla(vCol_Error, i).Value += "P.COSTO VACIO; "
                verror = True
            End If
            ' A blank stock is not an error; it becomes 0.
            If IsDBNull(grilla(vCol_Stock, i).Value) Then
                grilla(vCol_Stock, i).Value = "0"
            End If
            ' ************************************************************************************************
            If IsNumeric(tren1.Text) And Not IsDBNull(grilla(vCol_Pcos, i).Value) And tren1.Text <> "0" Then
                ' When tren1 holds a non-zero number and the cost exists, the sale price is
                ' recalculated from the cost through PorcentajeCalculo and overrides the sheet
                ' value. With tren1 at 0, the sheet's sale price is kept.
                grilla(vCol_Pven, i).Value = PorcentajeCalculo(grilla(vCol_Pcos, i).Value, tren1.Text, "Incremento")
            End If
            If IsDBNull(grilla(vCol_Pven, i).Value) Then
                grilla(vCol_Error, i).Value += "P.VENTA VACIO; "
                verror = True
            End If
            If Not IsDBNull(grilla(vCol_Pven, i).Value) And Not IsDBNull(grilla(vCol_Pcos, i).Value) Then
                ' Example: a cost of 120 with a sale price of 100 flags the row, while equal
                ' values pass.
                If CDbl(grilla(vCol_Pcos, i).Value) > CDbl(grilla(vCol_Pven, i).Value) Then
                    grilla(vCol_Error, i).Value += "P.COSTO MAYOR A P.VENTA; "
                    verror = True
                End If
            End If
            ' *************************************************************************************************
            If IsNumeric(tren2.Text) And Not IsDBNull(grilla(vCol_Pcos, i).Value) And tren2.Text <> "0" Then
                ' tren2 to tren4 work the same way for P2 to P4. A price still blank afterwards
                ' takes the sale price, and for P2 an empty string also counts as blank.
                grilla(vCol_P2, i).Value = PorcentajeCalculo(grilla(vCol_Pcos, i).Value, tren2.Text, "Incremento")
            End If
            If IsDBNull(grilla(vCol_P2, i).Value) Or grilla(vCol_P2, i).Value.ToString = "" Then
                grilla(vCol_P2, i).Value = grilla(vCol_Pven, i).Value
            End If
            If IsNumeric(tren3.Text) And Not IsDBNull(grilla(vCol_Pcos, i).Value) And tren3.Text <> "0" Then
                grilla(vCol_P3, i).Value = PorcentajeCalculo(grilla(vCol_Pcos, i).Value, tren3.Text, "Incremento")
            End If
            If IsDBNull(grilla(vCol_P3, i).Value) Then
                grilla(vCol_P3, i).Value = grilla(vCol_Pven, i).Value
            End If
            ' **************************************************************************************************
            If IsNumeric(tren4.Text) And Not IsDBNull(grilla(vCol_Pcos, i).Value) And tren4.Text <> "0" Then
                grilla(vCol_P4, i).Value = PorcentajeCalculo(grilla(vCol_Pcos, i).Value, tren4.Text, "Incremento")
            End If
            If IsDBNull(grilla(vCol_P4, i).Value) Then
                grilla(vCol_P4, i).Value = grilla(vCol_Pven, i).Value
            End If
            ' *************************************************************************************************
            ' COMPLETO HASTA EL 5 precio, esto se debe a un requerimiento de implementacion
            ' en la cual hay 5 precios que se manejan por tienda.
            ' *************************************************************************************************
            If IsDBNull(grilla(vCol_P5, i).Value) Then
                ' P5 is never derived from a percentage; it holds either the sheet value or the
                ' sale price.
                grilla(vCol_P5, i).Value = grilla(vCol_Pven, i).Value
            End If
            ' ***************************************************************************************************
            'redondeo
            If Not IsDBNull(grilla(vCol_Pcos, i).Value) Then
                ' Rounded to inicioCentral.sys_cant_dec decimals; with 2 decimals, 10.456 becomes
                ' 10.46.
                grilla(vCol_Pcos, i).Value = Math.Round(CDbl(grilla(vCol_Pcos, i).Value), inicioCentral.sys_cant_dec)
            End If
            If Not IsDBNull(grilla(vCol_Pven, i).Value) Then
                grilla(vCol_Pven, i).Value = Math.Round(CDbl(grilla(vCol_Pven, i).Value), inicioCentral.sys_cant_dec)
            End If
            If Not verror = True Then
                ' Guarded by verror because a blank sale price makes P2 to P5 copy DBNull from it,
                ' and CDbl would fail. The rubro, proveedor and marca checks come after this
                ' guard, so their errors do not affect it.
                grilla(vCol_P2, i).Value = Math.Round(CDbl(grilla(vCol_P2, i).Value), inicioCentral.sys_cant_dec)
                grilla(vCol_P3, i).Value = Math.Round(CDbl(grilla(vCol_P3, i).Value), inicioCentral.sys_cant_dec)
                grilla(vCol_P4, i).Value = Math.Round(CDbl(grilla(vCol_P4, i).Value), inicioCentral.sys_cant_dec)
                grilla(vCol_P5, i).Value = Math.Round(CDbl(grilla(vCol_P5, i).Value), inicioCentral.sys_cant_dec)
            End If
            If IsDBNull(grilla(vCol_Rub, i).Value) Then
                ' A blank rubro, proveedor or marca becomes "SIN ESPECIFICAR", which then must
                ' exist in its table unless the matching box is checked.
                grilla(vCol_Rub, i).Value = "SIN ESPECIFICAR"
            End If
            grilla(vCol_Rub, i).Value = reemplazarTexto(grilla(vCol_Rub, i).Value, "'", "´")
            ' With crub checked the lookup is skipped, and MenuImportar later creates a missing
            ' rubro. With crub unchecked, a rubro not found in rubros.descrip is an error. cprov
            ' and cmar do the same for proveedores.prov_razsoc and marcas.descrip.
            If Not crub.Checked AndAlso Not Existe_DatoEnTabla_VPS(grilla(vCol_Rub, i).Value, "rubros", "descrip") Then
                grilla(vCol_Error, i).Value += "RUBRO INEXISTENTE; "
                verror = True
            End If
            If IsDBNull(grilla(vCol_Pro, i).Value) Then
                grilla(vCol_Pro, i).Value = "SIN ESPECIFICAR"
            End If
            grilla(vCol_Pro, i).Value = reemplazarTexto(grilla(vCol_Pro, i).Value, "'", "´")
            If Not cprov.Checked AndAlso Not Existe_DatoEnTabla(grilla(vCol_Pro, i).Value, "proveedores", "prov_razsoc") Then
                grilla(vCol_Error, i).Value += "PROVEEDOR INEXISTENTE; "
                verror = True
            End If
            If IsDBNull(grilla(vCol_Marca, i).Value) Then
                grilla(vCol_Marca, i).Value = "SIN ESPECIFICAR"
            End If
            grilla(vCol_Marca, i).Value = reemplazarTexto(grilla(vCol_Marca, i).Value, "'", "´")
            If Not cmar.Checked AndAlso Not Existe_DatoEnTabla_VPS(grilla(vCol_Marca, i).Value.ToString, "marcas", "descrip") Then
                grilla(vCol_Error, i).Value += "MARCA INEXISTENTE; "
                verror = True
            End If
            If IsDBNull(grilla(vCol_CodAlt, i).Value) Then
                ' A blank vCol_CodAlt value becomes "0".
                grilla(vCol_CodAlt, i).Value = "0"
            End If

            If verror = True Then
                ' Salmon marks the rows MenuImportar will skip. The counters accumulate, which is
                ' why callers reset them first.
                grilla.Rows(i).DefaultCellStyle.BackColor = Color.Salmon
                vcant_reg_err += 1
            Else
                grilla.Rows(i).DefaultCellStyle.BackColor = Color.White
                vcant_reg_ok += 1
            End If
        Next
        Me.Cursor = Cursors.Default
        lcanimp.Text = "Registros a Importar: " & vcant_reg_ok.ToString
        lcanerr.Text = "Registros con Error: " & vcant_reg_err.ToString
        lcant.Text = "Total de Registros: " & grilla.Rows.Count.ToString
    End Sub
    Private Sub MenuControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuControl.Click
        ' Requires a loaded file. vcomprob becomes True only after the check finishes, so
        ' MenuImportar can rely on every row's error cell having been written.
        If varchivo = "" Then
            MsgBox("Seleccione un archivo a importar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' Only tren1 is reset here; CorreccionGrilla skips tren2 to tren4 whenever they are not
        ' numeric.
        If Not IsNumeric(tren1.Text) Then
            tren1.Text = "0"
        End If
        ' Reset before the check so that running it twice does not double the counts.
        vcant_reg_ok = 0
        vcant_reg_err = 0
        CorreccionGrilla()
        vcomprob = True
    End Sub
    ''' <summary>
    ''' Raised when an edited cell value cannot be stored in the bound DataTable column. The message
    ''' always appears, but only constraint violations get error text on the row and the cell.
    ''' </summary>
    Private Sub grilla_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grilla.DataError
        MessageBox.Show("Se produjo el siguiente error: " & "El valor del campo debe ser numerico")
        If TypeOf (e.Exception) Is ConstraintException Then
            Dim view As DataGridView = CType(sender, DataGridView)
            view.Rows(e.RowIndex).ErrorText = "an error"
            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"
            e.ThrowException = False
        End If
    End Sub
    ''' <summary>
    ''' Turns a typed '.' into ',' so percentages are entered with a comma decimal separator; the
    ''' handlers for tren2 to tren4 do the same.
    ''' </summary>
    Private Sub tren1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tren1.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub
    Private Sub tren2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tren2.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub
    Private Sub tren3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tren3.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub
    Private Sub tren4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tren4.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub
    ''' <summary>
    ''' The three cstock texts are compared literally in MenuImportar, so any rename must be made in
    ''' both places; item 0 makes "No Altera Stock" the default. cvps is filled for the logged-in
    ''' entity and preset to its current VPS description.
    ''' </summary>
    Private Sub Productos_IMPORT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vcant_reg_ok = 0
        vcant_reg_err = 0
        cstock.Items.Add("No Altera Stock")
        cstock.Items.Add("Sumar al Stock")
        cstock.Items.Add("Reemplazar Stock")
        cstock.Text = cstock.Items(0)
        LlenoCombo_VPS_SegunEntidad(cvps, vclass_login.ent_id)
        cvps.Text = vclass_login.VPS_DESC
    End Sub
    ''' <summary>
    ''' Writes every row whose error cell is empty inside a single transaction on the shared ODBC
    ''' connection. Any exception rolls back all rows, so either the whole batch is stored or none
    ''' of it. For each row it adjusts stock and creates a missing rubro, marca or proveedor when
    ''' its box is checked. It then resolves their IDs, records cost history when the cost changed,
    ''' and inserts or updates the product.
    ''' </summary>
    Private Sub MenuImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImportar.Click
        Dim mycommand As New OdbcCommand
        Dim sql As String = ""
        Dim Trans As OdbcTransaction
        Dim vprodid As String
        Dim vproddes As String
        Dim varbolito As Double = 0
        Dim vcostoact As Double
        Dim vprod_id As String
        Dim vcanterrores As String
        Dim voldcosto As Double
        Dim vforma As String
        Dim updatecampos As String = ""
        Dim vmarca_id As String
        Dim vrub As String
        Dim vp1, vp2, vp3, vp4, vp5 As Double
        Dim vprov_id As String
        Dim vprov As String
        Dim vstock As Double
        Dim vstockact As Double = 0
        vforma = ""
        voldcosto = 0
        If varchivo = "" Then
            MsgBox("Seleccione un archivo a importar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' vcomprob guarantees that CorreccionGrilla filled the error column and the defaults this
        ' loop relies on.
        If vcomprob = False Then
            MsgBox("Antes de guardar la importacion debe presionar el boton Comprobar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        mycommand.Connection = class_ConexionODBC.CONN
        ' The transaction begins before the Try, so a failure to begin it is not caught here.
        Trans = class_ConexionODBC.CONN.BeginTransaction()
        Try
            Me.Cursor = Cursors.WaitCursor
            mycommand.Connection = class_ConexionODBC.CONN
            mycommand.Transaction = Trans
            For i = 0 To grilla.RowCount - 1
                vcanterrores = grilla(vCol_Error, i).Value
                ' Rows with any error text are skipped; CorreccionGrilla leaves an empty string on
                ' valid rows.
                If vcanterrores = "" Then
                    ' vprodid is the product code from vCol_Cod, while vprod_id holds the
                    ' vCol_CodAlt value.
                    vprodid = grilla(vCol_Cod, i).Value
                    vproddes = grilla(vCol_Des, i).Value
                    vcostoact = grilla(vCol_Pcos, i).Value
                    vp1 = grilla(vCol_Pven, i).Value
                    vp2 = grilla(vCol_P2, i).Value
                    vp3 = grilla(vCol_P3, i).Value
                    vp4 = grilla(vCol_P4, i).Value
                    vp5 = grilla(vCol_P5, i).Value
                    vstock = grilla(vCol_Stock, i).Value
                    vrub = grilla(vCol_Rub, i).Value
                    vmarca_id = grilla(vCol_Marca, i).Value
                    vprod_id = grilla(vCol_CodAlt, i).Value
                    vprov = grilla(vCol_Pro, i).Value
                    ' REDONDEO OBLIGATORIO O INESTABILIDAD EN EL SISTEMA (13/10/2011)
                    vcostoact = Math.Round(vcostoact, inicioCentral.sys_cant_dec)
                    vp1 = Math.Round(vp1, inicioCentral.sys_cant_dec)
                    vp2 = Math.Round(vp2, inicioCentral.sys_cant_dec)
                    vp3 = Math.Round(vp3, inicioCentral.sys_cant_dec)
                    vp4 = Math.Round(vp4, inicioCentral.sys_cant_dec)
                    vp5 = Math.Round(vp5, inicioCentral.sys_cant_dec)
                    ' *************************************************************************************** 
                    'stock
                    vstockact = Stock_Producto(vprodid, 0, Trans)
                    ' Stock_Producto reads the current stock inside the transaction. With sheet
                    ' stock 5 and current stock 12, "No Altera Stock" keeps 12, "Sumar al Stock"
                    ' gives 17 and "Reemplazar Stock" keeps the sheet's 5.
                    Select Case cstock.Text
                        Case "No Altera Stock"
                            vstock = vstockact
                        Case "Sumar al Stock"
                            vstock = vstock + vstockact
                        Case "Reemplazar Stock"
                            vstock = vstock
                    End Select
                    'rubro
                    If Not Existe_DatoEnTabla_VPS(vrub, "rubros", "descrip", Trans) = True And crub.Checked = True Then
                        AgregoRubro(vrub, vclass_login.VPS_ID, Trans)
                    End If
                    ' *************************************************************************************** 
                    'marca
                    If Not Existe_DatoEnTabla_VPS(vmarca_id, "marcas", "descrip", Trans) = True And cmar.Checked = True Then
                        AgregoMarca(vmarca_id, vclass_login.VPS_ID, Trans)
                    End If
                    ' *************************************************************************************** 
                    'proveedor
                    If Not Existe_DatoEnTabla(vprov, "proveedores", "prov_razsoc", Trans) = True And cprov.Checked = True Then
                        AgregoProveedor(vprov, Trans)
                    End If

                    ' IDs are looked up by description inside the same transaction, so entries
                    ' created just above are visible.
                    vrub = CStr(Recupero_RUBRO_ID(grilla(vCol_Rub, i).Value, Trans))
                    vmarca_id = CStr(Recupero_MARCA_ID(grilla(vCol_Marca, i).Value, Trans))
                    vprov_id = CStr(Recupero_PROVEEDOR_ID(vprov, Trans))

                    ' *************** Proceso de Actualizacion de Precio en el Caso de ser distinto ************
                    ' **************** Se guarda el Precio de Costo Anterior para guardar el Historial ***********
                    voldcosto = Recupero_COSTO_PRODUCTO(vprodid, Trans)
                    If voldcosto <> vcostoact Then
                        INSERTO_HISTORICO_CAMBIO_PRECIO_COSTO(vprodid, vcostoact, Trans)
                    End If
                    ' A product counts as existing per code and current VPS; if absent it is
                    ' inserted, otherwise it is updated.
                    If Not Existe_Producto_En_Deposito(vprodid, vclass_login.VPS_ID, Trans) Then
                        ' ODBC placeholders are positional. The 21 ? marks take, in order: code,
                        ' description, cost twice, five prices, the five tren values, stock,
                        ' rubro, marca, proveedor, the current timestamp, vprod_id and VPS. iva_id
                        ' is fixed at 1, and the remaining fields are literal zeros or empty
                        ' strings.
                        sql = "INSERT INTO productos(prod_id, prod_descrip , prod_precos,costo_prov, iva_id ," &
                        "prod_pre1,prod_pre2,prod_pre3,prod_pre4,prod_pre5,   prod_rent1, prod_rent2, prod_rent3,prod_rent4,prod_rent5, prod_stock_act, prod_stock_cri, prod_stock_ped, rubro_id, marca_id,   prod_ubicacion, prod_cod_bulto, prov_id," &
                        "prod_observaciones, fecha_alta, prod_cod_alternativo, vps_id )   VALUES (?,?,?,?,1,?,?,?,?,?, " &
                        "   ?,?,?,?,?,?,0,0,?,?," &
                        "   '', '', ?, '', ?,?, ?  )"
                        mycommand.CommandText = sql
                        AgregoParametros(mycommand, vprodid, vproddes, Convertir(vcostoact), Convertir(vcostoact), Convertir(vp1),
                                         Convertir(vp2), Convertir(vp3), Convertir(vp4), Convertir(vp5),
                                         Convertir(tren1.Text), Convertir(tren2.Text), Convertir(tren3.Text), Convertir(tren4.Text), Convertir(tren5.Text), Convertir(vstock), vrub, vmarca_id,
                                         vprov_id, Format(Now, "yyyy-MM-dd HH:mm:ss"), vprod_id, vclass_login.VPS_ID)
                        mycommand.ExecuteNonQuery()
                        ' *************************************
                        If Not Existe_ProductoProveedor(vprov_id, vprodid, Trans) Then
                            mycommand.CommandText = "INSERT INTO proveedores_listas (prov_id, prod_id, precio,primario, ent_id, vps_id) VALUES (?,?,?,'SI', ?, ?)  "
                            AgregoParametros(mycommand, vprov_id, vprodid, Convertir(vcostoact), vclass_login.ent_id, vclass_login.VPS_ID)
                            mycommand.ExecuteNonQuery()
                        End If
                        ' Stock history for a new product records 0 as the previous stock.
                        mycommand.CommandText = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host,vps_id )  " &
                        "VALUES (?, 'Alta de Stock Producto XLS', '0', ?, ?, ?, ? ) "
                        AgregoParametros(mycommand, vprodid, Convertir(vstock), vclass_login.NombreUsuario, vclass_login.HostUsuario, vclass_login.VPS_ID)
                        mycommand.ExecuteNonQuery()
                    Else
                        ' creemp decides whether the sheet description overwrites the stored one.
                        ' The value list below adds vproddes first only in that case, keeping
                        ' placeholder and value counts equal: 20 with it, 19 without.
                        If creemp.Checked = True Then
                            updatecampos = " prod_descrip=? , "
                        Else
                            updatecampos = "  "
                        End If

                        ' ExecuteScalar yields Nothing when no row matches, and Nothing compares
                        ' equal to "" in Visual Basic, so a missing price-list entry gets
                        ' inserted.
                        If RecuperoExistenciaListaPrecio(vprodid, vprov_id, vclass_login.ent_id, vclass_login.VPS_ID, Trans) = "" Then
                            mycommand.CommandText = "INSERT INTO proveedores_listas (prov_id, prod_id, precio,primario, ent_id, vps_id) VALUES (?,?,?,'SI', ?, ?)  "
                            AgregoParametros(mycommand, vprov_id, vprodid, Convertir(vcostoact), vclass_login.ent_id, vclass_login.VPS_ID)
                            mycommand.ExecuteNonQuery()
                        End If
                        sql = "UPDATE productos  SET " & updatecampos & " prod_precos=?" &
                              ",costo_prov=?" &
                               ", prod_pre1=?" &
                               ",prod_pre2=?" &
                               ",prod_pre3=?" &
                               ",prod_pre4=?" &
                               ",prod_pre5=?" &
                              ",   prod_rent1=?, prod_rent2=?, prod_rent3=?, prod_rent4=?, prod_rent5=?, prod_stock_act=?" &
                               ", rubro_id=?, prov_id=?,marca_id=?, prod_cod_alternativo=? WHERE prod_id=? AND vps_id = ?  "
                        mycommand.CommandText = sql
                        Dim valores As New List(Of Object)
                        If creemp.Checked = True Then
                            valores.Add(vproddes)
                        End If
                        valores.AddRange(New Object() {Convertir(vcostoact), Convertir(vcostoact), Convertir(vp1), Convertir(vp2), Convertir(vp3), Convertir(vp4), Convertir(vp5),
                                                       Convertir(tren1.Text), Convertir(tren2.Text), Convertir(tren3.Text), Convertir(tren4.Text), Convertir(tren5.Text), Convertir(vstock),
                                                       vrub, vprov_id, vmarca_id, vprod_id, vprodid, vclass_login.VPS_ID})
                        AgregoParametros(mycommand, valores.ToArray())
                        mycommand.ExecuteNonQuery()
                        ' For updated products, stock history is written only when the stock mode
                        ' can change the stock, recording the values before and after.
                        If cstock.Text <> "No Altera Stock" Then
                            vforma = "Modificacion de Stock Producto XLS Completo | " & cstock.Text
                            mycommand.CommandText = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id)  " &
                            "VALUES (?, ?, ?, ?, ?, ?, ? ) "
                            AgregoParametros(mycommand, vprodid, vforma, Convertir(vstockact), Convertir(vstock), vclass_login.NombreUsuario, vclass_login.HostUsuario, vclass_login.VPS_ID)
                            mycommand.ExecuteNonQuery()
                        End If
                    End If
                    '*********************************************************
                    varbolito = varbolito + 1 'Cantidad de productos actualizados
                End If
            Next
            ' Commit runs once after the loop, and the count shown is the number of rows written.
            Trans.Commit()
            Me.Cursor = Cursors.Default
            MsgBox("La importacion fue efectuada correctamente; se importaron " & varbolito.ToString & " items.", MsgBoxStyle.Information, vsistema_nombre)
        Catch Ex As Exception
            Me.Cursor = Cursors.Default
            ' The message includes the last product INSERT or UPDATE text held in sql. Rollback
            ' errors are ignored, so this message is the only feedback.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & Ex.Message & vbCrLf & vbCrLf & sql, MsgBoxStyle.Critical, vsistema_nombre)
            Try
                Trans.Rollback()
            Catch
            End Try
        End Try
    End Sub
    Private Sub grilla_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub
    Private Sub crub_CheckedChanged(sender As Object, e As System.EventArgs) Handles crub.CheckedChanged
        vcomprob = False 'si cambia la opcion ya no es valido lo comprobado 
    End Sub
    ''' <summary>
    ''' Returns the primario value of the supplier price-list row for the product, supplier, entity
    ''' and VPS, or Nothing when there is none. Only the product code is a parameter; the other
    ''' three are written into the SQL text, with prov_id quoted as a string.
    ''' </summary>
    Public Function RecuperoExistenciaListaPrecio(ByVal unProducto As String, ByVal unProvID As Double, ByVal unaEntID As Double, ByVal unVPSID As Double, ByVal tran As OdbcTransaction) As String
        Dim ssql As String
        Dim sresult As String = CStr(0)
        ssql = "SELECT primario FROM proveedores_listas v where prov_id= " & "'" & CStr(unProvID) & "'" & " AND " & "prod_id" & " = ? and ent_id = " & CStr(unaEntID) & " AND vps_id= " & unVPSID & "  "
        Dim mycommand As New OdbcCommand(ssql, class_ConexionODBC.CONN)
        mycommand.Transaction = tran
        mycommand.Parameters.Add("", OdbcType.VarChar).Value = unProducto
        sresult = mycommand.ExecuteScalar
        Return sresult
    End Function
    Private Sub bImportarImagenesFromFolder_Click(sender As System.Object, e As System.EventArgs) Handles bImportarImagenesFromFolder.Click
        abrir_imagen()
    End Sub
    ''' <summary>
    ''' Asks for a folder and, for every code in productos, looks for the file
    ''' &lt;folder&gt;\&lt;code&gt;.jpg. When getTamFile reports more than 100 for a file, the whole
    ''' run stops with a message. Each file found is loaded into pImagenTipo, written back to the
    ''' same path and stored by GuardoImagen, and the label counts the images. On Error Resume Next
    ''' skips any failing statement and lets the loop continue.
    ''' </summary>
    Private Sub abrir_imagen()
        On Error Resume Next
        Dim filepath As String = ""

        Dim fd As New FolderBrowserDialog
        fd.RootFolder = System.Environment.SpecialFolder.Desktop
        fd.SelectedPath = "C:\"
        fd.Description = "Select Images Files Path"

        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            filepath = fd.SelectedPath
        End If
        MsgBox(filepath)

        Dim sql As String = "SELECT prod_id from productos  "
        Dim adap As System.Data.Odbc.OdbcDataAdapter
        Dim File As String
        Dim row As DataRow
        Dim imagen As String
        ' The adapter works from the connection string rather than the shared connection, so it
        ' opens and closes a connection of its own.
        adap = New System.Data.Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
        Dim dtdat As New DataTable
        Dim i As Integer = 0
        adap.Fill(dtdat)
        limagenes.Visible = True
        limagenes.Text = "Cantidad de Imagenes Importadas: 0"
        For Each row In dtdat.Rows
            imagen = row("prod_id")
            File = filepath & "\" & imagen & ".jpg"
            If getTamFile(File) > 100 Then
                MsgBox("Error, la imagen: " & vbCrLf & imagen & ".jpg no debe superar los 100k", MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If
            If IO.File.Exists(File) Then
                pImagenTipo.Image = Image.FromFile(File)
                pImagenTipo.Image.Save(File)
                GuardoImagen(imagen)
                i += 1
                limagenes.Text = "Cantidad de Imagenes Importadas: " & i.ToString
            End If
        Next
    End Sub
    ''' <summary>
    ''' Replaces the stored image of one product: the old row is deleted, then the picture in
    ''' pImagenTipo is re-encoded as JPEG into a byte array and inserted as VarBinary. Both commands
    ''' run on the shared connection without a transaction.
    ''' </summary>
    Private Sub GuardoImagen(ByVal unCodigo As String)
        Dim mycommand As New OdbcCommand("DELETE FROM productos_imagen WHERE prod_id=? ", class_ConexionODBC.CONN)
        mycommand.Parameters.Add("", OdbcType.VarChar).Value = unCodigo
        mycommand.ExecuteNonQuery()
        Dim mycommand2 As New OdbcCommand("INSERT INTO productos_imagen (prod_id, imagen) " & _
                                          "VALUES (?, ?) ", class_ConexionODBC.CONN)
        mycommand2.Parameters.Add("", OdbcType.VarChar).Value = unCodigo
        Try
            Dim memo As New IO.MemoryStream()
            pImagenTipo.Image.Save(memo, System.Drawing.Imaging.ImageFormat.Jpeg)
            mycommand2.Parameters.Add("", OdbcType.VarBinary).Value = memo.ToArray()
            mycommand2.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Importacion de Imagen: " & unCodigo & vbCrLf & "Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Clears and refills the parameters of a reused command, adding each value as VarChar in the
    ''' given order. ODBC binds ? marks by position, so the value order must match the SQL text
    ''' exactly, and every value, numeric or not, is declared VarChar.
    ''' </summary>
    Private Sub AgregoParametros(ByVal unComando As OdbcCommand, ByVal ParamArray unosValores() As Object)
        unComando.Parameters.Clear()
        For Each unValor As Object In unosValores
            unComando.Parameters.Add("", OdbcType.VarChar).Value = unValor
        Next
    End Sub
End Class
