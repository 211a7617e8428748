' Builds a QR image for one sale or credit note and stores it in the database. GeneroQR_to_File
' reads the document's row over the shared ODBC connection and maps its voucher and buyer-document
' labels to numeric codes through ValidoTipoComprobante and ValidoTipoDocumento. It then hands all
' fields to a late-bound PyQR COM object, and GuardoImagenQR reads the resulting image file back
' into factura_qr. Errors in either step are shown in a message box and not rethrown.
Imports System.Data.Odbc

Module CodigoFacturaElectronica_QR

    ''' <summary>
    ''' Returns the value from PyQR's GenerarImagen, which is also stored as the url column; the
    ''' fields are Object so they pass straight into the late-bound call.
    ''' </summary>
    Public Function GeneroQR_to_File(ByVal vFact_id As Double, ByVal unTipo As String) As String
        Dim imp_total As Object
        Dim Cuit_emisor As Object
        Dim fecha As Object
        Dim fecha_emision As Object
        Dim punto_venta As Object
        Dim tipo_comprobante As Object
        Dim nro_comprobante As Object
        Dim cod_moneda As Object
        Dim cotiz_moneda As Object
        Dim tipo_doc_rec As Object
        Dim nro_doc_rec As Object
        Dim tipo_datos_emision As Object
        Dim cod_autorizacion As Object
        Dim URL_ARCHIVO As String = ""
        Dim tipo As String = ""
        Dim vDatosQR As String
        Dim je As Object
        Dim PX, parametros As Object

        Try
            vDatosQR = ""
            ' Only the exact, case-sensitive string "NC" selects the credit-note view; every other
            ' value reads view_ventas.
            If unTipo = "NC" Then
                vDatosQR = "SELECT * from view_ventas_nc  WHERE fact_id= " & vFact_id & "   "
            Else
                vDatosQR = "SELECT * from view_ventas  WHERE fact_id= " & vFact_id & "   "
            End If

            Dim cmdQR As New OdbcCommand(vDatosQR, class_ConexionODBC.CONN)
            Using rdrQR As OdbcDataReader = cmdQR.ExecuteReader
            With rdrQR
                If .Read Then
                    fecha = Convert.ToDateTime(.Item("fact_fecha_facturacion"))
                    fecha_emision = Format(fecha, "yyyy-MM-dd")
                    punto_venta = Convert.ToInt16(.Item("pto_venta"))

                    tipo = Convert.ToString(.Item("fact_tipo"))
                    ' The label maps to a zero-padded code, e.g. "FACTURA B" gives "006" and
                    ' ToInt16 makes it 6; an unlisted label gives "", which makes ToInt16 throw
                    ' and ends in the Catch below.
                    tipo_comprobante = Convert.ToInt16(ValidoTipoComprobante(tipo))
                    nro_comprobante = Convert.ToString(.Item("fiscal_numero"))
                    imp_total = Convert.ToDouble(.Item("fiscal_total"))
                    cod_moneda = "PESO"
                    cotiz_moneda = 1.0
                    ' An empty CUIT becomes 0, which reaches ValidoTipoDocumento as "0" and forces
                    ' type "99" whatever clie_tipo_doc says.
                    nro_doc_rec = IIf(Convert.ToString(.Item("clie_cuit")) = "", 0, Convert.ToString(.Item("clie_cuit")))
                    tipo_doc_rec = ValidoTipoDocumento(Convert.ToString(.Item("clie_tipo_doc")), nro_doc_rec)

                    tipo_datos_emision = "E"    '1:E para Factura electrónica en AFIP  2:E para pedido electronico para papel preimpreso con CAI de AFIP

                    cod_autorizacion = Left(Convert.ToString(.Item("cae")), 14)
                    ' Dashes are stripped from the issuer CUIT, so "12-34567890-1" becomes
                    ' "12345678901".
                    Cuit_emisor = Replace(inicioCentral.com_cuit, "-", "")
                End If
                .Close()
            End With
            End Using


            je = CreateObject("PyQR")
            je.Extension = "JPEG"
            ' GuardoImagenQR later reads the image from this path, so the path is taken before
            ' GenerarImagen and the file must exist there once GenerarImagen returns.
            URL_ARCHIVO = je.CrearArchivo

            PX = 1
            parametros = je.GenerarImagen(PX, fecha_emision, Cuit_emisor, punto_venta, tipo_comprobante, nro_comprobante, imp_total, cod_moneda, cotiz_moneda, tipo_doc_rec, nro_doc_rec, tipo_datos_emision, cod_autorizacion)

            GuardoImagenQR(URL_ARCHIVO, vFact_id, unTipo, parametros)

            GeneroQR_to_File = parametros

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, vbCritical, "ATENCION")
        End Try
    End Function

    ''' <summary>
    ''' Loads the image file, re-encodes it as JPEG in memory and inserts the bytes with fact_id,
    ''' tipo and url.
    ''' </summary>
    Private Sub GuardoImagenQR(ByVal filename As String, ByVal vFact_id As Double, ByVal unTipo As String, ByVal unaURL As String)
        Dim command As New OdbcCommand("INSERT INTO  factura_qr (fact_id, imagen_qr, tipo, url) VALUES (?, ?, ?, ?)  ", class_ConexionODBC.CONN)
        Dim picture As PictureBox = New PictureBox
        Try
            ' Image.FromFile keeps the file locked until the image is disposed, which the Finally
            ' block does.
            picture.Image = Image.FromFile(filename)
            Using ms As System.IO.MemoryStream = New System.IO.MemoryStream()
            picture.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            ' ODBC parameters bind by position to the four question marks, so the Add order must
            ' match the column list; fact_id is sent as text.
            command.Parameters.Add("", OdbcType.VarChar).Value = CStr(vFact_id)
            command.Parameters.Add("", OdbcType.VarBinary).Value = ms.ToArray
            command.Parameters.Add("", OdbcType.VarChar).Value = If(unTipo, "")
            command.Parameters.Add("", OdbcType.VarChar).Value = If(unaURL, "")
            command.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, vbCritical, "ATENCION")
        Finally
            If picture.Image IsNot Nothing Then picture.Image.Dispose()
            picture.Dispose()
        End Try
    End Sub

    Function ValidoTipoComprobante(ByVal unTipo As String) As String
        ValidoTipoComprobante = ""
        Select Case unTipo
            Case "FACTURA A"
                ValidoTipoComprobante = "001"
            Case "FACTURA B"
                ValidoTipoComprobante = "006"
            Case "FACTURA C"
                ValidoTipoComprobante = "011"

            Case "NOTA CREDITO A"
                ValidoTipoComprobante = "003"
            Case "NOTA CREDITO B"
                ValidoTipoComprobante = "008"
            Case "NOTA CREDITO C"
                ValidoTipoComprobante = "013"

            Case "NOTA DEBITO C"
                ValidoTipoComprobante = "012"
            Case "NOTA DEBITO B"
                ValidoTipoComprobante = "007"
            Case "NOTA DEBITO A"
                ValidoTipoComprobante = "002"
        End Select
    End Function

    ''' <summary>
    ''' Defaults to "99" for unlisted labels; a number of "0" or "" overrides any label, so ("DNI",
    ''' "0") gives "99" while ("DNI", "123") gives "96".
    ''' </summary>
    Private Function ValidoTipoDocumento(ByVal unTipo As String, ByVal unDniNro As String) As String
        ValidoTipoDocumento = ""
        Select Case unTipo
            Case "DNI"
                ValidoTipoDocumento = "96"
            Case "CUIT"
                ValidoTipoDocumento = "80"
            Case "CUIL"
                ValidoTipoDocumento = "86"
            Case "PAS"
                ValidoTipoDocumento = "94"
            Case Else
                ValidoTipoDocumento = "99"
        End Select
        If unDniNro = "0" Or unDniNro = "" Then ValidoTipoDocumento = "99"
    End Function

End Module
