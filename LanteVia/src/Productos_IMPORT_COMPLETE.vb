Imports System.Data.Odbc
''' <summary>
''' Importacion completa (Productos / Importacion de Productos / Completa): la hoja "Importacion" trae todos los
''' datos de cada producto (Codigo, Descripcion, P.Costo, Lista1 a Lista5, Stock, Stock Critico, IVA %, Rubro,
''' Proveedor, Marca, Cod.Alternativo). Cada fila da de alta o modifica el producto del deposito y su precio en
''' la lista del proveedor; rubros, proveedores y marcas que no existen se agregan. El stock de la hoja reemplaza
''' al actual con su historial (una celda vacia no lo altera). Comprobar marca los errores de cada fila e
''' Importar escribe las filas sin error en una transaccion.
''' </summary>
Public Class Productos_IMPORT_COMPLETE

    ''' <summary>
    ''' Reset by MuestroHoja and set only after MenuControl_Click has marked every row;
    ''' MenuImportar_Click will not run while it is False.
    ''' </summary>
    Private vcomprob As Boolean = False
    ''' <summary>
    ''' Positions by index: Codigo 0, Descripcion 1, P.Costo 2, Lista1 3 (vCol_Pven), Lista2 to
    ''' Lista5 at 4 to 7, Stock 8, Stock Critico 9, IVA 10, Rubro 11, Proveedor 12, Marca 13,
    ''' Cod.Alternativo 14.
    ''' </summary>
    Private vCol_Cod As Integer = 0
    Private vCol_Des As Integer = 1
    Private vCol_Pcos As Integer = 2
    Private vCol_Pven As Integer = 3
    Private vCol_Stock As Integer = 8
    Private vCol_StockCri As Integer = 9
    Private vCol_Iva As Integer = 10
    Private vCol_Rub As Integer = 11
    Private vCol_Pro As Integer = 12
    Private vCol_Marca As Integer = 13
    Private vCol_CodAlt As Integer = 14
    ''' <summary>
    ''' Column appended by MuestroHoja after the fifteen sheet columns, so a valid sheet yields
    ''' exactly 16 grid columns.
    ''' </summary>
    Private vCol_Error As Integer = 15

    Private Sub Productos_IMPORT_COMPLETE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lvps.Text = "Deposito: " & vclass_login.VPS_DESC
    End Sub

    Private Sub Productos_IMPORT_COMPLETE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        MuestroHoja(Nothing)
    End Sub

    Private Sub MenuArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuArchivo.Click
        OpenFileDialog1.Title = "Seleccione un Archivo a Importar"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Archivos de Excel (*.xls)|*.xls;*.xlsx"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                MuestroHoja(LeoHojaExcel(OpenFileDialog1.FileName, "Importacion"))
            Catch ex As Exception
                MuestroHoja(Nothing)
                MsgBox("Error, el archivo no contiene el formato de Archivo de Importacion Completa de Productos (hoja Importacion). " & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            End Try
        End If
    End Sub

    ''' <summary>La hoja leida va a la grilla, con la columna de errores al final (Nothing la vacia).</summary>
    Friend Sub MuestroHoja(ByVal unaHoja As DataTable)
        grilla.DataSource = Nothing
        grilla.Columns.Clear()
        vcomprob = False
        If unaHoja IsNot Nothing Then
            grilla.DataSource = unaHoja
            grilla.Columns.Add("Errores", "Errores Detectados")
            grilla.AutoResizeColumns()
        End If
        Contadores(0, 0)
    End Sub

    Private Sub Contadores(ByVal ok As Integer, ByVal err As Integer)
        lcant.Text = "Total de Registros: " & grilla.RowCount.ToString
        lcanimp.Text = "Registros a Importar: " & ok.ToString
        lcanerr.Text = "Registros con Error: " & err.ToString
    End Sub

    ''' <summary>
    ''' Parses a cell and rounds it to inicioCentral.sys_cant_dec decimals; for example, 10.456 with
    ''' 2 decimals gives 10.46. Comparisons and stored prices therefore use the same rounding.
    ''' </summary>
    Private Function Numero(ByVal i As Integer, ByVal col As Integer) As Double
        Return Math.Round(Val(Convertir(Celda(grilla(col, i).Value))), inicioCentral.sys_cant_dec)
    End Function

    ''' <summary>Id del tipo de IVA de ese porcentaje (21 si la celda esta vacia); 0 si no existe.</summary>
    Private Function IvaID(ByVal unValor As String, Optional ByVal tran As OdbcTransaction = Nothing) As Integer
        If unValor = "" Then unValor = "21"
        Dim cmd As New OdbcCommand("SELECT id FROM iva_tipo WHERE valor = ?", CONN, tran)
        ' The percent sign is removed before parsing, so "21%" and "21" find the same iva_tipo
        ' row.
        cmd.Parameters.Add(New OdbcParameter("?", Val(Convertir(unValor.Replace("%", "")))))
        Dim id As Object = cmd.ExecuteScalar()
        ' No matching row gives 0, which MenuControl_Click reports as IVA INEXISTENTE. That check
        ' runs without a transaction, while the import passes Trans.
        Return IIf(id Is Nothing OrElse IsDBNull(id), 0, id)
    End Function

    Private Sub MenuControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuControl.Click
        If grilla.RowCount = 0 Then
            MsgBox("Seleccione un archivo a importar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If grilla.ColumnCount <> vCol_Error + 1 Then
            MsgBox("La hoja debe tener las columnas Codigo, Descripcion, P.Costo, Lista1 a Lista5, Stock, Stock Critico, IVA %, Rubro, Proveedor, Marca y Cod.Alternativo", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim ok, err As Integer
        For i As Integer = 0 To grilla.RowCount - 1
            Dim errores As String = ""
            If Celda(grilla(vCol_Cod, i).Value) = "" Then errores &= "CODIGO VACIO; "
            If Celda(grilla(vCol_Des, i).Value) = "" Then errores &= "DESCRIPCION VACIA; "
            ' Cost and Lista1 must be numeric, and the VACIO message is also given for filled
            ' cells holding non-numeric text.
            If Not IsNumeric(Celda(grilla(vCol_Pcos, i).Value)) Then errores &= "P.COSTO VACIO; "
            If Not IsNumeric(Celda(grilla(vCol_Pven, i).Value)) Then errores &= "P.VENTA VACIO; "
            ' Lista2 to Lista5 (4 to 7), Stock (8) and Stock Critico (9) may be empty but must be
            ' numeric when filled. The message uses the sheet's header for that column.
            For c As Integer = vCol_Pven + 1 To vCol_StockCri
                If Celda(grilla(c, i).Value) <> "" AndAlso Not IsNumeric(Celda(grilla(c, i).Value)) Then
                    errores &= grilla.Columns(c).HeaderText & " NO NUMERICO; "
                End If
            Next
            ' Compared only when there is no earlier error, so Numero parses only cells already
            ' known to be numeric. A cost of 120 with Lista1 at 100 marks the row.
            If errores = "" AndAlso Numero(i, vCol_Pcos) > Numero(i, vCol_Pven) Then errores &= "P.COSTO MAYOR A P.VENTA; "
            ' The IVA lookup runs on every row, even one that already has errors.
            If IvaID(Celda(grilla(vCol_Iva, i).Value)) = 0 Then errores &= "IVA INEXISTENTE; "
            grilla(vCol_Error, i).Value = errores
            grilla.Rows(i).DefaultCellStyle.BackColor = IIf(errores = "", Color.White, Color.Salmon)
            If errores = "" Then ok += 1 Else err += 1
        Next
        Contadores(ok, err)
        vcomprob = True
    End Sub

    Private Sub MenuImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImportar.Click
        If grilla.RowCount = 0 Then
            MsgBox("Seleccione un archivo a importar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If vcomprob = False Then
            MsgBox("Antes de guardar la importacion debe presionar el boton Comprobar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim cant As Integer = 0
        Dim vps As Double = vclass_login.VPS_ID
        ' A single transaction wraps every row, and the rubros, marcas and proveedores created
        ' along the way are passed the same transaction.
        Dim Trans As OdbcTransaction = CONN.BeginTransaction()
        Try
            Me.Cursor = Cursors.WaitCursor
            For i As Integer = 0 To grilla.RowCount - 1
                If Celda(grilla(vCol_Error, i).Value) <> "" Then Continue For
                Dim cod As String = Celda(grilla(vCol_Cod, i).Value)
                Dim costo As Double = Numero(i, vCol_Pcos)
                ' Lista1 a Lista5; una lista vacia toma el precio de la Lista1.
                Dim precios As New List(Of Object)
                ' With Lista1 at 100 and Lista3 empty, prod_pre3 is stored as 100; the five values
                ' fill prod_pre1 to prod_pre5 from sheet columns 3 to 7.
                For c As Integer = vCol_Pven To vCol_Pven + 4
                    precios.Add(Convertir(IIf(Celda(grilla(c, i).Value) = "", Numero(i, vCol_Pven), Numero(i, c))))
                Next
                ' An empty Rubro, Proveedor or Marca becomes "Sin Especificar", which is created
                ' below if it does not exist yet.
                Dim vrub As String = IIf(Celda(grilla(vCol_Rub, i).Value) = "", "Sin Especificar", Celda(grilla(vCol_Rub, i).Value))
                Dim vprov As String = IIf(Celda(grilla(vCol_Pro, i).Value) = "", "Sin Especificar", Celda(grilla(vCol_Pro, i).Value))
                Dim vmarca As String = IIf(Celda(grilla(vCol_Marca, i).Value) = "", "Sin Especificar", Celda(grilla(vCol_Marca, i).Value))
                ' Rubros and marcas are checked and created per depot, proveedores without a
                ' depot. The checks use Trans, so a name created by an earlier row of this import
                ' is found and not created again.
                If Not Existe_DatoEnTabla_VPS(vrub, "rubros", "descrip", Trans) Then AgregoRubro(vrub, vps, Trans)
                If Not Existe_DatoEnTabla_VPS(vmarca, "marcas", "descrip", Trans) Then AgregoMarca(vmarca, vps, Trans)
                If Not Existe_DatoEnTabla(vprov, "proveedores", "prov_razsoc", Trans) Then AgregoProveedor(vprov, Trans)
                ' The supplier id is read after any insert, so a newly created supplier is found.
                Dim vprov_id As Integer = Recupero_PROVEEDOR_ID(vprov, Trans)
                ' Los mismos valores van al alta y a la modificacion, en el orden de sus ?.
                Dim valores As New List(Of Object) From {Celda(grilla(vCol_Des, i).Value), Convertir(costo), Convertir(costo), IvaID(Celda(grilla(vCol_Iva, i).Value), Trans)}
                valores.AddRange(precios)
                valores.AddRange(New Object() {Convertir(Numero(i, vCol_StockCri)), Recupero_RUBRO_ID(vrub, Trans), Recupero_MARCA_ID(vmarca, Trans), vprov_id, Celda(grilla(vCol_CodAlt, i).Value), cod, vps})
                Dim cmd As New OdbcCommand("", CONN, Trans)
                ' New products start with current and ordered stock at 0, an empty location,
                ' bundle code and notes, and the current time as creation date.
                If Not Existe_Producto_En_Deposito(cod, vps, Trans) Then
                    cmd.CommandText = "INSERT INTO productos (prod_descrip, prod_precos, costo_prov, iva_id, prod_pre1, prod_pre2, prod_pre3, prod_pre4, prod_pre5, prod_stock_cri, rubro_id, marca_id, prov_id, prod_cod_alternativo, prod_id, vps_id, " &
                                      "prod_stock_act, prod_stock_ped, prod_ubicacion, prod_cod_bulto, prod_observaciones, fecha_alta) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?, 0, 0, '', '', '', NOW())"
                Else
                    ' Only existing products get a cost-history entry, and only when the stored
                    ' cost differs from the rounded sheet cost.
                    If Recupero_COSTO_PRODUCTO(cod, Trans) <> costo Then INSERTO_HISTORICO_CAMBIO_PRECIO_COSTO(cod, costo, Trans)
                    cmd.CommandText = "UPDATE productos SET prod_descrip = ?, prod_precos = ?, costo_prov = ?, iva_id = ?, prod_pre1 = ?, prod_pre2 = ?, prod_pre3 = ?, prod_pre4 = ?, prod_pre5 = ?, " &
                                      "prod_stock_cri = ?, rubro_id = ?, marca_id = ?, prov_id = ?, prod_cod_alternativo = ? WHERE prod_id = ? AND vps_id = ?"
                End If
                For Each v As Object In valores
                    cmd.Parameters.Add(New OdbcParameter("?", v))
                Next
                cmd.ExecuteNonQuery()
                ' The same command is reused for the supplier price list, so the product
                ' parameters must be cleared first.
                cmd.Parameters.Clear()
                ' Upserts the cost as this supplier's price for the product in the depot. When the
                ' row's key already exists, only precio and fecha_actualizacion change, so
                ' primario and ent_id keep their stored values.
                cmd.CommandText = "INSERT INTO proveedores_listas (prov_id, prod_id, precio, primario, ent_id, vps_id, fecha_actualizacion) VALUES (?, ?, ?, 'SI', ?, ?, NOW()) " &
                                  "ON DUPLICATE KEY UPDATE precio = VALUES(precio), fecha_actualizacion = NOW()"
                For Each v As Object In New Object() {vprov_id, cod, Convertir(costo), vclass_login.ent_id, vps}
                    cmd.Parameters.Add(New OdbcParameter("?", v))
                Next
                cmd.ExecuteNonQuery()
                ' An empty Stock cell leaves stock as it is, which for a new product means the 0
                ' from the INSERT. A filled cell replaces it together with its history entry, and
                ' a True result aborts the whole import.
                If Celda(grilla(vCol_Stock, i).Value) <> "" Then
                    If REEMPLAZO_STOCK_PRODUCTO_O_Atributo(0, cod, Numero(i, vCol_Stock), "Modificacion de Stock Producto XLS Completo", 0, Trans) Then
                        Throw New Exception("No se pudo actualizar el stock del producto " & cod)
                    End If
                End If
                cant += 1
            Next
            Trans.Commit()
            Me.Cursor = Cursors.Default
            ' The log entry is written only after a successful commit.
            CargoEventoLog("Importacion Completa de Productos", "Se importaron " & cant.ToString & " productos | VPS: " & vps.ToString)
            MsgBox("La importacion fue efectuada correctamente; se importaron " & cant.ToString & " items.", MsgBoxStyle.Information, vsistema_nombre)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Rollback failures are swallowed, so the message shows the error that stopped the
            ' import.
            Try
                Trans.Rollback()
            Catch
            End Try
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
        End Try
    End Sub
End Class
