Module LIBRERIA_FACTURACION_ELEC


    ''' <summary>
    ''' Generar el codigo completo de Barra, incluyendo el digito verificador, para pasar a un lector de codigos de barras 2 de 5
    ''' <para>Calculados sobre la base de una Longitud de 39 numeros</para>
    ''' </summary>
    ''' <param name="vCuit">CUIT de la Empresa Emisora del Comprobante</param>
    ''' <param name="vCodComp">Tipo de Comprobante [6 =Factura B | 2 =Nota de Debito B | 3 =Nota de Credito B]</param>
    ''' <param name="vPtoVta">Punto de Venta del Comprobante [4 Digitos]</param>
    ''' <param name="vCae">CAE del Comprobante</param>
    ''' <param name="vCaeVen">Fecha de Vencimiento del CAE del Comprobante</param>
    ''' <returns></returns>
    ''' <remarks>Longitud de Cada Comprobante = 39 Numeros</remarks>
    Public Function GeneroCodigoBarrasAFIP(ByVal vCuit As String, ByVal vCodComp As String, ByVal vPtoVta As String, ByVal vCae As String, ByVal vCaeVen As String) As String
        'generar cadena de digitos
        Dim micadena As String = ""
        ' The joined fields must give at least 39 digits. Only the first 39 are weighted, but any
        ' extra characters are still returned.
        micadena = vCuit & vCodComp & vPtoVta & vCae & vCaeVen

        'inicializar variables
        Dim suma1 As Integer = 0
        Dim suma2 As Integer = 0
        Dim digitoverificador As String = ""

        'recorrer cadena para averiguar suma1 y sum 2
        For i As Integer = 1 To 39
            ' Even positions go to suma1 and odd positions to suma2, which is weighted by 3. A
            ' non-digit, or a string shorter than 39, makes CLng throw.
            If (i Mod 2) = 0 Then
                suma1 += CLng(Mid(micadena, i, 1))
            Else
                suma2 += CLng(Mid(micadena, i, 1))
            End If
        Next

        'sumar las dos cifras
        digitoverificador = (10 - (suma1 + (3 * suma2)) Mod 10).ToString
        ' When the total ends in 0, the check digit would be 10. For a total of 57, it is 10 - 7 =
        ' 3.
        If (digitoverificador = 10) Then digitoverificador = 0

        'el codigo de barras precedido por un espacio
        Return " " & micadena & digitoverificador & " "
    End Function


End Module
