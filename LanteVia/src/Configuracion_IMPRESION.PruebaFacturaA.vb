' Prints type-A invoices. Two routines print real sales: they keep the sale and its grid in module
' fields, cut the grid rows into pages of a configured size and set a row range for each page.
' They then print through a fresh PrintDocument whose page handler is print_FacturaA. A separate
' page handler draws a fixed sample invoice at the positions configured for "FacturaA", so the
' layout can be checked on paper. After printing, a credit note can also be recorded.
Imports System.Drawing.Printing

Partial Module Configuracion_IMPRESION

    ''' <summary>
    ''' Draws one sample page using the "FacturaA" layout settings. Each field has its own left
    ''' margin, top margin and font size, all converted through ConversionCM_to_Pixel. Only the top
    ''' coordinate also gets the font height. Because of On Error Resume Next, a field that fails is
    ''' skipped and the rest are still drawn.
    ''' </summary>
    Private Sub print_FacturaA_prueba(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        On Error Resume Next
        Dim vFechaHoy As DateTime = Date.Now
        Dim xX As Single
        Dim yY As Single
        Dim lapiz As Font

        ' All field positions and sizes on this page come from this one configuration object.
        ' Changing the sample layout means changing the stored "FacturaA" settings, not this code.
        Dim vClas As New Configuracion_CLASS("FacturaA")

        xX = vClas.vdia.margen_izq
        lapiz = New Font("Arial", vClas.vdia.tamanio, FontStyle.Regular)
        yY = vClas.vdia.margen_sup
        ' Today's date is printed as three separate fields (day, month, two-digit year). Each
        ' field can be placed in its own box on the pre-printed form.
        e.Graphics.DrawString(vFechaHoy.ToString("dd"), lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        ' Each Font is disposed right after its field is drawn, because a new one is built for
        ' every field.
        lapiz.Dispose()

        xX = vClas.vmes.margen_izq
        lapiz = New Font("Arial", vClas.vmes.tamanio, FontStyle.Regular)
        yY = vClas.vmes.margen_sup
        e.Graphics.DrawString(vFechaHoy.ToString("MM"), lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vanio.margen_izq
        lapiz = New Font("Arial", vClas.vanio.tamanio, FontStyle.Regular)
        yY = vClas.vanio.margen_sup
        e.Graphics.DrawString(vFechaHoy.ToString("yy"), lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vclie_dat.margen_izq
        lapiz = New Font("Arial", vClas.vclie_dat.tamanio, FontStyle.Regular)
        yY = vClas.vclie_dat.margen_sup
        e.Graphics.DrawString("Juan Ejemplo Gomez", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vclie_dir.margen_izq
        lapiz = New Font("Arial", vClas.vclie_dir.tamanio, FontStyle.Regular)
        yY = vClas.vclie_dir.margen_sup
        e.Graphics.DrawString("Calle Ejemplo 123 1er Piso - Ciudad Ejemplo", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vcondiva.margen_izq
        lapiz = New Font("Arial", vClas.vcondiva.tamanio, FontStyle.Regular)
        yY = vClas.vcondiva.margen_sup
        e.Graphics.DrawString("Resp. Inscripto", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vlocalidad.margen_izq
        lapiz = New Font("Arial", vClas.vlocalidad.tamanio, FontStyle.Regular)
        yY = vClas.vlocalidad.margen_sup
        e.Graphics.DrawString("La Plata", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vcuit.margen_izq
        lapiz = New Font("Arial", vClas.vcuit.tamanio, FontStyle.Regular)
        yY = vClas.vcuit.margen_sup
        e.Graphics.DrawString("30-00000000-00", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vcant.margen_izq
        lapiz = New Font("Arial", vClas.vcant.tamanio, FontStyle.Regular)
        yY = vClas.vcant.margen_sup
        e.Graphics.DrawString("1", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vcodigo.margen_izq
        lapiz = New Font("Arial", vClas.vcodigo.tamanio, FontStyle.Regular)
        yY = vClas.vcodigo.margen_sup
        e.Graphics.DrawString("1021ABC", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vdetalle.margen_izq
        lapiz = New Font("Arial", vClas.vdetalle.tamanio, FontStyle.Regular)
        yY = vClas.vdetalle.margen_sup
        e.Graphics.DrawString("CANILLA METAL 1 D", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vpunit.margen_izq
        lapiz = New Font("Arial", vClas.vpunit.tamanio, FontStyle.Regular)
        yY = vClas.vpunit.margen_sup
        e.Graphics.DrawString("52.25", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vimporte.margen_izq
        lapiz = New Font("Arial", vClas.vimporte.tamanio, FontStyle.Regular)
        yY = vClas.vimporte.margen_sup
        e.Graphics.DrawString("52.25", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vsubtot.margen_izq
        lapiz = New Font("Arial", vClas.vsubtot.tamanio, FontStyle.Regular)
        yY = vClas.vsubtot.margen_sup
        e.Graphics.DrawString("42.15", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vtotiva.margen_izq
        lapiz = New Font("Arial", vClas.vtotiva.tamanio, FontStyle.Regular)
        yY = vClas.vtotiva.margen_sup
        e.Graphics.DrawString("10.10", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()

        xX = vClas.vtotal.margen_izq
        lapiz = New Font("Arial", vClas.vtotal.tamanio, FontStyle.Regular)
        yY = vClas.vtotal.margen_sup
        e.Graphics.DrawString("52.25", lapiz, Brushes.Black, ConversionCM_to_Pixel(xX, 0), ConversionCM_to_Pixel(yY, lapiz.Height))
        lapiz.Dispose()


        ' The sample always fits on one page, so printing stops here.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Sets the shared vDesde/vHasta row range for page unNroHoja, with pages counted from zero.
    ''' For example, with sys_can_item_fa = 10, page 2 gives vDesde = 20 and vHasta = 30.
    ''' </summary>
    Public Sub Diagramo_Impresion_Factura_A(ByVal unNroHoja As Integer)
        vDesde = unNroHoja * inicioCentral.sys_can_item_fa
        vHasta = unNroHoja * inicioCentral.sys_can_item_fa + inicioCentral.sys_can_item_fa
    End Sub

    Public Sub Imprimir_Factura_SubDividida_A(ByVal qImprimo As String, ByVal unaGrilla As DataGridView, ByVal unaVenta As VENTAS_Class, ByVal esNCA As String)
        Dim cantHojas As Double = 0
        ' The grid and the sale are kept in module fields so that the printing code can read them
        ' later.
        vGrilla = unaGrilla
        vVenta = unaVenta

        If inicioCentral.sys_can_item_fa <> 0 Then
            ' This is a ceiling division. For example, with 25 rows and 10 per page, 25 \ 10 = 2,
            ' and the remainder of 5 adds one more page, giving 3 pages. A setting of 0 is checked
            ' first so the division never runs with a zero divisor.
            cantHojas = unaGrilla.RowCount \ inicioCentral.sys_can_item_fa
            cantHojas += IIf(unaGrilla.RowCount Mod inicioCentral.sys_can_item_fa > 0, 1, 0)
        Else
            cantHojas = 0
        End If
        Dim nHojas As Double
        Dim nQimprimo As Double

        If qImprimo = "Todo" Then
            ' When the per-page limit is 0, the sale is not split: the whole grid goes out as one
            ' range, from 0 to RowCount.
            If inicioCentral.sys_can_item_fa = 0 Then
                vDesde = 0
                vHasta = unaGrilla.RowCount
                Call ImprimirFacturaA()
            Else
                ' The range must be set before each print call, because ImprimirFacturaA has no
                ' parameters and takes the page from the shared fields. With 3 pages, the ranges
                ' are 0–10, 10–20 and 20–30.
                For nHojas = 0 To cantHojas - 1
                    Diagramo_Impresion_Factura_A(nHojas)
                    Call ImprimirFacturaA()
                Next
            End If

        Else
            ' The page text is converted implicitly to the integer page number.
            Diagramo_Impresion_Factura_A(qImprimo)
            Call ImprimirFacturaA()
        End If

        If esNCA = "SI" Then

            nQimprimo = 0
            ' The credit note is recorded after printing has finished. It uses the sale's own
            ' invoice number both as its number and as the reference, along with the sale's
            ' totals.
            Call Guardo_Nota_de_Credito(unaVenta.factura_numero, unaVenta.total_venta, unaVenta.total_iva_venta, unaVenta.factura_numero, "NOTA CREDITO A", unaGrilla, "", "", "", unaVenta, inicioCentral.vWSDL_PTO_VTA, nQimprimo, Now)

        End If

    End Sub


    ''' <summary>
    ''' Prints one page range and returns True if the job was sent. If it fails, it shows the error
    ''' and returns False instead of throwing.
    ''' </summary>
    Public Function ImprimirFacturaA() As Boolean
        Dim e As New PrintDocument
        With e
            ' PaperSize values are in hundredths of an inch, so this page is 8.5 by 11.5 inches.
            .DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 850, 1150)
            .PrinterSettings.Copies = inicioCentral.sys_can_fa
            .PrinterSettings.PrinterName = ImpresoraFacturaA()
            ' A new PrintDocument is made on every call, so the handler is attached only once for
            ' each print job.
            AddHandler e.PrintPage, AddressOf print_FacturaA
            Try
                .Print()
                Return True
            Catch Ex As Exception
                ' Any error from the printer or its settings ends up here, so the caller sees only
                ' False.
                ImprimirFacturaA = False
                MsgBox("Se produjo el siguiente error al intentar imprimir: " & vbCrLf & vbCrLf & Ex.Message & vbCrLf & "Verifique la impresora y/o la configuracion desde Configuracion de Sistema.", MsgBoxStyle.Critical, "ATENCION")
            End Try
        End With
    End Function

End Module
