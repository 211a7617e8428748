' Prints invoice B documents on the printer chosen in the system settings. One path prints a
' calibration sample: fixed placeholder text is placed at each field's margins and drawn at each
' field's font size, both read from Configuracion_CLASS("FacturaB"). The other path splits a
' sale's grid rows into sheets of a configured item count. Imprimir_Factura_SubDividida_B/C store
' the grid and sale in module fields and set the row window vDesde/vHasta, directly or through
' Diagramo_Impresion_Factura_B, before each ImprimirFacturaB call. Each call is a separate print
' job whose page handler reads those fields, so they must be set first.
Imports LanteVia.Configuracion_CLASS

Partial Module Configuracion_IMPRESION

    ''' <summary>
    ''' Grid and sale for the current print, shared with the page handler; they are overwritten on
    ''' every call to Imprimir_Factura_SubDividida_B/C.
    ''' </summary>
    Dim vGrilla As DataGridView
    Dim vVenta As VENTAS_Class
    ''' <summary>
    ''' Date drawn on the calibration page; ImprimirFacturaB_prueba sets it to Now just before
    ''' printing.
    ''' </summary>
    Dim dtFecha As Date
    ''' <summary>
    ''' Row window of the current sheet; when the invoice is not split, vDesde is 0 and vHasta
    ''' equals the grid's RowCount.
    ''' </summary>
    Dim vDesde As Integer = 0
    Dim vHasta As Integer = 0

    Dim vTipoNumeracion_CONFIG = "sistema"

    ''' <summary>
    ''' A new PrinterSettings starts with PrinterName set to the system's default printer, so this
    ''' returns that name.
    ''' </summary>
    Function ImpresoraPorDefecto() As String

        Dim printer As New System.Drawing.Printing.PrinterSettings
        ImpresoraPorDefecto = printer.PrinterName
    End Function

#Region "PRUEBAS DE CALIBRACION"

#Region "FACTURAS B"

    ''' <summary>
    ''' Prints one calibration page with sample data so field positions can be checked on paper; the
    ''' tipo argument is not read here.
    ''' </summary>
    Sub ImprimirFacturaB_prueba(ByVal tipo As String)
        Dim pd = New Printing.PrintDocument
        dtFecha = Now

        ' PaperSize sizes are in hundredths of an inch, so this page is 8.5 by 11.5 inches despite
        ' the "A4" name.
        pd.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 850, 1150)

        ' IIf evaluates both branches, so ImpresoraPorDefecto runs even when a named printer is
        ' configured.
        pd.PrinterSettings.PrinterName = IIf(inicioCentral.sys_imp_factB = "Impresora por defecto", ImpresoraPorDefecto, inicioCentral.sys_imp_factB)

        AddHandler pd.PrintPage, AddressOf print_FacturaB_prueba

        'YA NO VOY A PREGUNTAR SI QUIERE CONTINUAR O NO, SI NO QUE VOY A USAR UN TRY ANTES DE INICIAR LA IMPRESION
        Try
            ' Any exception raised while starting or spooling the job is shown to the user instead
            ' of propagating to the caller.
            pd.Print()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error al intentar imprimir: " & vbNewLine & vbNewLine & ex.Message & vbNewLine & "Verifique la impresora y/o la configuracion desde Configuracion de Sistema.", MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub print_FacturaB_prueba(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim fuente As Font
        ' With Resume Next, a field whose configuration or drawing fails is skipped and the
        ' remaining fields are still drawn.
        On Error Resume Next

        Dim x, y As Single

        ' Each entry (vdia, vmes and so on) supplies margen_izq, margen_sup and tamanio for one
        ' printed field.
        Dim mConfiguracion_CLASS As New Configuracion_CLASS("FacturaB")

        'CABECERA
        x = mConfiguracion_CLASS.vdia.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vdia.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vdia.margen_sup
        ' Every field follows this pattern: read its position, create a font at its size, draw,
        ' then dispose the font so no handle is kept per field. The horizontal conversion passes 0
        ' and the vertical one passes the font height.
        e.Graphics.DrawString(dtFecha.ToString("dd"), fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vmes.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vmes.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vmes.margen_sup
        ' "MM" and "yy" give two digits each, so a date in March prints 03 and only the last two
        ' digits of the year.
        e.Graphics.DrawString(dtFecha.ToString("MM"), fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vanio.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vanio.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vanio.margen_sup
        e.Graphics.DrawString(dtFecha.ToString("yy"), fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vclie_dat.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vclie_dat.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vclie_dat.margen_sup
        ' From here on, the drawn strings are fixed sample values, not data from a sale.
        e.Graphics.DrawString("Cliente De Prueba", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vclie_dir.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vclie_dir.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vclie_dir.margen_sup
        e.Graphics.DrawString("Calle Ejemplo 123 1er Piso - Ciudad Ejemplo", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vcondiva.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vcondiva.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vcondiva.margen_sup
        e.Graphics.DrawString("Resp. Inscripto", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vlocalidad.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vlocalidad.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vlocalidad.margen_sup

        e.Graphics.DrawString("Ciudad Ejemplo", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vcuit.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vcuit.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vcuit.margen_sup

        e.Graphics.DrawString("30-12345678-9", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vcant.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vcant.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vcant.margen_sup

        e.Graphics.DrawString("2", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vcodigo.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vcodigo.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vcodigo.margen_sup
        e.Graphics.DrawString("1021ABC", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vdetalle.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vdetalle.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vdetalle.margen_sup
        e.Graphics.DrawString("GRIFERIA SOBREMESADA V.RED PAFFONI", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vpunit.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vpunit.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vpunit.margen_sup
        e.Graphics.DrawString("22.35", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vimporte.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vimporte.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vimporte.margen_sup
        e.Graphics.DrawString("44.7", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()

        x = mConfiguracion_CLASS.vtotal.margen_izq    'columna izquierda
        fuente = New Font("Arial", mConfiguracion_CLASS.vtotal.tamanio, FontStyle.Regular)
        y = mConfiguracion_CLASS.vtotal.margen_sup
        e.Graphics.DrawString("44.7", fuente, Brushes.Black, ConversionCM_to_Pixel(x, 0), ConversionCM_to_Pixel(y, fuente.Height))
        fuente.Dispose()


        ' Ends the job after this single page.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Returns True when Print completes without throwing, and False after showing the error.
    ''' </summary>
    Function ImprimirFacturaB() As Boolean

        Dim pd = New Printing.PrintDocument
        pd.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 850, 1150)

        ' Copies applies per job; since a split invoice sends one job per sheet, each sheet gets
        ' this many copies.
        pd.PrinterSettings.Copies = (inicioCentral.sys_can_fb)
        pd.PrinterSettings.PrinterName = IIf(inicioCentral.sys_imp_factB = "Impresora por defecto", ImpresoraPorDefecto, inicioCentral.sys_imp_factB)

        AddHandler pd.PrintPage, AddressOf print_FacturaB

        'YA NO VOY A PREGUNTAR SI QUIERE CONTINUAR O NO, SI NO QUE VOY A USAR UN TRY ANTES DE INICIAR LA IMPRESION
        Try
            pd.Print()
            ImprimirFacturaB = True
        Catch ex As Exception
            ImprimirFacturaB = False
            MsgBox("Se produjo el siguiente error al intentar imprimir: " & vbNewLine & vbNewLine & ex.Message & vbNewLine & "Verifique la impresora y/o la configuracion desde Configuracion de Sistema.", MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Function

    ''' <summary>
    ''' Zero-based sheet index. For example, with sys_can_item_fb = 10 and sheet 2, vDesde = 20 and
    ''' vHasta = 30.
    ''' </summary>
    Sub Diagramo_Impresion_Factura_B(ByVal unNroHoja As Integer)
        'VAMOS UNO POR UNO
        vDesde = unNroHoja * inicioCentral.sys_can_item_fb
        vHasta = (unNroHoja * inicioCentral.sys_can_item_fb) + inicioCentral.sys_can_item_fb
    End Sub

    Sub Imprimir_Factura_SubDividida_B(ByVal qImprimo As String, ByVal unaGrilla As DataGridView, ByVal unaVenta As VENTAS_Class, ByVal esNCB As String)

        Dim nCantHojas As Double = 0
        vGrilla = unaGrilla
        vVenta = unaVenta

        ' A zero item count means the invoice is not split, and it also avoids dividing by zero.
        If inicioCentral.sys_can_item_fb <> 0 Then
            ' This is a ceiling division. For example, 23 rows at 10 per sheet give 23 \ 10 = 2,
            ' and 23 Mod 10 = 3 > 0 adds one, for 3 sheets.
            nCantHojas = unaGrilla.RowCount \ inicioCentral.sys_can_item_fb
            nCantHojas += IIf(unaGrilla.RowCount Mod inicioCentral.sys_can_item_fb > 0, 1, 0)
        Else
            nCantHojas = 0
        End If

        If qImprimo = "Todo" Then

            'IMPRIMO TODO LO QUE TENGO PARA IMPRIMIR
            If inicioCentral.sys_can_item_fb = 0 Then
                'NO SUBDIVIDO LA FACTURA
                vDesde = 0
                vHasta = unaGrilla.RowCount
                ImprimirFacturaB()
            Else
                ' With an empty grid, nCantHojas is 0 and the loop body never runs, so nothing is
                ' printed. Each x is converted to Integer for the sheet index.
                For x As Double = 0 To nCantHojas - 1
                    Diagramo_Impresion_Factura_B(x)
                    ImprimirFacturaB()
                Next
            End If
        Else
            'IMPRIMO SOLO SELECCIONADA
            Diagramo_Impresion_Factura_B(qImprimo)
            ' The Boolean result is not checked here; the credit-note step below runs either way.
            ImprimirFacturaB()
        End If

        If esNCB = "SI" Then
            Dim vImporteIVA As Double = 0
            ' Passes the invoice number in both number positions, a fixed "NOTA CREDITO B" type,
            ' an IVA amount of 0 and the current time.
            Guardo_Nota_de_Credito(unaVenta.factura_numero, unaVenta.total_venta, unaVenta.total_iva_venta, unaVenta.factura_numero, "NOTA CREDITO B", unaGrilla, "", "", "", unaVenta, inicioCentral.vWSDL_PTO_VTA, vImporteIVA, Now)
        End If


    End Sub

#End Region

#End Region

#Region "CONFIGURACION HOJAS EN BLANCO"

    ''' <summary>
    ''' Repeats Imprimir_Factura_SubDividida_B step for step, including the B item count, the B
    ''' print path and the "NOTA CREDITO B" type. A change made to one of them does not reach the
    ''' other.
    ''' </summary>
    Sub Imprimir_Factura_SubDividida_C(ByVal qImprimo As String, ByVal unaGrilla As DataGridView, ByVal unaVenta As VENTAS_Class, ByVal esNCB As String)

        Dim nCantHojas As Double = 0
        vGrilla = unaGrilla
        vVenta = unaVenta

        If inicioCentral.sys_can_item_fb <> 0 Then
            nCantHojas = unaGrilla.RowCount \ inicioCentral.sys_can_item_fb
            ' Same ceiling division as the B routine, driven by the B item count sys_can_item_fb.
            nCantHojas += IIf(unaGrilla.RowCount Mod inicioCentral.sys_can_item_fb > 0, 1, 0)
        Else
            nCantHojas = 0
        End If

        If qImprimo = "Todo" Then

            'IMPRIMO TODO LO QUE TENGO PARA IMPRIMIR
            If inicioCentral.sys_can_item_fb = 0 Then
                'NO SUBDIVIDO LA FACTURA
                vDesde = 0
                vHasta = unaGrilla.RowCount
                ImprimirFacturaB()
            Else
                For x As Double = 0 To nCantHojas - 1
                    Diagramo_Impresion_Factura_B(x)
                    ' Every sheet goes through ImprimirFacturaB, so it uses the B printer, B
                    ' copies and the B page handler.
                    ImprimirFacturaB()
                Next
            End If
        Else
            'IMPRIMO SOLO SELECCIONADA
            Diagramo_Impresion_Factura_B(qImprimo)
            ImprimirFacturaB()
        End If

        If esNCB = "SI" Then
            Dim vImporteIVA As Double = 0
            ' Records the credit note with the same arguments as the B routine, a zero IVA amount
            ' included.
            Guardo_Nota_de_Credito(unaVenta.factura_numero, unaVenta.total_venta, unaVenta.total_iva_venta, unaVenta.factura_numero, "NOTA CREDITO B", unaGrilla, "", "", "", unaVenta, inicioCentral.vWSDL_PTO_VTA, vImporteIVA, Now)
        End If


    End Sub

#End Region


End Module
