Imports System.IO

''' <summary>
''' Electronic invoices through the program's invoicing routine (GENERACION_DE_FACTURA, as the sales form
''' calls it when a sale is closed) in a shop set for electronic invoicing: the ticket comes from the WSAA
''' stand-in with the seeded test certificate, the WSFEv1 stand-in authorises or refuses the voucher.
''' The AFIP module check (RecuperoValidacionAFIP) has no caller in the program, so no job stands behind it.
''' </summary>
Public Class FacturaElectronicaTests

    ''' <summary>A saved sale of 121 (21% VAT included) to a registered customer with this CUIT; returns its fact_id.</summary>
    Private Shared Function Venta(ByVal cuit As String) As Integer
        Dim fact = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_iva, iva21, fact_items, fact_talonario, fact_fpago, fact_estado, fact_tipo) " &
                           "VALUES (1, NOW(), 121, 121, 21, 121, 1, 1, 'EFECTIVO', 'Inicial', 'PEDIDO (X)')")
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_direccion, clie_iva, clie_cuit, clie_tipo_doc) " &
              "VALUES (?, 1, 'Cliente FE', 'Calle 1', 'Resp. Inscripto', ?, 'CUIT')", fact, cuit)
        Valor("INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou) VALUES (?, '1', 'Yerba 1kg', 1, 121)", fact)
        Return fact
    End Function

    ''' <summary>Invoices the sale as FACTURA A with the shop's settings for electronic invoicing, then puts them back.</summary>
    Private Shared Sub Facturo(ByVal fact As Integer)
        Dim antes = {Central.sys_FormaFactura, Central.vWSDL_PTO_VTA, Central.vWSDL_CONCEPTO, Central.com_IB, Central.com_INIACT, Central.com_IVA}
        Central.sys_FormaFactura = "FACTURA ELECTRONICA"
        Central.vWSDL_PTO_VTA = "0007"
        Central.vWSDL_CONCEPTO = "Productos"
        Central.com_IB = "901-000001-1"
        Central.com_INIACT = "01/01/2020"
        Central.com_IVA = "Responsable Inscripto"
        Try
            Dim v As New VENTAS_Class
            v.buscarUnaVenta(fact)
            GENERACION_DE_FACTURA("FACTURA A", v, New DataGridView, Now, "Todo", "0007", 0)
        Finally
            Central.sys_FormaFactura = antes(0) : Central.vWSDL_PTO_VTA = antes(1) : Central.vWSDL_CONCEPTO = antes(2)
            Central.com_IB = antes(3) : Central.com_INIACT = antes(4) : Central.com_IVA = antes(5)
        End Try
    End Sub

    <Fact>
    Public Sub Dos_facturas_A_reciben_CAE_numeros_seguidos_y_QR()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim f1 = Venta("20123456786"), f2 = Venta("30500010912")
                 ResponderMensaje()
                 Facturo(f1)
                 ResponderMensaje()
                 Facturo(f2)
                 Assert.Equal(2, Mensajes.Count)
                 Assert.All(Mensajes, Sub(m) Assert.StartsWith("FACTURA ELECTRONICA APROBADA POR AFIP", m))

                 Dim n1 = CLng(Valor("SELECT fiscal_numero FROM factura WHERE fact_id = ?", f1))
                 Assert.Equal(n1 + 1, CLng(Valor("SELECT fiscal_numero FROM factura WHERE fact_id = ?", f2)))
                 Dim cae = CStr(Valor("SELECT cae FROM factura WHERE fact_id = ?", f1))
                 Assert.Matches("^7\d{13} - HOMOLOGACION$", cae)
                 Assert.Equal("FACTURA A", CStr(Valor("SELECT fact_tipo FROM factura WHERE fact_id = ?", f1)))
                 Dim url = CStr(Valor("SELECT url FROM factura_qr WHERE fact_id = ?", f1))
                 Assert.StartsWith("https://www.afip.gob.ar/fe/qr/?p=", url)
                 ' The QR carries the issuer's CUIT, not the customer's.
                 Dim datos = Text.Encoding.UTF8.GetString(Convert.FromBase64String(url.Substring(url.IndexOf("p=") + 2)))
                 Assert.Contains("""cuit"":" & Replace(Central.com_cuit, "-", "") & ",", datos)
                 Assert.True(CLng(Valor("SELECT length(imagen_qr) FROM factura_qr WHERE fact_id = ?", f1)) > 0)

                 Dim pdf = Path.Combine(Path.GetTempPath(), "fe_" & f1 & ".pdf")
                 ImpresionFacturaElectronicaA(f1, "PDF", pdf, "A")
                 Assert.Contains(cae, File.ReadAllText(pdf))
             End Sub)
    End Sub

    <Fact>
    Public Sub Una_factura_A_a_un_CUIT_con_digito_verificador_errado_es_rechazada()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim f = Venta("20123456780")
                 ResponderMensaje()
                 Facturo(f)
                 Assert.StartsWith("Se produjo el siguiente Error", Mensajes.Single())
                 Assert.Contains("20123456780 no es valido (digito verificador)", Mensajes.Single())
                 Assert.Equal("", CStr(Valor("SELECT COALESCE(cae, '') FROM factura WHERE fact_id = ?", f)))
                 Assert.Equal(0, CInt(Valor("SELECT count(*) FROM factura_qr WHERE fact_id = ?", f)))
             End Sub)
    End Sub
End Class
