Imports System.Data.Odbc
''' <summary>
''' Importacion parcial (Productos / Importacion de Productos / Parcial): la hoja "Importacion" trae Codigo,
''' P.Costo, Lista1 a Lista5 y Stock de productos que ya existen en el deposito. Una celda vacia deja el valor
''' como esta; el stock se suma o se reemplaza segun cstock, con su historial (productos_hist). Comprobar marca
''' los errores de cada fila e Importar escribe las filas sin error en una transaccion.
''' </summary>
Public Class Productos_IMPORT_PARCIAL

    ''' <summary>
    ''' Reset on every load or clear and set after MenuControl_Click; MenuImportar_Click requires it
    ''' to be True.
    ''' </summary>
    Private vcomprob As Boolean = False
    ''' <summary>
    ''' Positions by index: Codigo 0, P.Costo 1, Lista1 to Lista5 at 2 to 6, Stock 7, and the
    ''' appended Errores at 8, so a valid sheet yields 9 grid columns.
    ''' </summary>
    Private vCol_Cod As Integer = 0
    Private vCol_Stock As Integer = 7
    Private vCol_Error As Integer = 8
    ' Columna de productos que recibe cada columna de precios de la hoja (1 a 6).
    Private vCampos() As String = {"", "prod_precos", "prod_pre1", "prod_pre2", "prod_pre3", "prod_pre4", "prod_pre5"}

    Private Sub Productos_IMPORT_PARCIAL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' MenuImportar_Click compares cstock.Text with these exact strings, so changing an item's
        ' wording changes what the import does to stock.
        cstock.Items.AddRange(New Object() {"No Altera Stock", "Sumar al Stock", "Reemplazar Stock"})
        cstock.SelectedIndex = 0
        lvps.Text = "Deposito: " & vclass_login.VPS_DESC
    End Sub

    Private Sub Productos_IMPORT_PARCIAL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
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
                MsgBox("Error, el archivo no contiene el formato de Archivo de Importacion Parcial de Productos (hoja Importacion: Codigo, P.Costo, Lista1 a Lista5, Stock). " & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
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

    Private Sub MenuControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuControl.Click
        If grilla.RowCount = 0 Then
            MsgBox("Seleccione un archivo a importar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If grilla.ColumnCount <> vCol_Error + 1 Then
            MsgBox("La hoja debe tener las columnas Codigo, P.Costo, Lista1, Lista2, Lista3, Lista4, Lista5 y Stock", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim ok, err As Integer
        For i As Integer = 0 To grilla.RowCount - 1
            Dim errores As String = ""
            Dim cod As String = Celda(grilla(vCol_Cod, i).Value)
            If cod = "" Then
                errores = "CODIGO VACIO; "
            ElseIf Not Existe_Producto_en_VPS(cod, vclass_login.VPS_ID) Then
                errores = "PRODUCTO INEXISTENTE; "
            End If
            ' Columns 1 to 7 (cost, five prices, stock) may be empty but must be numeric when
            ' filled. Errors here are appended to any code error.
            For c As Integer = 1 To vCol_Stock
                If Celda(grilla(c, i).Value) <> "" AndAlso Not IsNumeric(Celda(grilla(c, i).Value)) Then
                    errores &= grilla.Columns(c).HeaderText & " NO NUMERICO; "
                End If
            Next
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
        ' One transaction covers all rows, so a failed stock update throws and undoes every row.
        Dim Trans As OdbcTransaction = CONN.BeginTransaction()
        Try
            Me.Cursor = Cursors.WaitCursor
            For i As Integer = 0 To grilla.RowCount - 1
                If Celda(grilla(vCol_Error, i).Value) <> "" Then Continue For
                Dim cod As String = Celda(grilla(vCol_Cod, i).Value)
                ' A fresh command is created for each row, since each row builds its own SET list
                ' and parameters.
                Dim cmd As New OdbcCommand("", CONN, Trans)
                Dim campos As String = ""
                ' Walks sheet columns 1 to 6; an empty cell is skipped, so that product column
                ' keeps its stored value.
                For c As Integer = 1 To vCampos.Length - 1
                    Dim valor As String = Celda(grilla(c, i).Value)
                    If valor = "" Then Continue For
                    Dim importe As Double = Math.Round(Val(Convertir(valor)), inicioCentral.sys_cant_dec)
                    ' The cost column also sets costo_prov to the same value, and its ? and
                    ' parameter are added before prod_precos so their order matches. A
                    ' cost-history entry is written only when the stored cost differs. For
                    ' example, a row with only P.Costo 50 filled gives "costo_prov = ?,
                    ' prod_precos = ?" with 50 twice.
                    If c = 1 Then
                        If Recupero_COSTO_PRODUCTO(cod, Trans) <> importe Then INSERTO_HISTORICO_CAMBIO_PRECIO_COSTO(cod, importe, Trans)
                        campos &= ", costo_prov = ?"
                        cmd.Parameters.Add(New OdbcParameter("?", Convertir(importe)))
                    End If
                    campos &= ", " & vCampos(c) & " = ?"
                    cmd.Parameters.Add(New OdbcParameter("?", Convertir(importe)))
                Next
                ' When every price cell is empty no UPDATE runs, yet the row can still change
                ' stock and is counted.
                If campos <> "" Then
                    ' Substring(1) removes the leading comma of the first ", campo = ?" piece.
                    ' Code and depot are added last to match the WHERE.
                    cmd.CommandText = "UPDATE productos SET " & campos.Substring(1) & " WHERE prod_id = ? AND vps_id = ?"
                    cmd.Parameters.Add(New OdbcParameter("?", cod))
                    cmd.Parameters.Add(New OdbcParameter("?", vclass_login.VPS_ID))
                    cmd.ExecuteNonQuery()
                End If
                Dim vstock As String = Celda(grilla(vCol_Stock, i).Value)
                ' Stock is touched only when its cell is filled and the option is not "No Altera
                ' Stock".
                If vstock <> "" And cstock.Text <> "No Altera Stock" Then
                    Dim nuevo As Double = Val(Convertir(vstock))
                    ' With "Sumar al Stock" the current stock is added first, so 10 in stock and 5
                    ' in the sheet gives 15. "Reemplazar Stock" keeps the sheet value. Either way,
                    ' the chosen option goes into the history text.
                    If cstock.Text = "Sumar al Stock" Then nuevo += Stock_Producto(cod, 0, Trans)
                    ' A True result means failure, and the throw rolls back every row.
                    If REEMPLAZO_STOCK_PRODUCTO_O_Atributo(0, cod, nuevo, "Modificacion de Stock Producto XLS Parcial | " & cstock.Text, 0, Trans) Then
                        Throw New Exception("No se pudo actualizar el stock del producto " & cod)
                    End If
                End If
                ' Counts every row without errors, even one that had nothing to change.
                cant += 1
            Next
            Trans.Commit()
            Me.Cursor = Cursors.Default
            ' Logged only after the commit, together with the stock option used.
            CargoEventoLog("Importacion Parcial de Productos", "Se actualizaron " & cant.ToString & " productos | " & cstock.Text)
            MsgBox("La importacion fue efectuada correctamente; se importaron " & cant.ToString & " items.", MsgBoxStyle.Information, vsistema_nombre)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Try
                ' Rollback failures are ignored, so the message shows the original error.
                Trans.Rollback()
            Catch
            End Try
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
        End Try
    End Sub
End Class
