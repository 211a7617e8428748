' Helpers on the shared ODBC connection CONN that look up ids, prices and tax values, keep
' per-entity counters in the talonario table, and walk the factura table to find the last,
' previous or next number of a document kind. Others fill combo boxes with fixed or table-driven
' choices and insert rows into temporary product tables and master tables. Most queries are
' limited to the logged-in context through vclass_login.ent_id or vclass_login.VPS_ID.
' NumeracionTalonario and NumeracionTalonario2 read a counter and then call
' SiguienteNumeracionTalonario to advance it, so the number handed back is the value before the
' increment. Lookups that find no row return the type's default of 0 or False.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Windows.Forms

Partial Module LIBRERIAS

#Region "Recupero ID Vendedor"
    ''' <summary>
    ''' Finds the vendor id by exact match on the full name. If no row matches, unID keeps its
    ''' Integer default and 0 is returned. The column is read as text and converted with CInt, so a
    ''' stored "12" becomes 12.
    ''' </summary>
    Public Function Recupero_VENDEDOR_ID(ByVal unaDescrip As String) As Integer
        Dim parametro As String = "SELECT id from vendedores WHERE nomyape = ? "
        Dim REC_PARAMETRO As New OdbcCommand(parametro, CONN)
        REC_PARAMETRO.Parameters.Add(New OdbcParameter("?", unaDescrip))
        Dim READER_PARAMETRO As OdbcDataReader
        READER_PARAMETRO = REC_PARAMETRO.ExecuteReader()

        Dim unID As Integer

        ' Only the first row is read, so duplicate names resolve to whichever row the database
        ' returns first.
        If READER_PARAMETRO.Read Then
            unID = CInt(READER_PARAMETRO.GetString(0))
        End If

        READER_PARAMETRO.Close()

        Return unID
    End Function
#End Region

#Region "Existe_Factura_Campo"
    ''' <summary>
    ''' Returns True when at least one conf_facturas row pairs the given campo with the given
    ''' factura. Only existence matters, and the selected column is never read.
    ''' </summary>
    Function Existe_Campo_Factura(ByVal unCampo As String, _
                                     ByVal unaFactura As String) As Boolean
        Dim REC_EMPRESAS As OdbcCommand
        Dim READER_EMPRESAS As OdbcDataReader
        Dim strCOMANDO_C As String

        strCOMANDO_C = "SELECT factura from conf_facturas WHERE campo = ? and factura = ?"

        REC_EMPRESAS = New OdbcCommand(strCOMANDO_C, CONN)
        REC_EMPRESAS.Parameters.Add(New OdbcParameter("?", unCampo))
        REC_EMPRESAS.Parameters.Add(New OdbcParameter("?", unaFactura))
        READER_EMPRESAS = REC_EMPRESAS.ExecuteReader()
        If READER_EMPRESAS.Read Then
            Existe_Campo_Factura = True
        Else
            Existe_Campo_Factura = False
        End If
        READER_EMPRESAS.Close()
    End Function
#End Region

#Region "Recupero Numero"

    ''' <summary>
    ''' Returns the current counter of a talonario for the logged-in entity and advances it by one
    ''' inside the caller's transaction. For example, tal_numero 57 returns 57 and leaves the row at
    ''' 58. With no matching row it returns 1, and the UPDATE then matches nothing, so every later
    ''' call also returns 1.
    ''' </summary>
    Function NumeracionTalonario(ByVal unTalonario As String, ByVal tran As OdbcTransaction) As Double
        '2) RECUPERO LA NUMERACION DEL COMPROBANTE AFECTADO
        If unTalonario = "FACTURA A" Or unTalonario = "FACTURA B" Or unTalonario = "FACTURA C" Then
            unTalonario = "FACTURAS"
        End If

        Dim comando_tal As String

        comando_tal = "SELECT tal_numero FROM talonario where tal_id= ? AND ent_id = " & vclass_login.ent_id & "  "
        Dim rec_tal As New OdbcCommand(comando_tal, CONN)
        ' ADO.NET requires a command on a connection with a pending transaction to be enlisted in
        ' it, or execution fails.
        rec_tal.Transaction = tran
        rec_tal.Parameters.Add(New OdbcParameter("?", unTalonario))

        Dim reader_tal As OdbcDataReader
        reader_tal = rec_tal.ExecuteReader()
        Dim unNumero As Double
        If reader_tal.Read Then
            unNumero = CDbl(reader_tal.GetDouble(0))
        Else
            unNumero = 1
        End If
        reader_tal.Close()
        ' The increment runs only after the reader is closed, because the UPDATE uses the same
        ' connection. It runs even when no row was found.
        SiguienteNumeracionTalonario(unTalonario, tran)
        Return unNumero
    End Function

    ''' <summary>
    ''' Adds 1 to the counter row for tal_id and the logged-in entity, inside the given transaction.
    ''' It does not map invoice names to "FACTURAS", so callers pass the already-mapped name. On
    ''' failure it shows the error text and rethrows, letting the caller roll back.
    ''' </summary>
    Sub SiguienteNumeracionTalonario(ByVal unTalonario As String, ByVal tran As OdbcTransaction)

        Dim CONSU As OdbcCommand
        CONSU = New OdbcCommand
        CONSU.Connection = CONN
        CONSU.Transaction = tran

        Try
            'GENERA NUMERO DE PEDIDO EN TABLA TALONARIO
            CONSU.CommandText = ("UPDATE talonario set tal_numero=tal_numero+1 where tal_id= ?  AND ent_id = " & vclass_login.ent_id & " ")
            CONSU.Parameters.Add(New OdbcParameter("?", unTalonario))
            CONSU.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            ' A bare Throw re-raises the original exception with its stack, so the caller still
            ' sees the failure after the message box.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The same increment run directly on CONN with no transaction. This is the overload used by
    ''' NumeracionTalonario2.
    ''' </summary>
    Sub SiguienteNumeracionTalonario(ByVal unTalonario As String)

        Dim CONSU As OdbcCommand
        CONSU = New OdbcCommand
        CONSU.Connection = CONN

        Try
            'GENERA NUMERO DE PEDIDO EN TABLA TALONARIO
            CONSU.CommandText = ("UPDATE talonario set tal_numero=tal_numero+1 where tal_id= ?  AND ent_id = " & vclass_login.ent_id & " ")
            CONSU.Parameters.Add(New OdbcParameter("?", unTalonario))
            CONSU.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same read-then-advance logic as NumeracionTalonario, but neither statement is enlisted in a
    ''' transaction. The returned value is the counter before the increment, or 1 when the row is
    ''' missing.
    ''' </summary>
    Function NumeracionTalonario2(ByVal unTalonario As String) As Double
        '2) RECUPERO LA NUMERACION DEL COMPROBANTE AFECTADO
        If unTalonario = "FACTURA A" Or unTalonario = "FACTURA B" Or unTalonario = "FACTURA C" Then
            unTalonario = "FACTURAS"
        End If

        Dim comando_tal As String

        comando_tal = "SELECT tal_numero FROM talonario where tal_id= ?   AND ent_id = " & vclass_login.ent_id & "  "
        Dim rec_tal As New OdbcCommand(comando_tal, CONN)
        rec_tal.Parameters.Add(New OdbcParameter("?", unTalonario))

        Dim reader_tal As OdbcDataReader
        reader_tal = rec_tal.ExecuteReader()
        Dim unNumero As Double
        If reader_tal.Read Then
            unNumero = CDbl(reader_tal.GetDouble(0))
        Else
            unNumero = 1
        End If
        reader_tal.Close()
        SiguienteNumeracionTalonario(unTalonario)
        Return unNumero
    End Function
#End Region

#Region "LlenoCombo_Estados_Factura"
    Sub LlenoCombo_Estados_Factura(ByRef unCombo As ComboBox, _
                                    ByVal unEstadoActual As String)
        unCombo.Items.Clear()
        Select Case unEstadoActual
            Case "Inicial"
                unCombo.Items.Add("A Enviar")
                unCombo.Items.Add("Caducado")
                unCombo.Items.Add("Finalizado")
            Case "A Enviar"
                unCombo.Items.Add("Finalizado")
                unCombo.Items.Add("Problemas al Enviar")
                unCombo.Items.Add("Inicial")
            Case "Finalizado"
                unCombo.Items.Add("A Enviar")
                unCombo.Items.Add("Inicial")
            Case "Problemas al Enviar"
                unCombo.Items.Add("No Enviado")
                unCombo.Items.Add("A Enviar")
            Case "No Enviado"
                unCombo.Items.Add("A Enviar")
            Case "Caducado"
                unCombo.Items.Add("Inicial")
            Case Else
                unCombo.Items.Add("Todos")

                unCombo.Items.Add("Inicial")
                unCombo.Items.Add("Finalizado")
                unCombo.Items.Add("A Enviar")
                unCombo.Items.Add("Problemas al Enviar")
                unCombo.Items.Add("No Enviado")
                unCombo.Items.Add("Caducado")
        End Select
        ' Every branch adds at least one item, so the first entry ends up selected.
        Try
            unCombo.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "LlenoCombo_Estados_Devolucion"
    ''' <summary>
    ''' Fixed list of return states, with "Nunca" preselected.
    ''' </summary>
    Sub LlenoCombo_Estados_Devolucion(ByRef unCombo As ComboBox)
        unCombo.Items.Clear()
        unCombo.Items.Add("Nunca")
        unCombo.Items.Add("No Enviado")
        unCombo.Items.Add("Caducado")
        unCombo.Items.Add("Nota de Credito")
        unCombo.SelectedIndex = 0

    End Sub

#End Region

    ''' <summary>
    ''' Maps a kind name to a column and a list of fact_tipo values, then returns the maximum of
    ''' that column over non-deleted rows of the entity. INT, INTE and INTA use fact_id, invoice
    ''' kinds use fiscal_numero, and the rest use fact_talonario. For example, "Factura B" runs
    ''' max(fiscal_numero) with fact_tipo in ('FACTURA B'). The match is case-sensitive, and
    ''' "Factura" is not accepted here.
    ''' </summary>
    Function Recupero_VENTA_ULTIMO_NUMERO(ByVal unTipo As String) As Double

        Dim CAMPO As String = ""

        Select Case unTipo
            Case "INT"
                CAMPO = "fact_id"
                ' unTipo is reused to hold the quoted list that is spliced into the IN clause.
                unTipo = " 'PEDIDO (X)', 'PRESUPUESTO', 'FACTURA A', 'FACTURA B', 'FACTURA C' , 'NOTA DE CREDITO' , 'NOTA DE DEBITO', 'NOTA DEBITO A', 'NOTA DEBITO B' , 'NOTA DEBITO C' "
            Case "INTE"
                CAMPO = "fact_id"
                unTipo = "'ENTREGA', 'ENTREGA SUCURSAL','BAJA POR DEFECTO'"
            Case "INTA"
                CAMPO = "fact_id"
                unTipo = " 'ALQUILER' "
            Case "Remito"
                CAMPO = "fact_talonario"
                unTipo = "'PEDIDO (X)'"
            Case "Presupuesto"
                CAMPO = "fact_talonario"
                unTipo = "'PRESUPUESTO'"

            Case "Factura A"
                CAMPO = "fiscal_numero"
                unTipo = "'FACTURA A'"

            Case "Factura B"
                CAMPO = "fiscal_numero"
                unTipo = "'FACTURA B'"

            Case "Factura C"
                CAMPO = "fiscal_numero"
                unTipo = "'FACTURA C'"
            Case "Entrega"
                CAMPO = "fact_talonario"
                unTipo = "'ENTREGA', 'ENTREGA SUCURSAL','BAJA POR DEFECTO' "
            Case "Alquiler"
                CAMPO = "fact_talonario"
                unTipo = "'ALQUILER'"
        End Select

        Dim comando As String = "SELECT max(" & CAMPO & ") from factura WHERE fact_estado <> 'Eliminado' AND ent_id = " & vclass_login.ent_id & " AND fact_tipo in (" & unTipo & ")  "
        Dim rec_comando As New OdbcCommand(comando, CONN)
        Dim reader_comando As OdbcDataReader
        reader_comando = rec_comando.ExecuteReader()

        ' MAX always yields one row, which is NULL when nothing matches, so the IsDBNull test is
        ' what turns an empty set into 0. The text value is converted to Double on assignment.
        If reader_comando.Read AndAlso Not reader_comando.IsDBNull(0) Then
            Recupero_VENTA_ULTIMO_NUMERO = reader_comando.GetString(0)
        Else
            Recupero_VENTA_ULTIMO_NUMERO = 0
        End If
        reader_comando.Close()
    End Function

#Region "Recupero Numero Anterior y Siguiente"

    ''' <summary>
    ''' Returns the closest number below unNumero for the same kind. If none exists, it returns
    ''' unNumero itself, so the caller stays on the current record. With numbers 10, 12 and 15, an
    ''' input of 15 gives 12 and an input of 10 gives 10. "Factura" is treated as "Factura A".
    ''' </summary>
    Function Recupero_NUMERO_ANTERIOR(ByVal unNumero As Double, ByVal unTipo As String) As Double
        If unTipo = "Factura" Then unTipo = "Factura A"

        Recupero_NUMERO_ANTERIOR = 0
        ' From here on, runtime errors are not raised to the caller.
        On Error Resume Next
        Dim CAMPO As String = ""
        Select Case unTipo
            Case "INT"
                CAMPO = "fact_id"
                unTipo = " 'PEDIDO (X)', 'PRESUPUESTO', 'FACTURA A', 'FACTURA B', 'FACTURA C', 'NOTA DE CREDITO' , 'NOTA DE DEBITO', 'NOTA DEBITO A', 'NOTA DEBITO B' , 'NOTA DEBITO C' "
            Case "INTE"
                CAMPO = "fact_id"
                unTipo = "'ENTREGA', 'ENTREGA SUCURSAL' ,'BAJA POR DEFECTO'"
            Case "INTA"
                CAMPO = "fact_id"
                unTipo = " 'ALQUILER' "

            Case "Remito"
                CAMPO = "fact_talonario"
                unTipo = "'PEDIDO (X)'"
            Case "Presupuesto"
                CAMPO = "fact_talonario"
                unTipo = "'PRESUPUESTO'"

            Case "Factura A"
                CAMPO = "fiscal_numero"
                unTipo = "'FACTURA A'"

            Case "Factura B"
                CAMPO = "fiscal_numero"
                unTipo = "'FACTURA B'"

            Case "Factura C"
                CAMPO = "fiscal_numero"
                unTipo = "'FACTURA C'"
            Case "Entrega"
                CAMPO = "fact_talonario"
                unTipo = "'ENTREGA', 'ENTREGA SUCURSAL' ,'BAJA POR DEFECTO' "
            Case "Alquiler"
                CAMPO = "fact_talonario"
                unTipo = "'ALQUILER'"
        End Select

        ' Sorting descending with LIMIT 1 keeps only the nearest lower value. unNumero is written
        ' into the text as a number.
        Dim comando As String = "SELECT  " & CAMPO & " from factura WHERE fact_estado <> 'Eliminado' AND ent_id = " & vclass_login.ent_id & " and " & CAMPO & " < " & unNumero & "  AND fact_tipo IN (" & unTipo & ") order by " & CAMPO & " DESC limit 1"
        Dim rec_comando As New OdbcCommand(comando, CONN)
        Dim reader_comando As OdbcDataReader
        reader_comando = rec_comando.ExecuteReader()

        If reader_comando.Read Then
            Recupero_NUMERO_ANTERIOR = reader_comando.GetString(0)
        Else
            Recupero_NUMERO_ANTERIOR = unNumero
        End If
        reader_comando.Close()
    End Function

    ''' <summary>
    ''' Mirror of Recupero_NUMERO_ANTERIOR: returns the closest number above unNumero. With 10, 12
    ''' and 15, an input of 12 gives 15 and an input of 15 gives 15. It uses the same kind-to-column
    ''' mapping, and "Factura" means "Factura A".
    ''' </summary>
    Function Recupero_NUMERO_SIGUIENTE(ByVal unNumero As Double, ByVal unTipo As String) As Double
        If unTipo = "Factura" Then unTipo = "Factura A"

        Recupero_NUMERO_SIGUIENTE = 0

        On Error Resume Next
        Dim CAMPO As String = ""

        Select Case unTipo
            Case "INT"
                CAMPO = "fact_id"
                unTipo = " 'PEDIDO (X)', 'PRESUPUESTO', 'FACTURA A', 'FACTURA B', 'FACTURA C', 'NOTA DE CREDITO', 'NOTA DE DEBITO', 'NOTA DEBITO A', 'NOTA DEBITO B' , 'NOTA DEBITO C'  "
            Case "INTE"
                CAMPO = "fact_id"
                unTipo = "'ENTREGA', 'ENTREGA SUCURSAL','BAJA POR DEFECTO'"
            Case "INTA"
                CAMPO = "fact_id"
                unTipo = " 'ALQUILER' "
            Case "Remito"
                CAMPO = "fact_talonario"
                unTipo = "'PEDIDO (X)'"
            Case "Presupuesto"
                CAMPO = "fact_talonario"
                unTipo = "'PRESUPUESTO'"

            Case "Factura A"
                CAMPO = "fiscal_numero"
                unTipo = "'FACTURA A'"

            Case "Factura B"
                CAMPO = "fiscal_numero"
                unTipo = "'FACTURA B'"

            Case "Factura C"
                CAMPO = "fiscal_numero"
                unTipo = "'FACTURA C'"
            Case "Entrega"
                CAMPO = "fact_talonario"
                unTipo = "'ENTREGA', 'ENTREGA SUCURSAL','BAJA POR DEFECTO' "
            Case "Alquiler"
                CAMPO = "fact_talonario"
                unTipo = "'ALQUILER'"

        End Select

        ' Sorting ascending with LIMIT 1 keeps only the nearest higher value.
        Dim comando As String = "SELECT " & CAMPO & " from factura WHERE fact_estado <> 'Eliminado' AND ent_id = " & vclass_login.ent_id & " and " & CAMPO & " > " & unNumero & " AND fact_tipo IN (" & unTipo & ") order by " & CAMPO & " ASC  limit 1"
        Dim rec_comando As New OdbcCommand(comando, CONN)
        Dim reader_comando As OdbcDataReader
        reader_comando = rec_comando.ExecuteReader()

        If reader_comando.Read Then
            Recupero_NUMERO_SIGUIENTE = reader_comando.GetString(0)
        Else
            Recupero_NUMERO_SIGUIENTE = unNumero
        End If
        reader_comando.Close()
    End Function

#End Region

#Region "Recupero_Producto_Iva"
    ''' <summary>
    ''' Reads the product's tax value from view_productos for the logged-in VPS_ID. If the product
    ''' is not found, it returns the Double default of 0.
    ''' </summary>
    Function Producto_IVA(ByVal unCodigo As String) As Double
        Dim rec_producto As OdbcCommand
        Dim reader_producto As OdbcDataReader
        Dim strCOMANDO_C As String

        strCOMANDO_C = "SELECT iva_valor from view_productos where prod_id= ? AND vps_id = " & vclass_login.VPS_ID & "  "
        rec_producto = New OdbcCommand(strCOMANDO_C, CONN)
        rec_producto.Parameters.Add(New OdbcParameter("?", unCodigo))
        reader_producto = rec_producto.ExecuteReader()
        If reader_producto.Read Then
            Producto_IVA = reader_producto.GetDouble(0)
        End If
        reader_producto.Close()
    End Function
#End Region

#Region "LlenoCombo_TIPO_FACTURA"
    ''' <summary>
    ''' Fixed invoice letter codes, with "R" preselected.
    ''' </summary>
    Sub LlenoCombo_TIPO_FACTURA(ByRef unCombo As ComboBox)
        unCombo.Items.Clear()
        unCombo.Items.Add("R")
        unCombo.Items.Add("A")
        unCombo.Items.Add("B")
        unCombo.Items.Add("C")
        unCombo.Items.Add("M")
        unCombo.Items.Add("E")
        unCombo.Items.Add("NCA")
        unCombo.Items.Add("NCB")
        unCombo.Items.Add("NCR")
        unCombo.Items.Add("NDA")
        unCombo.Items.Add("NDB")
        unCombo.SelectedIndex = 0
    End Sub
#End Region

#Region "INSERTO_ETIQUETA_PRODUCTO"
    ''' <summary>
    ''' Inserts one row into productos_temp. Id and description go in as parameters, while the price
    ''' is formatted by Convertir and written as a quoted literal.
    ''' </summary>
    Sub INSERTO_ETIQUETA_PRODUCTO(ByVal unCodigo As String, ByVal unaDescrip As String, ByVal unPrecio As Double)
        Dim consu As OdbcCommand
        Dim cFactura As New Productos_MULTISELECT
        consu = New OdbcCommand
        consu.CommandText = ("INSERT INTO productos_temp (prod_id, prod_descrip, prod_precio) values (?, ?,'" & Convertir(unPrecio) & "') ")
        consu.Parameters.Add(New OdbcParameter("?", unCodigo))
        consu.Parameters.Add(New OdbcParameter("?", unaDescrip))
        consu.Connection = CONN
        consu.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Same insert as INSERTO_ETIQUETA_PRODUCTO, but into productos_temp_img.
    ''' </summary>
    Sub INSERTO_IMAGENES_MASIVO_PRODUCTO(ByVal unCodigo As String, ByVal unaDescrip As String, ByVal unPrecio As Double)
        Dim consu As OdbcCommand
        Dim cFactura As New Productos_MULTISELECT
        consu = New OdbcCommand
        consu.CommandText = ("INSERT INTO productos_temp_img (prod_id, prod_descrip, prod_precio) values (?, ?,'" & Convertir(unPrecio) & "') ")
        consu.Parameters.Add(New OdbcParameter("?", unCodigo))
        consu.Parameters.Add(New OdbcParameter("?", unaDescrip))
        consu.Connection = CONN
        consu.ExecuteNonQuery()
    End Sub
#End Region

    ''' <summary>
    ''' Returns prod_pre1 of the product for the logged-in VPS_ID, or 0 when no row matches.
    ''' </summary>
    Function Recupero_PRECIO_PRODUCTO(ByVal unProd_id As String) As Double
        Dim parametro As String = "SELECT prod_pre1  FROM productos where prod_id = ? and vps_id = " & vclass_login.VPS_ID & "  "
        Dim REC_PARAMETRO As New OdbcCommand(parametro, CONN)
        REC_PARAMETRO.Parameters.Add(New OdbcParameter("?", unProd_id))
        Dim READER_PARAMETRO As OdbcDataReader
        READER_PARAMETRO = REC_PARAMETRO.ExecuteReader()

        Dim unPrecio As Double

        If READER_PARAMETRO.Read Then
            unPrecio = Convert.ToDouble(READER_PARAMETRO("prod_pre1"))
        End If

        READER_PARAMETRO.Close()

        Return unPrecio
    End Function

#Region "LlenoCombo_GASTOS_DETALLE"
    ''' <summary>
    ''' Selects the first row; an empty table leaves the combo with no selection.
    ''' </summary>
    Sub LlenoCombo_GASTOS_DETALLE(ByRef unCombo As ComboBox)
        Dim rec_cuentas As OdbcCommand
        Dim reader_cuentas As OdbcDataReader
        Dim strCOMANDO_C As String

        ' Loads every gastos_det row in database order, with no entity or VPS filter.
        strCOMANDO_C = "SELECT descrip FROM gastos_det "
        rec_cuentas = New OdbcCommand(strCOMANDO_C, CONN)
        reader_cuentas = rec_cuentas.ExecuteReader()

        unCombo.Items.Clear()
        While reader_cuentas.Read
            unCombo.Items.Add(reader_cuentas.GetString(0))
        End While
        If unCombo.Items.Count > 0 Then unCombo.SelectedIndex = 0
        reader_cuentas.Close()
    End Sub
#End Region

#Region "Recupero ID Gasto_det"
    ''' <summary>
    ''' Finds the id of a gastos_det row by exact description, or returns 0 when none matches.
    ''' </summary>
    Public Function Recupero_GASTO_DET_ID(ByVal unGasto_desc As String) As Integer
        Dim parametro As String = "SELECT id  FROM gastos_det where descrip = ?   "
        Dim REC_PARAMETRO As New OdbcCommand(parametro, CONN)
        REC_PARAMETRO.Parameters.Add(New OdbcParameter("?", unGasto_desc))
        Dim READER_PARAMETRO As OdbcDataReader
        READER_PARAMETRO = REC_PARAMETRO.ExecuteReader()

        Dim unID As Integer

        If READER_PARAMETRO.Read Then
            ' Convert.ToInt16 only accepts values from -32768 to 32767, and an id outside that
            ' range makes the conversion throw.
            unID = Convert.ToInt16(READER_PARAMETRO("id"))
        End If

        READER_PARAMETRO.Close()

        Return unID
    End Function
#End Region

#Region "Agrego Marcas"
    ''' <summary>
    ''' Inserts a brand, upper-cased, for the given VPS id within the caller's transaction. Nothing
    ''' here checks for an existing name.
    ''' </summary>
    Sub AgregoMarca(ByVal unaMarca As String, _
                    ByVal unVPSID As Double, _
                    ByVal tran As OdbcTransaction)

        Dim consu As OdbcCommand
        consu = New OdbcCommand
        consu.Connection = CONN
        consu.Transaction = tran

        Dim strCOMANDO As String
        ' unVPSID is concatenated as a number, so a whole value like 3 appears as 3 in the
        ' statement.
        strCOMANDO = "INSERT INTO marcas (descrip, vps_id)   VALUES (?, " & unVPSID & " )"


        consu.CommandText = strCOMANDO
        consu.Parameters.Add(New OdbcParameter("?", UCase(unaMarca)))
        consu.ExecuteNonQuery()

    End Sub
#End Region

#Region "Agrego Proveedores"
    ''' <summary>
    ''' Creates a provider whose upper-cased name fills both razón social and contact. The fixed
    ''' defaults are 'Consumidor Final', enabled 'SI' and empty account data. It runs in the
    ''' caller's transaction.
    ''' </summary>
    Sub AgregoProveedor(ByVal unProv As String, _
                        ByVal tran As OdbcTransaction)

        Dim consu As OdbcCommand
        consu = New OdbcCommand
        consu.Connection = CONN
        consu.Transaction = tran

        Dim strCOMANDO As String
        strCOMANDO = "INSERT INTO proveedores (prov_razsoc, prov_contacto, prov_cativa, prov_habilitado, datos_cuentas)   VALUES (?, ?, 'Consumidor Final', 'SI', '' )"


        consu.CommandText = strCOMANDO
        consu.Parameters.Add(New OdbcParameter("?", UCase(unProv)))
        consu.Parameters.Add(New OdbcParameter("?", UCase(unProv)))
        consu.ExecuteNonQuery()

    End Sub
#End Region

#Region "Recupero_Ganancia_Proveedor"
    Function RECUPERO_GANANCIA_PROVEEDOR(ByVal unProv As String) As Double
        Dim REC_EMPRESAS As OdbcCommand
        Dim READER_EMPRESAS As OdbcDataReader
        Dim strCOMANDO_C As String

        strCOMANDO_C = "SELECT sum((prod_preciou*prod_cant)- prod_precos) as Ganancia  " & _
                        "FROM view_ventas_detalle " & _
                        "WHERE prov_razsoc= ?  " & _
                        "GROUP by prov_razsoc "

        REC_EMPRESAS = New OdbcCommand(strCOMANDO_C, CONN)
        REC_EMPRESAS.Parameters.Add(New OdbcParameter("?", unProv))
        READER_EMPRESAS = REC_EMPRESAS.ExecuteReader()
        If READER_EMPRESAS.Read Then
            ' The sum is read as text and parsed with the invariant culture, so a period is the
            ' decimal separator, as in "70.5".
            RECUPERO_GANANCIA_PROVEEDOR = Double.Parse(READER_EMPRESAS.GetString(0), System.Globalization.CultureInfo.InvariantCulture)
        Else
            RECUPERO_GANANCIA_PROVEEDOR = 0
        End If
        READER_EMPRESAS.Close()
    End Function
#End Region

#Region "Recupero_CLIENTE_HAB_CTA"
    ''' <summary>
    ''' Returns True only when clie_hab_cta is exactly "SI". Any other value, or no client row,
    ''' gives False.
    ''' </summary>
    Function Recupero_CLIENTE_HAB_CTA(ByVal unClieID As Double) As Boolean
        Dim REC_EMPRESAS As OdbcCommand
        Dim READER_EMPRESAS As OdbcDataReader
        Dim strCOMANDO_C As String

        strCOMANDO_C = "SELECT clie_hab_cta from clientes WHERE clie_id ='" & unClieID & "' "


        REC_EMPRESAS = New OdbcCommand(strCOMANDO_C, CONN)
        READER_EMPRESAS = REC_EMPRESAS.ExecuteReader()
        If READER_EMPRESAS.Read Then
            Recupero_CLIENTE_HAB_CTA = IIf(READER_EMPRESAS.GetString(0) = "SI", True, False)
        End If
        READER_EMPRESAS.Close()
    End Function
#End Region


#Region "INSERTO_IMAGENES_MASIVO_PRODUCTO_CANT"
    ''' <summary>
    ''' Inserts unaCantidad identical rows into productos_temp_img, one per copy, so 3 gives three
    ''' rows. Zero or a negative count inserts nothing.
    ''' </summary>
    Sub INSERTO_IMAGENES_MASIVO_PRODUCTO_CANT(ByVal unCodigo As String, _
                                              ByVal unaDescrip As String, _
                                              ByVal unPrecio As Double, _
                                              ByVal unaCantidad As Integer)
        Dim consu As OdbcCommand
        Dim cFactura As New Productos_MULTISELECT
        consu = New OdbcCommand
        For i = 1 To unaCantidad
            consu.CommandText = ("INSERT INTO productos_temp_img (prod_id, prod_descrip, prod_precio) values (?, ?,'" & Convertir(unPrecio) & "') ")
            ' Clearing before each pass keeps exactly two parameters for the two placeholders;
            ' otherwise they would pile up to 4, 6 and so on.
            consu.Parameters.Clear()
            consu.Parameters.Add(New OdbcParameter("?", unCodigo))
            consu.Parameters.Add(New OdbcParameter("?", unaDescrip))
            consu.Connection = CONN
            consu.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Same per-copy loop as INSERTO_IMAGENES_MASIVO_PRODUCTO_CANT, but into productos_temp.
    ''' </summary>
    Sub INSERTO_ETIQUETA_PRODUCTO_CANT(ByVal unCodigo As String, _
                                       ByVal unaDescrip As String, _
                                       ByVal unPrecio As Double, _
                                       ByVal unaCantidad As Integer)
        Dim consu As OdbcCommand
        Dim cFactura As New Productos_MULTISELECT
        consu = New OdbcCommand
        For i = 1 To unaCantidad
            consu.CommandText = ("INSERT INTO productos_temp (prod_id, prod_descrip, prod_precio) values (?, ?,'" & Convertir(unPrecio) & "') ")
            consu.Parameters.Clear()
            consu.Parameters.Add(New OdbcParameter("?", unCodigo))
            consu.Parameters.Add(New OdbcParameter("?", unaDescrip))
            consu.Connection = CONN
            consu.ExecuteNonQuery()
        Next
    End Sub
#End Region

#Region "Recupero_Producto_CantDef"
    ''' <summary>
    ''' Returns prod_stock_ped of the product for the logged-in VPS_ID, or 0 when no row matches.
    ''' GetInt16 reads the column as a 16-bit integer.
    ''' </summary>
    Function Recupero_Producto_CantDef(ByVal unCodigo As String) As Integer
        Dim rec_producto As OdbcCommand
        Dim reader_producto As OdbcDataReader
        Dim strCOMANDO_C As String

        strCOMANDO_C = "SELECT prod_stock_ped from productos WHERE prod_id = ? and vps_id=" & vclass_login.VPS_ID & " "
        rec_producto = New OdbcCommand(strCOMANDO_C, CONN)
        rec_producto.Parameters.Add(New OdbcParameter("?", unCodigo))
        reader_producto = rec_producto.ExecuteReader()
        If reader_producto.Read Then
            Recupero_Producto_CantDef = reader_producto.GetInt16(0)
        End If
        reader_producto.Close()
    End Function
#End Region
End Module
