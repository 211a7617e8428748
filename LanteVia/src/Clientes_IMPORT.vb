' Loads client records from the "Importacion" sheet of an Excel workbook into the grid, checks and
' normalizes them, and writes them to the clientes table over ODBC in a single transaction. The
' user picks a file (MenuArchivo, then Cargar), runs the check (MenuControl, then
' CorreccionGrilla), and only then imports (MenuImportar). The steps share varchivo, vcomprob and
' the two counters. varchivo must be set and vcomprob must be True before import runs.
' CorreccionGrilla writes error text into the added last column, and the import reads that text
' back to decide which rows to write.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Data.OleDb
Imports System.Data.Odbc 'pasar a la union
Imports System.Data.SqlClient

Public Class Clientes_IMPORT

    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlDataAdapter
    ''' <summary>
    ''' Path of the chosen workbook. An empty string means no file is selected, and both Comprobar
    ''' and Importar stop on it.
    ''' </summary>
    Private varchivo As String
    ''' <summary>
    ''' Counts of rows that passed or failed the last check. They are shown in the lcanimp and
    ''' lcanerr labels.
    ''' </summary>
    Private vcant_reg_err As Double
    Private vcant_reg_ok As Double
    ''' <summary>
    ''' Set True only by MenuControl after a check. Nuevo and crub_CheckedChanged set it back to
    ''' False, and MenuImportar refuses to run while it is False.
    ''' </summary>
    Private vcomprob As Boolean = False

    ''' <summary>
    ''' Positions 0 to 10 follow the column order of the sheet's data. vCol_Error (11) points at the
    ''' error column that TamanioColumnas appends after the loaded columns, so the sheet must have
    ''' exactly these eleven columns in this order.
    ''' </summary>
    Private vCol_Nom As Integer = 0
    Private vCol_Dir As Integer = 1
    Private vCol_Loc As Integer = 2
    Private vCol_CP As Integer = 3
    Private vCol_Te1 As Integer = 4
    Private vCol_Te2 As Integer = 5
    Private vCol_Mail As Integer = 6
    Private vCol_Cat As Integer = 7
    Private vCol_Cuit As Integer = 8
    Private vCol_LiPre As Integer = 9
    Private vCol_Saldo As Integer = 10
    Private vCol_Error As Integer = 11

    Private Sub TamanioColumnas()
        grilla.Columns(vCol_Nom).Width = 200
        grilla.Columns(vCol_Dir).Width = 100
        grilla.Columns(vCol_Loc).Width = 100
        grilla.Columns(vCol_CP).Width = 60
        grilla.Columns(vCol_Te1).Width = 90
        grilla.Columns(vCol_Te2).Width = 90
        grilla.Columns(vCol_Mail).Width = 100
        grilla.Columns(vCol_Cat).Width = 100
        grilla.Columns(vCol_Cuit).Width = 100
        grilla.Columns(vCol_LiPre).Width = 80
        grilla.Columns(vCol_Saldo).Width = 80
        ' The unbound error column lands at index 11 only because the sheet supplied eleven
        ' columns. Its name "9" plays no part in lookups, which all go by index.
        grilla.Columns.Add("9", "Errores Detectados")
        grilla.Columns(vCol_Error).Width = 300
        grilla.Columns(vCol_Error).ReadOnly = True
    End Sub
    ''' <summary>
    ''' Escape closes the form. Enter is turned into a Tab keystroke so focus moves on instead of
    ''' the key being typed.
    ''' </summary>
    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Nuevo()
        varchivo = ""
    End Sub
    ''' <summary>
    ''' Clears the grid and counters before a new load, and marks the data as unchecked.
    ''' </summary>
    Private Sub Nuevo()
        ' Removing a column from an empty grid raises an error, for example on the first load.
        ' Resume Next lets the reset go on past it.
        On Error Resume Next

        grilla.DataSource = Nothing
        grilla.Columns.RemoveAt(0)

        vcant_reg_ok = 0
        vcant_reg_err = 0
        lcant.Text = "Total de Registros: 0"
        lcanimp.Text = "Registros a Importar: 0"
        lcanerr.Text = "Registros con Error: 0"
        vcomprob = False

    End Sub
    Public Sub Cargar(ByVal dgView As DataGridView, ByVal SLibro As String, ByVal sHoja As String)
        Dim sBase As String
        ' HDR=YES makes the first sheet row the column headers, so data starts at the second row.
        ' The ACE provider must be installed for the connection to open.
        sBase = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
         SLibro & ";Extended Properties=""Excel 8.0;HDR=YES"""
        ' Resets the counters to zero, which is why the labels below show 0 imported and 0 errors
        ' until Comprobar runs.
        Call Nuevo()
        Try
            Dim cbase As New OleDbConnection(sBase)
            Dim sSQL As String
            Dim dar As OleDbDataAdapter
            Dim ds As DataSet


            If Not System.IO.File.Exists(SLibro) = True Then
                MsgBox("No se encontró el Libro: " & SLibro, MsgBoxStyle.Critical, "Ruta inválida")
                Exit Sub
            End If

            ' Appending "$" to the sheet name selects the whole worksheet. A workbook without that
            ' sheet makes Fill throw, and the Catch below handles it.
            sSQL = "Select * From [" & sHoja & "$]"
            dar = New OleDbDataAdapter(sSQL, sBase)
            ds = New DataSet()
            dar.Fill(ds)
            With grilla


                .DataSource = ds.Tables(0)
                ' Shows Saldo as currency with three decimals. This changes only the display, not
                ' the stored value.
                .Columns(vCol_Saldo).DefaultCellStyle.Format = "c3"

            End With

            TamanioColumnas()

            lcanimp.Text = "Registros a Importar: " & vcant_reg_ok.ToString
            lcanerr.Text = "Registros con Error: " & vcant_reg_err.ToString
            lcant.Text = "Total de Registros: " & grilla.Rows.Count.ToString

        Catch ex As Exception
            ' Any failure while reading or sizing columns ends here, including a missing sheet or
            ' fewer columns than the indexes above expect.
            MsgBox("Error, el archivo no contiene el formato de Archivo de Importacion de Productos, utilice la plantilla", MsgBoxStyle.Critical)

        End Try
    End Sub
    Private Sub MenuArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuArchivo.Click
        OpenFileDialog1.Title = "Seleccione un Archivo a Importar"
        OpenFileDialog1.FileName = ""
        ' Only .xls files are offered, which matches the Excel 8.0 setting in Cargar's connection
        ' string.
        OpenFileDialog1.Filter = "Archivos de Excel (*.xls)|*.xls"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            varchivo = OpenFileDialog1.FileName
            Me.Cargar(grilla, varchivo, "Importacion")
        End If
    End Sub

    Private Sub MenuPlantilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPlantilla.Click
        Try
            ' Opens the template from the program folder with whatever application the shell links
            ' to .xlt files.
            Process.Start(Application.StartupPath & "\" & "PlantillaClientes.xlt")
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Walks every row, fills defaults, and flags errors. Only an empty name or an unknown locality
    ''' (when cloc is unchecked) marks a row as an error; other columns are replaced with defaults.
    ''' The counters only grow here, so the caller must zero them first.
    ''' </summary>
    Private Sub CorreccionGrilla()
        Dim error1 As Boolean = False

        Me.Cursor = Cursors.WaitCursor

        For i = 0 To grilla.RowCount - 1

            grilla.Item(vCol_Error, i).Value = "" 'limpio el mensaje de error
            error1 = False

            '********************************************************************
            '*       agregar regla de validacion de cada COLUMNA PARA PASAR     *
            '********************************************************************

            'RAZON SOCIAL (vCol_Nom) NOT NULL
            If IsDBNull(grilla.Item(vCol_Nom, i).Value) Then
                ' Example: a row with no name and an unknown locality ends with the text "RAZON
                ' SOCIAL VACIA; LOCALIDAD INEXISTENTE; " and a salmon background.
                grilla.Item(vCol_Error, i).Value = "RAZON SOCIAL VACIA; "
                error1 = True
            Else
                ' Passes the name to LIBRERIAS.reemplazarTexto with the apostrophe and "´", so the
                ' stored name has apostrophes replaced.
                grilla.Item(vCol_Nom, i).Value = LIBRERIAS.reemplazarTexto(grilla.Item(vCol_Nom, i).Value, "'", "´")
            End If

            'DIRECCION (vCol_Dir) 
            If IsDBNull(grilla.Item(vCol_Dir, i).Value) Then
                ' A null address becomes an empty string so the replacement call below always gets
                ' a string.
                grilla.Item(vCol_Dir, i).Value = ""
            End If
            grilla.Item(vCol_Dir, i).Value = LIBRERIAS.reemplazarTexto(grilla.Item(vCol_Dir, i).Value, "'", "´")


            'LOCALIDAD (vCol_Loc)
            If IsDBNull(grilla.Item(vCol_Loc, i).Value) Then
                ' A null or empty locality becomes "SIN ESPECIFICAR". Setting it to a string first
                ' is what lets the ToString check below run on a non-null value.
                grilla.Item(vCol_Loc, i).Value = "SIN ESPECIFICAR"
            End If
            If grilla.Item(vCol_Loc, i).Value.ToString = "" Then
                grilla.Item(vCol_Loc, i).Value = "SIN ESPECIFICAR"
            End If

            grilla.Item(vCol_Loc, i).Value = LIBRERIAS.reemplazarTexto(grilla.Item(vCol_Loc, i).Value.ToString, "'", "´")

            ' With cloc checked, unknown localities are not errors, because MenuImportar creates
            ' them during the import.
            If cloc.Checked = False Then

                ' Looks the locality up in localidades.descrip. A miss appends to any error text
                ' already in the cell rather than overwriting it.
                If Not LIBRERIAS.Existe_DatoEnTabla(grilla.Item(vCol_Loc, i).Value.ToString, "localidades", "descrip") Then
                    grilla.Item(vCol_Error, i).Value = grilla.Item(vCol_Error, i).Value + "LOCALIDAD INEXISTENTE; "
                    error1 = True
                End If
            End If

            'SALDO
            If IsDBNull(grilla.Item(vCol_Saldo, i).Value) Then
                ' Null or non-numeric balances become "0". For example, "abc" becomes "0", which
                ' lets MenuImportar call CDbl on this cell without failing.
                grilla.Item(vCol_Saldo, i).Value = "0"
            End If

            If Not IsNumeric(grilla.Item(vCol_Saldo, i).Value) Then
                grilla.Item(vCol_Saldo, i).Value = "0"
            End If

            'LISTA DE PRECIOS (vCol_LiPre)
            If IsDBNull(grilla.Item(vCol_LiPre, i).Value) Then
                ' Any price list other than "Lista 1", "Lista 2" or "Lista 3", including null, is
                ' set to "Lista 1".
                grilla.Item(vCol_LiPre, i).Value = "Lista 1"
            End If

            If (grilla.Item(vCol_LiPre, i).Value <> "Lista 1" And grilla.Item(vCol_LiPre, i).Value <> "Lista 2" And grilla.Item(vCol_LiPre, i).Value <> "Lista 3") Then
                grilla.Item(vCol_LiPre, i).Value = "Lista 1"

            End If


            ' The row colour and the counters reflect only the two error rules above.
            If error1 Then
                grilla.Rows(i).DefaultCellStyle.BackColor = Color.Salmon
                vcant_reg_err = vcant_reg_err + 1
            Else
                grilla.Rows(i).DefaultCellStyle.BackColor = Color.White
                vcant_reg_ok = vcant_reg_ok + 1
            End If
        Next
        Me.Cursor = Cursors.Default
        lcanimp.Text = "Registros a Importar: " & vcant_reg_ok.ToString
        lcanerr.Text = "Registros con Error: " & vcant_reg_err.ToString
        lcant.Text = "Total de Registros: " & grilla.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' Zeroes the counters before checking so that running Comprobar twice does not double the
    ''' totals. It then allows Importar.
    ''' </summary>
    Private Sub MenuControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuControl.Click
        If varchivo = "" Then
            MsgBox("Seleccione un archivo a importar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        vcant_reg_ok = 0
        vcant_reg_err = 0
        Call CorreccionGrilla()
        vcomprob = True

    End Sub

    ''' <summary>
    ''' Shows the message for every grid data error. For a ConstraintException it also marks the row
    ''' and cell and stops the grid from rethrowing.
    ''' </summary>
    Private Sub grilla_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grilla.DataError
        MessageBox.Show("Se produjo el siguiente error: El valor del campo debe ser numerico")
        If TypeOf (e.Exception) Is ConstraintException Then
            Dim view As DataGridView = DirectCast(sender, DataGridView)
            view.Rows(e.RowIndex).ErrorText = "an error"
            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"
            e.ThrowException = False
        End If

    End Sub

    Private Sub tren1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Replaces a typed "." with "," so decimals are entered with a comma separator.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub tren2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tren3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    ''' <summary>
    ''' Starts with clean counters and with cloc unchecked, so unknown localities count as errors by
    ''' default.
    ''' </summary>
    Private Sub Productos_IMPORT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vcant_reg_ok = 0
        vcant_reg_err = 0
        cloc.Checked = False

        Dim sCLIENTE As String = ""

        ' sCLIENTE is always an empty string here, so the Case Else logo is the one shown.
        Select Case sCLIENTE
            Case Is = "SELVIVO"
                PictureBox2.Image = My.Resources.logo_rentero
            Case Is = "VALVITO"
                PictureBox2.Image = My.Resources.logo_renvavik5
            Case Is = "GESTION"
                PictureBox2.Image = My.Resources.logo_gestion
            Case Is = "LANRERIX"
                PictureBox2.Image = My.Resources.logo_lanrerix2
            Case Is = "DALRITOR"
                PictureBox2.Image = My.Resources.logo_dalritor_300x100
            Case Else
                PictureBox2.Image = My.Resources.logo_mini_scc
        End Select
    End Sub

    ''' <summary>
    ''' Writes the checked rows to the database. Rows with empty error text are inserted or updated
    ''' by name match. Everything, including the closing payment-form pass, runs in one transaction
    ''' that either commits fully or is rolled back.
    ''' </summary>
    Private Sub MenuImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImportar.Click
        Dim comando As New OdbcCommand

        Dim vId_cliente As Double
        Dim nombre, direccion, localidad, cp, telefono, telefono2, mail, iva, cuit, lp, buscoD As String

        Dim cant_reg_ok As Double 'contador de cuantos se instertaron 
        Dim error1 As String
        Dim vloc_id As Double
        Dim vsaldo As Double
        Dim sql As String = ""


        If varchivo = "" Then
            MsgBox("Seleccione un archivo a importar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If vcomprob = False Then
            MsgBox("Antes de guardar la importacion debe presionar el boton Comprobar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        comando.Connection = class_ConexionODBC.CONN
        ' The transaction is opened on the shared connection from class_ConexionODBC. Every
        ' LIBRERIAS call below receives TRANSAC so that its reads and writes join this
        ' transaction.
        Dim TRANSAC As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction
        Try

            Me.Cursor = Cursors.WaitCursor

            comando.Connection = class_ConexionODBC.CONN
            comando.Transaction = TRANSAC

            'antes de importar: compruebo si hay algun error en la grilla
            For i = 0 To grilla.RowCount - 1
                ' Holds "" for rows that passed the check. Rows with any error text are skipped
                ' and not counted.
                error1 = grilla.Item(vCol_Error, i).Value 'error tiene los errores detectados por fila 
                If error1 = "" Then 'si no hubo errores detectados se agrega
                    ' The upper-cased name is the key used to decide between insert and update, so
                    ' names differing only in case match the same client.
                    nombre = UCase(grilla.Item(vCol_Nom, i).Value.ToString)
                    direccion = grilla.Item(vCol_Dir, i).Value.ToString
                    localidad = grilla.Item(vCol_Loc, i).Value.ToString
                    cp = grilla.Item(vCol_CP, i).Value.ToString
                    telefono = grilla.Item(vCol_Te1, i).Value.ToString
                    telefono2 = grilla.Item(vCol_Te2, i).Value.ToString
                    mail = grilla.Item(vCol_Mail, i).Value.ToString
                    iva = Asigno_Categoria_IVA(grilla.Item(vCol_Cat, i).Value.ToString)
                    cuit = grilla.Item(vCol_Cuit, i).Value.ToString
                    lp = grilla.Item(vCol_LiPre, i).Value.ToString
                    ' CDbl succeeds because the check replaced non-numeric balances with "0".
                    ' Rounding then keeps two decimals, so 10.126 becomes 10.13.
                    vsaldo = CDbl(grilla.Item(vCol_Saldo, i).Value.ToString)

                    vsaldo = System.Math.Round(vsaldo, 2)

                    ' Decides the document type from the length of the number. For example,
                    ' "20123456789" (11 characters) gives "CUIT", while "12345678" (8 characters)
                    ' gives "DNI".
                    If Len(cuit) > 8 Then
                        buscoD = "CUIT"
                    Else
                        buscoD = "DNI"
                    End If
                    ' Creates a missing locality only when cloc is checked. This is the
                    ' counterpart of the check that skipped the locality rule in that case.
                    If Not LIBRERIAS.Existe_DatoEnTabla(localidad, "localidades", "descrip", TRANSAC) And cloc.Checked = True Then
                        LIBRERIAS.AgregoLocalidad(localidad, TRANSAC)
                    End If
                    vloc_id = LIBRERIAS.Recupero_LOCALIDAD_ID(grilla.Item(vCol_Loc, i).Value, TRANSAC)

                    ' A name not yet in clientes.clie_nombres is inserted. An existing one is
                    ' updated in place.
                    If Not LIBRERIAS.Existe_DatoEnTabla(nombre, "clientes", "clie_nombres", TRANSAC) Then

                        ' The placeholders are positional in ODBC. The fixed literals fill obs,
                        ' habilitado, vendedor, celular, hab_cta and transp_des, so only eleven
                        ' values are bound.
                        sql = "INSERT INTO clientes (clie_nombres,clie_direccion, clie_telefono, clie_telefono2, clie_mail ,clie_obs,clie_habilitado,loc_id,clie_iva,clie_vendedor,clie_lista_precio,clie_cuit,clie_celular,clie_hab_cta,clie_cp, transp_des,clie_tipo_doc )   VALUES (" & _
                              "?,?, ?, ?, ?, '', 'SI', ?, ?,0, ?, ?,'','SI', ?,'', ? )  "
                        comando.CommandText = sql
                        comando.Parameters.Clear()
                        ' The array order must match the "?" order in the SQL above. Every value
                        ' is bound as a string, including the locality id.
                        For Each valor As String In New String() {nombre, direccion, telefono, telefono2, mail, CStr(vloc_id), iva, lp, cuit, cp, buscoD}
                            comando.Parameters.Add(New OdbcParameter("?", valor))
                        Next
                        comando.ExecuteNonQuery()
                        ' Reads the id generated by the INSERT inside the same transaction, so
                        ' that the opening balance attaches to the new client.
                        vId_cliente = LIBRERIAS.LastInsertID(TRANSAC)

                        If vsaldo <> 0 Then
                            ' An opening balance is recorded only for new clients with a non-zero
                            ' saldo.
                            Clientes_Cta_Cte_MODULO.INICIALIZO_SALDO(vsaldo, CInt(vId_cliente), vclass_login.HostUsuario, TRANSAC)
                        End If
                    Else
                        ' The update path leaves the balance alone, so saldo in the sheet affects
                        ' only newly created clients.
                        vId_cliente = LIBRERIAS.Recupero_CLIENTE_ID(nombre, TRANSAC)
                        sql = "UPDATE clientes set clie_nombres=?,clie_direccion=?, clie_telefono=?, clie_telefono2=?, clie_mail=? ,loc_id=?,clie_iva=?,clie_lista_precio=?,clie_cuit=?,clie_cp=?, clie_tipo_doc=?  WHERE clie_id= ? "
                        comando.CommandText = sql
                        comando.Parameters.Clear()
                        ' Same order as the insert values, with the client id appended last for
                        ' the WHERE clause.
                        For Each valor As String In New String() {nombre, direccion, telefono, telefono2, mail, CStr(vloc_id), iva, lp, cuit, cp, buscoD, CStr(vId_cliente)}
                            comando.Parameters.Add(New OdbcParameter("?", valor))
                        Next
                        comando.ExecuteNonQuery()
                    End If

                    cant_reg_ok = cant_reg_ok + 1
                End If

            Next
            ' This runs once after the loop and inside the same transaction. It gives each
            ' cuenta_corriente row whose operacion is 'PAGO' and that has no payment form yet one
            ' as EFECTIVO.
            sql = "INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago,detalle,transaccion,importe)  SELECT id, 'EFECTIVO', '','', monto FROM cuenta_corriente c where operacion = 'PAGO' AND NOT EXISTS (SELECT 1 FROM cuenta_corriente_clie_fp x WHERE x.ccid = c.id) "
            comando.CommandText = sql
            comando.Parameters.Clear()
            comando.ExecuteNonQuery()

            ' Nothing is written until this commit. A failure on any row rolls back every earlier
            ' row as well.
            TRANSAC.Commit()

            Me.Cursor = Cursors.Default
            MsgBox("La importacion fue efectuada correctamente; se importaron " & cant_reg_ok.ToString & " items.", MsgBoxStyle.Information, vsistema_nombre)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Shows the last SQL text along with the error, which identifies the statement that
            ' failed.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & sql, MsgBoxStyle.Critical, vsistema_nombre)
            ' A rollback that itself fails is caught and ignored, so the handler does not throw.
            Try
                TRANSAC.Rollback()
            Catch

            End Try

        End Try
    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    Private Sub crub_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any change to this option invalidates the last check, so Importar demands a new
        ' Comprobar.
        vcomprob = False
    End Sub
    ''' <summary>
    ''' Maps free-text tax categories to the stored labels. Input is upper-cased first, so "ri" and
    ''' "R.I." both give "Resp. Inscripto". Empty or unrecognized text gives "Consumidor Final".
    ''' </summary>
    Private Function Asigno_Categoria_IVA(ByVal unaCat As String) As String
        Dim resultado As String = ""

        Select Case UCase(unaCat)
            Case Is = "" : resultado = "Consumidor Final"
            Case Is = "RESPONSABLE INSCRIPTO" : resultado = "Resp. Inscripto"
            Case Is = "RI" : resultado = "Resp. Inscripto"
            Case Is = "R.I." : resultado = "Resp. Inscripto"
            Case Is = "RESP. INSCRIPTO" : resultado = "Resp. Inscripto"
            Case Is = "MONOTRIBUTO" : resultado = "Monotributo"
            Case Is = "EXCENTO" : resultado = "Exento"
            Case Is = "RESP. NO INSCRIPTO" : resultado = "Resp. No Inscripto"
            Case Is = "RESPONSABLE NO INSCRIPTO" : resultado = "Resp. No Inscripto"
            Case Else : resultado = "Consumidor Final"
        End Select

        Return resultado
    End Function

End Class
