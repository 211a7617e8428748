' A form for editing the web settings. On load, and again on a refresh click, it shows the cover
' image of the logged-in entity from conf_com and fills the text boxes from conf_web row 1. Saving
' from the menu writes every box back to that row in one transaction. Choosing a new image
' replaces PictureBox2 and stores it as JPEG. Another button passes the boxes and a retrieved
' image to SCCProfAPI. All queries share class_ConexionODBC.CONN, which must already be open.
Imports System.Data.Odbc
Public Class Configuracion_WEB

    ''' <summary>
    ''' Because it also handles mrefresh.Click, refreshing reloads from the database and discards
    ''' unsaved edits.
    ''' </summary>
    Private Sub Configuracion_WEB_Load(sender As Object, e As EventArgs) Handles Me.Load, mrefresh.Click

        CargarImagenPortada()
        Call CargoDatosConfiguracion()

    End Sub
    Private Sub CargoDatosConfiguracion()
        Dim vsql As String
        Dim exec As OdbcCommand
        Dim existe As OdbcDataReader
        ' Only row id=1 is read; if it is missing, every box keeps its current text.
        vsql = "SELECT * from conf_web WHERE id=1 "
        exec = New OdbcCommand(vsql, class_ConexionODBC.CONN)
        existe = exec.ExecuteReader
        If existe.Read = True Then
            ' Convert.ToString turns DBNull columns into empty text instead of throwing.
            tmensppal.Text = Convert.ToString(existe.Item("mensaje_ppal"))
            tmens1.Text = Convert.ToString(existe.Item("mensaje_init1"))
            tmens2.Text = Convert.ToString(existe.Item("mensaje_init2"))
            tmens3.Text = Convert.ToString(existe.Item("mensaje_init3"))
            ths1.Text = Convert.ToString(existe.Item("horario_att1"))
            ths2.Text = Convert.ToString(existe.Item("horario_att2"))
            ths3.Text = Convert.ToString(existe.Item("horario_att3"))
            cwhasapp.Text = Convert.ToString(existe.Item("whasapflot"))
            twhasappnro.Text = Convert.ToString(existe.Item("whasappnum"))
            tmail.Text = Convert.ToString(existe.Item("mail_contacto"))
            tcolormens.Text = Convert.ToString(existe.Item("mensaje_color_hex"))
        End If
        existe.Close()
    End Sub
    Private Sub GUARDO_DATOS()
        Dim queryLocal As OdbcCommand = New OdbcCommand
        queryLocal.Connection = class_ConexionODBC.CONN
        Dim trLocal As OdbcTransaction
        trLocal = class_ConexionODBC.CONN.BeginTransaction
        Try
            queryLocal.Connection = class_ConexionODBC.CONN
            queryLocal.Transaction = trLocal
            queryLocal.CommandText = " UPDATE conf_web SET mensaje_ppal = ?,mensaje_init1=?,mensaje_init2=?,mensaje_init3=?,mensaje_color_hex=? , horario_att1 = ?, horario_att2 = ?, horario_att3 = ?,  mail_contacto= ?   ,whasapflot= ?  ,  whasappnum=?   WHERE id=1 "
            ' ODBC binds ? markers by position, so this array's order must match the SET list
            ' exactly (mensaje_color_hex is fifth here and in the SQL); reordering one side
            ' silently swaps columns.
            For Each valor As String In New String() {tmensppal.Text, tmens1.Text, tmens2.Text, tmens3.Text, tcolormens.Text, ths1.Text, ths2.Text, ths3.Text, tmail.Text, cwhasapp.Text, twhasappnro.Text}
                queryLocal.Parameters.Add("", OdbcType.VarChar).Value = valor
            Next

            queryLocal.ExecuteNonQuery()
            trLocal.Commit()
        Catch ex As Exception
            ' On failure nothing is written and the boxes keep their edited text, so the user can
            ' retry.
            trLocal.Rollback()
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    Private Sub CargarImagenPortada()
        ' Any error jumps to salir, which closes the reader only if it was created.
        On Error GoTo salir
        Dim img As OdbcCommand
        img = New OdbcCommand("SELECT imagen_portada FROM conf_com WHERE ent_id=? ", class_ConexionODBC.CONN)
        img.Parameters.Add("", OdbcType.VarChar).Value = vclass_login.ent_id
        Dim leo_img As OdbcDataReader = img.ExecuteReader
        If leo_img.Read Then
            If leo_img.IsDBNull(0) = False Then
                ' GetBytes with a Nothing buffer returns the column length, so 5000 bytes gives
                ' Data(4999), a 5000-element array.
                Dim Data(leo_img.GetBytes(0, 0L, Nothing, 0, Integer.MaxValue) - 1) As Byte
                'cargo el binary
                leo_img.GetBytes(0, 0L, Data, 0, Data.Length)

                Dim ImgF As New IO.MemoryStream(Data)
                PictureBox2.Image = Image.FromStream(ImgF)
            Else
                ' A NULL image column or no conf_com row for the entity both fall back to the
                ' bundled logo.
                PictureBox2.Image = My.Resources.Resources.logoYour
            End If
        Else
            PictureBox2.Image = My.Resources.Resources.logoYour
        End If
        leo_img.Close()
        ' Exit Sub keeps the normal path from running into the error handler.
        Exit Sub
salir:
        If leo_img IsNot Nothing Then leo_img.Close()
    End Sub
    Private Sub GuardoImagenPortada()
        Dim iml As OdbcCommand
        iml = New OdbcCommand("UPDATE conf_com set imagen_portada= ? WHERE ent_id=?  ", class_ConexionODBC.CONN)
        Try
            'Creamos un stream para tratar los datos
            Dim stream As New IO.MemoryStream
            'Guardaremos la imagen en el stream
            'Pero antes fijate que le decimos el formato
            PictureBox2.Image.Save(stream, Imaging.ImageFormat.Jpeg)
            'Guardamos los datos
            iml.Parameters.Add("", OdbcType.VarBinary).Value = stream.ToArray
            ' Added after the image so it fills the second marker, ent_id.
            iml.Parameters.Add("", OdbcType.VarChar).Value = vclass_login.ent_id
            iml.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End Try
    End Sub
    Private Sub abrir_imagenPortada()
        Dim direccion As String
        Dim Openfile As New OpenFileDialog
        With Openfile
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .Filter = "Archivos de imágen(*.jpg)|*.jpg|All Files (*.*)|*.*"
            'muestra la extension 1= jpg 2= todos los archivos 
            .FilterIndex = 1
            .RestoreDirectory = True
        End With

        If Openfile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            direccion = Openfile.FileName
            ' A value above 100 leaves the current picture in place, so no save follows.
            If getTamFile(direccion) > 100 Then
                MsgBox("Error, la imagen no debe superar los 100k", MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If
            Dim anterior As System.Drawing.Image = PictureBox2.Image
            ' Copying into a new Bitmap lets the Using block dispose the FromFile image and
            ' release the file on disk.
            Using archivo As System.Drawing.Image = System.Drawing.Image.FromFile(direccion)
                PictureBox2.Image = New System.Drawing.Bitmap(archivo)
            End Using
            ' The old image is disposed only after the box holds its replacement.
            If anterior IsNot Nothing Then anterior.Dispose()
        End If
    End Sub
    Private Sub bCambiarImagenPortada_Click(sender As Object, e As EventArgs) Handles bCambiarImagenPortada.Click
        ' Compared by reference after the dialog; a cancel or a size rejection leaves the same
        ' object in the box.
        Dim actual As System.Drawing.Image = PictureBox2.Image
        Call abrir_imagenPortada()
        ' The save only runs when a new picture was loaded into the box.
        If PictureBox2.Image IsNot actual Then Call GuardoImagenPortada()
    End Sub

    Private Sub menuGuardar_Click(sender As Object, e As EventArgs) Handles menuGuardar.Click
        Call GUARDO_DATOS()
    End Sub

    Private Sub menuSalir_Click(sender As Object, e As EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub bContactoTelefonico_Click(sender As Object, e As EventArgs) Handles bContactoTelefonico.Click
        ' Sends the same eleven texts as the save, together with the image from
        ' Recupero_Imagen_PORTADA, and shows whatever the call returns.
        MsgBox(SCCProfAPI.Actualizo_IMAGEN_PORTADA(SCCProfAPI.Recupero_Imagen_PORTADA(), tmensppal.Text, tmens1.Text, tmens2.Text, tmens3.Text, tcolormens.Text, ths1.Text, ths2.Text, ths3.Text, tmail.Text, cwhasapp.Text, twhasappnro.Text))
    End Sub
End Class
