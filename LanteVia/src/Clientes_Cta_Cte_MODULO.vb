' Records customer current-account movements in cuenta_corriente over the shared CONN connection.
' PagoCtaCteCliente spreads a payment over the oldest invoices still owing money. It uses the two
' lookup functions to find the next invoice and its remaining debt, then calls itself with what is
' left. The INICIALIZO_SALDO overloads write an opening balance, and the second one always
' replaces the customer's history inside a caller-supplied transaction. AgregarParametros binds
' the values for the ? placeholders, so its argument order must follow the SQL text.
Imports System.Data.Odbc
Module Clientes_Cta_Cte_MODULO
    ''' <summary>
    ''' With two decimals, paying 150 when invoice 7 owes 100 and invoice 9 owes 80 inserts 100
    ''' against 7, then recurses with 50; 50 is not above 80, so it is inserted against 9. An amount
    ''' equal to the debt takes the last branch.
    ''' </summary>
    Public Sub PagoCtaCteCliente(ByVal unMonto As Double, ByVal unCliente As Integer, ByVal unSaldo As Double, ByVal unaCaja As String, ByVal autoriza As String)
        Dim UltID As String
        Dim sSQL As String
        Dim Sdeuda As Double
        Dim unafact_id As Double

        Sdeuda = BuscoSiguienteDeuda(unCliente)
        unafact_id = BuscoSiguienteCompraNro_con_deuda(unCliente)
        UltID = 0
        Dim comando As New OdbcCommand
        comando.Connection = CONN
        ' Both sides are rounded to the configured decimals before comparing, so 100.004 against a
        ' debt of 100 counts as equal when sys_cant_dec is 2.
        unMonto = Math.Round(unMonto, inicioCentral.sys_cant_dec)
        Sdeuda = Math.Round(Sdeuda, inicioCentral.sys_cant_dec)
        ' Zero means no invoice with a pending DEUDA balance exists, so the whole amount is stored
        ' with fact_id 0.
        If unafact_id = 0 Then
            ' Parameters fill caja, autoriza, negocio and ent_id in that order; comision_vendedor
            ' is fixed at SI for payments.
            sSQL = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha,caja, autoriza,comision_vendedor, negocio, ent_id) VALUES ('PAGO','" & Convertir(unMonto) & "','" & unCliente & "',0,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', ?, ?,'SI',?, ?) "
            UltID = sSQL
            comando.CommandText = sSQL
            AgregarParametros(comando, unaCaja, autoriza, inicioCentral.sys_negocio, vclass_login.ent_id)
            comando.ExecuteNonQuery()
        ElseIf unMonto > Sdeuda Then
            ' Only the outstanding debt is recorded against this invoice, and the excess goes to
            ' the recursive call.
            sSQL = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha,caja, autoriza,comision_vendedor, negocio, ent_id) VALUES ('PAGO','" & Convertir(Sdeuda) & "','" & unCliente & "','" & unafact_id & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',?,?,'SI',?, ?) "
            UltID = sSQL
            comando.CommandText = sSQL
            AgregarParametros(comando, unaCaja, autoriza, inicioCentral.sys_negocio, vclass_login.ent_id)
            comando.ExecuteNonQuery()

            ' Each call re-queries the oldest indebted invoice. Recursion stops when the remainder
            ' fits within that invoice's debt or no indebted invoice is left.
            PagoCtaCteCliente(unMonto - Sdeuda, unCliente, unSaldo, unaCaja, autoriza)

        Else
            sSQL = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha,caja, autoriza,comision_vendedor, negocio, ent_id) VALUES ('PAGO','" & Convertir(unMonto) & "','" & unCliente & "','" & unafact_id & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',?,?,'SI',?, ?) "
            UltID = sSQL
            comando.CommandText = sSQL
            AgregarParametros(comando, unaCaja, autoriza, inicioCentral.sys_negocio, vclass_login.ent_id)
            comando.ExecuteNonQuery()
        End If

    End Sub
    ''' <summary>
    ''' ODBC placeholders are positional, so the names p0, p1 and so on only need to be unique.
    ''' Clearing first matters because one command object is reused for several statements. Nothing
    ''' is sent as an empty string.
    ''' </summary>
    Private Sub AgregarParametros(ByVal comando As OdbcCommand, ByVal ParamArray valores() As Object)
        comando.Parameters.Clear()
        For Each valor As Object In valores
            comando.Parameters.Add(New OdbcParameter("p" & comando.Parameters.Count, If(valor Is Nothing, "", CStr(valor))))
        Next
    End Sub
    ''' <summary>
    ''' Returns fact_total minus f_pagos_cliente for the customer's lowest-numbered invoice that has
    ''' a DEUDA movement and a positive remainder, or 0 if none exists.
    ''' </summary>
    Private Function BuscoSiguienteDeuda(ByVal unClie_id As Integer) As Double
        Dim comando As OdbcCommand
        Dim resp As Double
        Dim registro As OdbcDataReader
        Dim sSQL As String = "SELECT f.fact_total - f_pagos_cliente(fc.clie_id,f.fact_id) as Deuda  FROM factura f INNER JOIN factura_cliente fc ON f.fact_id=fc.fact_id INNER JOIN cuenta_corriente cc ON f.fact_id=cc.fact_id WHERE fc.clie_id = '" & unClie_id & "'  and (f.fact_total - f_pagos_cliente(fc.clie_id,f.fact_id)) >0 and operacion ='DEUDA' order by f.fact_id asc limit 1"
        comando = New OdbcCommand(sSQL, CONN)
        registro = comando.ExecuteReader()
        If registro.Read Then
            resp = registro.GetDouble(0)
        Else
            resp = 0
        End If
        registro.Close()
        Return resp
    End Function
    ''' <summary>
    ''' Uses the same joins, filter and order as BuscoSiguienteDeuda, so both point at the same
    ''' invoice; 0 means none.
    ''' </summary>
    Private Function BuscoSiguienteCompraNro_con_deuda(ByVal unClie_id As Integer) As Double
        Dim comando As OdbcCommand
        Dim resp As Double
        Dim registro As OdbcDataReader
        Dim sSQL As String = "SELECT f.fact_id  FROM factura f INNER JOIN cuenta_corriente cc ON f.fact_id=cc.fact_id INNER JOIN factura_cliente fc ON f.fact_id=fc.fact_id WHERE fc.clie_id = '" & unClie_id & "'  and (f.fact_total - f_pagos_cliente(fc.clie_id,f.fact_id)) >0 and operacion ='DEUDA' order by f.fact_id asc limit 1"
        comando = New OdbcCommand(sSQL, CONN)
        registro = comando.ExecuteReader()
        If registro.Read Then
            resp = registro.GetDouble(0)
        Else
            resp = 0
        End If
        registro.Close()
        Return resp
    End Function
    ''' <summary>
    ''' Writes the opening balance dated unaFecha. A positive amount is stored as PAGO, and zero or
    ''' negative as DEUDA without the sign, so -250 becomes a DEUDA of 250.
    ''' </summary>
    Public Sub INICIALIZO_SALDO(ByVal unMonto As Double, ByVal unCliente As Integer, ByVal unSaldo As Double, ByVal autoriza As String, ByVal unaFecha As Date, ByVal DeleteoAnt As Boolean)
        'acutaliza saldo a la fecha de corte
        Dim UltID As String
        Dim sSQL As String
        Dim Sdeuda As Double
        Dim unafact_id As Double
        Dim PAGO_DEUDA As String
        Sdeuda = BuscoSiguienteDeuda(unCliente)
        unafact_id = BuscoSiguienteCompraNro_con_deuda(unCliente)
        UltID = 0
        Dim comando As New OdbcCommand
        comando.Connection = CONN
        PAGO_DEUDA = ""
        unMonto = Math.Round(unMonto, inicioCentral.sys_cant_dec)
        Sdeuda = 0
        If unMonto > 0 Then
            PAGO_DEUDA = "PAGO"
        Else
            PAGO_DEUDA = "DEUDA"
            unMonto = unMonto * (-1)
        End If


        ' With DeleteoAnt, all the customer's rows are removed and a zero INICIALIZACION marker is
        ' added, so the balance row below follows only that marker. Without it, the balance row is
        ' appended to the existing history.
        If DeleteoAnt Then
            sSQL = " DELETE FROM cuenta_corriente where cliente_id = '" & unCliente & "' "
            comando.CommandText = sSQL
            comando.ExecuteNonQuery()
            'CUANTO TENIA EN C.CORRIENTE SIN IMPACTAR EN CAJA
            sSQL = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha,caja, autoriza,comision_vendedor, negocio, ent_id) VALUES ('INICIALIZACION',0,'" & unCliente & "',0,'" & Format(unaFecha, "yyyy-MM-dd HH:mm:ss") & "', 'NO', ?,'NO',?, ?) "
            comando.CommandText = sSQL
            AgregarParametros(comando, autoriza, inicioCentral.sys_negocio, vclass_login.ent_id)
            comando.ExecuteNonQuery()
        End If

        sSQL = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha,caja, autoriza,comision_vendedor, negocio, ent_id) VALUES ('" & PAGO_DEUDA & "','" & Convertir(unMonto) & "','" & unCliente & "',0,'" & Format(unaFecha, "yyyy-MM-dd HH:mm:ss") & "', 'NO', ?,'NO',?, ?) "
        comando.CommandText = sSQL
        AgregarParametros(comando, autoriza, inicioCentral.sys_negocio, vclass_login.ent_id)
        comando.ExecuteNonQuery()


    End Sub
    ''' <summary>
    ''' Always deletes the history and dates both rows with the current time. Every statement runs
    ''' in tran, which must belong to CONN, and commit or rollback is left to the caller.
    ''' </summary>
    Public Sub INICIALIZO_SALDO(ByVal unMonto As Double, ByVal unCliente As Integer, ByVal autoriza As String, ByVal tran As OdbcTransaction)
        'acutaliza saldo a la fecha de corte
        Dim UltID As String
        Dim sSQL As String

        Dim PAGO_DEUDA As String

        UltID = 0
        Dim comando As New OdbcCommand
        comando.Connection = CONN
        comando.Transaction = tran
        PAGO_DEUDA = ""
        unMonto = Math.Round(unMonto, inicioCentral.sys_cant_dec)

        ' Same sign rule as the other overload, so an amount that rounds to 0 is stored as DEUDA
        ' 0.
        If unMonto > 0 Then
            PAGO_DEUDA = "PAGO"
        Else
            PAGO_DEUDA = "DEUDA"
            unMonto = unMonto * (-1)
        End If

        ' The delete must precede the inserts, or it would remove the new rows as well.
        sSQL = " DELETE FROM cuenta_corriente where cliente_id = '" & unCliente & "' "
        comando.CommandText = sSQL
        comando.ExecuteNonQuery()

        'CUANTO TENIA EN C.CORRIENTE SIN IMPACTAR EN CAJA
        sSQL = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha,caja, autoriza,comision_vendedor, negocio, ent_id) VALUES ('INICIALIZACION',0,'" & unCliente & "',0,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 'NO', ?,'NO',?, ?) "
        comando.CommandText = sSQL
        AgregarParametros(comando, autoriza, inicioCentral.sys_negocio, vclass_login.ent_id)
        comando.ExecuteNonQuery()


        sSQL = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha,caja, autoriza,comision_vendedor, negocio, ent_id) VALUES ('" & PAGO_DEUDA & "','" & Convertir(unMonto) & "','" & unCliente & "',0,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 'NO', ?,'NO',?, ?) "
        comando.CommandText = sSQL
        AgregarParametros(comando, autoriza, inicioCentral.sys_negocio, vclass_login.ent_id)
        comando.ExecuteNonQuery()


    End Sub
End Module
