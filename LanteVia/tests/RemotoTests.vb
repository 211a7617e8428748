Imports System.IO
Imports System.Reflection

''' <summary>
''' The jobs that reach remote services, each through the program's own routines, against what setup.sh
''' starts on this machine: the web platform stand-in, the second database of the DSN sccprof (cloud copy,
''' branch, web shop, scc_obsabex), the SMTP sink and mysqldump.exe.
''' </summary>
Public Class RemotoTests
    ''' <summary>
    ''' Directory where the local SMTP sink leaves each received message as one file; the mail test
    ''' picks its message out by subject and deletes it.
    ''' </summary>
    Private Const Correo As String = "/var/lib/lantevia/correo/new"

    ''' <summary>The forms' default instances of the UI thread.</summary>
    Private Shared ReadOnly Property Formas As LanteVia.My.MyProject.MyForms
        Get
            ' Returns My.Forms, so a test reaches the same default instance the program's code
            ' shows; disposing one after use makes the next access build a fresh form.
            Return LanteVia.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The settings schema.sql seeds, written again for a database made before them, read as the login does.</summary>
    Private Shared Sub Configuro()
        ' Points the remote settings of entity 1 at the local platform URL and at the mail sink on
        ' port 2525; tmail_cuerpo holds the @Cliente and @Tipo placeholders that the mail test
        ' expects to see replaced in the sent body.
        Valor("UPDATE conf_remoto SET conf_hash='scc_remoto', conf_user='sccplat', conf_pass='sccplat', conf_url='http://127.0.0.1:8086/', " &
              "tmail_host='127.0.0.1', tmail_port='2525', tmail_from='ventas@comercio.example', tmail_user='ventas', tmail_pas='ventas', tmail_cc='', " &
              "tmail_cuerpo='Estimado/a @Cliente: le enviamos adjunto su @Tipo.' WHERE ent_id=1")
        ' conf_com aims the web shop connection at the scc_remoto database on localhost; the shop
        ' test later reads these values back through Central.com_host, com_host_usu, com_host_pas
        ' and com_host_db.
        Valor("UPDATE conf_com SET com_host='localhost', com_host_usu='sccplat', com_host_pas='sccplat', com_host_db='scc_remoto' WHERE ent_id=1")
        ' Both rows must be written before these two calls load them. The finally blocks run
        ' Configuro again to restore conf_pass and conf_url after tests change them.
        RecuperoConf_REMOTA()
        RecuperoConf_Comercial()
    End Sub

    ''' <summary>First value of a query on the second database (DSN sccprof).</summary>
    Private Shared Function Remoto(ByVal sql As String, ByVal ParamArray parametros() As Object) As Object
        ' Opens its own ODBC connection on every call, apart from the program's
        ' class_ConexionODBC.CONN, so it sees what the program's routines have committed on the
        ' second database.
        Using cn As New OdbcConnection("dsn=sccprof;uid=sccplat;pwd=sccplat;DATABASE=scc_remoto")
            cn.Open()
            Using cmd As New OdbcCommand(sql, cn)
                For Each p In parametros
                    ' ODBC markers are positional: each "?" takes the next value in order and the
                    ' name is ignored. For example, Remoto(sql, a, b) binds a to the first marker
                    ' and b to the second.
                    cmd.Parameters.AddWithValue("?", p)
                Next
                ' ExecuteScalar gives the first column of the first row, or Nothing when there are
                ' no rows; callers running DELETE or INSERT ignore the result.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>A product of depot 1 changed now.</summary>
    Private Shared Sub Producto(ByVal id As String, ByVal stock As Double, ByVal precio As Double, Optional ByVal codAlt As String = "",
                                Optional ByVal envioWeb As String = "NO", Optional ByVal rubro As Integer = 1)
        ' Deleting first makes the helper repeatable, because a row left by an interrupted run is
        ' replaced by one fresh row.
        Valor("DELETE FROM productos WHERE prod_id = ?", id)
        ' Depot, brand, supplier and VAT all take id 1, and the three dates are set to NOW() so
        ' the row counts as just changed. The description "Producto " & id is what tests assert,
        ' for example "Producto 00000019".
        Valor("INSERT INTO productos (prod_id, vps_id, prod_descrip, prod_pre1, prod_stock_act, rubro_id, marca_id, prov_id, iva_id, " &
              "prod_cod_alternativo, envio_web, fecha_alta, fecha_ult_mov, fecha_ult_act) VALUES (?, 1, ?, ?, ?, ?, 1, 1, 1, ?, ?, NOW(), NOW(), NOW())",
              id, "Producto " & id, precio, stock, rubro, codAlt, envioWeb)
    End Sub

    ''' <summary>The web sync takes products changed after conf_remoto.fec_ult_act, whole seconds: this one is.</summary>
    Private Shared Sub ProductoWeb(ByVal id As String)
        ' Stamps the sync date, then waits 1.1 s so the product's NOW() falls in a later whole
        ' second. Without the pause both could share one second, and the product would not count
        ' as changed after the date.
        Valor("UPDATE conf_remoto SET fec_ult_act = NOW()")
        Threading.Thread.Sleep(1100)
        ' Stock 5 and price 120 with envio_web SI; the first test expects "prod_pre1": "120" in
        ' the platform's reply.
        Producto(id, 5, 120, envioWeb:="SI")
    End Sub

    ''' <summary>
    ''' Follows the platform path in order: push the changed products and images, then read the
    ''' product back, check the JSON fields, and check that fec_ult_act moved to within the last 30
    ''' seconds.
    ''' </summary>
    <Fact>
    Public Sub Un_producto_con_envio_web_llega_a_la_plataforma_y_se_recupera()
        EnUI(Sub()
                 IngresoAdministrador()
                 Configuro()
                 ' RECUPERO_PRODUCTO asks the platform for this code.
                 ProductoWeb("00000019")
                 Try
                     ' What Configuracion_ABM's button for the web platform runs.
                     SCCProfAPI.Actualizo_Productos_Segun_Fecha()
                     SCCProfAPI.Actualizo_Productos_IMAGEN_Segun_Fecha()
                     ' leido is the platform's reply as text. The asserts match JSON fragments in
                     ' the form "key": "value", so the price comes back as the string "120".
                     Dim leido = SCCProfAPI.RECUPERO_PRODUCTO()
                     Assert.Contains("""prod_id"": ""00000019""", leido)
                     Assert.Contains("""prod_descrip"": ""Producto 00000019", leido)
                     Assert.Contains("""prod_pre1"": ""120""", leido)
                     Assert.True(CDate(Valor("SELECT fec_ult_act FROM conf_remoto")) > Now.AddSeconds(-30))
                 Finally
                     ' Only the local row is removed here, whether or not the asserts passed.
                     Valor("DELETE FROM productos WHERE prod_id = '00000019'")
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Two failures in a row, a rejected password and then an unreachable port. Each run must write
    ''' exactly one error log and leave fec_ult_act as it was, so that the product is sent on a
    ''' later run.
    ''' </summary>
    <Fact>
    Public Sub Con_la_clave_rechazada_o_sin_conexion_el_envio_web_se_detiene_sin_mover_la_fecha()
        EnUI(Sub()
                 IngresoAdministrador()
                 Configuro()
                 Valor("UPDATE conf_remoto SET conf_pass = 'otra'")
                 ProductoWeb("RECHAZO01")
                 ' Read after ProductoWeb, so this is the stamped date that both failing runs must
                 ' keep.
                 Dim fecha = CDate(Valor("SELECT fec_ult_act FROM conf_remoto"))
                 ' The highest log id before the runs; the counts below look only at later ids, so
                 ' entries from earlier tests are not counted.
                 Dim ultimo = CInt(Valor("SELECT max(log_id) FROM logs"))
                 Try
                     SCCProfAPI.Actualizo_Productos_Segun_Fecha()
                     Assert.Equal(fecha, CDate(Valor("SELECT fec_ult_act FROM conf_remoto")))
                     ' Exactly one entry must carry this exact text for the rejected credentials.
                     Assert.Equal(1, CInt(Valor("SELECT count(*) FROM logs WHERE log_id > ? AND log_tipo = 'Actualizacion de Productos a Web' AND log_detalle = " &
                                                "'Actualizacion con ERROR: Se produjo el siguiente error: Error: usuario o clave incorrectos'", ultimo)))
                     ' Without a connection to the platform it stops the same way, and the product is sent again.
                     Valor("UPDATE conf_remoto SET conf_pass = 'sccplat', conf_url = 'http://127.0.0.1:1/'")
                     ' Nothing listens on port 1 of the loopback address, so the request cannot
                     ' connect. The log is matched with LIKE because the connection error's text
                     ' follows the fixed prefix.
                     SCCProfAPI.Actualizo_Productos_Segun_Fecha()
                     Assert.Equal(fecha, CDate(Valor("SELECT fec_ult_act FROM conf_remoto")))
                     Assert.Equal(1, CInt(Valor("SELECT count(*) FROM logs WHERE log_id > ? AND log_tipo = 'Actualizacion de Productos a Web' AND log_detalle LIKE " &
                                                "'Actualizacion con ERROR: Se produjo el siguiente error: Error al enviar producto: %'", ultimo)))
                 Finally
                     Valor("DELETE FROM productos WHERE prod_id = 'RECHAZO01'")
                     ' Restores the password and URL for the tests that follow.
                     Configuro()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' The timer path to the cloud copy: two ticks, then a wait for BackgroundWork_WEB to finish,
    ''' then checks that stock, fecha_alta and description arrived unchanged in the second database.
    ''' </summary>
    <Fact>
    Public Sub El_temporizador_sube_los_productos_cambiados_a_la_copia_en_la_nube()
        EnUI(Sub()
                 IngresoAdministrador()
                 Configuro()
                 Valor("UPDATE conf_remoto SET fec_ult_act = NOW()")
                 Producto("NUBE01", 7, 45)
                 ' A fixed past fecha_alta shows that the column is copied as it is, rather than
                 ' set by the remote insert.
                 Valor("UPDATE productos SET fecha_alta = '2020-05-06 07:08:09' WHERE prod_id = 'NUBE01'")
                 ' Clears the remote row, so the row the asserts read can only come from this
                 ' upload.
                 Remoto("DELETE FROM productos WHERE prod_id = 'NUBE01'")
                 ' conf_url is also the cloud copy's host: a station that uploads to the cloud names it there.
                 Central.BD_host_url = "localhost"
                 Try
                     Abrir("vTimer_Tick")
                     ' The next interval comes while the upload still runs.
                     Abrir("vTimer_Tick")
                     ' Polls for up to 60 s while the worker is busy. DoEvents keeps the UI thread
                     ' handling the messages the worker posts back to it; the limit ends the wait
                     ' so the asserts fail instead of hanging.
                     Dim limite = Now.AddSeconds(60)
                     Do While Central.BackgroundWork_WEB.IsBusy And Now < limite
                         Application.DoEvents()
                     Loop
                     ' 7 is the stock given to NUBE01 by Producto above.
                     Assert.Equal(7.0, CDbl(Remoto("SELECT prod_stock_act FROM productos WHERE prod_id = 'NUBE01'")))
                     Assert.Equal(New Date(2020, 5, 6, 7, 8, 9), CDate(Remoto("SELECT fecha_alta FROM productos WHERE prod_id = 'NUBE01'")))
                     Assert.Equal("Producto NUBE01", Remoto("SELECT prod_descrip FROM productos WHERE prod_id = 'NUBE01'"))
                 Finally
                     Valor("DELETE FROM productos WHERE prod_id = 'NUBE01'")
                     Configuro()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' The web shop path: queue the product as the save does, send the queue over the remote
    ''' connection, then check the three shop tables and that the local queue is empty.
    ''' </summary>
    <Fact>
    Public Sub Un_producto_pendiente_llega_a_la_tienda_web()
        EnUI(Sub()
                 IngresoAdministrador()
                 Configuro()
                 ' cod_remoto '7' is the category the shop row must get in products_to_categories,
                 ' so the test checks that the category comes from the product's rubro.
                 Valor("INSERT INTO rubros (descrip, cod_remoto, vps_id) VALUES ('Rubro de la tienda', '7', 1)")
                 Dim rubro = CInt(Valor("SELECT LAST_INSERT_ID()"))
                 ' The alternative code "2001" is the products_id the shop rows are expected
                 ' under.
                 Producto("TIENDA01", 9, 250, "2001", rubro:=rubro)
                 ' The three shop tables are cleared for 2001, so what the asserts read is written
                 ' by this send.
                 Remoto("DELETE FROM products WHERE products_id = 2001")
                 Remoto("DELETE FROM products_description WHERE products_id = 2001")
                 Remoto("DELETE FROM products_to_categories WHERE products_id = 2001")
                 Try
                     ' Productos_ABM's save queues the product for the web shop ...
                     Dim tr = class_ConexionODBC.CONN.BeginTransaction()
                     ' Arguments: product id, description, stock 9, the action "ALTA", the open
                     ' transaction and the shop id 2001.
                     class_ConexionRemota.Agrego_Producto_Actualizacion("TIENDA01", "Producto TIENDA01", 9, "ALTA", tr, "2001")
                     tr.Commit()
                     ' ... and Configuracion_ABM's web button sends what is queued.
                     AbrirConexion_Remota(Central.com_host_usu, Central.com_host_pas, Central.com_host, Central.com_host_db, "3306")
                     Enviar_Productos_OS_COMMERCE()
                     CerrarConexion_Remota()
                     Assert.Equal(250.0, CDbl(Remoto("SELECT products_price FROM products WHERE products_id = 2001")))
                     Assert.Equal(9, CInt(Remoto("SELECT products_quantity FROM products WHERE products_id = 2001")))
                     Assert.Equal("Producto TIENDA01", Remoto("SELECT products_name FROM products_description WHERE products_id = 2001"))
                     Assert.Equal(7, CInt(Remoto("SELECT categories_id FROM products_to_categories WHERE products_id = 2001")))
                     ' The whole queue table must be empty, so the send removes what it has sent.
                     Assert.Equal(0, CInt(Valor("SELECT count(*) FROM actualizacion_remota")))
                 Finally
                     Valor("DELETE FROM productos WHERE prod_id = 'TIENDA01'")
                     Valor("DELETE FROM rubros WHERE id = ?", rubro)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub El_detalle_remoto_muestra_el_producto_de_la_tienda_web()
        EnUI(Sub()
                 IngresoAdministrador()
                 Configuro()
                 Remoto("DELETE FROM products WHERE products_id = 2002")
                 Remoto("DELETE FROM products_description WHERE products_id = 2002")
                 Remoto("INSERT INTO products (products_id, products_quantity, products_price, products_status) VALUES (2002, 6, 99.5, 1)")
                 Remoto("INSERT INTO products_description (products_id, language_id, products_name, products_description, products_viewed) " &
                        "VALUES (2002, 2, 'Mate de la tienda', 'Mate de calabaza', 12)")
                 Dim leido As String() = Nothing
                 ' Reads the title, description, price, stock and views texts once the detail form
                 ' appears, then closes it so the click that opened it can return.
                 Responder(Of Productos_DET_REMOTO)(Sub(f)
                                                        leido = {f.ltitulo.Text, f.tdes.Text, f.tprecio.Text, f.tstock.Text, f.tvisitas.Text}
                                                        f.Close()
                                                    End Sub)
                 ' Productos_ABM's remote view, with the product's alternative code.
                 Dim sincroniza = Central.com_sincroniza
                 ' The previous value is saved, set to 1 for the click, and put back afterwards,
                 ' so later tests see the value they started with.
                 Central.com_sincroniza = 1
                 Using p As New Productos_ABM
                     p.tcodalt.Text = "2002"
                     ' The click handler is private, so it is called through reflection with
                     ' NonPublic and Instance, passing the button and EventArgs.Empty as a real
                     ' click would.
                     GetType(Productos_ABM).GetMethod("bVerRemoto_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p, New Object() {p.bVerRemoto, EventArgs.Empty})
                 End Using
                 Central.com_sincroniza = sincroniza
                 ' Disposing the default instance makes the next use of Productos_DET_REMOTO build
                 ' a new form.
                 Formas.Productos_DET_REMOTO.Dispose()
                 Assert.Equal({"Mate de la tienda", "Mate de calabaza"}, leido.Take(2).ToArray())
                 Assert.Equal(99.5, CDbl(leido(2)))
                 ' The stock reads "6" and the views field adds a label to products_viewed 12,
                 ' giving "Cant Visitas 12".
                 Assert.Equal({"6", "Cant Visitas 12"}, leido.Skip(3).ToArray())
             End Sub)
    End Sub

    <Fact>
    Public Sub La_conexion_de_una_sucursal_se_prueba_y_se_guarda()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' A name stamped to the millisecond keeps runs apart; the finally block deletes
                 ' the row by this name.
                 Dim nombre = "SUCURSAL " & Now.ToString("HHmmssfff")
                 ' BeginInvoke posts the field entries and clicks to the form's message loop, so
                 ' they run after the form has finished opening rather than inside the handler.
                 Responder(Of Conexiones_ABM)(Sub(f) f.BeginInvoke(Sub()
                                                                      f.tnombre.Text = nombre
                                                                      f.tser.Text = "localhost"
                                                                      f.tbd.Text = "scc_remoto"
                                                                      f.tusu.Text = "sccplat"
                                                                      f.tpas.Text = "sccplat"
                                                                      f.bProbarConexion.PerformClick()
                                                                      f.menuGuardar.PerformClick()
                                                                      f.menuSalir.PerformClick()
                                                                  End Sub))
                 ' Two messages are expected, the test result and then the save confirmation; they
                 ' arrive as Mensajes(0) and Mensajes(1) in that order.
                 ResponderMensaje()
                 ResponderMensaje()
                 Abrir("ConfiguracionDeConexionesToolStripMenuItem_Click")
                 Formas.Conexiones_ABM.Dispose()
                 Try
                     Assert.StartsWith("La conexion fue probada exitosamente.", Mensajes(0))
                     Assert.Equal("La operación fue realizada correctamente", Mensajes(1))
                     ' The saved connection must store the database typed into tbd.
                     Assert.Equal("scc_remoto", Valor("SELECT db FROM conexiones WHERE name = ?", nombre))
                 Finally
                     Valor("DELETE FROM conexiones WHERE name = ?", nombre)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Local stock 3 at price 50 against 11 at price 55 in the second database, which the
    ''' connection row SUCURSAL NORTE points at.
    ''' </summary>
    <Fact>
    Public Sub La_consulta_de_sucursales_muestra_el_stock_de_la_otra_base()
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto("SUC01", 3, 50)
                 Remoto("DELETE FROM productos WHERE prod_id = 'SUC01'")
                 Remoto("INSERT INTO productos (prod_id, prod_descrip, prod_pre1, prod_stock_act) VALUES ('SUC01', 'Producto SUC01', 55, 11)")
                 Valor("INSERT INTO conexiones (name, server, db, usu, pass, def) VALUES ('SUCURSAL NORTE', 'localhost', 'scc_remoto', 'sccplat', 'sccplat', 'NO')")
                 Try
                     Dim filas As New List(Of String)
                     Responder(Of PRODUCTOS_CONSULTA_SUCURSALES)(Sub(f)
                                                                     For Each r As DataGridViewRow In f.grilla.Rows
                                                                         ' Each row becomes "name|stock|price" from the first
                                                                         ' three cells.
                                                                         filas.Add(r.Cells(0).Value & "|" & r.Cells(1).Value & "|" & r.Cells(2).Value)
                                                                     Next
                                                                     f.Close()
                                                                 End Sub)
                     ' What the product searches and the sale run to see a product's stock in the branches.
                     Formas.PRODUCTOS_CONSULTA_SUCURSALES.RECUPERO_DATOS_PRODUCTO("SUC01")
                     Formas.PRODUCTOS_CONSULTA_SUCURSALES.ShowDialog()
                     Formas.PRODUCTOS_CONSULTA_SUCURSALES.Dispose()
                     ' The first row holds the local figures; its name cell is not checked.
                     Assert.Contains("|3|50", filas(0))
                     ' The branch row must match exactly, with the connection's name, the remote
                     ' stock 11 and the remote price 55.
                     Assert.Contains("SUCURSAL NORTE|11|55", filas)
                 Finally
                     Valor("DELETE FROM conexiones WHERE name = 'SUCURSAL NORTE'")
                     Valor("DELETE FROM productos WHERE prod_id = 'SUC01'")
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub Una_factura_enviada_por_mail_llega_con_su_adjunto()
        EnUI(Sub()
                 IngresoAdministrador()
                 Configuro()
                 ' The file name is the attachment name the message must carry; its text is
                 ' checked base64-encoded in the mail.
                 Dim pdf = Path.Combine(Path.GetTempPath(), "FacturaElectronica_Cliente Mail.PDF")
                 File.WriteAllText(pdf, "FACTURA B 0001-00000042")
                 ' The millisecond in the subject lets Single find this run's message among the
                 ' files in the sink.
                 Dim asunto = "Envio de FACTURA B - Cliente Mail " & Now.ToString("HHmmssfff")
                 ' What Ventas_GESTION's mail menu sets before it opens the sender.
                 Formas.Ventas_MAIL_SENDER.vUnTipo = "FACTURA B"
                 Formas.Ventas_MAIL_SENDER.vAdjuntoPath = pdf
                 Formas.Ventas_MAIL_SENDER.vTitulo = asunto
                 Formas.Ventas_MAIL_SENDER.vNumeroRemito = "0"
                 Formas.Ventas_MAIL_SENDER.vUnCliente = "Cliente Mail"
                 Formas.Ventas_MAIL_SENDER.vMailCliente = "cliente@cliente.example"
                 ' Clicks Aplicar after the sender has opened; the one message that follows is
                 ' answered by ResponderMensaje.
                 Responder(Of Ventas_MAIL_SENDER)(Sub(f) f.BeginInvoke(Sub() f.menuAplicar.PerformClick()))
                 ResponderMensaje()
                 Formas.Ventas_MAIL_SENDER.ShowDialog()
                 Formas.Ventas_MAIL_SENDER.Dispose()
                 ' The send records a history row for fact_id 0, and this removes it again.
                 Valor("DELETE FROM factura_hist WHERE fact_id = 0 AND hst_accion = 'Envio de Mail a Cliente: cliente@cliente.example | Tipo FACTURA B'")
                 Assert.Equal("El mail fue enviado correctamente", Mensajes(0))
                 ' Single fails when no file, or more than one file, carries this subject.
                 Dim archivo = Directory.GetFiles(Correo).Single(Function(a) File.ReadAllText(a).Contains("Subject: " & asunto))
                 Dim mail = File.ReadAllText(archivo)
                 File.Delete(archivo)
                 File.Delete(pdf)
                 Assert.Contains("To: cliente@cliente.example", mail)
                 ' The configured body with its placeholders replaced: @Cliente becomes "Cliente
                 ' Mail" and @Tipo becomes "FACTURA B".
                 Assert.Contains("Estimado/a Cliente Mail: le enviamos adjunto su FACTURA B.", mail)
                 Assert.Contains("FacturaElectronica_Cliente Mail.PDF", mail)
                 ' The attachment travels base64-encoded in the message, so the assert looks for
                 ' the encoded bytes of the text written above.
                 Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("FACTURA B 0001-00000042")), mail)
             End Sub)
    End Sub

    <Fact>
    Public Sub El_backup_escribe_un_volcado_completo_de_la_base()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Starting one second early tolerates file-time granularity. Only a dump written
                 ' at or after this time counts, and Single requires exactly one such file.
                 Dim desde = Now.AddSeconds(-1)
                 Abrir("GenerarBackupDeLaBaseDeDatosToolStripMenuItem_Click")
                 Dim limite = Now.AddSeconds(120)
                 ' Waits for up to 120 s for the backup worker, pumping messages as in the cloud
                 ' test.
                 Do While Central.BackgroundWorker1.IsBusy And Now < limite
                     Application.DoEvents()
                 Loop
                 ' mysqldump.exe writes C:\Backups\ as this machine's /Backups.
                 Dim volcado = New DirectoryInfo("/Backups").GetFiles("BACKUP_*.sql").Single(Function(a) a.LastWriteTime >= desde).FullName
                 Assert.Contains("CREATE TABLE `conf_remoto`", File.ReadAllText(volcado))
                 ' mysqldump writes "-- Dump completed" as its last comment, so a last non-empty
                 ' line starting with it shows the dump was not cut short.
                 Assert.StartsWith("-- Dump completed", File.ReadLines(volcado).Last(Function(l) l <> ""))
                 File.Delete(volcado)
             End Sub)
    End Sub

    <Fact>
    Public Sub Una_venta_se_copia_a_la_base_remota()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' A confirmed remito of 321.5 with a client and one detail line of 3 × 107.1667.
                 Valor("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_estado, fact_tipo) VALUES (1, NOW(), 321.5, 321.5, 'Confirmado', 'Remito')")
                 Dim fact = CInt(Valor("SELECT LAST_INSERT_ID()"))
                 Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape) VALUES (?, 0, 'Cliente Remoto')", fact)
                 Valor("INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou) VALUES (?, 'R1', 'Yerba remota', 3, 107.1667)", fact)
                 Try
                     ResponderMensaje()
                     ' What Ventas_GESTION's menu for the remote server runs on the selected sale.
                     class_ConexionRemota.INSERTAR_VENTA_EN_SERVIDOR_REMOTO(fact)
                     Assert.Equal("La operación fue realizada correctamente", Mensajes(0))
                     ' The remote copy gets its own id, so it is found as the highest fact_id with
                     ' the same total. scc_obsabex is reached by naming the database in the query.
                     Dim remota = CInt(Valor("SELECT max(fact_id) FROM scc_obsabex.factura WHERE fact_total = 321.5"))
                     Assert.Equal("Cliente Remoto", Valor("SELECT clie_nomyape FROM scc_obsabex.factura_cliente WHERE fact_id = ?", remota))
                     Assert.Equal("Yerba remota", Valor("SELECT prod_desc FROM scc_obsabex.factura_detalle WHERE fact_id = ?", remota))
                 Finally
                     ' Rows are deleted detail first, then client, then header.
                     Valor("DELETE FROM factura_detalle WHERE fact_id = ?", fact)
                     Valor("DELETE FROM factura_cliente WHERE fact_id = ?", fact)
                     Valor("DELETE FROM factura WHERE fact_id = ?", fact)
                 End Try
             End Sub)
    End Sub

    ''' <summary>A product changed while the web sync runs stays after the date it stamps, so the next run sends it.</summary>
    <Fact>
    Public Sub Un_producto_cambiado_durante_el_envio_web_queda_para_el_siguiente()
        EnUI(Sub()
                 IngresoAdministrador()
                 Configuro()
                 ' DURANTE01 is written before the stamp, so it only counts as changed once the
                 ' listener touches it during the run.
                 Producto("DURANTE01", 1, 10, envioWeb:="SI")
                 ' DURANTE02 is changed after the stamp, so the run sends it, and that is the
                 ' first request the listener receives.
                 ProductoWeb("DURANTE02")
                 ' A platform that takes a second to answer, while DURANTE01 is changed during the first request (the product's).
                 Dim primera = True
                 ' Port 0 lets the system choose a free port, which is then read back from
                 ' LocalEndpoint to build the URL.
                 Dim servidor As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                 servidor.Start()
                 Dim url = "http://127.0.0.1:" & CType(servidor.LocalEndpoint, Net.IPEndPoint).Port & "/"
                 ' Serves one connection at a time on a background thread, so it does not keep the
                 ' process alive; Stop makes AcceptTcpClient throw, which ends the loop through
                 ' the empty Catch.
                 Dim atiendo As New Threading.Thread(Sub()
                                                         Try
                                                             Do
                                                                 ' The listener opens its own connection because the
                                                                 ' program's shared connection is busy on the UI
                                                                 ' thread with the sync.
                                                                 Using c = servidor.AcceptTcpClient(), flujo = c.GetStream(), cn As New OdbcConnection(class_ConexionODBC.CONN_STRING)
                                                                     ' The 1.1 s delay puts the change in a later whole
                                                                     ' second than the moment the sync began.
                                                                     Threading.Thread.Sleep(1100)
                                                                     ' Reads the request once into a 64 KiB buffer; its
                                                                     ' content is not used.
                                                                     flujo.Read(New Byte(65535) {}, 0, 65536)
                                                                     ' Only the first request changes DURANTE01, so the
                                                                     ' change happens while the sync is still running.
                                                                     If primera Then
                                                                         cn.Open()
                                                                         Using cmd As New OdbcCommand("UPDATE productos SET fecha_ult_mov = NOW() WHERE prod_id = 'DURANTE01'", cn)
                                                                             cmd.ExecuteNonQuery()
                                                                         End Using
                                                                         primera = False
                                                                     End If
                                                                     ' The smallest reply that completes the request:
                                                                     ' status 200, a four-byte body "OK" including its
                                                                     ' quotes, and the connection closed.
                                                                     Dim r = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 4" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & """OK""")
                                                                     flujo.Write(r, 0, r.Length)
                                                                 End Using
                                                             Loop
                                                         Catch
                                                         End Try
                                                     End Sub) With {.IsBackground = True}
                 atiendo.Start()
                 Dim fecha = CDate(Valor("SELECT fec_ult_act FROM conf_remoto"))
                 Valor("UPDATE conf_remoto SET conf_url = ?", url)
                 Try
                     SCCProfAPI.Actualizo_Productos_Segun_Fecha()
                     Dim nueva = CDate(Valor("SELECT fec_ult_act FROM conf_remoto"))
                     ' The run must have moved the date forward.
                     Assert.True(nueva > fecha)
                     ' The change made during the run lies after the new date, so the next run
                     ' will pick DURANTE01 up.
                     Assert.True(CDate(Valor("SELECT fecha_ult_mov FROM productos WHERE prod_id = 'DURANTE01'")) > nueva)
                 Finally
                     ' Stopping the listener ends the serving thread's loop.
                     servidor.Stop()
                     Valor("DELETE FROM productos WHERE prod_id IN ('DURANTE01', 'DURANTE02')")
                     Configuro()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub Si_un_producto_recuperado_falla_la_recuperacion_no_borra_ninguno()
        EnUI(Sub()
                 IngresoAdministrador()
                 Configuro()
                 ' Local stocks are 4 and 5. The remote rows get stocks 14 and 15, dated one day
                 ' ahead, so both count as newer than the fec_ult_act stamped below.
                 Producto("RECUP01", 4, 40)
                 Producto("RECUP02", 5, 50)
                 Valor("UPDATE conf_remoto SET fec_ult_act = NOW()")
                 Remoto("DELETE FROM productos WHERE prod_id IN ('RECUP01', 'RECUP02')")
                 Remoto("INSERT INTO productos (prod_id, prod_descrip, prod_stock_act, fecha_ult_act) VALUES " &
                        "('RECUP01', 'Nube 1', 14, NOW() + INTERVAL 1 DAY), ('RECUP02', 'Nube 2', 15, NOW() + INTERVAL 1 DAY)")
                 ' The local database refuses RECUP02, as a failing insert does.
                 Valor("CREATE TRIGGER recup_falla BEFORE INSERT ON productos FOR EACH ROW BEGIN " &
                       "IF NEW.prod_id = 'RECUP02' THEN SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'rechazado'; END IF; END")
                 ' Answers the one message the failed recovery shows, whose text must contain the
                 ' trigger's "rechazado".
                 ResponderMensaje()
                 Try
                     ' What Configuracion_ABM's button for receiving from SCC Cloud runs.
                     Dim nube As New SCC_CLOUD("scc_remoto", "sccplat", "sccplat", "localhost", "3306")
                     nube.RECUPERAR_Productos_SCC_Cloud()
                     Assert.Contains("rechazado", Mensajes(0))
                     ' RECUP02 keeps its local stock 5, because the trigger refused its insert.
                     Assert.Equal(5.0, CDbl(Valor("SELECT prod_stock_act FROM productos WHERE prod_id = 'RECUP02'")))
                     ' RECUP01 also keeps 4 rather than 14, so one refused product means none of
                     ' the recovered products is written or deleted.
                     Assert.Equal(4.0, CDbl(Valor("SELECT prod_stock_act FROM productos WHERE prod_id = 'RECUP01'")))
                 Finally
                     ' The trigger is dropped first, so later inserts of RECUP02 in other runs are
                     ' not refused.
                     Valor("DROP TRIGGER IF EXISTS recup_falla")
                     Valor("DELETE FROM productos WHERE prod_id IN ('RECUP01', 'RECUP02')")
                     Remoto("DELETE FROM productos WHERE prod_id IN ('RECUP01', 'RECUP02')")
                 End Try
             End Sub)
    End Sub
End Class
