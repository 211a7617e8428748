Imports System.Data.Odbc
''' <summary>
''' Importacion de atributos de productos (Productos / Importacion de Productos / Atributos): la hoja
''' "Importacion" trae Codigo, Atributo1, Descrip1, Atributo2, Descrip2 y Stock. Cada fila da de alta la
''' combinacion de atributos del producto en el deposito, o le reemplaza el stock si ya existe, por
''' Productos_CLASS.Guardo_Atributo (historial y stock total del producto). Comprobar marca los errores de
''' cada fila e Importar escribe las filas sin error en una transaccion.
''' </summary>
Public Class Productos_IMPORT_ATRIBUTOS

    ''' <summary>
    ''' Set to False whenever MuestroHoja loads or clears a sheet, and to True only at the end of
    ''' MenuControl_Click. MenuImportar_Click refuses to run while it is False, so every newly
    ''' loaded sheet has to be checked first.
    ''' </summary>
    Private vcomprob As Boolean = False
    ''' <summary>
    ''' Cells are found by position, not by header: Codigo 0, Atributo1 1, Descrip1 2, Atributo2 3,
    ''' Descrip2 4, Stock 5.
    ''' </summary>
    Private vCol_Cod As Integer = 0
    Private vCol_Att1 As Integer = 1
    Private vCol_Des1 As Integer = 2
    Private vCol_Att2 As Integer = 3
    Private vCol_Des2 As Integer = 4
    Private vCol_Stock As Integer = 5
    ''' <summary>
    ''' Index of the Errores column that MuestroHoja appends after the six sheet columns, so a valid
    ''' sheet gives a grid of exactly 7 columns.
    ''' </summary>
    Private vCol_Error As Integer = 6

    Private Sub Productos_IMPORT_ATRIBUTOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lvps.Text = "Deposito: " & vclass_login.VPS_DESC
    End Sub

    Private Sub Productos_IMPORT_ATRIBUTOS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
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
                ' Any exception from reading the file or finding the "Importacion" sheet clears
                ' the grid and shows the exception text in the message.
                MuestroHoja(LeoHojaExcel(OpenFileDialog1.FileName, "Importacion"))
            Catch ex As Exception
                MuestroHoja(Nothing)
                MsgBox("Error, el archivo no contiene el formato de Archivo de Importacion de Atributos (hoja Importacion: Codigo, Atributo1, Descrip1, Atributo2, Descrip2, Stock). " & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            End Try
        End If
    End Sub

    ''' <summary>La hoja leida va a la grilla, con la columna de errores al final (Nothing la vacia).</summary>
    Friend Sub MuestroHoja(ByVal unaHoja As DataTable)
        ' Unbinding and clearing every column first drops the previous sheet and its Errores
        ' column, so the new Errores column always lands right after the sheet's own columns.
        grilla.DataSource = Nothing
        grilla.Columns.Clear()
        vcomprob = False
        If unaHoja IsNot Nothing Then
            grilla.DataSource = unaHoja
            ' The column is added after binding, so its index equals the sheet's column count.
            ' MenuControl_Click relies on that to detect sheets with missing or extra columns.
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

    Private Sub MenuControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuControl.Click
        If grilla.RowCount = 0 Then
            MsgBox("Seleccione un archivo a importar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' A six-column sheet plus Errores gives 7 = vCol_Error + 1. A sheet with a seventh column
        ' gives 8, and the check stops before any row is examined.
        If grilla.ColumnCount <> vCol_Error + 1 Then
            MsgBox("La hoja debe tener las columnas Codigo, Atributo1, Descrip1, Atributo2, Descrip2 y Stock", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim ok, err As Integer
        For i As Integer = 0 To grilla.RowCount - 1
            Dim errores As String = ""
            Dim cod As String = Celda(grilla(vCol_Cod, i).Value)
            ' The first check assigns instead of appending, and an empty code skips the product
            ' lookup in the current depot.
            If cod = "" Then
                errores = "CODIGO VACIO; "
            ElseIf Not Existe_Producto_en_VPS(cod, vclass_login.VPS_ID) Then
                errores = "PRODUCTO INEXISTENTE; "
            End If
            ' The first attribute needs both its name and its description, but only the name is
            ' looked up in atributos.att_desc. The second attribute is optional; when present,
            ' only its name is checked, never Descrip2.
            If Celda(grilla(vCol_Att1, i).Value) = "" Or Celda(grilla(vCol_Des1, i).Value) = "" Then
                errores &= "ATRIBUTO1 VACIO; "
            ElseIf Not Existe_DatoEnTabla(Celda(grilla(vCol_Att1, i).Value), "atributos", "att_desc") Then
                errores &= "ATRIBUTO1 INEXISTENTE; "
            End If
            If Celda(grilla(vCol_Att2, i).Value) <> "" AndAlso Not Existe_DatoEnTabla(Celda(grilla(vCol_Att2, i).Value), "atributos", "att_desc") Then
                errores &= "ATRIBUTO2 INEXISTENTE; "
            End If
            ' An empty stock is accepted; a filled one must pass IsNumeric.
            If Celda(grilla(vCol_Stock, i).Value) <> "" AndAlso Not IsNumeric(Celda(grilla(vCol_Stock, i).Value)) Then
                errores &= "STOCK NO NUMERICO; "
            End If
            grilla(vCol_Error, i).Value = errores
            ' Error rows are painted salmon, and MenuImportar_Click later skips them by reading
            ' the same Errores cells.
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
        ' One transaction covers the whole import, so a failure on any row undoes every row
        ' already written.
        Dim Trans As OdbcTransaction = CONN.BeginTransaction()
        Try
            Me.Cursor = Cursors.WaitCursor
            For i As Integer = 0 To grilla.RowCount - 1
                If Celda(grilla(vCol_Error, i).Value) <> "" Then Continue For
                Dim cod As String = Celda(grilla(vCol_Cod, i).Value)
                ' GuardoAtributoImportado returns True on failure. Throwing sends control to the
                ' Catch, which rolls back and shows the product code.
                If GuardoAtributoImportado(cod, Celda(grilla(vCol_Att1, i).Value), Celda(grilla(vCol_Des1, i).Value), Celda(grilla(vCol_Att2, i).Value), Celda(grilla(vCol_Des2, i).Value), Val(Convertir(Celda(grilla(vCol_Stock, i).Value))), Trans) Then
                    Throw New Exception("No se pudo guardar el atributo del producto " & cod)
                End If
                cant += 1
            Next
            ' The commit happens only after every error-free row has been written.
            Trans.Commit()
            Me.Cursor = Cursors.Default
            MsgBox("La importacion fue efectuada correctamente; se importaron " & cant.ToString & " items.", MsgBoxStyle.Information, vsistema_nombre)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' The rollback has its own Try so that a failing rollback does not replace the
            ' original error message.
            Try
                Trans.Rollback()
            Catch
            End Try
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
        End Try
    End Sub

    ''' <summary>
    ''' Alta o modificacion (si el producto ya tiene esa combinacion de atributos en el deposito) de un atributo
    ''' con su stock, por Productos_CLASS.Guardo_Atributo. Devuelve True si hubo error.
    ''' </summary>
    Private Function GuardoAtributoImportado(ByVal unProdID As String, ByVal att1 As String, ByVal att1_desc As String, ByVal att2 As String, ByVal att2_desc As String, ByVal unStock As Double, ByVal tran As OdbcTransaction) As Boolean
        ' Looks for a row with this exact combination of product, depot, both attributes and both
        ' descriptions. The ? parameters are positional, so the array below must keep this order.
        Dim cmd As New OdbcCommand("SELECT id FROM productos_att WHERE prod_id = ? AND vps_id = ? AND att1 = ? AND att1_desc = ? AND att2 = ? AND att2_desc = ?", CONN, tran)
        For Each v As Object In New Object() {unProdID, vclass_login.VPS_ID, att1, att1_desc, att2, att2_desc}
            cmd.Parameters.Add(New OdbcParameter("?", v))
        Next
        ' ExecuteScalar gives Nothing when no row matches and DBNull when the id is null; both
        ' become 0 below.
        Dim id As Object = cmd.ExecuteScalar()
        Dim unProducto As New Productos_CLASS
        ' An id of 0 means no stored combination. Guardo_Atributo's Boolean result is returned
        ' unchanged, with True meaning an error for the caller.
        Return unProducto.Guardo_Atributo(unProdID, IIf(id Is Nothing OrElse IsDBNull(id), 0, id), att1, att1_desc, att2, att2_desc, unStock, "SI", tran)
    End Function
End Class
