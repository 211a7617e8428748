' Records supplier current-account movements in cuenta_corriente_prov over the shared ODBC
' connection. Payments are applied oldest purchase first. Two lookups find the lowest compra_id
' that still has a balance (invoice amount minus what f_pagos_proveedor returns) and the size of
' that balance. PagoCtaCte writes a PAGO row against that purchase and calls itself with any
' remainder. The initialisation routine can wipe a supplier's history first, then writes an
' opening balance dated by the caller.
Imports System.Data.Odbc

Module Proveedores_Cta_Cte_MODULO

    ''' <summary>
    ''' Splits a payment across purchases. Example: paying 150 when the oldest balance is 100 on
    ''' purchase 7 writes 100 against 7, then recurses with 50, which the next call books against
    ''' the next purchase with a balance. The recursion relies on each new PAGO row lowering the
    ''' balance that f_pagos_proveedor reports, so the next lookup moves on.
    ''' </summary>
    Sub PagoCtaCte(ByVal unMonto As Double, ByVal unProv As Integer, ByVal unSaldo As Double, ByVal unaCaja As String, ByVal autoriza As String, ByVal vFormaPago As String)

        Dim unSintxsis As String
        Dim unaDeuda As Double
        Dim unaCpmra_id As Double


        ' Both lookups use the same filter and ordering, so the balance and the purchase id
        ' describe the same purchase.
        unaDeuda = BuscoSiguienteDeuda(unProv)
        unaCpmra_id = BuscoSiguienteCompraNro_con_deuda(unProv)


        unSintxsis = 0
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        ' Both values are rounded before they are compared. With 2 decimals, 100.004 becomes
        ' 100.00, which equals a 100.00 debt, so the Else branch runs instead of recursing with
        ' 0.004.
        unMonto = Math.Round(unMonto, inicioCentral.sys_cant_dec)
        unaDeuda = Math.Round(unaDeuda, inicioCentral.sys_cant_dec)
        ' A compra_id of 0 means no purchase has a balance, so the whole amount is stored without
        ' a purchase.
        If unaCpmra_id = 0 Then
            ' The ? placeholders are bound by position under ODBC, so the Add calls must follow
            ' the column order caja, autoriza, forma, negocio, ent_id.
            unSintxsis = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha, caja,autoriza, forma, negocio, ent_id) VALUES ('PAGO','" & Convertir(unMonto) & "','" & unProv & "',0,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', ?, ?, ?, ?, ?) "
            cmd.CommandText = unSintxsis
            cmd.Parameters.Add("caja", "" & unaCaja)
            cmd.Parameters.Add("autoriza", "" & autoriza)
            cmd.Parameters.Add("forma", "" & vFormaPago)
            cmd.Parameters.Add("negocio", "" & inicioCentral.sys_negocio)
            cmd.Parameters.Add("ent_id", "" & vclass_login.ent_id)
            cmd.ExecuteNonQuery()

        ElseIf unMonto > unaDeuda Then
            ' The payment exceeds the oldest balance, so this row settles that balance exactly.
            unSintxsis = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha,caja,autoriza, forma, negocio, ent_id) VALUES ('PAGO','" & Convertir(unaDeuda) & "','" & unProv & "','" & unaCpmra_id & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', ?, ?, ?, ?, ?) "
            cmd.CommandText = unSintxsis
            cmd.Parameters.Add("caja", "" & unaCaja)
            cmd.Parameters.Add("autoriza", "" & autoriza)
            cmd.Parameters.Add("forma", "" & vFormaPago)
            cmd.Parameters.Add("negocio", "" & inicioCentral.sys_negocio)
            cmd.Parameters.Add("ent_id", "" & vclass_login.ent_id)
            cmd.ExecuteNonQuery()

            ' The remainder carries the same cash box, authoriser and payment form into the next
            ' allocation.
            PagoCtaCte(unMonto - unaDeuda, unProv, unSaldo, unaCaja, autoriza, vFormaPago)

        Else
            ' The amount fits within the balance, or equals it, so it is booked entirely here and
            ' no further rows are written.
            unSintxsis = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha,caja,autoriza, forma, negocio, ent_id) VALUES ('PAGO','" & Convertir(unMonto) & "','" & unProv & "','" & unaCpmra_id & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', ?, ?, ?, ?, ?) "
            cmd.CommandText = unSintxsis
            cmd.Parameters.Add("caja", "" & unaCaja)
            cmd.Parameters.Add("autoriza", "" & autoriza)
            cmd.Parameters.Add("forma", "" & vFormaPago)
            cmd.Parameters.Add("negocio", "" & inicioCentral.sys_negocio)
            cmd.Parameters.Add("ent_id", "" & vclass_login.ent_id)
            cmd.ExecuteNonQuery()

        End If

    End Sub
    ''' <summary>
    ''' Returns the balance of the oldest purchase that has a DEUDA row and a positive balance, or 0
    ''' if there is none. Example: an invoice of 500 with 320 already paid gives 180.
    ''' </summary>
    Private Function BuscoSiguienteDeuda(ByVal unProv As Integer) As Double
        Dim sqlText As String
        Dim unCmd As OdbcCommand
        Dim unDr As OdbcDataReader

        sqlText = "SELECT c.compra_monto_fact - f_pagos_proveedor(c.prov_id,c.compra_id) as Deuda " &
                  " FROM compras c INNER JOIN cuenta_corriente_prov cc ON c.compra_id=cc.compra_id" &
                  " WHERE c.prov_id = '" & unProv & "' " &
                  " and (c.compra_monto_fact - f_pagos_proveedor(c.prov_id,c.compra_id)) >0 and operacion ='DEUDA' order by c.compra_id asc limit 1"

        unCmd = New OdbcCommand(sqlText, class_ConexionODBC.CONN)
        unDr = unCmd.ExecuteReader

        If unDr.Read Then
            BuscoSiguienteDeuda = unDr.GetDouble(0)
        Else
            BuscoSiguienteDeuda = 0
        End If
        unDr.Close()

    End Function
    ''' <summary>
    ''' Returns the compra_id as a Double, with 0 when nothing is owed; PagoCtaCte treats that 0 as
    ''' the no-purchase case.
    ''' </summary>
    Private Function BuscoSiguienteCompraNro_con_deuda(ByVal unProv As Integer) As Double
        Dim sqlText As String
        Dim unCmd As OdbcCommand
        Dim unDr As OdbcDataReader

        sqlText = "SELECT c.compra_id " &
                  " FROM compras c INNER JOIN cuenta_corriente_prov cc ON c.compra_id=cc.compra_id" &
                  " WHERE c.prov_id = '" & unProv & "' " &
                  " and (c.compra_monto_fact - f_pagos_proveedor(c.prov_id,c.compra_id)) >0 and operacion ='DEUDA' order by c.compra_id asc limit 1"

        unCmd = New OdbcCommand(sqlText, class_ConexionODBC.CONN)
        unDr = unCmd.ExecuteReader

        If unDr.Read Then
            BuscoSiguienteCompraNro_con_deuda = unDr.GetDouble(0)
        Else
            BuscoSiguienteCompraNro_con_deuda = 0
        End If
        unDr.Close()

    End Function

    ''' <summary>
    ''' Writes a supplier's opening balance. A positive amount becomes PAGO; zero or a negative
    ''' amount becomes DEUDA stored as its magnitude, so -250 is stored as DEUDA 250.
    ''' </summary>
    Sub INICIALIZO_SALDO(ByVal unMonto As Double, ByVal unProvID As Integer, ByVal unSaldo As Double, ByVal autoriza As String, ByVal unaFecha As Date, ByVal DeleteoAnt As Boolean)
        Dim unDeleteSintxsis As String
        Dim unSintxsis As String
        Dim unaDeuda As Double
        Dim unaCpmra_id As Double
        Dim vOperacion As String

        unaDeuda = BuscoSiguienteDeuda(unProvID)
        unaCpmra_id = BuscoSiguienteCompraNro_con_deuda(unProvID)

        unDeleteSintxsis = 0
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        vOperacion = ""
        unMonto = Math.Round(unMonto, inicioCentral.sys_cant_dec)


        unaDeuda = 0

        If unMonto > 0 Then
            vOperacion = "PAGO"
        Else
            vOperacion = "DEUDA"
            unMonto = unMonto * -1
        End If

        ' Removes every row for the supplier, then writes a zero-amount INICIALIZACION marker on
        ' the same date ahead of the opening row.
        If DeleteoAnt Then
            unDeleteSintxsis = " DELETE FROM cuenta_corriente_prov where prov_id = '" & unProvID & "' "
            cmd.CommandText = unDeleteSintxsis
            cmd.ExecuteNonQuery()
            unSintxsis = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha,caja, autoriza, negocio, ent_id) VALUES ('INICIALIZACION',0,'" & unProvID & "',0,'" & Format(unaFecha, "yyyy-MM-dd HH:mm:ss") & "', '" & "NO" & "', ?, ?, ?) "
            cmd.CommandText = unSintxsis
            cmd.Parameters.Clear()
            cmd.Parameters.Add("autoriza", "" & autoriza)
            cmd.Parameters.Add("negocio", "" & inicioCentral.sys_negocio)
            cmd.Parameters.Add("ent_id", "" & vclass_login.ent_id)
            cmd.ExecuteNonQuery()
        End If

        ' The opening row always has compra_id 0 and caja 'NO', and it uses the caller's date
        ' rather than the current time.
        unSintxsis = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha,caja, autoriza, negocio, ent_id) VALUES ('" & vOperacion & "','" & Convertir(unMonto) & "','" & unProvID & "',0,'" & Format(unaFecha, "yyyy-MM-dd HH:mm:ss") & "','" & "NO" & "', ?, ?, ?) "
        cmd.CommandText = unSintxsis
        ' Clearing matters after the DeleteoAnt branch, which left three parameters on this reused
        ' command; otherwise the three placeholders would receive six values.
        cmd.Parameters.Clear()
        cmd.Parameters.Add("autoriza", "" & autoriza)
        cmd.Parameters.Add("negocio", "" & inicioCentral.sys_negocio)
        cmd.Parameters.Add("ent_id", "" & vclass_login.ent_id)
        cmd.ExecuteNonQuery()

    End Sub
End Module
