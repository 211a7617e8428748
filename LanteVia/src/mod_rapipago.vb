''' <summary>
''' Codigo de pago de un cliente para los cobradores (PagoFacil / Rapipago): Clientes_ABM guarda el codigo en
''' numeros en clientes.clie_cod_pago_cod y su forma codificada para la fuente de barras 2 de 5 intercalado en
''' clientes.clie_cod_pago. Pagos_IMPORT_PAGOFACIL reconoce al cliente por ese codigo en el archivo del cobrador.
''' </summary>
Module mod_rapipago

    ''' <summary>
    ''' El codigo del cliente en 10 digitos y un digito verificador (pesos 3 y 1 como el de AFIP): el cliente 25
    ''' da "0000000025" y su verificador. Un codigo no numerico cuenta como 0.
    ''' </summary>
    Public Function GeneroCodigoBarras(ByVal unCodigo As String) As String
        Dim micadena As String = Format(CLng(Val(unCodigo)), "0000000000")
        Dim suma As Integer = 0
        For i As Integer = 1 To micadena.Length
            suma += CInt(Mid(micadena, i, 1)) * IIf(i Mod 2 = 1, 3, 1)
        Next
        Return micadena & ((10 - suma Mod 10) Mod 10).ToString
    End Function

    ''' <summary>
    ''' GeneroCodigoBarras escrito para la fuente 2 de 5 intercalado: un caracter por cada par de digitos (00 a 93
    ''' desde "!", 94 a 99 desde "Á"), entre el caracter de inicio "É" y el de fin "Ê"; con cantidad impar de
    ''' digitos se antepone un 0.
    ''' </summary>
    Public Function GeneroCodigoBarrasCodificado(ByVal unCodigo As String) As String
        Dim micadena As String = GeneroCodigoBarras(unCodigo)
        If micadena.Length Mod 2 = 1 Then micadena = "0" & micadena
        Dim resultado As String = ChrW(201)
        For i As Integer = 1 To micadena.Length Step 2
            Dim par As Integer = CInt(Mid(micadena, i, 2))
            resultado &= ChrW(IIf(par <= 93, par + 33, par + 99))
        Next
        Return resultado & ChrW(202)
    End Function

End Module
