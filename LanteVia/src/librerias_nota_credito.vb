' Records fiscal documents for a sale through the shared ODBC connection. Guardo_Nota_de_Credito
' copies an invoice row and the grid's lines into the credit-note tables. Guardo_Datos_de_Factura
' and Guardo_Datos_de_Factura_ND write fiscal data back onto the invoice row, and three lookups
' read a credit note's type, CAE and CAE expiry by fact_id. Each write routine opens a transaction
' on class_ConexionODBC.CONN, binds values by position, commits, and only then logs; a failure
' shows a message box and attempts a rollback rather than throwing. recuperoUltimoTA_AFIP loads
' the newest afip_ta row for the logged-in entity into shared fields on inicioCentral.
Imports Odbc = System.Data.Odbc

Module LIBRERIAS_NOTA_CREDITO
  ''' <summary>
  ''' Copies the invoice into the credit-note tables under the same fact_id, adds a current-account
  ''' movement for account sales, and commits. It returns stock afterwards, outside the transaction,
  ''' then logs. Errors are shown in a message box and not rethrown; it returns True once the
  ''' credit note is committed.
  ''' </summary>
  Function Guardo_Nota_de_Credito(ByVal vFactID As Double, ByVal vTotalNC As Double, ByVal vTotalIvaNC As Double, ByVal vNumeroFiscal As Double, ByVal vNCTipo As String, ByVal unaGrilla As DataGridView, ByVal vCAE As String, ByVal vCaeVenc As String, ByVal vCodigoAfip As String, ByVal unaVenta As VENTAS_Class, ByVal unPuntoVenta As String, ByVal vRemitoVinculante As Double, ByVal vFecha As Date) As Boolean

    ' One command object is reused for every statement, so its text and parameters are replaced
    ' before each execution.
    Dim cm As New Odbc.OdbcCommand
    Dim sql As String = ""
    Dim sql_det As String = ""
    Dim prove_id As Double
    Dim ccid As Double = 0
    Dim tran As Odbc.OdbcTransaction

    ' The transaction begins outside the Try, so a failure to start it reaches the caller instead
    ' of the message box.
    tran = class_ConexionODBC.CONN.BeginTransaction

    Try

      cm.Connection = class_ConexionODBC.CONN
      cm.Transaction = tran

      ' INSERT ... SELECT copies most columns from the factura row and substitutes placeholders
      ' for the date, type, billing date, fiscal totals, number, CAE, expiry, point of sale, AFIP
      ' code and linked remito. fact_id is kept, so the credit note shares the invoice's key. If
      ' no factura row matches, nothing is inserted and no error is raised.
      sql = "INSERT INTO factura_notas_credito (fact_id, fact_fecha,fact_total,fact_subtotal,fact_items,fact_desc,fact_costo,fact_iva," _
      & "fact_recargo, fact_ctacte,fact_fpago,fact_fpago_det,fact_cuotas,fact_envio,fact_estado,fact_responsable,fact_fechamodifi,fact_host, fact_tipo, " _
      & "fact_vendedor,fact_talonario, fact_obs, fact_fecha_facturacion, fiscal_total, fiscal_iva, fiscal_numero, nota_credito_nro, " _
      & "nota_credito_fecha, comision_vendedor, devol_stock, fecha_caduca, fact_editada, negocio, " _
      & " postnet, tarjeta,combinado_efe,combinado_tar, cae, cae_venc, pto_venta, iva21, iva10, iva0, iva27, codigo_afip, remito_vinculante, ent_id) " _
      & " select fact_id, ?,fact_total,fact_subtotal,fact_items,fact_desc,fact_costo,fact_iva," _
      & "fact_recargo, fact_ctacte,fact_fpago,fact_fpago_det,fact_cuotas,fact_envio,fact_estado,fact_responsable,fact_fechamodifi,fact_host, ?, " _
      & "fact_vendedor,fact_talonario, fact_obs, ?, ?, ?, ?, " _
      & "nota_credito_nro, nota_credito_fecha, comision_vendedor, devol_stock, fecha_caduca, fact_editada, negocio, " _
      & " postnet, tarjeta,combinado_efe,combinado_tar, ?, ?,?,iva21, iva10, iva0, iva27,?, ?,ent_id from factura WHERE fact_id= ? "

      cm.CommandText = sql
      cm.Parameters.Clear()
      ' ODBC binds markers by position, so these Add calls must follow the order of the ? markers;
      ' the "?" names are ignored. vFecha fills both fact_fecha and fact_fecha_facturacion.
      cm.Parameters.Add("?", Format(vFecha, "yyyy-MM-dd HH:mm:ss"))
      cm.Parameters.Add("?", vNCTipo)
      cm.Parameters.Add("?", Format(vFecha, "yyyy-MM-dd HH:mm:ss"))
      ' Fiscal totals are stored negated: a vTotalNC of 1500 is written as fiscal_total -1500.
      cm.Parameters.Add("?", Convertir(CStr(vTotalNC * -1)))
      cm.Parameters.Add("?", Convertir(CStr(vTotalIvaNC * -1)))
      cm.Parameters.Add("?", CStr(vNumeroFiscal))
      cm.Parameters.Add("?", vCAE)
      cm.Parameters.Add("?", vCaeVenc)
      cm.Parameters.Add("?", unPuntoVenta)
      cm.Parameters.Add("?", vCodigoAfip)
      cm.Parameters.Add("?", CStr(vRemitoVinculante))
      cm.Parameters.Add("?", CStr(vFactID))
      cm.ExecuteNonQuery()

      'CARGO EL DETALLE DE LA FACTURA
      For fila As Integer = 0 To unaGrilla.Rows.Count - 1
        'Averigua el Proveedor del Producto
        prove_id = LIBRERIAS.Recupero_PROVEEDOR_ID_PRODUCTO(unaGrilla.Item(0, fila).Value, tran)

        ' Detail rows reuse vFactID as their key, which ties them to the credit-note header copied
        ' above.
        sql_det = "INSERT INTO factura_notas_credito_det (fact_id, prod_id, prod_desc,prod_cant,prod_preciou,prod_preciou_sin_iva,prod_iva_xcant," _
        & "prod_prov_id, prod_precos, cant_ponderada_unit)  " _
        & " VALUES( ?   ,?,?, ?, ?, ? ,?, ?,?,?) "

        cm.CommandText = sql_det
        cm.Parameters.Clear()
        cm.Parameters.Add("?", CStr(vFactID))
        ' The grid columns map by index: 0 product, 1 description, 2 quantity, 3 unit price, 6
        ' price without VAT, 5 VAT times quantity, 7 cost, 10 weighted quantity. Columns 5 and 6
        ' are bound in reverse order, so any change to the grid layout must be mirrored here.
        cm.Parameters.Add("?", unaGrilla.Item(0, fila).Value)
        cm.Parameters.Add("?", unaGrilla.Item(1, fila).Value)
        cm.Parameters.Add("?", Convertir(unaGrilla.Item(2, fila).Value))
        cm.Parameters.Add("?", Convertir(unaGrilla.Item(3, fila).Value))
        cm.Parameters.Add("?", Convertir(unaGrilla.Item(6, fila).Value))
        cm.Parameters.Add("?", Convertir(unaGrilla.Item(5, fila).Value))
        cm.Parameters.Add("?", CStr(prove_id))
        cm.Parameters.Add("?", Convertir(unaGrilla.Item(7, fila).Value))
        cm.Parameters.Add("?", Convertir(unaGrilla.Item(10, fila).Value))
        cm.ExecuteNonQuery()

      Next

      'GUARDO LA CTA CTE
      If unaVenta.forma_de_pago = "CUENTA CORRIENTE" Then
        ' A current-account movement is written only when the sale's payment method equals "CUENTA
        ' CORRIENTE"; other sales commit with only the header and detail rows.
        Dim concepto As String = "PAGO " & vNCTipo
        Dim concepto_det As String = "PAGO " & vNCTipo & " " & NUMERO_RECIBO_RELLENO("0001-", vNumeroFiscal)

        ' When sys_decim_fisc is 1, the amount is divided by 100 before the account rows are
        ' written; for example, 150000 becomes 1500. The credit-note header already holds the
        ' undivided negated value, and the divided value also appears in the log message.
        If inicioCentral.sys_decim_fisc = 1 Then
          vTotalNC = vTotalNC / 100
        End If

        ' The movement stores the positive amount. Cash, card and retention are fixed at zero,
        ' caja is 'NO', and autoriza receives the current user's data.
        sql = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha, negocio, efectivo, tarjeta, tarjeta_des, posnet, retencion, obs, caja,autoriza, ent_id) " _
         & " VALUES (?,?,?,?,?,?, 0, 0, '', '', 0, ?, 'NO', ? , ?) "

        cm.CommandText = sql
        cm.Parameters.Clear()
        cm.Parameters.Add("?", concepto)
        cm.Parameters.Add("?", Convertir(CStr(vTotalNC)))
        cm.Parameters.Add("?", unaVenta.cliente_id_venta)
        cm.Parameters.Add("?", CStr(vFactID))
        cm.Parameters.Add("?", Format(Now, "yyyy-MM-dd HH:mm:ss"))
        cm.Parameters.Add("?", inicioCentral.sys_negocio)
        cm.Parameters.Add("?", concepto_det)
        cm.Parameters.Add("?", vclass_login.DatosUsuario)
        cm.Parameters.Add("?", vclass_login.ent_id)
        cm.ExecuteNonQuery()

        ' The id is read immediately after the movement insert and on the same transaction, so
        ' both child rows below link to that movement.
        ccid = LastInsertID(tran)

        'FORMA DE PAGO
        sql = " INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago,detalle,transaccion,importe) " _
        & " VALUES ( ? , '',?, '',?  ) "

        cm.CommandText = sql
        cm.Parameters.Clear()
        cm.Parameters.Add("?", CStr(ccid))
        cm.Parameters.Add("?", concepto)
        cm.Parameters.Add("?", Convertir(CStr(vTotalNC)))
        cm.ExecuteNonQuery()

        'GUARDO EL REMITO
        sql = " INSERT INTO cuenta_corriente_clie_rem (ccid, fact_id,importe_rem) " _
        & " VALUES ( ? , ?,?  ) "

        cm.CommandText = sql
        cm.Parameters.Clear()
        cm.Parameters.Add("?", CStr(ccid))
        cm.Parameters.Add("?", CStr(vFactID))
        cm.Parameters.Add("?", Convertir(CStr(vTotalNC)))
        cm.ExecuteNonQuery()

      End If

      ' The commit covers the header, the detail and any account rows; stock return and logging
      ' run after it.
      tran.Commit()
      ' The result is set before stock return. If Devolucion_Stock or the log call throws, the
      ' catch shows the error and tries to roll back an already committed transaction (failing
      ' silently), the log is skipped, and True is still returned.
      Guardo_Nota_de_Credito = True

      ' Stock is returned only when the configured return mode is "Nota de Credito". A fresh
      ' VENTAS_Class is loaded by vFactID for this step.
      If inicioCentral.ven_est_dev = "Nota de Credito" Then
        Dim unaVenta2 As New VENTAS_Class(0)
        unaVenta2.buscarUnaVenta(vFactID)
        unaVenta2.Devolucion_Stock(vNCTipo)
      End If

      Dim MsgLog = "Generacion de " & vNCTipo & " | Nro Factura: " & vNumeroFiscal.ToString & " | Fecha: " & Format(vFecha, "dd/MM/yyyy").ToString & " | Importe $ " & vTotalNC.ToString & "  | IVA " & vTotalIvaNC.ToString
      ' sql holds the last statement run: the header insert, or the remito insert for account
      ' sales.
      class_ConexionODBC.CargoEventoLogQuery("Generacion de " & vNCTipo, MsgLog, sql)

    Catch ex As Exception
      ' If the failure happens before the commit, nothing is committed and the function returns
      ' its default of False.
      MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
      Try
        tran.Rollback()
      Catch
      End Try
    End Try

  End Function

  ''' <summary>
  ''' Returns fact_tipo from the first credit-note row for the sale, or an empty string when none
  ''' exists. The Double id is concatenated into a quoted string literal for the comparison.
  ''' </summary>
  Public Function Tiene_Nota_Credito(ByVal vVenta_ID As Double) As String

    Dim sql As String = "SELECT fact_tipo FROM factura_notas_credito WHERE fact_id ='" & vVenta_ID & "' "

    Dim comand As Odbc.OdbcCommand = New Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
    Dim oData_Reader As Odbc.OdbcDataReader = comand.ExecuteReader()

    If oData_Reader.Read Then

      Dim NCTipo As String = oData_Reader.GetString(0)
      oData_Reader.Close()

      Return NCTipo

    Else

      oData_Reader.Close()
      Return ""

    End If

  End Function

  ''' <summary>
  ''' Same lookup pattern, returning the credit note's cae, or an empty string when no row exists.
  ''' </summary>
  Public Function Tiene_CAE_Nota_Credito(ByVal vVenta_ID As Double) As String

    Dim sql As String = "SELECT cae FROM factura_notas_credito WHERE fact_id ='" & vVenta_ID & "' "

    Dim comand As Odbc.OdbcCommand = New Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
    Dim oData_Reader As Odbc.OdbcDataReader = comand.ExecuteReader()

    If oData_Reader.Read Then

      Dim NCTipo As String = oData_Reader.GetString(0)
      oData_Reader.Close()

      Return NCTipo

    Else

      oData_Reader.Close()
      Return ""

    End If

  End Function

  ''' <summary>
  ''' Same lookup pattern, returning cae_venc, or an empty string when no row exists.
  ''' </summary>
  Public Function Tiene_CAEVTO_Nota_Credito(ByVal vVenta_ID As Double) As String

    Dim sql As String = "SELECT cae_venc FROM factura_notas_credito WHERE fact_id ='" & vVenta_ID & "' "

    Dim comand As Odbc.OdbcCommand = New Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
    Dim oData_Reader As Odbc.OdbcDataReader = comand.ExecuteReader()

    If oData_Reader.Read Then

      Dim NCTipo As String = oData_Reader.GetString(0)
      oData_Reader.Close()

      Return NCTipo

    Else

      oData_Reader.Close()
      Return ""

    End If

  End Function

  ''' <summary>
  ''' Updates the invoice row in place with fiscal data. Unlike the credit-note copy, the totals are
  ''' stored as given, without negation, and vNCTipo becomes fact_tipo.
  ''' </summary>
  Public Sub Guardo_Datos_de_Factura(ByVal vFactID As Double, ByVal vTotalNC As Double, ByVal vTotalIvaNC As Double, ByVal vNumeroFiscal As Double, ByVal vNCTipo As String, ByVal vCAE As String, ByVal vCaeVenc As String, ByVal vCodigoAfip As String, ByVal unPuntoVenta As String, ByVal vFecha As Date)
    Dim cm As New Odbc.OdbcCommand
    Dim sql As String = ""

    Dim tran As Odbc.OdbcTransaction
    tran = class_ConexionODBC.CONN.BeginTransaction

    Try
      cm.Connection = class_ConexionODBC.CONN
      cm.Transaction = tran

      ' Positional binding again: the order of the Add calls below must match this SET list,
      ' followed by fact_id.
      sql = "UPDATE factura SET fact_tipo=?, fact_fecha_facturacion=?, fiscal_total=?,fiscal_iva=?,fiscal_numero=?, cae=?" _
      & ", cae_venc=?, pto_venta=?, codigo_afip= ? WHERE fact_id= ? "
      cm.CommandText = sql
      cm.Parameters.Clear()
      cm.Parameters.Add("?", vNCTipo)
      cm.Parameters.Add("?", Format(vFecha, "yyyy-MM-dd HH:mm:ss"))
      cm.Parameters.Add("?", Convertir(CStr(vTotalNC)))
      cm.Parameters.Add("?", Convertir(CStr(vTotalIvaNC)))
      cm.Parameters.Add("?", CStr(vNumeroFiscal))
      cm.Parameters.Add("?", vCAE)
      cm.Parameters.Add("?", vCaeVenc)
      cm.Parameters.Add("?", unPuntoVenta)
      cm.Parameters.Add("?", vCodigoAfip)
      cm.Parameters.Add("?", CStr(vFactID))
      cm.ExecuteNonQuery()

      Dim MsgLog = "Generacion de " & vNCTipo & " | Nro Factura: " & vNumeroFiscal.ToString & " | Fecha: " & Format(vFecha, "dd/MM/yyyy").ToString & " | Importe $ " & vTotalNC.ToString & "  | IVA " & vTotalIvaNC.ToString & " | CAE: " & vCAE & " Vto " & vCaeVenc & " | PtoVta " & unPuntoVenta

      ' Both logs run after the commit. If either throws, the rollback in the catch fails silently
      ' and the update stays saved.
      tran.Commit()
      class_ConexionODBC.CargoLogFacturaHIST(vFactID, MsgLog)
      class_ConexionODBC.CargoEventoLogQuery("Generacion de " & vNCTipo, MsgLog, sql)

    Catch ex As Exception
      MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
      Try
        tran.Rollback()
      Catch
      End Try
    End Try

  End Sub

  Public Sub recuperoUltimoTA_AFIP()
    ' Every runtime error in this routine is skipped and execution continues at the next
    ' statement.
    On Error Resume Next
    ' Ordering by id descending with limit 1 selects the most recently stored row for the current
    ' entity.
    Dim sql As String = "SELECT * FROM afip_ta WHERE ent_id = '" & vclass_login.ent_id & "' order by id desc limit 1 "

    Dim comand As Odbc.OdbcCommand = New Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
    ' The shared fields are cleared first, so they stay empty when no row matches.
    inicioCentral.vTA = ""
    inicioCentral.vToken = ""
    inicioCentral.vSign = ""

    Dim oData_Reader As Odbc.OdbcDataReader = comand.ExecuteReader()

    If oData_Reader.Read Then
      inicioCentral.vTA = Convert.ToString(oData_Reader("ta"))
      inicioCentral.vToken = Convert.ToString(oData_Reader("token"))
      inicioCentral.vSign = Convert.ToString(oData_Reader("sign"))
    End If

    oData_Reader.Close()
  End Sub

  ''' <summary>
  ''' Same flow as Guardo_Datos_de_Factura, but it also writes vFacturaVinculante into
  ''' nota_credito_nro, which adds one extra positional parameter before fact_id.
  ''' </summary>
  Sub Guardo_Datos_de_Factura_ND(ByVal vFactID As Double, ByVal vTotalNC As Double, ByVal vTotalIvaNC As Double, ByVal vNumeroFiscal As Double, ByVal vNCTipo As String, ByVal vCAE As String, ByVal vCaeVenc As String, ByVal vCodigoAfip As String, ByVal unPuntoVenta As String, ByVal vFecha As Date, ByVal vFacturaVinculante As String)
    Dim cm As New Odbc.OdbcCommand
    Dim sql As String = ""

    Dim tran As Odbc.OdbcTransaction
    tran = class_ConexionODBC.CONN.BeginTransaction

    Try
      cm.Connection = class_ConexionODBC.CONN
      cm.Transaction = tran

      sql = "UPDATE factura SET fact_tipo=?, fact_fecha_facturacion=?, fiscal_total=?,fiscal_iva=?,fiscal_numero=?, cae=?" _
      & ", cae_venc=?, pto_venta=?, codigo_afip= ?, nota_credito_nro = ?  WHERE fact_id= ? "
      cm.CommandText = sql
      cm.Parameters.Clear()
      cm.Parameters.Add("?", vNCTipo)
      cm.Parameters.Add("?", Format(vFecha, "yyyy-MM-dd HH:mm:ss"))
      cm.Parameters.Add("?", Convertir(CStr(vTotalNC)))
      cm.Parameters.Add("?", Convertir(CStr(vTotalIvaNC)))
      cm.Parameters.Add("?", CStr(vNumeroFiscal))
      cm.Parameters.Add("?", vCAE)
      cm.Parameters.Add("?", vCaeVenc)
      cm.Parameters.Add("?", unPuntoVenta)
      cm.Parameters.Add("?", vCodigoAfip)
      cm.Parameters.Add("?", vFacturaVinculante)
      cm.Parameters.Add("?", CStr(vFactID))
      cm.ExecuteNonQuery()

      Dim MsgLog = "Generacion de " & vNCTipo & " | Nro Factura: " & vNumeroFiscal.ToString & " | Fecha: " & Format(vFecha, "dd/MM/yyyy").ToString & " | Importe $ " & vTotalNC.ToString & "  | IVA " & vTotalIvaNC.ToString & " | CAE: " & vCAE & " Vto " & vCaeVenc & " | PtoVta " & unPuntoVenta

      ' Both logs run after the commit, so a logging failure leaves the update saved and the
      ' rollback attempt fails silently.
      tran.Commit()
      class_ConexionODBC.CargoLogFacturaHIST(vFactID, MsgLog)
      class_ConexionODBC.CargoEventoLogQuery("Generacion de " & vNCTipo, MsgLog, sql)

    Catch ex As Exception
      MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
      Try
        tran.Rollback()
      Catch
      End Try
    End Try

  End Sub

End Module
