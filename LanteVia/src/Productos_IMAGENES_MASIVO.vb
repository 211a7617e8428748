' A form that keeps a working list of products in the productos_temp_img table, shows it in
' grilla, and stamps one chosen JPEG onto every listed product in productos_imagen. Products enter
' the list through a multi-select picker or by duplicating a row, and leave it one at a time or
' all at once. Every change writes to the table first and then calls EjecutoConsulta to reload the
' grid, so the grid always mirrors the table. The grid can also be exported to a
' semicolon-separated file, and a row can be opened in the product editor.
Imports System.Environment
Imports System.IO
Imports System.Data.Odbc
Imports LanteVia.LIBRERIAS
Public Class Productos_IMAGENES_MASIVO

#Region "INICIALIZO"


    Private bindingSource1 As New BindingSource
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter

    Public Declare Function SetDefaultPrinter Lib "winspool.drv" Alias "SetDefaultPrinterA" (ByVal pszPrinter As String) As Boolean

    Private Sub Productos_LIST_BARRAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Any apostrophe keystroke that reaches the form is swapped for an acute accent character.
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If

    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim sNombre_Mini As String

        sNombre_Mini = ""

        ' sNombre_Mini is set to an empty string just above, so none of these names match and the
        ' final Else logo is the one shown.
        If sNombre_Mini = "SELVIVO" Then
            PictureBox2.Image = My.Resources.logo_rentero
        ElseIf sNombre_Mini = "VALVITO" Then
            PictureBox2.Image = My.Resources.logo_renvavik5
        ElseIf sNombre_Mini = "GESTION" Then
            PictureBox2.Image = My.Resources.logo_gestion
        ElseIf sNombre_Mini = "LANRERIX" Then
            PictureBox2.Image = My.Resources.logo_lanrerix2
        ElseIf sNombre_Mini = "DALRITOR" Then
            PictureBox2.Image = My.Resources.logo_dalritor_300x100
        Else
            PictureBox2.Image = My.Resources.logo_mini_scc
        End If

        EjecutoConsulta()

    End Sub

#End Region

#Region "EJECUTO CONSULTA"

    ''' <summary>
    ''' Reads the table through its own adapter built from the connection string, not the shared
    ''' class_ConexionODBC.CONN; the adapter opens and closes that connection during Fill. Any
    ''' failure only shows a message and leaves the grid as it was.
    ''' </summary>
    Sub EjecutoConsulta()
        Try
            'sentencia para cargar el datagrid
            Dim sSQL_X As String = "SELECT prod_id as Codigo, prod_descrip as Producto, prod_id as CodigoBarras FROM productos_temp_img"

            'carga el datagrid
            Dim DTAdapter As System.Data.Odbc.OdbcDataAdapter
            Dim DT As DataTable
            DTAdapter = New System.Data.Odbc.OdbcDataAdapter(sSQL_X, class_ConexionODBC.CONN_STRING)
            DT = New DataTable
            DTAdapter.Fill(DT)

            grilla.DataSource = DT

            ' Column index 2 is the prod_id repeated under the alias CodigoBarras and drawn in its
            ' own font. TamanioColumnas and Exportar also rely on this three-column order.
            grilla.Columns(2).DefaultCellStyle.Font = New Font("IDAutomationHC39M", 12, FontStyle.Regular, GraphicsUnit.Point)

            'tamanio de las columnas
            TamanioColumnas()

            'carga label de cantidad resultante
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString


        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

#End Region

#Region "TAMAÑO DE COLUMNAS"

    Private Sub TamanioColumnas()
        'tamanio de las columnas
        grilla.Columns(0).Width = 150
        grilla.Columns(1).Width = 400
        grilla.Columns(2).Width = 300

    End Sub

#End Region

#Region "MENU BARRA HERRAMIENTAS"


    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click

        Exportar()

    End Sub

#End Region

#Region "EXPORTO LA CONSULTA A EXCEL"

    Private Sub Exportar()


        Dim vcant As Integer
        Dim vcantc As Integer
        Dim rutaArchivo As String
        Dim sLinea As Object
        Dim f As Object
        Dim c As Object

        vcant = grilla.Rows.Count
        vcantc = grilla.Columns.Count

        ' File.Delete does nothing when the file is missing. OpenWrite does not truncate an
        ' existing file, so without the delete a shorter export would keep leftover bytes from an
        ' older one.
        rutaArchivo = Application.StartupPath & "\productos_images.csv"
        File.Delete(rutaArchivo)
        Dim stream2 As System.IO.Stream = System.IO.File.OpenWrite(rutaArchivo)
        ' Grabamos el flujo de datos stream2 en archivo mediante la clase StreamWriter
        Dim streamWriter2 As New System.IO.StreamWriter(stream2, System.Text.Encoding.UTF8)
        ' Ejemplo escribimos una línea de cabecera en el archivo con WriteLine
        sLinea = ""
        ' Builds the header as "Codigo;Producto;CodigoBarras;", and the Mid call below cuts off
        ' the last character, the trailing semicolon.
        For c = 0 To vcantc - 1
            sLinea = sLinea & grilla.Columns(c).Name & ";"
        Next
        sLinea = Mid(sLinea, 1, sLinea.ToString.Length - 1)
        streamWriter2.WriteLine(sLinea)
        ' Setting this to Nothing resets the line, because concatenation treats Nothing as an
        ' empty string on the next row.
        sLinea = Nothing
        For f = 0 To vcant - 1
            For c = 0 To vcantc - 1
                sLinea = sLinea & CampoCsv(grilla.Item(c, f).Value) & ";"
            Next
            sLinea = Mid(sLinea, 1, sLinea.ToString.Length - 1)
            streamWriter2.WriteLine(sLinea)
            sLinea = Nothing
        Next
        streamWriter2.Close()

        ' ====================
        ' Abrimos el archivo
        ' ====================
        Try
            ' Opens the file with whatever program the system has associated with .csv.
            System.Diagnostics.Process.Start(rutaArchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try


    End Sub

#End Region

#Region "KEY PRESS"

    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Escape closes the form, and Enter is turned into a Tab so focus moves to the next
        ' control.
        If e.KeyChar = Chr(Keys.Escape) Then ' presiono ESCAPE
            e.Handled = True
            Me.Close()
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            If grilla.CurrentRow IsNot Nothing Then AbroProducto()
            ' Suppressing the key stops the grid's default Enter action of moving down one row.
            e.SuppressKeyPress = True
        End If

    End Sub


    Private Sub AbroProducto()
        'abro y cargo los datos del producto
        Dim AbrirElABM As New Productos_ABM
        AbrirElABM.Show()
        ' The product id comes from column 0 of the current row and is passed together with the
        ' login's VPS_ID. The editor opens without blocking this form.
        AbrirElABM.RecuperoDatosProducto(grilla(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        AbrirElABM.Focus()
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then ' presiono ESCAPE
            e.Handled = True
            Me.Close()
        End If
    End Sub

#End Region

#Region "MENU BARRA HERRAMIENTA"

    ''' <summary>
    ''' Close is followed by Dispose so the form's resources are released right away.
    ''' </summary>
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()

    End Sub


    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim AbrirElABM As New Productos_ABM
        AbrirElABM.Show()
        AbrirElABM.Focus()
    End Sub

    Private Sub menuRequerir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub

    Private Sub MenuBUSCAR_PRODUCTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAgregarProductos.Click

        Dim f As New Productos_MULTISELECT
        Dim sSQL As String = ""
        Dim sSQL_X As String = ""
        Dim vCmd As New OdbcCommand
        'llamo al browse
        f.vLlamadoPor = "IMAGENES"
        ' The picker runs modally. RetornoProducto is read before Dispose, and vseleccion is
        ' checked after it; both are plain members of the picker.
        f.ShowDialog()
        sSQL = f.RetornoProducto

        f.Dispose()

        'LE PREGUNTO SI HAY ALGUIEN SELECCIONADO
        If f.vseleccion = False Then Exit Sub

        'INSERTO TODOS LOS QUE SELECCIONE
        sSQL_X = "INSERT INTO productos_temp_img (prod_id, prod_descrip, prod_precio) " & sSQL

        vCmd.CommandText = sSQL_X
        ' Unlike EjecutoConsulta, this uses the shared open connection class_ConexionODBC.CONN.
        vCmd.Connection = class_ConexionODBC.CONN
        vCmd.ExecuteNonQuery()

        EjecutoConsulta()

    End Sub

#End Region

#Region "MENU BARRA CONTEXTUAL"

    Private Sub MenuContextualImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuContextualEliminar.Click

        Dim sSQL As String = ""
        Dim vCmd As New OdbcCommand

        If grilla.RowCount = 0 Then Exit Sub

        ' ODBC placeholders are positional, so the single ? takes the one parameter added below.
        ' LIMIT 1 removes only one row when the same prod_id appears more than once, which can
        ' happen after "agregar uno igual".
        sSQL = "DELETE FROM productos_temp_img WHERE prod_id = ? LIMIT 1 "

        vCmd.CommandText = sSQL
        vCmd.Parameters.Add("prod_id", OdbcType.VarChar).Value = grilla(0, grilla.CurrentRow.Index).Value
        vCmd.Connection = class_ConexionODBC.CONN
        vCmd.ExecuteNonQuery()

        EjecutoConsulta()

    End Sub

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        'abro y cargo los datos del producto
        AbroProducto()
    End Sub

    Private Sub AgregarUnoIgualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If grilla.RowCount = 0 Then Exit Sub

        Dim vprecio As Double
        ' Looks up the current price so the duplicate row carries a price along with the id and
        ' description.
        vprecio = Recupero_PRECIO_PRODUCTO(grilla(0, grilla.CurrentRow.Index).Value)

        'inserto el nuevo registro        
        INSERTO_IMAGENES_MASIVO_PRODUCTO(grilla(0, grilla.CurrentRow.Index).Value, grilla(1, grilla.CurrentRow.Index).Value, vprecio)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        EjecutoConsulta()

    End Sub

    Private Sub mrefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub

#End Region

#Region "GUARDO IMAGEN"

    Private Sub SELECCIONAR_IMAGEN(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolACTUALIZARPRECIOS.Click
        abrir_imagen()
    End Sub

    ''' <summary>
    ''' Replaces the image for one product under the current VPS_ID: the existing row is deleted
    ''' first, then the new one is inserted, so each product and VPS pair keeps one image. Errors
    ''' are shown as a message and not raised, so a loop calling this goes on to the next product.
    ''' </summary>
    Private Sub GuardoImagen(ByVal unCodigo As String)

        'primero borro la imagen 
        Dim vCmdBorrar As New OdbcCommand("DELETE FROM productos_imagen WHERE prod_id = ? AND vps_id = ? ", class_ConexionODBC.CONN)


        'cargo la sentencia
        Dim vCmd As New OdbcCommand("INSERT INTO productos_imagen (prod_id, imagen, vps_id) VALUES (?, ?, ?) ", class_ConexionODBC.CONN)

        Try
            vCmdBorrar.Parameters.Add("prod_id", OdbcType.VarChar).Value = unCodigo
            vCmdBorrar.Parameters.Add("vps_id", OdbcType.VarChar).Value = vclass_login.VPS_ID
            vCmdBorrar.ExecuteNonQuery()

            ' guardo los datos
            Dim stream As New MemoryStream()

            ' The picture box image is encoded to JPEG again on every call. Parameters are bound
            ' in the order of the ? marks, so the empty name on the binary parameter does not
            ' matter.
            pImagenTipo.Image.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)
            vCmd.Parameters.Add("prod_id", OdbcType.VarChar).Value = unCodigo
            vCmd.Parameters.Add("", OdbcType.VarBinary).Value = stream.ToArray()
            vCmd.Parameters.Add("vps_id", OdbcType.VarChar).Value = vclass_login.VPS_ID
            vCmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub abrir_imagen()
        'para abrir imagenes
        Dim archivo As String

        Dim oDlgImage As New OpenFileDialog()
        With oDlgImage
            .InitialDirectory = GetFolderPath(SpecialFolder.Desktop)
            .Filter = "Archivos de imágen(*.jpg)|*.jpg|All Files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = True
        End With

        If oDlgImage.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            archivo = oDlgImage.FileName
            'abro la imagen
            If getTamFile(archivo) > 100 Then
                MsgBox("Error, la imagen no debe superar los 100k", MsgBoxStyle.Critical, vsistema_nombre)
            Else
                ' The new image is assigned before the old one is disposed, so the picture box
                ' never holds a disposed image.
                Dim anterior As Image = pImagenTipo.Image
                pImagenTipo.Image = Image.FromFile(archivo)
                If anterior IsNot Nothing Then anterior.Dispose()
            End If

        End If


    End Sub


    ''' <summary>
    ''' Needs at least one listed product and a loaded image. The same image is then written to
    ''' every row in the grid, one GuardoImagen call per row.
    ''' </summary>
    Private Sub MenuImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImportar.Click


        If grilla.RowCount = 0 Then Exit Sub
        If pImagenTipo.Image Is Nothing = True Then
            MsgBox("Error, seleccione una imagen para poder importar ", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If


        Dim i As Integer
        For i = 0 To grilla.Rows.Count - 1
            'guardo imagen
            GuardoImagen(grilla(0, i).Value)
        Next

        MsgBox("Se han actualizado las imagenes", MsgBoxStyle.Information, "SCC Profesional")

    End Sub

#End Region

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Dim sSQL As String
        Dim resp As MsgBoxResult
        Dim vCmd As New OdbcCommand
        'pregunto si esta seguro
        resp = MessageBox.Show("Esta seguro que vaciar la grilla ?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        ' MessageBox.Show returns a DialogResult, and DialogResult.No has the same value, 7, as
        ' MsgBoxResult.No, so this test works. The default button is No, so pressing Enter keeps
        ' the list.
        If resp = MsgBoxResult.No Then Exit Sub
        ' No WHERE clause, so every row of productos_temp_img is removed, whatever its VPS.
        sSQL = "DELETE FROM productos_temp_img  "
        vCmd.CommandText = sSQL
        vCmd.Connection = class_ConexionODBC.CONN
        vCmd.ExecuteNonQuery()
        EjecutoConsulta()

    End Sub


End Class
