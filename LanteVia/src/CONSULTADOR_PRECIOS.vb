' Price lookup screen. Pressing Enter in the code box shows the product's description and price,
' then starts a timer that clears the screen 20 seconds later. On load, the logo for the logged-in
' entity is read from conf_com and shown, or a bundled logo is used instead.
Imports System.IO
Imports System.Data
Imports System.Data.Odbc
Imports System.Drawing.Printing


Public Class CONSULTADOR_PRECIOS

    Private Sub tcod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcod.KeyPress

        ' Chr(13) is Enter; any other key just types into the code box.
        If e.KeyChar = Chr(13) Then
            Call BuscoDatosDelProducto()
        End If

    End Sub

    Private Sub BuscoDatosDelProducto()

        Dim rProducto As String = ""

        ' Each lookup starts the timer, so a shown result clears itself after 20 seconds.
        vTimer.Interval = 20000
        vTimer.Start()


        rProducto = Recupero_Producto_Descripcion(tcod.Text)

        ' An empty description counts as not found. The code stays in the box so it can be
        ' corrected; after a hit the box is emptied for the next scan.
        If rProducto = "" Then
            ldetalle.Text = "Producto Inexistente"
            lprecio.Text = "$ 0.00"

        Else
            ldetalle.Text = rProducto
            lprecio.Text = "$" + Recupero_PRECIO_PRODUCTO(tcod.Text).ToString()
            tcod.Text = ""

        End If

    End Sub

    Private Sub vTimer_Tick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles vTimer.Tick

        tcod.Text = ""
        ldetalle.Text = ""
        lprecio.Text = "$ 0.00"
        ' Stopping makes the reset fire once per lookup instead of repeating.
        vTimer.Stop()

    End Sub

    Private Sub CONSULTADOR_PRECIOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CargarImagen()

    End Sub

    Private Sub CargarImagen()

        On Error GoTo L0x
        Dim cmdAux As New OdbcCommand("SELECT logo FROM conf_com WHERE ent_id=?", class_ConexionODBC.CONN)
        cmdAux.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        Dim drAux As OdbcDataReader
        drAux = cmdAux.ExecuteReader
        Dim imgAux As Image

        If drAux.Read Then

            If Not drAux.IsDBNull(0) Then
                ' Calling GetBytes with Nothing returns the field's total length. An upper bound
                ' of length minus one sizes the array to exactly that many bytes.
                Dim buffer(CInt(drAux.GetBytes(0, 0, Nothing, 0, Int32.MaxValue) - 1)) As Byte
                drAux.GetBytes(0, 0, buffer, 0, buffer.Length)
                Dim ms As New MemoryStream(buffer)
                imgAux = Image.FromStream(ms)
                pImagenTipo.Image = imgAux
            Else
                pImagenTipo.Image = My.Resources.logoYour
            End If

        Else
            pImagenTipo.Image = My.Resources.logoYour
        End If

        drAux.Close()

        Exit Sub
L0x:
        ' On any error the reader is closed if it was opened, and the picture keeps whatever image
        ' it had.
        If drAux IsNot Nothing Then drAux.Close()
    End Sub
End Class
