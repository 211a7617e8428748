''' <summary>
''' Talks to a remote web service over HTTP and pushes local product, image and company data to it.
''' Each call builds a URL from the host URL and credentials held in inicioCentral, adds a method
''' parameter and values escaped by CodificoParametro, and sends a GET, PUT or POST. It then reads
''' the whole reply into one string and returns it. The batch routines fill the shared vDataTable
''' from the local ODBC database and send one row per call. They stop at the first reply whose first
''' five characters are "Error". Incremental syncs select rows newer than a date stored in
''' conf_remoto and, once every row has been sent, stamp that date with the time the run started.
''' </summary>
Module SCCProfAPI

    ''' <summary>
    ''' Asks the service for its state with a GET and returns the reply. On failure it writes a
    ''' local event and returns a text made of the exception's message, source and target site. A
    ''' cargoLOG entry is sent only on success.
    ''' </summary>
    Public Function VerificoEstado() As String
        Dim uRLAPI As String
        Dim dataRet As String = ""
        ' The URL has the shape host?user=U&pass=P, and the method is added as one more parameter,
        ' giving host?user=U&pass=P&method=verificoEstadoDelServicio. This call carries no hash
        ' parameter.
        uRLAPI = inicioCentral.BD_host_url & "?user=" & inicioCentral.BD_host_usu & "&pass=" & inicioCentral.BD_host_pas
        Dim uMethod As String = "&method=" & "verificoEstadoDelServicio"

        uRLAPI = uRLAPI & uMethod

        Try
            Dim wrGETURL As System.Net.WebRequest
            wrGETURL = System.Net.WebRequest.Create(uRLAPI)
            wrGETURL.Method = "GET"

            Dim myProxy As New System.Net.WebProxy("myproxy", 80)
            myProxy.BypassProxyOnLocal = True

            Dim objStream As System.IO.Stream
            ' GetResponse raises a WebException both for connection failures and for HTTP error
            ' statuses, so either case lands in the Catch below.
            objStream = wrGETURL.GetResponse.GetResponseStream()

            Dim objReader As New System.IO.StreamReader(objStream)

            Dim sLine As String = ""
            Dim i As Integer = 0

            ' sLine starts as "" so the loop is entered. ReadLine returns Nothing at the end of
            ' the stream, which ends the loop. Lines are joined with no separator, so a reply of
            ' "a" newline "b" is returned as "ab".
            Do While Not sLine Is Nothing
                i += 1
                sLine = objReader.ReadLine
                If Not sLine Is Nothing Then
                    dataRet = dataRet + sLine
                End If
            Loop
            ' Closing the StreamReader also closes the response stream under it.
            objReader.Close()

        Catch ex As Exception
            CargoEventoLog("Error al verificar Estado", "Se produjo el siguiente error: " & ex.Message)
            Return "Error al verificar Estado" & vbNewLine & "Se produjo el siguiente error: " & ex.Message & " | " & ex.Source & " | " & ex.TargetSite.ToString
        End Try
        ' Runs only on the success path. The result of the log call is discarded, so a failed log
        ' does not change what this function returns.
        InsertoLogOperacion("Verificacion de Estadod el Servicio", "verificoEstadoDelServicio")
        Return dataRet
    End Function

    ''' <summary>
    ''' Sends one product's data to the shop to add or update it. Returns the shop's reply, or the
    ''' exception message after "Error" on failure.
    ''' </summary>
    Public Function InsertoProducto(ByVal unProducto As Productos_CLASS) As String

        '# Parametro de GET, necesita ser codificada porque 
        'en caso contrario el # conlleva a que se ignore lo que le siga a este caracter, 
        'ya que suele usarse para referirse a ids de los elementos HTML.
        unProducto.observaciones_producto = Replace(unProducto.observaciones_producto, "#", "",,, CompareMethod.Binary)
        ' The ampersand and the apostrophe are stripped the same way before any escaping, so the
        ' characters are lost rather than encoded. For example, "A & B's" becomes "A  B's" and
        ' then "A  Bs". The change is written back into unProducto's own field.
        unProducto.observaciones_producto = Replace(unProducto.observaciones_producto, "&", "",,, CompareMethod.Binary)
        unProducto.observaciones_producto = Replace(unProducto.observaciones_producto, "'", "",,, CompareMethod.Binary)

        Dim uRLAPI As String
        Dim dataRet As String = ""
        ' This is the same base URL as VerificoEstado, without the hash parameter.
        uRLAPI = inicioCentral.BD_host_url & "?user=" & inicioCentral.BD_host_usu & "&pass=" & inicioCentral.BD_host_pas
        Dim uMethod As String = "&method=" & "agregoActualizoDatosProducto"
        Dim CMD_PROD As String
        ' Each value is URL-escaped by CodificoParametro and then wrapped in literal single
        ' quotes, which stay outside the escaping and reach the service as part of each parameter.
        ' Numeric and stock fields pass through Convertir before escaping. prod_habilitado is
        ' always sent as the literal SI. The description also has its ampersands removed before
        ' escaping. vps_id comes from inicioCentral.com_empcodigo.
        CMD_PROD = "&prod_id='" & CodificoParametro(unProducto.codigo_producto) & "'" & _
                                "&prod_stock_act='" & CodificoParametro(unProducto.stock_actual_producto) & "'" & _
                                "&prod_precos='" & CodificoParametro(Convertir(unProducto.precosto_producto)) & "'" & _
                                "&prod_pre1='" & CodificoParametro(Convertir(unProducto.precio1_producto)) & "'" & _
                                "&prod_pre2='" & CodificoParametro(Convertir(unProducto.precio2_producto)) & "'" & _
                                "&prod_pre3='" & CodificoParametro(Convertir(unProducto.precio3_producto)) & "'" & _
                                "&prod_pre4='" & CodificoParametro(Convertir(unProducto.precio4_producto)) & "'" & _
                                "&prod_pre5='" & CodificoParametro(Convertir(unProducto.precio5_producto)) & "'" & _
                                "&prod_rent1='" & CodificoParametro(Convertir(unProducto.rentabilidad1_producto)) & "'" & _
                                "&prod_rent2='" & CodificoParametro(Convertir(unProducto.rentabilidad2_producto)) & "'" & _
                                "&prod_rent3='" & CodificoParametro(Convertir(unProducto.rentabilidad3_producto)) & "'" & _
                                "&prod_rent4='" & CodificoParametro(Convertir(unProducto.rentabilidad4_producto)) & "'" & _
                                "&prod_rent5='" & CodificoParametro(Convertir(unProducto.rentabilidad5_producto)) & "'" & _
                                "&prod_stock_act='" & CodificoParametro(Convertir(unProducto.stock_actual_producto)) & "'" & _
                                "&prod_stock_cri='" & CodificoParametro(Convertir(unProducto.stock_critico_producto)) & "'" & _
                                "&prod_stock_ped='" & CodificoParametro(Convertir(unProducto.stock_pedido_producto)) & "'" & _
                                "&prod_cod_alternativo='" & CodificoParametro(Convertir(unProducto.codigo_alternativo_producto)) & "'" & _
                                "&rubro_id='" & CodificoParametro(unProducto.rubro_id_producto) & "'" & _
                                "&rubro_desc='" & CodificoParametro(unProducto.rubro_desc_producto) & "'" & _
                                "&marca_id='" & CodificoParametro(unProducto.marca_id_producto) & "'" & _
                                "&marca_desc='" & CodificoParametro(unProducto.marca_desc_producto) & "'" & _
                                "&prod_habilitado=SI&prod_descrip='" & CodificoParametro(Replace(unProducto.descrip_producto, "&", "",,, CompareMethod.Binary)) & "'" & _
                                "&prod_oferta='" & CodificoParametro(unProducto.producto_oferta) & "'" & _
                                "&prod_obs='" & CodificoParametro(unProducto.observaciones_producto) & "'" & _
                                "&vps_id='" & CodificoParametro(inicioCentral.com_empcodigo) & "'"

        ' The whole product travels in the query string. No request body is written for this call.
        uRLAPI = uRLAPI & uMethod & CMD_PROD

        Try
            Dim wrGETURL As System.Net.WebRequest
            wrGETURL = System.Net.WebRequest.Create(uRLAPI)
            ' PUT is used here even though nothing is written to the request stream, and
            ' GetResponse sends the request as it stands.
            wrGETURL.Method = "PUT"
            wrGETURL.ContentType = "application/x-www-form-urlencoded; charset=utf-8"

            Dim myProxy As New System.Net.WebProxy("myproxy", 80)
            myProxy.BypassProxyOnLocal = True

            Dim objStream As System.IO.Stream
            ' A connection failure or HTTP error status raised here goes to the Catch. The caller
            ' then receives "Error al enviar producto: " plus the message, which trips the batch
            ' loops' five-character test.
            objStream = wrGETURL.GetResponse.GetResponseStream()

            Dim objReader As New System.IO.StreamReader(objStream)

            Dim sLine As String = ""
            Dim i As Integer = 0

            Do While Not sLine Is Nothing
                i += 1
                sLine = objReader.ReadLine
                If Not sLine Is Nothing Then
                    dataRet = dataRet + sLine
                End If
            Loop
            objReader.Close()

        Catch ex As Exception
            ' Failure is not logged here. The exception message is returned after "Error", the
            ' prefix callers test to stop a batch.
            Return "Error al enviar producto: " & ex.Message
        End Try
        ' On success the raw reply is returned unchanged. If the service's own reply happens to
        ' begin with "Error", the batch loops also treat it as a failure, because they only look
        ' at the first five characters.
        Return dataRet

    End Function

    ''' <summary>
    ''' Sends the company name, phone and address as query parameters to actualizoDatosEmpresa, plus
    ''' an optional base64 logo as a form POST body. On failure it writes a local event and returns
    ''' the bare exception message, without the "Error" prefix.
    ''' </summary>
    Public Function ACTUALIZO_DATOS_DE_LA_EMPRESA(ByVal com_nombre As String, ByVal com_telefono As String, ByVal com_direccion As String, ByVal unaImagenLogo As String) As String

        Dim dataRet As String = ""
        Dim Imagen As String = ""
        ' Unlike the product calls, this URL starts with the hash parameter, placed before user
        ' and pass.
        Dim uRLAPI As String = inicioCentral.BD_host_url & "?hash=" & inicioCentral.BD_hash & "&user=" & inicioCentral.BD_host_usu & "&pass=" & inicioCentral.BD_host_pas
        Dim uMethod As String = "&method=" & "actualizoDatosEmpresa"
        Dim CMD_IMG As String

        CMD_IMG = "&com_nombre='" & CodificoParametro(com_nombre) & "'" & _
                  "&com_telefono='" & CodificoParametro(com_telefono) & "'" & _
                  "&com_direccion='" & CodificoParametro(com_direccion) & "'"

        uRLAPI = uRLAPI & uMethod & CMD_IMG

        ' In VB, comparing a String to Nothing with = treats Nothing as "". So both a Nothing logo
        ' and an empty logo leave Imagen as "", and the POST body is zero bytes long.
        If Not unaImagenLogo = Nothing Then
            ' A bare + in a form-urlencoded body decodes as a space, which would corrupt the
            ' base64, so it is sent as %2B. The / and = characters are left as they are. For
            ' example, "QUJD+w==" becomes the body imagen=\QUJD%2Bw==, with a literal backslash
            ' after the equals sign.
            Imagen = "imagen=\" & Replace(unaImagenLogo, "+", "%2B",,, CompareMethod.Binary)
        End If

        Try
            Dim bytesDatos As Byte() = System.Text.Encoding.UTF8.GetBytes(Imagen)

            Dim wrPOSTURL As System.Net.WebRequest
            wrPOSTURL = System.Net.WebRequest.Create(uRLAPI)
            wrPOSTURL.ContentType = "application/x-www-form-urlencoded; charset=utf-8"
            ' ContentLength must be set before GetRequestStream is called. Because the prefix and
            ' base64 text are ASCII, the UTF-8 byte count equals the character count.
            wrPOSTURL.ContentLength = bytesDatos.Length
            wrPOSTURL.Method = "POST"

            Dim datastream As System.IO.Stream
            ' The body is written and its stream closed before GetResponse. The request is only
            ' completed once ContentLength bytes have been written.
            datastream = wrPOSTURL.GetRequestStream()
            datastream.Write(bytesDatos, 0, bytesDatos.Length)
            datastream.Close()

            Dim myProxy As New System.Net.WebProxy("myproxy", 80)
            myProxy.BypassProxyOnLocal = True

            Dim objStream As System.IO.Stream
            objStream = wrPOSTURL.GetResponse.GetResponseStream()

            Dim objReader As New System.IO.StreamReader(objStream)

            Dim sLine As String = ""
            Dim i As Integer = 0

            Do While Not sLine Is Nothing
                i += 1
                sLine = objReader.ReadLine
                If Not sLine Is Nothing Then
                    dataRet = dataRet + sLine
                End If
            Loop
            objReader.Close()

        Catch ex As Exception
            ' Inside a VB Catch block, Err is set from the caught exception, so Err.Description
            ' carries the same text as ex.Message.
            CargoEventoLog("Error al Atualizar Datos de Empresa", "Se produjo el siguiente error: " & Err.Description)
            Return ex.Message
        End Try
        ' The service-side log entry is written only after the reply has been fully read.
        InsertoLogOperacion("Actualizacion Datos Empresa", "actualizoDatosEmpresa")
        Return dataRet

    End Function

    ''' <summary>
    ''' Sends the cover-page texts and an optional base64 image to actualizacionPortada, using the
    ''' same POST body and failure handling as ACTUALIZO_DATOS_DE_LA_EMPRESA.
    ''' </summary>
    Public Function Actualizo_IMAGEN_PORTADA(ByVal unaImagenPortada As String, _
                                             ByVal MP As String, _
                                             ByVal M1 As String, _
                                             ByVal M2 As String, _
                                             ByVal M3 As String, _
                                             ByVal MCOL As String, _
                                             ByVal HS1 As String, _
                                             ByVal HS2 As String, _
                                             ByVal HS3 As String, _
                                             ByVal unMail As String, _
                                             ByVal unWhat As String, _
                                             ByVal unWhatNum As String) As String

        Dim dataRet As String = ""
        Dim Imagen As String = ""
        Dim uRLAPI As String = inicioCentral.BD_host_url & "?hash=" & inicioCentral.BD_hash & "&user=" & inicioCentral.BD_host_usu & "&pass=" & inicioCentral.BD_host_pas
        Dim uMethod As String = "&method=" & "actualizacionPortada"
        Dim CMD_IMG As String

        ' The parameter order in the URL differs from the argument order. MP is sent as mens_ppal,
        ' M1 to M3 as mens_1 to mens_3, HS1 to HS3 as hora1 to hora3, and MCOL as mens_color,
        ' which goes last. Each value is escaped and quoted.
        CMD_IMG = "&mens_ppal='" & CodificoParametro(MP) & "'" & _
                  "&mens_1='" & CodificoParametro(M1) & "'" & _
                  "&mens_2='" & CodificoParametro(M2) & "'" & _
                  "&mens_3='" & CodificoParametro(M3) & "'" & _
                  "&hora1='" & CodificoParametro(HS1) & "'" & _
                  "&hora2='" & CodificoParametro(HS2) & "'" & _
                  "&hora3='" & CodificoParametro(HS3) & "'" & _
                  "&tmail='" & CodificoParametro(unMail) & "'" & _
                  "&twhat='" & CodificoParametro(unWhat) & "'" & _
                  "&twhatn='" & CodificoParametro(unWhatNum) & "'" & _
                  "&mens_color='" & CodificoParametro(MCOL) & "'"

        uRLAPI = uRLAPI & uMethod & CMD_IMG

        ' As with the logo, a Nothing or "" image produces an empty body while the texts are still
        ' sent.
        If Not unaImagenPortada = Nothing Then
            Imagen = "imagen=\" & Replace(unaImagenPortada, "+", "%2B",,, CompareMethod.Binary)
        End If

        Try
            Dim bytesDatos As Byte() = System.Text.Encoding.UTF8.GetBytes(Imagen)

            Dim wrPOSTURL As System.Net.WebRequest
            wrPOSTURL = System.Net.WebRequest.Create(uRLAPI)
            wrPOSTURL.ContentType = "application/x-www-form-urlencoded; charset=utf-8"
            wrPOSTURL.ContentLength = bytesDatos.Length
            wrPOSTURL.Method = "POST"

            Dim datastream As System.IO.Stream
            datastream = wrPOSTURL.GetRequestStream()
            datastream.Write(bytesDatos, 0, bytesDatos.Length)
            datastream.Close()

            Dim myProxy As New System.Net.WebProxy("myproxy", 80)
            myProxy.BypassProxyOnLocal = True

            Dim objStream As System.IO.Stream
            objStream = wrPOSTURL.GetResponse.GetResponseStream()

            Dim objReader As New System.IO.StreamReader(objStream)

            Dim sLine As String = ""
            Dim i As Integer = 0

            Do While Not sLine Is Nothing
                i += 1
                sLine = objReader.ReadLine
                If Not sLine Is Nothing Then
                    dataRet = dataRet + sLine
                End If
            Loop
            objReader.Close()

        Catch ex As Exception
            CargoEventoLog("Error al Atualizar Imagen de Portada", "Se produjo el siguiente error: " & Err.Description)
            Return ex.Message
        End Try
        ' This runs only after a successful read. The failure path returns the bare message
        ' without an "Error" prefix.
        InsertoLogOperacion("Actualizacion Imagen Portada", "actualizacionPortada")
        Return dataRet

    End Function

    ''' <summary>
    ''' Uploads one base64 product image for the given product id. Returns the reply, or the
    ''' exception message after "Error" on failure.
    ''' </summary>
    Public Function ActualizoImagenesProductos(ByVal vprod_id As String, ByVal unaImagen As String) As String

        Dim dataRet As String = ""
        Dim Imagen As String = ""
        Dim uRLAPI As String = inicioCentral.BD_host_url & "?hash=" & inicioCentral.BD_hash & "&user=" & inicioCentral.BD_host_usu & "&pass=" & inicioCentral.BD_host_pas
        Dim uMethod As String = "&method=" & "actualizoImagenesProductos"
        Dim CMD_IMG As String

        ' The product id is escaped and quoted like every other parameter. The image does not go
        ' in the URL; it goes only in the body.
        CMD_IMG = "&prod_id='" & CodificoParametro(vprod_id) & "'"

        uRLAPI = uRLAPI & uMethod & CMD_IMG

        ' Unlike the logo and cover uploads, this function does not check for an empty image, so a
        ' body is always built. The + to %2B rule still applies.
        Imagen = "imagen=\" & Replace(unaImagen, "+", "%2B",,, CompareMethod.Binary)

        Try
            Dim bytesDatos As Byte() = System.Text.Encoding.UTF8.GetBytes(Imagen)

            Dim wrPOSTURL As System.Net.WebRequest
            wrPOSTURL = System.Net.WebRequest.Create(uRLAPI)
            wrPOSTURL.ContentType = "application/x-www-form-urlencoded; charset=utf-8"
            wrPOSTURL.ContentLength = bytesDatos.Length
            wrPOSTURL.Method = "POST"

            Dim datastream As System.IO.Stream
            datastream = wrPOSTURL.GetRequestStream()
            datastream.Write(bytesDatos, 0, bytesDatos.Length)
            datastream.Close()

            Dim myProxy As New System.Net.WebProxy("myproxy", 80)
            myProxy.BypassProxyOnLocal = True

            Dim objStream As System.IO.Stream
            objStream = wrPOSTURL.GetResponse.GetResponseStream()

            Dim objReader As New System.IO.StreamReader(objStream)

            Dim sLine As String = ""
            Dim i As Integer = 0

            Do While Not sLine Is Nothing
                i += 1
                sLine = objReader.ReadLine
                If Not sLine Is Nothing Then
                    dataRet = dataRet + sLine
                End If
            Loop
            objReader.Close()

        Catch ex As Exception
            ' The "Error al enviar imagen: " prefix is what makes both image batches stop at this
            ' row. No local event is written here, and no cargoLOG entry is written on success
            ' either.
            Return "Error al enviar imagen: " & ex.Message
        End Try

        Return dataRet

    End Function

    ''' <summary>
    ''' Records an entry on the service through cargoLOG, sending unTipo as vLogTipo and unDetalle
    ''' as vLogDet. The batch routines pass their row count in the second argument, so the count
    ''' arrives as vLogTipo. Failures return the bare exception message, and every caller in this
    ''' module ignores the result.
    ''' </summary>
    Public Function InsertoLogOperacion(ByVal unDetalle As String, ByVal unTipo As String) As String

        Dim dataRet As String = ""

        Dim uRLAPI As String = inicioCentral.BD_host_url & "?hash=" & inicioCentral.BD_hash & "&user=" & inicioCentral.BD_host_usu & "&pass=" & inicioCentral.BD_host_pas
        Dim uMethod As String = "&method=" & "cargoLOG"
        Dim CMD_PARAM As String = "&vLogTipo='" & CodificoParametro(unTipo) & "'" & _
                                  "&vLogDet='" & CodificoParametro(unDetalle) & "'"

        uRLAPI = uRLAPI & uMethod & CMD_PARAM

        Try
            Dim wrGETURL As System.Net.WebRequest
            wrGETURL = System.Net.WebRequest.Create(uRLAPI)
            wrGETURL.Method = "PUT"

            Dim myProxy As New System.Net.WebProxy("myproxy", 80)
            myProxy.BypassProxyOnLocal = True

            Dim objStream As System.IO.Stream
            objStream = wrGETURL.GetResponse.GetResponseStream()

            Dim objReader As New System.IO.StreamReader(objStream)

            Dim sLine As String = ""
            Dim i As Integer = 0

            Do While Not sLine Is Nothing
                i += 1
                sLine = objReader.ReadLine
                If Not sLine Is Nothing Then
                    dataRet = dataRet + sLine
                End If
            Loop
            objReader.Close()

        Catch ex As Exception
            Return ex.Message
        End Try
        Return dataRet

    End Function

    ''' <summary>
    ''' Turns any value into a text fit for a query string. Nothing or "" gives "". Anything else
    ''' goes through CStr, which uses the current culture for numbers, and then through
    ''' Uri.EscapeDataString. For example, "A&amp;B C" becomes "A%26B%20C", so an embedded &amp; or
    ''' space cannot split or end a parameter.
    ''' </summary>
    Private Function CodificoParametro(ByVal unValor As Object) As String
        Dim texto As String = CStr(unValor)
        If String.IsNullOrEmpty(texto) Then Return ""
        Return System.Uri.EscapeDataString(texto)
    End Function

    ''' <summary>
    ''' Empties the shared vDataTable and refills it with the id and image bytes of every
    ''' productos_imagen row, with no date filter. The adapter is given CONN_STRING, so Fill opens
    ''' and closes its own connection rather than using the open CONN.
    ''' </summary>
    Private Sub GENERAR_DATATABLE_PRODUCTOS_IMAGEN()

        vDataTable.Clear()
        Dim CMD_PROD As String = "SELECT prod_id, imagen FROM productos_imagen   "
        Dim vDA = New Odbc.OdbcDataAdapter(CMD_PROD, CONN_STRING)
        vDA.Fill(vDataTable)

    End Sub

    ''' <summary>
    ''' Uploads every stored product image, one call per row, and stops at the first reply beginning
    ''' with "Error". Progress is reported only through message boxes, and the image sync date is
    ''' not touched, so the next incremental image sync still uses its previous date.
    ''' </summary>
    Public Sub SendProductsAllImagesToPlataformaSCCWeb()
        Dim CANT_ROWS As Double = 0
        Dim unProductoSCCP_API As New Productos_CLASS
        Dim DataRetorno As String = ""

        GENERAR_DATATABLE_PRODUCTOS_IMAGEN()
        Try
            CANT_ROWS = vDataTable.Rows.Count

            For Each dr As DataRow In vDataTable.Rows
                ' The imagen column is converted to base64 as a Byte array. A NULL image cannot be
                ' converted, and the resulting exception also lands in the Catch and ends the
                ' loop.
                DataRetorno = ActualizoImagenesProductos(dr("prod_id"), Convert.ToBase64String(dr("imagen")))

                ' Mid(x, 1, 5) takes up to the first five characters. "Error al enviar imagen:
                ' timeout" gives "Error" and stops the batch, while a short reply such as "OK"
                ' just gives "OK" and the loop goes on.
                If Mid(DataRetorno, 1, 5) = "Error" Then
                    ' The exception is created with an empty message, so when the stop comes from
                    ' an Error reply, Err.Description in the Catch is "".
                    Throw New Exception("")
                End If
            Next
            ' The table is emptied only on success. After a failure, the rows stay in vDataTable
            ' until the next fill clears it.
            vDataTable.Clear()
            MsgBox("Proceso Finalizado. ")
        Catch ex As Exception
            MsgBox("" & Err.Description, MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End Try


    End Sub


    ''' <summary>
    ''' Returns the logo column of the first conf_com row as base64, using the open CONN. On Error
    ''' Resume Next makes any failure, such as no row, a NULL column or a closed connection, skip
    ''' the Return. The function then returns Nothing, which ACTUALIZO_DATOS_DE_LA_EMPRESA treats as
    ''' no image.
    ''' </summary>
    Public Function Recupero_Imagen_LOGO() As String
        On Error Resume Next
        Dim cmd As New System.Data.Odbc.OdbcCommand("SELECT logo FROM conf_com ", CONN)
        Return Convert.ToBase64String(DirectCast(cmd.ExecuteScalar(), Byte()))
    End Function

    ''' <summary>
    ''' This follows the same pattern for imagen_portada. Any failure yields Nothing, which
    ''' Actualizo_IMAGEN_PORTADA treats as no image.
    ''' </summary>
    Public Function Recupero_Imagen_PORTADA() As String
        On Error Resume Next
        Dim cmd As New System.Data.Odbc.OdbcCommand("SELECT imagen_portada FROM conf_com ", CONN)
        Return Convert.ToBase64String(DirectCast(cmd.ExecuteScalar(), Byte()))
    End Function

    ''' <summary>
    ''' Fills vDataTable with the ids of all enabled products. Unlike the incremental query, it has
    ''' no envio_web or date filter, so a full send covers every enabled product.
    ''' </summary>
    Private Sub GENERAR_DATATABLE_PRODUCTOS()

        vDataTable.Clear()
        Dim CMD_PROD As String = "SELECT prod_id FROM productos where prod_habilitado='SI'    "
        Dim vDA = New Odbc.OdbcDataAdapter(CMD_PROD, CONN_STRING)
        vDA.Fill(vDataTable)

    End Sub

    ''' <summary>
    ''' Full resend: it asks the service to delete every web product, then sends each enabled
    ''' product again and stamps the product sync date. If a send fails part way, the shop keeps
    ''' only the products sent before that row, and the date stays unchanged until a later run
    ''' finishes.
    ''' </summary>
    Public Sub SendProductsALLToPlataformaSCCWeb()
        Dim CANT_ROWS As Double
        Dim CANT_ROWS2 As Double = 0
        Dim unProductoSCCP_API As New Productos_CLASS
        Dim DataRetorno As String = ""
        ' The date stamped at the end is the run's start, so a product changed while it runs is
        ' sent again by the next sync.
        Dim vFechaInicio As DateTime = Now

        ' The bulk delete runs before the list is read and outside the Try. Its reply is not
        ' checked, so the sends go ahead whatever it returned.
        Eliminacion_ALL_PRODUCTOS_WEB()
        GENERAR_DATATABLE_PRODUCTOS()
        CANT_ROWS = vDataTable.Rows.Count
        Try
            CANT_ROWS2 = vDataTable.Rows.Count

            For Each dr As DataRow In vDataTable.Rows
                ' The same unProductoSCCP_API instance is reused for every row. InsertoProducto
                ' sends whatever state BUSCO_PRODUCTO leaves in it for this id.
                unProductoSCCP_API.BUSCO_PRODUCTO(dr("prod_id"))
                DataRetorno = InsertoProducto(unProductoSCCP_API)
                If Mid(DataRetorno, 1, 5) = "Error" Then
                    ' The reply becomes the exception text, which the Catch reads back through
                    ' Err.Description for both the balloon and the event log.
                    Throw New Exception("Se produjo el siguiente error: " + DataRetorno.ToString)
                End If
            Next
            vDataTable.Clear()
            InsertoLogOperacion("Envio Manual de Productos Web", "Actualizacion de Productos: " + CANT_ROWS.ToString)
            ' The stamp is written only after every row succeeded. It uses the time taken before
            ' the delete, not the time now.
            UPDATEO_FECHA_ULT_ACT_WEB(vFechaInicio)
            With inicioCentral.NotifyCentral
                .Visible = True
                .Icon = System.Drawing.SystemIcons.Application
                .BalloonTipTitle = "Actualizacion MANUAL de Productos a Web "
                ' CANT_ROWS is the row count read before the loop, so for 120 rows the balloon
                ' reads "Se actualizaron 120 de productos a la web."
                .BalloonTipText = "Se actualizaron " + CANT_ROWS.ToString + " de productos a la web. Proceso finalizado correctamente"
                .BalloonTipIcon = ToolTipIcon.Info
                .ShowBalloonTip(20000)
                .Visible = False
            End With
            CargoEventoLog("Actualizacion de Productos a Web Manual", "Actualizacion Exitosa | Cantidad Actualizada: " + CANT_ROWS.ToString)
        Catch ex As Exception

            With inicioCentral.NotifyCentral
                .Visible = True
                .Icon = System.Drawing.SystemIcons.Application
                .BalloonTipTitle = "Error al actualizar productos web"
                ' Err.Description already starts with the same phrase from the thrown message, so
                ' a failed send shows something like "Se produjo el siguiente error: Se produjo el
                ' siguiente error: Error al enviar producto: ...".
                .BalloonTipText = "Se produjo el siguiente error: " & Err.Description
                .BalloonTipIcon = ToolTipIcon.Error
                .ShowBalloonTip(20000)
                .Visible = False
            End With

            CargoEventoLog("Actualizacion MANUAL de Productos a Web", "Actualizacion MANUAL con ERROR: " & Err.Description)

            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Stamps the given local time, the start of the calling sync, as the last product sync. On
    ''' failure it shows a box and returns without raising, so the calling sync still reports success.
    ''' </summary>
    Private Sub UPDATEO_FECHA_ULT_ACT_WEB(ByVal unaFecha As DateTime)

        ' The statement has no WHERE clause, so every row of conf_remoto receives the date. HH is
        ' the 24-hour clock, so 3 pm is written as 15.
        Dim scm As New System.Data.Odbc.OdbcCommand
        scm.Connection = CONN

        Try
            scm.CommandText = "UPDATE conf_remoto SET fec_ult_act='" & Format(unaFecha, "yyyy-MM-dd  HH:mm:ss") & "'  "
            scm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & ControlChars.NewLine & ControlChars.NewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Reads fec_ult_act from the first conf_remoto row. With no row, it returns the DateTime
    ''' default, DateTime.MinValue, so the "greater than" selections that use it pick up every row.
    ''' A NULL column makes GetDateTime throw, and there is no handler here to stop that.
    ''' </summary>
    Public Function Fecha_Ultima_Actualizacion_CAD() As DateTime
        Dim strSQL As String = "SELECT fec_ult_act FROM conf_remoto  "
        Dim myCommand As New System.Data.Odbc.OdbcCommand(strSQL, CONN)

        ' ExecuteReader uses the shared CONN and needs it to be open already; it does not open the
        ' connection itself.
        Dim myReader As System.Data.Odbc.OdbcDataReader = myCommand.ExecuteReader()
        Dim fechaUULT As DateTime

        If myReader.Read Then
            fechaUULT = myReader.GetDateTime(0)
        End If

        ' The reader is closed before returning so that CONN is free for the next command that
        ' uses it.
        myReader.Close()

        Return fechaUULT

    End Function

    ''' <summary>
    ''' Stamps the given local time, the start of the image sync, as the last image sync, with the
    ''' same failure handling as the product date.
    ''' </summary>
    Private Sub UPDATEO_FECHA_ULT_ACT_IMG_WEB(ByVal unaFecha As DateTime)

        Dim scm As New System.Data.Odbc.OdbcCommand
        scm.Connection = CONN

        Try
            scm.CommandText = "UPDATE conf_remoto SET fec_ult_act_img='" & Format(unaFecha, "yyyy-MM-dd  HH:mm:ss") & "'  "
            scm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & ControlChars.NewLine & ControlChars.NewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' This reads the separate image sync date in the same way, with the same MinValue result when
    ''' there is no row and the same throw on NULL.
    ''' </summary>
    Public Function Fecha_Ultima_Actualizacion_IMG() As DateTime
        Dim strSQL As String = "SELECT fec_ult_act_img FROM conf_remoto  "
        Dim myCommand As New System.Data.Odbc.OdbcCommand(strSQL, CONN)

        Dim myReader As System.Data.Odbc.OdbcDataReader = myCommand.ExecuteReader()
        Dim fechaUULT As DateTime

        If myReader.Read Then
            fechaUULT = myReader.GetDateTime(0)
        End If

        myReader.Close()

        Return fechaUULT

    End Function

    ''' <summary>
    ''' Fills vDataTable with the ids recorded in productos_del after the last product sync date. It
    ''' uses the product date, not the image date. The comparison is strict, so a row stamped at
    ''' exactly the stored time is not picked up again.
    ''' </summary>
    Private Sub BUSCO_PRODUCTOS_ELIMINADOS_SIN_ACTUALIZAR()
        Dim fecha_hora_ultima_actualizacion_remota As DateTime
        fecha_hora_ultima_actualizacion_remota = Fecha_Ultima_Actualizacion_CAD()

        vDataTable.Clear()

        Dim CMD_PROD As String = "SELECT prod_id FROM productos_del  where  fecha_del > '" & Format(fecha_hora_ultima_actualizacion_remota, "yyyy-MM-dd HH:mm:ss") & "'   "

        Dim vDA = New Odbc.OdbcDataAdapter(CMD_PROD, CONN_STRING)
        vDA.Fill(vDataTable)
    End Sub

    ''' <summary>
    ''' Selects products that are enabled, marked envio_web='SI', and whose fecha_ult_mov is after
    ''' the last product sync. For example, with a stored date of T, a product moved at T plus five
    ''' seconds is sent, while one moved exactly at T is not.
    ''' </summary>
    Private Sub BUSCO_PRODUCTOS_SIN_ACTUALIZAR()
        Dim fecha_hora_ultima_actualizacion_remota As DateTime
        fecha_hora_ultima_actualizacion_remota = Fecha_Ultima_Actualizacion_CAD()

        vDataTable.Clear()
        Dim CMD_PROD As String = "SELECT prod_id FROM productos where prod_habilitado='SI'  and fecha_ult_mov > '" & Format(fecha_hora_ultima_actualizacion_remota, "yyyy-MM-dd HH:mm:ss") & "' AND envio_web ='SI'     "

        Dim vDA = New Odbc.OdbcDataAdapter(CMD_PROD, CONN_STRING)
        vDA.Fill(vDataTable)
    End Sub

    ''' <summary>
    ''' Incremental product sync. It loads the remote settings, deletes on the web each product
    ''' removed locally since the last sync, sends each product changed since then, and finally
    ''' stamps the run's start time. Both selections read the date stamped by the previous
    ''' successful run.
    ''' </summary>
    Public Sub Actualizo_Productos_Segun_Fecha()
        Dim CANT_ROWS As Double
        Dim CANT_ROWS2 As Double = 0
        Dim unProductoSCCP_API As New Productos_CLASS
        Dim DataRetorno As String = ""
        ' Taken before the changed rows are read and stamped at the end, so a product changed or
        ' deleted while the run goes on is after the new date and the next run takes it up.
        Dim vFechaInicio As DateTime = Now

        ' This runs first so that the inicioCentral values used to build every URL below are in
        ' place before any call.
        RecuperoConf_REMOTA()

        BUSCO_PRODUCTOS_ELIMINADOS_SIN_ACTUALIZAR()
        CANT_ROWS2 = vDataTable.Rows.Count
        ' This deletion loop sits outside the Try. An "Error" reply therefore raises out of this
        ' Sub to its caller, with no balloon, no event log and no stamped date.
        For Each dr As DataRow In vDataTable.Rows
            DataRetorno = EliminacionPRODUCTOS_WEB(dr("prod_id"))
            If Mid(DataRetorno, 1, 5) = "Error" Then
                Throw New Exception("Se produjo el siguiente error: " + DataRetorno.ToString)
            End If
        Next
        ' vDataTable must be emptied here because the next selection reuses the same table.
        vDataTable.Clear()

        BUSCO_PRODUCTOS_SIN_ACTUALIZAR()
        CANT_ROWS = vDataTable.Rows.Count
        Try
            CANT_ROWS2 = vDataTable.Rows.Count

            For Each dr As DataRow In vDataTable.Rows
                unProductoSCCP_API.BUSCO_PRODUCTO(dr("prod_id"))
                DataRetorno = InsertoProducto(unProductoSCCP_API)
                If Mid(DataRetorno, 1, 5) = "Error" Then
                    Throw New Exception("Se produjo el siguiente error: " + DataRetorno.ToString)
                End If
            Next
            vDataTable.Clear()
            ' Here the stamp comes before the service log, while the full resend does these in the
            ' opposite order. In both routines the stamp happens only after every row succeeded.
            UPDATEO_FECHA_ULT_ACT_WEB(vFechaInicio)
            InsertoLogOperacion("Envio Automatico de Productos Web", "Actualizacion de Productos: " + CANT_ROWS.ToString)
            With inicioCentral.NotifyCentral
                .Visible = True
                .Icon = System.Drawing.SystemIcons.Application
                .BalloonTipTitle = "Actualizacion de Productos a Web "
                .BalloonTipText = "Se actualizaron " + CANT_ROWS.ToString + " de productos a la web. Proceso finalizado correctamente"
                .BalloonTipIcon = ToolTipIcon.Info
                .ShowBalloonTip(20000)
                .Visible = False
            End With

            CargoEventoLog("Actualizacion de Productos a Web", "Actualizacion Exitosa | Cantidad Actualizada: " + CANT_ROWS.ToString)

        Catch ex As Exception

            With inicioCentral.NotifyCentral
                .Visible = True
                .Icon = System.Drawing.SystemIcons.Application
                .BalloonTipTitle = "Error al actualizar productos web"
                .BalloonTipText = "Se produjo el siguiente error: " & Err.Description
                .BalloonTipIcon = ToolTipIcon.Error
                .ShowBalloonTip(20000)
                .Visible = False
            End With

            CargoEventoLog("Actualizacion de Productos a Web", "Actualizacion con ERROR: " & Err.Description)

            Exit Sub
        End Try


    End Sub


    ''' <summary>
    ''' Selects the id and image bytes of images whose fecha is after the last image sync. This is
    ''' compared against the image date, which moves independently of the product date.
    ''' </summary>
    Private Sub BUSCO_PRODUCTOS_IMAGEN_SIN_ACTUALIZAR()
        Dim fecha_hora_ultima_actualizacion_remota As DateTime
        fecha_hora_ultima_actualizacion_remota = Fecha_Ultima_Actualizacion_IMG()

        vDataTable.Clear()
        Dim CMD_PROD As String = "SELECT prod_id, imagen FROM productos_imagen  where  fecha > '" & Format(fecha_hora_ultima_actualizacion_remota, "yyyy-MM-dd HH:mm:ss") & "'   "
        Dim vDA = New Odbc.OdbcDataAdapter(CMD_PROD, CONN_STRING)
        vDA.Fill(vDataTable)
    End Sub

    ''' <summary>
    ''' Incremental image upload. It sends each image changed since the last image sync and then
    ''' stamps the image date with the run's start. The log, balloon and event texts are the same as
    ''' the product sync's, so the two runs cannot be told apart from those entries.
    ''' </summary>
    Public Sub Actualizo_Productos_IMAGEN_Segun_Fecha()
        Dim CANT_ROWS As Double
        Dim CANT_ROWS2 As Double = 0
        Dim unProductoSCCP_API As New Productos_CLASS
        Dim DataRetorno As String = ""
        ' As in the product sync, the image date stamped at the end is the run's start.
        Dim vFechaInicio As DateTime = Now

        BUSCO_PRODUCTOS_IMAGEN_SIN_ACTUALIZAR()
        CANT_ROWS = vDataTable.Rows.Count
        Try
            CANT_ROWS2 = vDataTable.Rows.Count

            For Each dr As DataRow In vDataTable.Rows
                ' As in the full image send, a NULL image raises here and ends the batch through
                ' the Catch.
                DataRetorno = ActualizoImagenesProductos(dr("prod_id"), Convert.ToBase64String(dr("imagen")))
                If Mid(DataRetorno, 1, 5) = "Error" Then
                    Throw New Exception("Se produjo el siguiente error: " + DataRetorno.ToString)
                End If
            Next
            vDataTable.Clear()
            ' The image date is stamped only after every upload has succeeded. A failed run leaves
            ' it unchanged, so the same images are selected again next time.
            UPDATEO_FECHA_ULT_ACT_IMG_WEB(vFechaInicio)
            InsertoLogOperacion("Envio Automatico de Productos Web", "Actualizacion de Productos: " + CANT_ROWS.ToString)
            With inicioCentral.NotifyCentral
                .Visible = True
                .Icon = System.Drawing.SystemIcons.Application
                .BalloonTipTitle = "Actualizacion de Productos a Web "
                .BalloonTipText = "Se actualizaron " + CANT_ROWS.ToString + " de productos a la web. Proceso finalizado correctamente"
                .BalloonTipIcon = ToolTipIcon.Info
                .ShowBalloonTip(20000)
                .Visible = False
            End With

            CargoEventoLog("Actualizacion de Productos a Web", "Actualizacion Exitosa | Cantidad Actualizada: " + CANT_ROWS.ToString)

        Catch ex As Exception

            With inicioCentral.NotifyCentral
                .Visible = True
                .Icon = System.Drawing.SystemIcons.Application
                .BalloonTipTitle = "Error al actualizar productos web"
                .BalloonTipText = "Se produjo el siguiente error: " & Err.Description
                .BalloonTipIcon = ToolTipIcon.Error
                .ShowBalloonTip(20000)
                .Visible = False
            End With

            CargoEventoLog("Actualizacion de Productos a Web", "Actualizacion con ERROR: " & Err.Description)

            Exit Sub
        End Try


    End Sub


    ''' <summary>
    ''' Fetches one product with a GET. The id is written directly into the method string, so every
    ''' call asks for the same product. The failure and success logging use the same labels as
    ''' VerificoEstado.
    ''' </summary>
    Public Function RECUPERO_PRODUCTO() As String

        Dim uRLAPI As String
        Dim dataRet As String = ""
        uRLAPI = inicioCentral.BD_host_url & "?hash=" & inicioCentral.BD_hash & "&user=" & inicioCentral.BD_host_usu & "&pass=" & inicioCentral.BD_host_pas
        Dim uMethod As String = "&method=" & "recuperoproducto&id=00000019"

        uRLAPI = uRLAPI & uMethod
        Try
            Dim wrGETURL As System.Net.WebRequest
            wrGETURL = System.Net.WebRequest.Create(uRLAPI)
            wrGETURL.Method = "GET"

            Dim myProxy As New System.Net.WebProxy("myproxy", 80)
            myProxy.BypassProxyOnLocal = True

            Dim objStream As System.IO.Stream
            objStream = wrGETURL.GetResponse.GetResponseStream()

            Dim objReader As New System.IO.StreamReader(objStream)

            Dim sLine As String = ""
            Dim i As Integer = 0

            Do While Not sLine Is Nothing
                i += 1
                sLine = objReader.ReadLine
                If Not sLine Is Nothing Then
                    dataRet = dataRet + sLine
                End If
            Loop
            objReader.Close()

        Catch ex As Exception
            ' Err.Description here holds the caught exception's text. The value returned is the
            ' bare message, without an "Error" prefix.
            CargoEventoLog("Error al verificar Estado", "Se produjo el siguiente error: " & Err.Description)
            Return ex.Message
        End Try
        InsertoLogOperacion("Verificacion de Estadod el Servicio", "verificoEstadoDelServicio")
        Return dataRet
    End Function

    ''' <summary>
    ''' Removes one product from the web shop by id. Returns the reply, or the exception message
    ''' after "Error" on failure.
    ''' </summary>
    Public Function EliminacionPRODUCTOS_WEB(ByVal vprod_id As String) As String

        Dim dataRet As String = ""
        Dim uRLAPI As String = inicioCentral.BD_host_url & "?hash=" & inicioCentral.BD_hash & "&user=" & inicioCentral.BD_host_usu & "&pass=" & inicioCentral.BD_host_pas
        Dim uMethod As String = "&method=" & "deleteProductos"
        ' The id is quoted and escaped in the same way InsertoProducto sends it, so the service
        ' receives the same prod_id form for deletes as for updates.
        Dim CMD_PARAM_delPRODUCTO As String = "&prod_id='" & CodificoParametro(vprod_id) & "'"

        uRLAPI = uRLAPI & uMethod & CMD_PARAM_delPRODUCTO

        Try
            Dim wrGETURL As System.Net.WebRequest
            wrGETURL = System.Net.WebRequest.Create(uRLAPI)
            wrGETURL.ContentType = "application/x-www-form-urlencoded; charset=utf-8"
            ' POST is used with every value in the query string and nothing written to the request
            ' stream.
            wrGETURL.Method = "POST"

            Dim myProxy As New System.Net.WebProxy("myproxy", 80)
            myProxy.BypassProxyOnLocal = True

            Dim objStream As System.IO.Stream
            objStream = wrGETURL.GetResponse.GetResponseStream()

            Dim objReader As New System.IO.StreamReader(objStream)

            Dim sLine As String = ""
            Dim i As Integer = 0

            Do While Not sLine Is Nothing
                i += 1
                sLine = objReader.ReadLine
                If Not sLine Is Nothing Then
                    dataRet = dataRet + sLine
                End If
            Loop
            objReader.Close()

        Catch ex As Exception
            ' The "Error" prefix is what makes the deletion loop in
            ' Actualizo_Productos_Segun_Fecha raise.
            Return "Error al eliminar producto: " & ex.Message
        End Try

        Return dataRet
    End Function

    ''' <summary>
    ''' Asks the service to delete every web product through deleteALLProductosWEB, passing the
    ''' literal prod_id 'ALL' and no hash parameter. Failures return the bare exception message with
    ''' no local log. The full resend, its only caller in this module, ignores the reply.
    ''' </summary>
    Public Function Eliminacion_ALL_PRODUCTOS_WEB() As String

        Dim uRLAPI As String
        Dim dataRet As String = ""
        uRLAPI = inicioCentral.BD_host_url & "?user=" & inicioCentral.BD_host_usu & "&pass=" & inicioCentral.BD_host_pas
        Dim uMethod As String = "&method=" & "deleteALLProductosWEB"
        Dim prod_idALL As String = "&prod_id='ALL'"

        ' 'ALL' is added as is, without CodificoParametro, and the single quotes remain part of
        ' the value as in the other calls.
        uRLAPI = uRLAPI & uMethod & prod_idALL

        Try
            Dim wrGETURL As System.Net.WebRequest
            wrGETURL = System.Net.WebRequest.Create(uRLAPI)
            wrGETURL.ContentType = "application/x-www-form-urlencoded; charset=utf-8"
            wrGETURL.Method = "POST"

            Dim myProxy As New System.Net.WebProxy("myproxy", 80)
            myProxy.BypassProxyOnLocal = True

            Dim objStream As System.IO.Stream
            objStream = wrGETURL.GetResponse.GetResponseStream()

            Dim objReader As New System.IO.StreamReader(objStream)

            Dim sLine As String = ""
            Dim i As Integer = 0

            Do While Not sLine Is Nothing
                i += 1
                sLine = objReader.ReadLine
                If Not sLine Is Nothing Then
                    dataRet = dataRet + sLine
                End If
            Loop
            objReader.Close()

        Catch ex As Exception
            Return ex.Message
        End Try

        Return dataRet
    End Function


End Module
