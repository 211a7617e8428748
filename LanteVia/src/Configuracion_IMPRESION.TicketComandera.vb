' Draws one sales ticket for the POS printer as a PrintPage handler, reading the sale header from
' vVenta and its item rows from vGrilla, with each element's font size and some margins taken from
' a Configuracion_CLASS built for "Ticket". Layout runs top to bottom: a header text, the date
' split into day, month and year, the client, then two lines per item, the total and a closing
' message. vy tracks the header position and vy1 the item rows, and amounts are rounded to
' inicioCentral.sys_cant_dec decimals. The whole ticket goes out as a single page.
Imports System
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Drawing.Imaging

Partial Module Configuracion_IMPRESION

#Region "Generico"

    'TIPO:    PRINT_DOCUMENT (Generico)
    'NOMBRE:  print_TICKET_COMANDERA
    'OBJETO:  Imprime en la impresora POS el detalle de la venta dada
    Private Sub print_TICKET_COMANDERA(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)


        ' With On Error Resume Next, any statement that fails, such as drawing a cell whose value
        ' cannot be converted, is skipped and drawing goes on with the next one, so a bad value
        ' leaves a gap instead of stopping the print.
        On Error Resume Next
        Dim vfont As Font
        Dim vparam As Configuracion_CLASS = New Configuracion_CLASS("Ticket")
        Dim vPunit As Double = 0
        Dim vPIva As Double = 0
        Dim vIvaTotal As Double = 0 'iva total
        Dim vTotalMonto As Double = 0 'total general del monto sin imp


        Dim vy As Double = 0
        Dim vy1 As Double = 0
        Dim vx As Single = vparam.vEncabezado.margen_izq

        If vHasta > vGrilla.RowCount Then vHasta = vGrilla.RowCount


        vfont = New Font("Arial", vparam.vEncabezado.tamanio, FontStyle.Regular)
        Dim vx1 As Single = vparam.vEncabezado.margen_sup
        e.Graphics.DrawString(inicioCentral.ctic_enc_tic, vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vx1, vfont.Height))
        ' The header takes margen_sup plus 1.5 units; with margen_sup at 0.5 the date line is
        ' drawn at 2.0.
        vy = vy + vparam.vEncabezado.margen_sup + 1.5


        vx = 4
        vfont = New Font("Arial", vparam.vdia.tamanio, FontStyle.Regular)
        vx1 = vy
        ' Day, month and year are drawn as separate strings at fixed x positions 4, 5.5 and 6.1,
        ' each with its own configured font size; together they read as dd/MM/yy.
        e.Graphics.DrawString("Fecha: " & vVenta.fecha_venta.ToString("dd") & "/", vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vx1, vfont.Height))

        vx = 5.5
        vfont = New Font("Arial", vparam.vmes.tamanio, FontStyle.Regular)
        vx1 = vy
        e.Graphics.DrawString(vVenta.fecha_venta.ToString("MM") & "/", vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vx1, vfont.Height))

        vx = 6.1
        vfont = New Font("Arial", vparam.vanio.tamanio, FontStyle.Regular)
        vx1 = vy
        e.Graphics.DrawString(vVenta.fecha_venta.ToString("yy"), vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vx1, vfont.Height))

        vy += 0.5
        vx = 0.5
        vfont = New Font("Arial", vparam.vclie_dat.tamanio, FontStyle.Regular)
        vx1 = vy
        e.Graphics.DrawString(vVenta.cliente_desc_venta, vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vx1, vfont.Height))
        vy += 0.5


        ' Item rows start one step below the client line. Each item takes two lines of 0.5 (code
        ' and description, then quantity, unit price and amount), so three items move vy1 down by
        ' 3.0.
        vy1 = vy
        For n As Integer = vDesde To vGrilla.RowCount - 1
            vPIva = 0
            vx = 0.5
            vfont.Dispose()
            vfont = New Font("Arial", vparam.vcodigo.tamanio, FontStyle.Regular)
            e.Graphics.DrawString(vGrilla.Item(0, n).Value, vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vy1, vfont.Height))

            vx = 2
            vfont.Dispose()
            vfont = New Font("Arial", vparam.vdetalle.tamanio, FontStyle.Regular)
            ' Only the first 22 characters of the description are printed.
            e.Graphics.DrawString(Microsoft.VisualBasic.Left(vGrilla.Item(1, n).Value, 22), vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vy1, vfont.Height))


            vy1 += 0.5
            vx = 1
            vfont.Dispose()
            vfont = New Font("Arial", vparam.vcant.tamanio, FontStyle.Regular)
            e.Graphics.DrawString("Cant " + vGrilla.Item(2, n).Value.ToString, vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vy1, vfont.Height))
            vx = 4
            vfont.Dispose()
            vfont = New Font("Arial", vparam.vpunit.tamanio, FontStyle.Regular)
            ' Column 3 holds the unit price and column 4 the line amount; both are rounded before
            ' printing, and the rounded amount is what goes into the sums.
            vPunit = Math.Round(vGrilla.Item(3, n).Value, inicioCentral.sys_cant_dec)
            e.Graphics.DrawString("$ " + vPunit.ToString, vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vy1, vfont.Height))

            vx = 5.5

            vfont.Dispose()
            vfont = New Font("Arial", vparam.vimporte.tamanio, FontStyle.Regular)
            vPIva = Math.Round(vGrilla.Item(4, n).Value, inicioCentral.sys_cant_dec)
            e.Graphics.DrawString("$ " + vPIva.ToString, vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vy1, vfont.Height))


            vy1 += 0.5
            vIvaTotal = Math.Round(vIvaTotal + vPIva, inicioCentral.sys_cant_dec)
            ' The total adds the rounded amounts, so it matches the printed amounts. With 2
            ' decimals and three amounts of 0.333, the lines show 0.33 each and the total prints
            ' 0.99.
            vTotalMonto = Math.Round(vTotalMonto + vPIva, inicioCentral.sys_cant_dec)
        Next


        ' The total is drawn half a step below the last item line, and the closing message half a
        ' step below the total.
        vy1 += 0.5
        vx = vparam.vtotal.margen_izq
        vfont = New Font("Arial", vparam.vtotal.tamanio, FontStyle.Regular)
        e.Graphics.DrawString("Total $" + vTotalMonto.ToString, vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vy1, vfont.Height))

        vy += 0.5
        vy1 += 0.5

        vx = vparam.vcant.margen_izq
        vfont = New Font("Arial", vparam.vtotal.tamanio, FontStyle.Regular)
        e.Graphics.DrawString("Muchas Gracias", vfont, System.Drawing.Brushes.Black, ConversionCM_to_Pixel(vx, 0), ConversionCM_to_Pixel(vy1, vfont.Height))

        vy += 0.5

        ' HasMorePages is False, so the print job ends after this page however many rows were
        ' drawn.
        e.HasMorePages = False

    End Sub


#End Region

End Module
