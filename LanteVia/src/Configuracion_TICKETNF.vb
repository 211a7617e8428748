''' <summary>
''' Lets the user edit where each ticket field prints, restore a default ticket layout, and view the
''' stored items-per-invoice count. Each field button writes a caption, a field key and the document
''' type "Ticket" into the shared default instance of Configuracion_PARAM, then opens it modally.
''' The field keys are the same strings that menuExportar_Click writes into the campo column of
''' conf_facturas. On load, tcan is filled from inicioCentral.sys_can_item_fb. menuGuardar_Click
''' writes a numeric tcan back to conf_sistema and, after a successful commit, to that same shared
''' value.
''' </summary>
Public Class Configuracion_TICKETNF

    ''' <summary>
    ''' The three assignments come before ShowDialog because the modal call blocks until the dialog
    ''' closes, so anything set afterwards would not be there while it is open. Every field handler
    ''' below follows this pattern, with vcampo equal to a campo key; for example "Dia" here matches
    ''' the default row ('Ticket','Dia',5,5,10,'False').
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bdia.Click
        Configuracion_PARAM.lcampo.Text = "Campo DIA"
        Configuracion_PARAM.vcampo = "Dia"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub bmes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bmes.Click
        Configuracion_PARAM.lcampo.Text = "Campo MES"
        Configuracion_PARAM.vcampo = "Mes"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub banio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles banio.Click
        Configuracion_PARAM.lcampo.Text = "Campo AÑO"
        Configuracion_PARAM.vcampo = "Anio"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub bclie_dat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bclie_dat.Click
        Configuracion_PARAM.lcampo.Text = "Datos del Cliente"
        Configuracion_PARAM.vcampo = "DatosCliente"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub bclie_dir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bclie_dir.Click
        Configuracion_PARAM.lcampo.Text = "Datos del Domicilio y Localidad"
        Configuracion_PARAM.vcampo = "DatosDomicilio"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub bcuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcuit.Click
        Configuracion_PARAM.lcampo.Text = "Datos del Cuit"
        Configuracion_PARAM.vcampo = "DatosCuit"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    ''' <summary>
    ''' The handler name does not match the button it serves; the Handles clause decides that this
    ''' one runs for bcantidad, and the same holds for the ButtonN handlers that follow.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcantidad.Click
        Configuracion_PARAM.lcampo.Text = "Datos de la Cantidad"
        Configuracion_PARAM.vcampo = "Cantidad"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bdetalle.Click
        Configuracion_PARAM.lcampo.Text = "Detalle del Producto"
        Configuracion_PARAM.vcampo = "Producto"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bunitario.Click
        Configuracion_PARAM.lcampo.Text = "Precio Unitario"
        Configuracion_PARAM.vcampo = "PUnitario"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bimporte.Click
        Configuracion_PARAM.lcampo.Text = "Importe"
        Configuracion_PARAM.vcampo = "Importe"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub btotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btotal.Click
        Configuracion_PARAM.lcampo.Text = "Total a Pagar"
        Configuracion_PARAM.vcampo = "Total"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub blocalidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blocalidad.Click
        Configuracion_PARAM.lcampo.Text = "Localidad"
        Configuracion_PARAM.vcampo = "Localidad"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub bcondiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcondiva.Click
        Configuracion_PARAM.lcampo.Text = "Condicion IVA"
        Configuracion_PARAM.vcampo = "CondIVA"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub bCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCodigo.Click
        Configuracion_PARAM.lcampo.Text = "Codigo"
        Configuracion_PARAM.vcampo = "Codigo"
        Configuracion_PARAM.vfactura = "Ticket"
        Configuracion_PARAM.ShowDialog()
    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        ' Dispose runs after Close so the form's resources are released. Any later use of the
        ' form's default instance gets a new form.
        Me.Dispose()
    End Sub
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Validation runs before any transaction is opened, so rejected input leaves nothing
        ' pending on the shared connection. Text such as "12" passes; "doce" shows the message and
        ' stops here.
        If Not IsNumeric(tcan.Text) Then
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & "La cantidad de items por factura debe ser un numero", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            Exit Sub
        End If
        Dim comm As New System.Data.Odbc.OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        ' The transaction is begun on the shared connection class_ConexionODBC.CONN, so that
        ' connection must already be open when this handler runs.
        Dim tran As System.Data.Odbc.OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction()
        Try
            comm.Connection = class_ConexionODBC.CONN
            comm.Transaction = tran
            ' The statement has no WHERE clause, so every row of conf_sistema gets the new count.
            ' The value is written inside quotes.
            comm.CommandText = "UPDATE conf_sistema SET sys_can_item_fb = '" & tcan.Text & "'  "
            comm.ExecuteNonQuery()
            tran.Commit()
            ' This line runs only after Commit succeeds, so the in-memory setting never moves
            ' ahead of the database. If any earlier step throws, the catch runs and the old value
            ' stays.
            inicioCentral.sys_can_item_fb = tcan.Text
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ATENCION")
            ' Any exception from Rollback is discarded, so the user sees only the original error
            ' message.
            Try
                tran.Rollback()
            Catch
            End Try
        End Try
    End Sub

    Private Sub Configuracion_FactB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The count comes from the value held in inicioCentral, not from a fresh read of
        ' conf_sistema.
        tcan.Text = inicioCentral.sys_can_item_fb
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click

        ' Every 'Ticket' row with a default below is deleted before the defaults are inserted, so a
        ' restore replaces edited positions instead of adding duplicate rows for the same field.
        ' Localidad, CondIVA and Codigo have buttons here but no default, so their rows are kept.
        ' The insert must stay after the delete.
        Dim const3 As String = "DELETE FROM conf_facturas where factura ='Ticket' AND campo NOT IN ('Localidad','CondIVA','Codigo') "
        ' The delete and the insert go through two separate ExecuteSimple calls.
        class_ConexionODBC.ExecuteSimple(const3)

        ' Writes 15 default rows. Each row's margen_izq and margen_sup may be a decimal (for
        ' example Mes at 6.6, 5), and every row gets tamanio_tipog 10. negrita is stored as the
        ' text 'True' or 'False', and only Total is 'True'. SubTotal, TotalIVA, Encabezado and Pie
        ' receive defaults even though no button on this form opens them.
        const3 = "INSERT INTO conf_facturas (factura,campo,margen_izq,margen_sup,tamanio_tipog,negrita) " & _
        "VALUES ('Ticket','Dia',5,5,10,'False'), " & _
        "('Ticket','Mes',6.6,5,10,'False'), " & _
        "('Ticket','Anio',7.1,5,10,'False'), " & _
        "('Ticket','DatosCliente',1,5.2,10,'False'), " & _
        "('Ticket','DatosDomicilio',1,6,10,'False'), " & _
        "('Ticket','DatosCuit',1,6.8,10,'False'), " & _
        "('Ticket','Cantidad',0.5,9,10,'False'), " & _
        "('Ticket','Producto',1,9,10,'False'), " & _
        "('Ticket','PUnitario',5,9,10,'False'), " & _
        "('Ticket','Importe',6.5,9,10,'False'), " & _
        "('Ticket','Total',5,26,10,'True'), " & _
        "('Ticket','SubTotal',6,24.8,10,'False'), " & _
        "('Ticket','TotalIVA',1,26,10,'False'), " & _
        "('Ticket','Encabezado',1,0,10,'False'), ('Ticket','Pie',0,20,10,'False');"
        ' Once this runs, each defaulted field has exactly one 'Ticket' row carrying its default
        ' values. Rows for Localidad, CondIVA and Codigo keep whatever values they had before.
        class_ConexionODBC.ExecuteSimple(const3)
    End Sub

End Class
