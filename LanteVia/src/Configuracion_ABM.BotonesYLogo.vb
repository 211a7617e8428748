' Handles the clicks on the configuration form. It picks certificate and key file paths into text
' boxes, imports products and clients from a chosen .mdb file, sends or fetches products over
' remote connections, and clears the afip_ta rows of the logged-in entity. It also keeps the
' company logo in the conf_com table. The logo goes from a file chosen in abrir_imagen into
' pImagenTipo, and GuardoImagen then writes it as JPEG bytes. CargarImagen reads those bytes back,
' or falls back to a built-in resource. The logo methods use the shared CONN connection and
' vclass_login.ent_id, so both must be set before they run.
Imports Microsoft.Win32
Imports System.Data.Odbc
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data
Partial Public Class Configuracion_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Close raises the form's closing events first. Dispose then releases the form and its
    ''' controls, so this instance cannot be shown again afterwards.
    ''' </summary>
    Private Sub menuSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No. Products are imported before clients, and both come from
    ''' the same .mdb path. Cancelling the file dialog leaves cad empty, which ends the handler
    ''' before any import.
    ''' </summary>
    Private Sub bImportProdSCC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bImportarSCC.Click
        Dim cad As String = ""
        Dim resp As MsgBoxResult
        resp = MessageBox.Show("Esta seguro de importar todos los productos de SCC ", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If resp = MsgBoxResult.Yes Then
            With OpenFileDialog1
                .Title = "Seleccione un Archivo a Importar"
                .FileName = ""
                .Filter = "Archivos de SCC Full (*.mdb)|*.mdb"
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    cad = .FileName
                End If
            End With
            If cad = "" Then
                Exit Sub
            End If
            IMPORTACION_PRODUCTOS_MDB(cad)
            IMPORTACION_CLIENTES_MDB(cad)
        End If
    End Sub

    ''' <summary>
    ''' The remote connection on port 3306 is opened with the host credentials held by
    ''' inicioCentral. It must be open before Enviar_Productos_OS_COMMERCE runs and is closed after
    ''' it, in that order.
    ''' </summary>
    Private Sub bWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim resp As MsgBoxResult
        resp = MessageBox.Show("Desea actualizar todos los productos pendientes a la WEB? " & Chr(13) & "El proceso actualizara solo los productos pendientes", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If resp = MsgBoxResult.Yes Then
            Call AbrirConexion_Remota(inicioCentral.com_host_usu, inicioCentral.com_host_pas, inicioCentral.com_host, inicioCentral.com_host_db, "3306")
            Call Enviar_Productos_OS_COMMERCE()
            Call CerrarConexion_Remota()
        End If
    End Sub

    ''' <summary>
    ''' FileName is cleared first, so the shared OpenFileDialog1 does not offer the file chosen in
    ''' an earlier handler. Cancelling leaves twsdl_arch unchanged.
    ''' </summary>
    Private Sub bFileBus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFileBus.Click
        With OpenFileDialog1
            .Title = "Seleccione un Archivo Certificado CRT (Descargado de AFIP)"
            .FileName = ""
            .Filter = "Archivos Certificado (*.crt)|*.crt"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                twsdl_arch.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' This follows the same pattern for the .key file, and the chosen path is stored in
    ''' twsdl_pass.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        With OpenFileDialog1
            .Title = "Seleccione un Archivo llave KEY"
            .FileName = ""
            .Filter = "Archivos Certificado (*.key)|*.key"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                twsdl_pass.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Keeps the current image object so that abrir_imagen's result can be checked by reference. A
    ''' cancelled dialog or an oversize file leaves this same object in the picture box.
    ''' </summary>
    Private Sub bSubirImagen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSubirImagen.Click
        Dim actual As Image = pImagenTipo.Image
        Call abrir_imagen()
        ' The save only runs when a new picture was loaded into the box.
        If pImagenTipo.Image IsNot actual Then Call GuardoImagen()
    End Sub

    ''' <summary>
    ''' Saves whatever pImagenTipo shows as JPEG bytes into conf_com.logo for the logged-in ent_id.
    ''' ODBC parameters are positional, so the image must be added before the id to match the two ?
    ''' markers. If no conf_com row has that ent_id, nothing changes and no message appears. Any
    ''' exception, including one from an empty picture box, is shown in a message box and not
    ''' rethrown.
    ''' </summary>
    Private Sub GuardoImagen()
        Dim cmd As New OdbcCommand("UPDATE conf_com set logo= ? WHERE ent_id= ?  ", CONN)
        Try
            Dim stream As New MemoryStream()
            Me.pImagenTipo.Image.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)
            cmd.Parameters.Add("", OdbcType.VarBinary).Value = stream.ToArray()
            cmd.Parameters.Add("", OdbcType.VarChar).Value = vclass_login.ent_id
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the dialog on the Desktop. A file is rejected when getTamFile returns more than 100,
    ''' which the message gives as 100k.
    ''' </summary>
    Private Sub abrir_imagen()
        Dim nomFile As String
        Dim openFichero As New Windows.Forms.OpenFileDialog

        With openFichero
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .Filter = "Archivos de imágen(*.jpg)|*.jpg|All Files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = True
        End With


        If openFichero.ShowDialog = Windows.Forms.DialogResult.OK Then
            nomFile = openFichero.FileName
            If getTamFile(nomFile) > 100 Then
                MsgBox("Error, la imagen no debe superar los 100k", MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            Else
                ' The file is decoded, copied into a new Bitmap and released by Using, so the file
                ' on disk is not held open by the displayed image. The old image is disposed only
                ' after the new one has been assigned.
                Dim anterior As Image = pImagenTipo.Image
                Using archivo As Image = Image.FromFile(nomFile)
                    pImagenTipo.Image = New Bitmap(archivo)
                End Using
                If anterior IsNot Nothing Then anterior.Dispose()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows the logo of the logged-in ent_id. When there is no row, or logo is NULL, it shows the
    ''' logoYour resource. Any error jumps to L0, which only closes the reader, so the picture box
    ''' keeps what it showed before.
    ''' </summary>
    Private Sub CargarImagen()
        On Error GoTo L0
        Dim cmd As New OdbcCommand("SELECT logo FROM conf_com WHERE ent_id= ? ", CONN)
        cmd.Parameters.Add("", OdbcType.VarChar).Value = vclass_login.ent_id
        Dim reader As OdbcDataReader = cmd.ExecuteReader()
        If reader.Read() Then
            If Not reader.IsDBNull(0) Then
                Dim borrar() As Byte
                ' Calling GetBytes with a Nothing buffer returns the field's total length, which
                ' sizes the array, and the second call copies the bytes. For example, a 5000-byte
                ' field gives indexes 0 to 4999. A zero-length field gives an empty array, and
                ' Image.FromStream then fails and jumps to L0.
                ReDim borrar(reader.GetBytes(0, 0, Nothing, 0, Integer.MaxValue) - 1)
                reader.GetBytes(0, 0, borrar, 0, borrar.Length)
                ' The stream is not closed, because an image built by Image.FromStream needs its
                ' source stream for as long as it is used.
                Dim stream As New MemoryStream(borrar)
                pImagenTipo.Image = Image.FromStream(stream)
            Else
                pImagenTipo.Image = My.Resources.logoYour
            End If
        Else
            pImagenTipo.Image = My.Resources.logoYour
        End If
        reader.Close()
        Exit Sub
L0:
        If reader IsNot Nothing Then reader.Close()
    End Sub

    ''' <summary>
    ''' The point-of-sale dialog is shown modally and then disposed. The three combos are then
    ''' refilled, each filtered by its own type, so edits made in the dialog appear here.
    ''' </summary>
    Private Sub menuConfigPtoVenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuConfigPtoVenta.Click
        PUNTOS_VENTA_ABM.ShowDialog()
        PUNTOS_VENTA_ABM.Dispose()
        Call LlenoCombo_PUNTOS_DE_VENTA(tptovta, "FACTURA ELECTRONICA")
        Call LlenoCombo_PUNTOS_DE_VENTA(tptovta_fis, "CONTROLADOR FISCAL")
        Call LlenoCombo_PUNTOS_DE_VENTA(tptovta_ped, "PEDIDO (X)")
    End Sub

    ''' <summary>
    ''' The product update runs before the product image update.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call SCCProfAPI.Actualizo_Productos_Segun_Fecha()
        Call SCCProfAPI.Actualizo_Productos_IMAGEN_Segun_Fecha()
    End Sub

    ''' <summary>
    ''' The DELETE covers only the afip_ta rows of the logged-in ent_id. It runs only after a Yes,
    ''' and the deletion is then written to the event log.
    ''' </summary>
    Private Sub bDeleteAFIP_TA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bDeleteAFIP_TA.Click
        Dim resp As MsgBoxResult
        Dim SQLdel As String = "DELETE FROM afip_ta WHERE ent_id = '" & vclass_login.ent_id & "'"
        resp = MessageBox.Show("Esta seguro que desea eliminar los ticket de accesos historicos de afip?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If (resp = MsgBoxResult.Yes) Then
            Call ExecuteTransaction(SQLdel)
            Call CargoEventoLog("Eliminacion de AFIP TA", "Eliminacion de AFIP TA")
        End If
    End Sub

    Private Sub bRecuperoHostActual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRecuperoHostActual.Click
        tdbhost.Text = vclass_login.HostUsuario
    End Sub

    Private Sub bListarProductosSinActualizar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bListarProductosSinActualizar.Click
        CONF_PROD_BUS_ACTUALIZAR.ShowDialog()
        CONF_PROD_BUS_ACTUALIZAR.Dispose()
    End Sub

    ''' <summary>
    ''' Each cloud handler builds a new SCC_CLOUD from the current text box values and port 3306, so
    ''' values typed but not yet saved are used at once.
    ''' </summary>
    Private Sub bProbarConexionRemota_Click(sender As Object, e As EventArgs) Handles bProbarConexionRemota.Click
        Dim cRemota As New SCC_CLOUD(tdb_hash.Text, tdb_usu.Text, tdb_pas.Text, tdb_url.Text, "3306")
        cRemota.ProbarConexionRemota()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles bSubirProducto_SCC_Cloud.Click
        Dim cRemota As New SCC_CLOUD(tdb_hash.Text, tdb_usu.Text, tdb_pas.Text, tdb_url.Text, "3306")
        cRemota.Enviar_Productos_SCC_Cloud()
    End Sub


    Private Sub bRecepcionSCC_Cloud_Click(sender As Object, e As EventArgs) Handles bRecepcionSCC_Cloud.Click
        Dim cRemota As New SCC_CLOUD(tdb_hash.Text, tdb_usu.Text, tdb_pas.Text, tdb_url.Text, "3306")
        cRemota.RECUPERAR_Productos_SCC_Cloud()
    End Sub

    ''' <summary>
    ''' Changing cwsdl_aut, cwsdl_tipo_comp or tptovta sets csys_form_fact back to FACTURA
    ''' ELECTRONICA. The next two handlers do the same.
    ''' </summary>
    Private Sub cwsdl_aut_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cwsdl_aut.SelectedIndexChanged
        csys_form_fact.Text = "FACTURA ELECTRONICA"
    End Sub

    Private Sub cwsdl_tipo_comp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cwsdl_tipo_comp.SelectedIndexChanged
        csys_form_fact.Text = "FACTURA ELECTRONICA"
    End Sub

    Private Sub tptovta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tptovta.SelectedIndexChanged
        csys_form_fact.Text = "FACTURA ELECTRONICA"
    End Sub
End Class
