' Helpers for stock and document screens that run queries over the shared ODBC connection CONN.
' They fill combo boxes with colors, brands, product types, technicians and attributes, build a
' document's display number, pick a point of sale by document type, and read or change product and
' attribute stock. Most queries are limited to a vps_id, either passed in or taken from
' vclass_login.VPS_ID. The stock writers first read the current level with the transactional
' Stock_Producto, then update productos or productos_att and log the change in productos_hist. For
' attribute rows they also call CalculoStockGeneral, all inside the caller's transaction, and the
' caller decides on commit or rollback from the returned flag.
Imports System.Data.Odbc
Imports System.IO


Partial Module LIBRERIAS

 

    ''' <summary>
    ''' Fills the combo with one string item per color description of the given vps_id, in
    ''' alphabetical order, read through a data reader on CONN.
    ''' </summary>
    Public Sub LlenoCombo_COLORES(ByRef unCombo As ComboBox, ByVal unVPSID As Double)
        Dim consulta As String
        consulta = "SELECT descrip FROM colores  WHERE vps_id = " & unVPSID & " order by descrip  "
        Dim comando0 As New OdbcCommand(consulta, CONN)
        Dim registro0 As OdbcDataReader = comando0.ExecuteReader
        ' The list is cleared first, so repeated calls replace the items instead of adding to
        ' them.
        unCombo.Items.Clear()
        Do While registro0.Read
            unCombo.Items.Add(registro0.GetString(0))
        Loop
        registro0.Close()
    End Sub
    ''' <summary>
    ''' Works like the color fill but for brands, with no ORDER BY and with a leading "Seleccione"
    ''' item at index 0, so the first real brand sits at index 1.
    ''' </summary>
    Public Sub LlenoCombo_MARCAS_selec(ByRef unCombo As ComboBox, ByVal unVPSID As Double)
        Dim consulta As String
        consulta = "SELECT descrip FROM marcas  WHERE vps_id = " & unVPSID & " "
        Dim comando0 As New OdbcCommand(consulta, CONN)
        Dim registro0 As OdbcDataReader = comando0.ExecuteReader
        unCombo.Items.Clear()
        unCombo.Items.Add("Seleccione")
        Do While registro0.Read
            unCombo.Items.Add(registro0.GetString(0))
        Loop
        registro0.Close()
    End Sub

    ''' <summary>
    ''' Builds the display number of the factura row with this fact_id by joining a point-of-sale
    ''' part and a number part with "-". The column used for the number depends on fact_tipo. When
    ''' no row matches or the type is none of those listed, it returns the empty string.
    ''' </summary>
    Function RECUPERO_NUMERACION_TALONARIO(ByVal vFact_ID As Double) As String
        Dim consulta, tipo_fact, talonario As String
        talonario = ""
        consulta = "SELECT fact_tipo, fact_talonario, fiscal_numero, pto_venta FROM factura where fact_id= " & vFact_ID & "  "
        Dim comando1 As New OdbcCommand(consulta, CONN)
        Dim registro1 As OdbcDataReader = comando1.ExecuteReader
        If registro1.Read() Then

            tipo_fact = registro1("fact_tipo").ToString
            ' PEDIDO (X), PRESUPUESTO, ENTREGA and ENTREGA SUCURSAL all pass pto_venta through
            ' RELLENAR_CEROS with width 4 and fact_talonario with width 8.
            If tipo_fact = "PEDIDO (X)" Then
                talonario = RELLENAR_CEROS(registro1("pto_venta").ToString, 4) & "-" & RELLENAR_CEROS(registro1("fact_talonario").ToString, 8)
            ElseIf tipo_fact = "PRESUPUESTO" Then
                talonario = RELLENAR_CEROS(registro1("pto_venta").ToString, 4) & "-" & RELLENAR_CEROS(registro1("fact_talonario").ToString, 8)
            ElseIf tipo_fact = "ENTREGA" Then
                talonario = RELLENAR_CEROS(registro1("pto_venta").ToString, 4) & "-" & RELLENAR_CEROS(registro1("fact_talonario").ToString, 8)
            ElseIf tipo_fact = "ENTREGA SUCURSAL" Then
                talonario = RELLENAR_CEROS(registro1("pto_venta").ToString, 4) & "-" & RELLENAR_CEROS(registro1("fact_talonario").ToString, 8)
            ElseIf tipo_fact = "NOTA DE CREDITO" Then
                ' NOTA DE CREDITO is a separate type from NOTA CREDITO A/B/C: it keeps pto_venta
                ' as stored but still numbers from fact_talonario.
                talonario = registro1("pto_venta").ToString & "-" & RELLENAR_CEROS(registro1("fact_talonario").ToString, 8)
            ElseIf tipo_fact = "FACTURA A" Then
                ' The fiscal types (FACTURA, NOTA DEBITO and NOTA CREDITO with letters A, B or C)
                ' use pto_venta as stored and take the number from fiscal_numero instead of
                ' fact_talonario.
                talonario = registro1("pto_venta").ToString & "-" & RELLENAR_CEROS(registro1("fiscal_numero").ToString, 8)
            ElseIf tipo_fact = "FACTURA B" Then
                talonario = registro1("pto_venta").ToString & "-" & RELLENAR_CEROS(registro1("fiscal_numero").ToString, 8)
            ElseIf tipo_fact = "FACTURA C" Then
                talonario = registro1("pto_venta").ToString & "-" & RELLENAR_CEROS(registro1("fiscal_numero").ToString, 8)
            ElseIf tipo_fact = "NOTA DEBITO A" Then
                talonario = registro1("pto_venta").ToString & "-" & RELLENAR_CEROS(registro1("fiscal_numero").ToString, 8)
            ElseIf tipo_fact = "NOTA DEBITO B" Then
                talonario = registro1("pto_venta").ToString & "-" & RELLENAR_CEROS(registro1("fiscal_numero").ToString, 8)
            ElseIf tipo_fact = "NOTA DEBITO C" Then
                talonario = registro1("pto_venta").ToString & "-" & RELLENAR_CEROS(registro1("fiscal_numero").ToString, 8)
            ElseIf tipo_fact = "NOTA CREDITO A" Then
                talonario = registro1("pto_venta").ToString & "-" & RELLENAR_CEROS(registro1("fiscal_numero").ToString, 8)
            ElseIf tipo_fact = "NOTA CREDITO B" Then
                talonario = registro1("pto_venta").ToString & "-" & RELLENAR_CEROS(registro1("fiscal_numero").ToString, 8)
            ElseIf tipo_fact = "NOTA CREDITO C" Then
                talonario = registro1("pto_venta").ToString & "-" & RELLENAR_CEROS(registro1("fiscal_numero").ToString, 8)
            End If
        End If
        registro1.Close()
        Return talonario
    End Function

    ''' <summary>
    ''' Chooses the point-of-sale string from settings held in inicioCentral, according to the
    ''' document type and to sys_FormaFactura. The checks are separate If blocks rather than ElseIf,
    ''' so a later match would overwrite an earlier one.
    ''' </summary>
    Function RECUPERO_PUNTO_VENTA_SEGUN_TIPO(ByVal unTIPO) As String
        Dim punto_venta As String = ""

        ' A/B/C invoices and credit notes take the web-service point of sale when the billing mode
        ' is FACTURA ELECTRONICA, and the fiscal printer one under IMPRESORA FISCAL.
        If ((unTIPO = "FACTURA A" Or unTIPO = "FACTURA B" Or unTIPO = "FACTURA C" Or unTIPO = "NOTA CREDITO A" Or unTIPO = "NOTA CREDITO B" Or unTIPO = "NOTA CREDITO C") And (inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA")) Then
            punto_venta = inicioCentral.vWSDL_PTO_VTA
        End If

        If ((unTIPO = "FACTURA A" Or unTIPO = "FACTURA B" Or unTIPO = "FACTURA C" Or unTIPO = "NOTA CREDITO A" Or unTIPO = "NOTA CREDITO B" Or unTIPO = "NOTA CREDITO C") And (inicioCentral.sys_FormaFactura = "IMPRESORA FISCAL")) Then
            punto_venta = inicioCentral.vPTO_VENTA_FIS
        End If

        If (unTIPO = "PEDIDO (X)") Or (unTIPO = "PRESUPUESTO") Or (unTIPO = "NOTA CREDITO R") Then
            punto_venta = inicioCentral.vPTO_VENTA_PED
        End If

        ' Any other type, any other billing mode or an empty configured value falls back to
        ' "0001". For example, NOTA DEBITO A matches no block and always yields "0001".
        If punto_venta = "" Then
            punto_venta = "0001"
        End If
        Return punto_venta
    End Function

    ''' <summary>
    ''' Returns the ccid of a PAGO movement in view_ctacte_det_v2 linked to the document, running
    ''' inside the given transaction. Any error jumps to err1 and returns -1. When no row matches,
    ''' ExecuteScalar gives Nothing, which converts to 0 on return, so 0 means no payment was found.
    ''' </summary>
    Function Validacion_Edicion_Remito_por_Cuenta_Corriente(ByVal vFactID As Double, ByVal tran As OdbcTransaction) As Double
        On Error GoTo err1
        Dim comando1 As OdbcCommand
        Dim ccID As Double = -1
        Dim consulta = "SELECT ccid FROM view_ctacte_det_v2 WHERE operacion ='PAGO' AND fact_id = '" & vFactID & "' "

        comando1 = New OdbcCommand(consulta, CONN)
        ' A command on a connection with a pending transaction has to be given that transaction to
        ' execute.
        comando1.Transaction = tran
        Return comando1.ExecuteScalar
err1:
        Return -1
    End Function

    ''' <summary>
    ''' Same payment lookup without a transaction, with the same -1 and 0 results.
    ''' </summary>
    Function Validacion_Edicion_Remito_por_Cuenta_Corriente(ByVal vFactID As Double) As Double
        On Error GoTo err1
        Dim comando1 As OdbcCommand
        Dim ccID As Double = -1
        Dim consulta = "SELECT ccid FROM view_ctacte_det_v2 WHERE operacion ='PAGO' AND fact_id = '" & vFactID & "' "

        comando1 = New OdbcCommand(consulta, CONN)

        Return comando1.ExecuteScalar
err1:
        Return -1
    End Function

    ''' <summary>
    ''' Returns the file size in kilobytes rounded to two decimals, or 0 when the file does not
    ''' exist. For example, 1536 bytes gives 1.5.
    ''' </summary>
    Function getTamFile(ByVal path As String) As Double

        Dim objfile As New System.IO.FileInfo(path)
        If objfile.Exists Then
            Return Math.Round(objfile.Length / 1024, 2) 'kb
        End If
        Return 0

    End Function

    ''' <summary>
    ''' Gets a new counter value by inserting a placeholder row into auto_contador and returning
    ''' what LastInsertID() reports right after that insert. No transaction is attached.
    ''' </summary>
    Function SumoContadorAutomatico() As Double

        Dim Comando As New OdbcCommand
        Comando.Connection = CONN

        Dim consulta = "INSERT INTO auto_contador (valor)   VALUES ('C' )"

        Comando.CommandText = consulta
        Comando.ExecuteNonQuery()
        Return LastInsertID()
    End Function

    ''' <summary>
    ''' Binds the combo to a DataTable of product types for the vps_id, so it shows descrip and
    ''' SelectedValue yields tipo_id. The adapter works from CONN_STRING rather than the shared
    ''' CONN.
    ''' </summary>
    Sub LlenoCombo_TIPO_MERCADERIA(ByRef unCombo As ComboBox, ByVal unVPSID As Double)
        Dim consulta As String
        consulta = "SELECT tipo_id, descrip FROM productos_tipo WHERE vps_id= " & unVPSID & " order by descrip "

        Dim Running_dataAdapter_xx As New Odbc.OdbcDataAdapter(consulta, CONN_STRING)
        Dim Running_datatable_xx As New DataTable
        Running_dataAdapter_xx.Fill(Running_datatable_xx)

        With unCombo
            .DisplayMember = "descrip"
            .ValueMember = "tipo_id"

            .DataSource = Running_datatable_xx
        End With
    End Sub


    ''' <summary>
    ''' Adds a blank first entry so that no technician is preselected, then the tecnico name of each
    ''' row in name order. The column is selected twice, but only index 0 is read.
    ''' </summary>
    Sub LlenoCombo_TECNICOS(ByRef unCombo As ComboBox)
        Dim consulta As String
        consulta = "SELECT tecnico,tecnico" & _
                    " FROM tecnicos order by tecnico "
        Dim comando0 As New OdbcCommand(consulta, CONN)
        Dim registro0 As OdbcDataReader = comando0.ExecuteReader
        unCombo.Items.Clear()
        unCombo.Items.Add("")
        Do While registro0.Read
            unCombo.Items.Add(registro0.GetString(0))
        Loop
        registro0.Close()
    End Sub

    ''' <summary>
    ''' Binds the combo to all attributes ordered by att_id, showing att_desc and using att_id as
    ''' SelectedValue. Unlike the other fills, this query has no vps_id filter.
    ''' </summary>
    Sub LlenoCombo_ATRIBUTOS(ByRef unCombo As ComboBox)
        Dim consulta As String
        consulta = "SELECT att_id,att_desc" & _
                    " FROM atributos order by att_id "

        Dim Running_dataAdapter_xx As New Odbc.OdbcDataAdapter(consulta, CONN_STRING)
        Dim Running_datatable_xx As New DataTable
        Running_dataAdapter_xx.Fill(Running_datatable_xx)

        With unCombo
            .DisplayMember = "att_desc"
            .ValueMember = "att_id"

            .DataSource = Running_datatable_xx
        End With
    End Sub

    ''' <summary>
    ''' Returns, as a string, the vps_id marked defecto = 'SI' for the entity. When there is no such
    ''' row, ExecuteScalar returns Nothing and so does this function.
    ''' </summary>
    Public Function RECUPERO_VPS_ENTIDAD(ByVal unaEntidadID As Double) As String
        Dim comando0 As New OdbcCommand("SELECT vps_id FROM entidades_vps WHERE ent_id = '" & unaEntidadID & "' and defecto = 'SI' ", CONN)
        Dim miVPSENT As String = comando0.ExecuteScalar
        Return miVPSENT
    End Function

    ''' <summary>
    ''' Counts the productos_att rows of a product within the vps, so callers can test for a value
    ''' above 0. A Nothing product id is sent as an empty string through the positional ?
    ''' placeholder.
    ''' </summary>
    Function ProductoID_TieneAtributo(ByVal unProducto As String, ByVal unVPSID As Double) As Integer
        Dim comando1 As OdbcCommand
        Dim consulta As String
        Dim cantidad As Integer = 0

        consulta = "SELECT count(id) FROM productos_att v where prod_id= ? AND vps_id= " & unVPSID & "  "
        comando1 = New OdbcCommand(consulta, CONN)
        comando1.Parameters.Add(New OdbcParameter("@prod_id", If(unProducto, "")))
        cantidad = comando1.ExecuteScalar
        Return cantidad
    End Function

    ''' <summary>
    ''' Returns the att_desc of the attribute with the given tipo_id and orden in the vps, or
    ''' Nothing when no row matches.
    ''' </summary>
    Function RecuperoAtributo(ByVal unTipo As Integer, ByVal unAtrib As String, ByVal unVPS As Double) As String
        Dim comando As OdbcCommand
        Dim consulta As String
        consulta = "select att_desc  from atributos a WHERE tipo_id = '" & unTipo & "' AND orden = ? AND vps_id= " & unVPS & " "
        comando = New OdbcCommand(consulta, CONN)
        comando.Parameters.Add(New OdbcParameter("@orden", If(unAtrib, "")))
        Dim descAtrib As String = comando.ExecuteScalar
        Return descAtrib
    End Function

    ''' <summary>
    ''' Reads the current stock in the logged-in vps. With unAttID = 0 it returns
    ''' productos.prod_stock_act. Otherwise it joins productos_att and returns that attribute row's
    ''' stock, with ifnull turning a null stock into 0. If no row comes back, the result stays 0.
    ''' </summary>
    Function Stock_Producto(ByVal unProd_id As String, ByVal unAttID As Double) As Double
        Dim consulta As String
        Dim comando As OdbcCommand
        Dim registro As OdbcDataReader
        Dim miStockProd As Double = 0
        consulta = ""
        If unAttID = 0 Then
            consulta = "select prod_stock_act from productos p WHERE p.prod_id = ? AND p.vps_id = '" & vclass_login.VPS_ID & "' "
        Else
            consulta = "select  ifnull(stock,0) as prod_stock_act from productos p LEFT JOIN productos_att pa ON p.prod_id=pa.prod_id AND p.vps_id = pa.vps_id where p.prod_id = ? and id= '" & unAttID & "' AND p.vps_id = '" & vclass_login.VPS_ID & "' "
        End If

        comando = New OdbcCommand(consulta, CONN)
        comando.Parameters.Add(New OdbcParameter("@prod_id", If(unProd_id, "")))
        registro = comando.ExecuteReader
        If registro.Read Then
            miStockProd = registro.GetDouble(0)
        End If
        registro.Close()

        Return miStockProd
    End Function

    ''' <summary>
    ''' Transactional overload used by the stock writers below, so the read runs in the same
    ''' transaction as their updates. Otherwise it is identical.
    ''' </summary>
    Function Stock_Producto(ByVal unProd_id As String, ByVal unAttID As Double, ByVal tran As OdbcTransaction) As Double
        Dim consulta As String
        Dim comando As OdbcCommand
        Dim registro As OdbcDataReader
        Dim miStockProd As Double = 0
        consulta = ""
        If unAttID = 0 Then
            consulta = "select prod_stock_act from productos p WHERE p.prod_id = ? AND p.vps_id = '" & vclass_login.VPS_ID & "' "
        Else
            consulta = "select  ifnull(stock,0) as prod_stock_act from productos p LEFT JOIN productos_att pa ON p.prod_id=pa.prod_id AND p.vps_id = pa.vps_id where p.prod_id = ? and id= '" & unAttID & "' AND p.vps_id = '" & vclass_login.VPS_ID & "' "
        End If

        comando = New OdbcCommand(consulta, CONN)
        comando.Parameters.Add(New OdbcParameter("@prod_id", If(unProd_id, "")))
        comando.Transaction = tran
        registro = comando.ExecuteReader
        If registro.Read Then
            miStockProd = registro.GetDouble(0)
        End If
        registro.Close()

        Return miStockProd
    End Function

    ''' <summary>
    ''' Same stock read for an explicitly given vps instead of vclass_login.VPS_ID, inside the given
    ''' transaction.
    ''' </summary>
    Function Stock_Producto_VPS(ByVal unProd_id As String, ByVal unAttID As Double, ByVal tran As OdbcTransaction, ByVal unVPS As Double) As Double
        Dim consulta As String
        Dim comando As OdbcCommand
        Dim registro As OdbcDataReader
        Dim miStockProd As Double = 0
        consulta = ""
        If unAttID = 0 Then
            consulta = "select prod_stock_act from productos p WHERE p.prod_id = ? AND p.vps_id = '" & unVPS & "' "
        Else
            consulta = "select  ifnull(stock,0) as prod_stock_act from productos p LEFT JOIN productos_att pa ON p.prod_id=pa.prod_id AND p.vps_id = pa.vps_id where p.prod_id = ? and id= '" & unAttID & "' AND p.vps_id = '" & unVPS & "' "
        End If

        comando = New OdbcCommand(consulta, CONN)
        comando.Parameters.Add(New OdbcParameter("@prod_id", If(unProd_id, "")))
        comando.Transaction = tran
        registro = comando.ExecuteReader
        If registro.Read Then
            miStockProd = registro.GetDouble(0)
        End If
        registro.Close()

        Return miStockProd
    End Function

    ''' <summary>
    ''' Calls the routine f_recuento_stock for the product and vps inside the transaction, and
    ''' ignores its result. The stock writers call it after changing an attribute row.
    ''' </summary>
    Sub CalculoStockGeneral(ByVal unProdID As String, ByVal unVPSid As Integer, ByVal trans As OdbcTransaction)
        Dim consulta As String
        consulta = "CALL f_recuento_stock(?, " & unVPSid & ") "
        Dim comando1 As New OdbcCommand(consulta, CONN)
        comando1.Parameters.Add(New OdbcParameter("@prod_id", If(unProdID, "")))
        comando1.Transaction = trans
        comando1.ExecuteScalar()
    End Sub

    ''' <summary>
    ''' Adds vStockAlt (negative to subtract) to the stock of the attribute row, or to the product's
    ''' stock when vProdAttID is 0, then writes a productos_hist row with the old and new values. It
    ''' returns True on failure, after showing the error in a message box, and False on success. It
    ''' does not roll back, so the caller must act on the flag.
    ''' </summary>
    Function ALTERO_STOCK_PRODUCTO_O_Atributo(ByVal vProdAttID As Double, ByVal vProdID As String, ByVal vStockAlt As Double, ByVal vLogHist As String, ByVal fact_id As Double, ByVal tran As OdbcTransaction) As Boolean

        Dim consulta As String = ""
        Dim comando0 As OdbcCommand
        Dim miStockAct As Double = 0
        Dim miStockNuevo As Double = 0
        Dim error_S As Boolean = False
        comando0 = New OdbcCommand
        comando0.Connection = CONN
        comando0.Transaction = tran
        Try
            ' The stock is read before the update so the history row can record the previous
            ' level. For example, stock 10 with vStockAlt -3 logs 10 and 7.
            miStockAct = Stock_Producto(vProdID, vProdAttID, tran)

            miStockNuevo = vStockAlt + miStockAct

            ' The update adds the change in SQL rather than writing miStockNuevo, so the stored
            ' value is computed from the row itself. The attribute update filters only by id.
            If vProdAttID <> 0 Then
                'Hay Atributo
                consulta = "UPDATE productos_att SET  stock=stock+'" & Convertir(vStockAlt) & "'   WHERE  id = '" & vProdAttID & "' "
            Else
                'No hay Atributo
                consulta = "UPDATE productos     SET  prod_stock_act=prod_stock_act+'" & Convertir(vStockAlt) & "'   WHERE  prod_id = ? AND vps_id = '" & vclass_login.VPS_ID & "' "
                comando0.Parameters.Add(New OdbcParameter("@prod_id", If(vProdID, "")))
            End If

            comando0.CommandText = consulta
            comando0.ExecuteNonQuery()

            ' The command is reused, so the prod_id parameter from the product update must be
            ' cleared. The insert then binds its four ? placeholders by position, in the order
            ' prod_id, forma_act, usuario, host.
            comando0.Parameters.Clear()
            comando0.CommandText = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id, prod_att_id, fact_id)  VALUES (?, ?, '" & Convertir(miStockAct) & "', '" & Convertir(miStockNuevo) & "', ?, ? , " & vclass_login.VPS_ID & ", '" & vProdAttID & "', '" & fact_id & "' ) "
            comando0.Parameters.Add(New OdbcParameter("@prod_id", If(vProdID, "")))
            comando0.Parameters.Add(New OdbcParameter("@forma_act", If(vLogHist, "")))
            comando0.Parameters.Add(New OdbcParameter("@usuario", If(vclass_login.NombreUsuario, "")))
            comando0.Parameters.Add(New OdbcParameter("@host", If(vclass_login.HostUsuario, "")))
            comando0.ExecuteNonQuery()

            ' After an attribute change, the general product stock is recounted in the same
            ' transaction.
            If vProdAttID <> 0 Then
                CalculoStockGeneral(vProdID, vclass_login.VPS_ID, tran)
            End If
        Catch ex As Exception
            error_S = True
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

        Return error_S
    End Function

    ''' <summary>
    ''' Sets the stock to vStockAlt outright instead of adding to it. It uses the same
    ''' product-or-attribute choice, return flag and message box as
    ''' ALTERO_STOCK_PRODUCTO_O_Atributo.
    ''' </summary>
    Function REEMPLAZO_STOCK_PRODUCTO_O_Atributo(ByVal vProdAttID As Double, ByVal vProdID As String, ByVal vStockAlt As Double, ByVal vLogHist As String, ByVal fact_id As Double, ByVal tran As OdbcTransaction) As Boolean
        Dim consulta As String = ""
        Dim comando0 As OdbcCommand
        Dim miStockAct As Double = 0
        Dim miStockNuevo As Double = 0
        Dim error_S As Boolean = False
        comando0 = New OdbcCommand
        comando0.Connection = CONN
        comando0.Transaction = tran
        Try
            miStockAct = Stock_Producto(vProdID, vProdAttID, tran)
            miStockNuevo = vStockAlt
            If vProdAttID <> 0 Then
                'Hay Atributo
                consulta = "UPDATE productos_att SET  stock='" & Convertir(vStockAlt) & "'   WHERE  id = '" & vProdAttID & "' "
            Else
                'No hay Atributo
                consulta = "UPDATE productos     SET  prod_stock_act='" & Convertir(vStockAlt) & "'   WHERE  prod_id = ? AND vps_id = '" & vclass_login.VPS_ID & "' "
                comando0.Parameters.Add(New OdbcParameter("@prod_id", If(vProdID, "")))
            End If

            comando0.CommandText = consulta
            comando0.ExecuteNonQuery()
            ' History is written only when the value actually changes. For example, setting 5 over
            ' 5 updates the row but logs nothing, while setting 5 over 8 logs 8 and 5.
            If miStockAct <> miStockNuevo Then
                comando0.Parameters.Clear()
                comando0.CommandText = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id, prod_att_id, fact_id)  VALUES (?, ?, '" & Convertir(miStockAct) & "', '" & Convertir(miStockNuevo) & "', ?, ? , " & vclass_login.VPS_ID & ", '" & vProdAttID & "', '" & fact_id & "' ) "
                comando0.Parameters.Add(New OdbcParameter("@prod_id", If(vProdID, "")))
                comando0.Parameters.Add(New OdbcParameter("@forma_act", If(vLogHist, "")))
                comando0.Parameters.Add(New OdbcParameter("@usuario", If(vclass_login.NombreUsuario, "")))
                comando0.Parameters.Add(New OdbcParameter("@host", If(vclass_login.HostUsuario, "")))
                comando0.ExecuteNonQuery()
            End If
            ' The recount for attribute rows runs even when the stock did not change.
            If vProdAttID <> 0 Then
                CalculoStockGeneral(vProdID, vclass_login.VPS_ID, tran)
            End If
        Catch ex As Exception
            error_S = True
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

        Return error_S
    End Function

    ''' <summary>
    ''' Returns the price column named by unCampo for the product in the logged-in vps, inside the
    ''' transaction. The column name is joined into the SQL text, so it must be an existing
    ''' productos column. When no row matches, the Nothing result converts to 0.
    ''' </summary>
    Function RECUPERO_LISTA_PRECIO_PRODUCTO(ByVal unCampo As String, ByVal unProdID As String, ByVal tran As OdbcTransaction) As Double
        Dim miPrecio As Double = 0
        Dim comando As OdbcCommand
        comando = New OdbcCommand("SELECT " & unCampo & " FROM productos WHERE prod_id= ? AND vps_id = '" & vclass_login.VPS_ID & "' ", CONN)
        comando.Parameters.Add(New OdbcParameter("@prod_id", If(unProdID, "")))
        comando.Transaction = tran
        miPrecio = comando.ExecuteScalar()
        Return miPrecio
    End Function

End Module
