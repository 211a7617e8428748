Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Text
Imports System.Windows.Forms
Imports System.Net.Mail


Partial Module LIBRERIAS


    ''' <summary>
    ''' Fills the combo with the document types that fit the selected type. The fixed letter types
    ''' "FACTURA A", "FACTURA B" and "FACTURA C" each list the invoice plus its matching credit
    ''' note. The note types and the default branch depend on inicioCentral.com_IVA. For example,
    ''' "NOTA DE DEBITO" with com_IVA "Monotributista" lists only "NOTA DEBITO C" and "NOTA DEBITO
    ''' R".
    ''' </summary>
    Public Sub LlenoCombo_FACTURAS(ByRef unCombo As ComboBox, ByVal unTipo As String)
        unCombo.Items.Clear()
        Select Case unTipo
            Case "FACTURA A"
                unCombo.Items.Add("FACTURA A")
                unCombo.Items.Add("NOTA CREDITO A")

            Case "FACTURA B"
                unCombo.Items.Add("FACTURA B")
                unCombo.Items.Add("NOTA CREDITO B")
            Case "NOTA DE CREDITO"
                If inicioCentral.com_IVA = "Monotributista" Then
                    unCombo.Items.Add("NOTA CREDITO C")
                    unCombo.Items.Add("NOTA CREDITO R")
                Else
                    unCombo.Items.Add("NOTA CREDITO A")
                    unCombo.Items.Add("NOTA CREDITO B")
                    unCombo.Items.Add("NOTA CREDITO R")
                End If
            Case "NOTA DE DEBITO"
                If inicioCentral.com_IVA = "Monotributista" Then
                    unCombo.Items.Add("NOTA DEBITO C")
                    unCombo.Items.Add("NOTA DEBITO R")
                Else
                    unCombo.Items.Add("NOTA DEBITO A")
                    unCombo.Items.Add("NOTA DEBITO B")
                    unCombo.Items.Add("NOTA DEBITO R")
                End If

            Case "FACTURA C"
                unCombo.Items.Add("FACTURA C")
                unCombo.Items.Add("NOTA CREDITO C")
            Case Else
                ' Any unlisted type, an empty string included, falls here. This lists the invoices
                ' the company's own VAT condition allows, plus "NOTA CREDITO R".
                If inicioCentral.com_IVA = "Monotributista" Then
                    unCombo.Items.Add("FACTURA C")
                    unCombo.Items.Add("NOTA CREDITO R")
                Else
                    unCombo.Items.Add("FACTURA A")
                    unCombo.Items.Add("FACTURA B")
                    unCombo.Items.Add("NOTA CREDITO R")
                End If
        End Select
        ' Every branch above adds at least one item, so index 0 exists. The empty Catch only hides
        ' a failure raised by the combo itself.
        Try
            unCombo.SelectedIndex = 0
        Catch

        End Try
    End Sub
    Public Sub LlenoCombo_Paginas(ByRef unCombo As ComboBox, ByVal canPag As Integer)
        unCombo.Items.Clear()
        unCombo.Items.Add("Todo")
        For aux As Integer = 0 To canPag - 1

            ' The loop counter is zero-based, so one is added to show pages starting at 1.
            unCombo.Items.Add(aux + 1)
        Next
        Try
            unCombo.SelectedIndex = 0
        Catch
        End Try

    End Sub
    Public Sub LlenoCombo_Listas_Precios(ByRef unCombo As ComboBox)
        unCombo.Items.Clear()
        unCombo.Items.Add("Lista 1")
        unCombo.Items.Add("Lista 2")
        unCombo.Items.Add("Lista 3")
        unCombo.Items.Add("Lista 4")
        unCombo.Items.Add("Lista 5")
    End Sub
    Public Sub LlenoCombo_Categoria_IVA(ByRef unCombo As ComboBox)
        unCombo.Items.Clear()
        unCombo.Items.Add("Consumidor Final")
        unCombo.Items.Add("Exento")
        unCombo.Items.Add("Monotributo")
        unCombo.Items.Add("Resp. Inscripto")
        unCombo.Items.Add("Resp. No Inscripto")
        unCombo.Items.Add("IVA No Alzanzado")
    End Sub
    ''' <summary>
    ''' "Impresora por defecto" comes first and "IMPRESORA FISCAL" comes last, with the installed
    ''' printers between them in the order the system reports. Index 0 therefore always picks the
    ''' default printer.
    ''' </summary>
    Public Sub LlenoCombo_IMPRESORAS(ByRef unCombo As ComboBox)
        unCombo.Items.Clear()
        unCombo.Items.Add("Impresora por defecto")


        For Each impresora As String In Drawing.Printing.PrinterSettings.InstalledPrinters
            unCombo.Items.Add(impresora.ToString)
        Next impresora

        unCombo.Items.Add("IMPRESORA FISCAL")

        unCombo.SelectedIndex = 0
    End Sub
    Public Sub LlenoCombo_IMPRESORAS_FISCALES(ByRef unCombo As ComboBox)
        unCombo.Items.Clear()
        unCombo.Items.Add("SIN IMPRESORA FISCAL")
        unCombo.Items.Add("MODELO_614")
        unCombo.Items.Add("MODELO_615")
        unCombo.Items.Add("MODELO_P320")
        unCombo.Items.Add("MODELO_615")
        unCombo.Items.Add("MODELO_P321")
        unCombo.Items.Add("MODELO_P322")
        unCombo.Items.Add("MODELO_P330_201")
        unCombo.Items.Add("MODELO_P330_202")
        unCombo.Items.Add("MODELO_P330_203")
        unCombo.Items.Add("MODELO_715_201")
        unCombo.Items.Add("MODELO_P441")
        unCombo.Items.Add("MODELO_P330")
        unCombo.Items.Add("MODELO_715")
        unCombo.Items.Add("MODELO_P1120")
        unCombo.Items.Add("MODELO_P340")
        unCombo.Items.Add("HASAR 1000F")
        unCombo.Items.Add("EPSON TMU220AF+")

        unCombo.Items.Add("SAM4S")

    End Sub

    ''' <summary>
    ''' Extracts the VAT share from a price that already includes VAT. The price is first rounded to
    ''' two decimals through FormatNumber. For example, a price of 121 at 21 gives 121 * 21 / 121 =
    ''' 21.
    ''' </summary>
    Public Function CalculoIVA_Producto(ByVal unPrecio As Double, ByVal unIva As Double) As Double
        Dim vIva As Double

        unPrecio = FormatNumber(unPrecio, 2)
        vIva = (unPrecio * unIva) / (100 + unIva)

        Return vIva
    End Function
    ''' <summary>
    ''' Computes VAT to add on top of a net price, after the same two-decimal rounding. For example,
    ''' 100 at 21 gives 21.
    ''' </summary>
    Public Function CalculoIVA_Producto_SIN_IVA(ByVal unPrecio As Double, ByVal unIva As Double) As Double
        Dim vIva As Double
        unPrecio = FormatNumber(unPrecio, 2)
        vIva = unPrecio * (unIva / 100)
        Return vIva
    End Function

    ''' <summary>
    ''' Returns ped_estado for the order from view_pedidos, or an empty string when no row matches.
    ''' </summary>
    Public Function Estado_Pedido(ByVal unPed_id As Double) As String
        Dim vret As String
        Dim sql As String = ""
        sql = "SELECT ped_estado FROM view_pedidos where ped_id = '" & unPed_id & "' "

        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        Dim dr1 As OdbcDataReader

        dr1 = comm1.ExecuteReader


        If dr1.Read Then
            vret = dr1.GetString(0)

        Else
            vret = ""
        End If
        dr1.Close()

        Return vret
    End Function

    ''' <summary>
    ''' Returns True when the bulk code is free to use. That means no product other than unCodigo
    ''' has it as prod_cod_bulto or as prod_id. An empty code returns True without querying.
    ''' </summary>
    Public Function Existe_Codigo_Bulto(ByVal unCodigoBulto As String, ByVal unCodigo As String) As Boolean

        Dim vret As Boolean

        If unCodigoBulto = "" Then
            Return True
        End If

        Dim sql As String
        sql = "SELECT prod_cod_bulto from productos WHERE (prod_cod_bulto = ? or prod_id = ?) and prod_id <> ? "
        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        comm1.Parameters.Add(New OdbcParameter("@cod_bulto", unCodigoBulto))
        ' The bulk code is bound a second time so it is also checked against prod_id. ODBC binds
        ' "?" placeholders by position, so the order of these three Add calls must match the
        ' query.
        comm1.Parameters.Add(New OdbcParameter("@prod_id_bulto", unCodigoBulto))
        comm1.Parameters.Add(New OdbcParameter("@prod_id", If(unCodigo, "")))
        Dim dr1 As OdbcDataReader
        dr1 = comm1.ExecuteReader
        If dr1.Read Then
            vret = False
        Else
            vret = True
        End If
        dr1.Close()

        Return vret
    End Function

    ''' <summary>
    ''' Sums the client's 'DEUDA' entries in cuenta_corriente. IFNULL makes a client with no entries
    ''' return 0 rather than NULL.
    ''' </summary>
    Public Function Cliente_Deuda(ByVal clie_id As Double) As Double
        ' Any error jumps to salir. There the ODBC connection is rebuilt and the value gathered so
        ' far is returned, which is 0 if the failure came before the read.
        On Error GoTo salir
        Dim vret As Double
        Dim sql As String

        sql = "SELECT IFNULL(sum(monto),0) as total FROM cuenta_corriente where cliente_id = '" & clie_id & "' AND operacion = 'DEUDA' "
        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        Dim dr1 As OdbcDataReader
        dr1 = comm1.ExecuteReader
        If dr1.Read Then
            vret = dr1.GetDouble(0)
        Else
            vret = 0
        End If
        dr1.Close()

        Return vret
salir:
        class_ConexionODBC.CrearConexion()
        Return vret

    End Function
    ''' <summary>
    ''' Sums the payment-form amounts of the client's account entries whose operacion starts with
    ''' 'PAGO'. Each entry's amounts come from cuenta_corriente_clie_fp through the ccid link.
    ''' </summary>
    Public Function Cliente_Pago(ByVal clie_id As Double) As Double
        On Error GoTo salir
        Dim vret As Double
        Dim sql As String

        sql = "SELECT IFNULL(sum(importe),0) FROM cuenta_corriente_clie_fp fp INNER JOIN cuenta_corriente c ON c.id= fp.ccid  where cliente_id = '" & clie_id & "' AND operacion like 'PAGO%'  "
        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        Dim dr1 As OdbcDataReader
        dr1 = comm1.ExecuteReader
        If dr1.Read Then
            vret = dr1.GetDouble(0)
        Else
            vret = 0
        End If
        dr1.Close()

        Return vret
salir:
        class_ConexionODBC.CrearConexion()
        Return vret

    End Function

    ''' <summary>
    ''' Sums the supplier's 'DEUDA' entries in cuenta_corriente_prov, or returns 0 when it has none.
    ''' Unlike the client version, there is no error handler, so failures reach the caller.
    ''' </summary>
    Public Function Proveedor_Deuda(ByVal prov_id As Double) As Double
        Dim vret As Double
        Dim sql As String

        sql = "SELECT IFNULL(sum(monto),0) as total FROM cuenta_corriente_prov where prov_id = '" & prov_id & "' AND operacion = 'DEUDA' "
        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        Dim dr1 As OdbcDataReader
        dr1 = comm1.ExecuteReader
        If dr1.Read Then
            vret = dr1.GetDouble(0)
        Else
            vret = 0
        End If
        dr1.Close()

        Return vret

    End Function
    ''' <summary>
    ''' Sums every payment-form amount linked to the supplier's account entries. Here no operacion
    ''' filter is applied.
    ''' </summary>
    Public Function Proveedor_Pago(ByVal prov_id As Double) As Double
        Dim vret As Double
        Dim sql As String

        sql = "SELECT IFNULL(sum(importe),0) FROM cuenta_corriente_prov_fp fp INNER JOIN cuenta_corriente_prov c ON c.id= fp.ccid  where prov_id = '" & prov_id & "'   "

        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        Dim dr1 As OdbcDataReader
        dr1 = comm1.ExecuteReader
        If dr1.Read Then
            vret = dr1.GetDouble(0)
        Else
            vret = 0
        End If
        dr1.Close()

        Return vret

    End Function

    Public Sub LlenoCombo_Vendedores( _
                                     ByRef unCombo As ComboBox)
        Dim sql As String

        sql = "SELECT usu_nombre FROM usuarios where usu_activo ='SI' "

        Dim comm As New OdbcCommand(sql, class_ConexionODBC.CONN)
        Dim dr As OdbcDataReader
        dr = comm.ExecuteReader

        unCombo.Items.Clear()
        unCombo.Items.Add("Todos")

        Do While dr.Read

            unCombo.Items.Add(dr.GetString(0))

        Loop

        unCombo.SelectedIndex = 0
        dr.Close()
    End Sub
    ''' <summary>
    ''' Lists active sellers by full name with surrounding spaces trimmed. On error it shows the
    ''' message and closes the reader if one was opened.
    ''' </summary>
    Public Sub LlenoCombo_Vendedores_NomYApellido(ByRef unCombo As ComboBox)
        On Error GoTo salir
        Dim sql As String

        sql = "SELECT nomyape FROM vendedores where activo ='SI' "

        Dim comm As New OdbcCommand(sql, class_ConexionODBC.CONN)
        Dim dr As OdbcDataReader
        dr = comm.ExecuteReader

        unCombo.Items.Clear()

        Do While dr.Read

            unCombo.Items.Add(Trim(dr.GetString(0)))

        Loop

        If unCombo.Items.Count > 0 Then unCombo.SelectedIndex = 0
        dr.Close()
        Exit Sub
salir:
        MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & Err.Description, MsgBoxStyle.Critical, vsistema_nombre)
        If dr IsNot Nothing Then dr.Close()
    End Sub

    ''' <summary>
    ''' True when an invoice with this fact_id exists and is not marked 'Eliminado'.
    ''' </summary>
    Public Function Existe_Venta(ByVal unNumero As Double) As Boolean

        Dim vret As Boolean

        Dim sql As String
        sql = "SELECT fact_id from factura where fact_id= '" & unNumero & "' AND fact_estado <>'Eliminado' "
        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        Dim dr1 As OdbcDataReader
        dr1 = comm1.ExecuteReader
        If dr1.Read Then
            vret = True
        Else
            vret = False
        End If
        dr1.Close()

        Return vret

    End Function

    ''' <summary>
    ''' True when a 'PAGO' account entry references this invoice. It checks only for that exact
    ''' operacion and not for other 'PAGO%' variants.
    ''' </summary>
    Public Function Existe_Venta_Cta_Cte(ByVal unNumero As Double) As Boolean

        Dim vret As Boolean

        Dim sql As String
        sql = "SELECT fact_id from cuenta_corriente where fact_id= '" & unNumero & "' and operacion ='PAGO'  "
        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        Dim dr1 As OdbcDataReader
        dr1 = comm1.ExecuteReader
        If dr1.Read Then
            vret = True
        Else
            vret = False
        End If
        dr1.Close()

        Return vret

    End Function

    ''' <summary>
    ''' Supplier counterpart of Existe_Venta_Cta_Cte. It is True when a 'PAGO' entry in
    ''' cuenta_corriente_prov points at this purchase.
    ''' </summary>
    Public Function Existe_Pagos_Cta_Cte_Prov(ByVal unNumero As Double) As Boolean

        Dim vret As Boolean

        Dim sql As String
        sql = "SELECT compra_id from cuenta_corriente_prov where compra_id= '" & unNumero & "' and operacion ='PAGO'  "
        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        Dim dr1 As OdbcDataReader
        dr1 = comm1.ExecuteReader
        If dr1.Read Then
            vret = True
        Else
            vret = False
        End If
        dr1.Close()

        Return vret

    End Function


    ''' <summary>
    ''' Inserts a category in upper case under the given vps_id. It runs on the caller's
    ''' transaction, so a rollback there removes it too.
    ''' </summary>
    Public Sub AgregoRubro(ByVal unRubro As String, ByVal unVPSID As Double, ByVal tran As OdbcTransaction)
        Dim comm As New OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        comm.Transaction = tran

        Dim sql As String
        sql = "INSERT INTO rubros (descrip, vps_id)   VALUES (?, " & unVPSID & " )"

        comm.CommandText = sql
        comm.Parameters.Add(New OdbcParameter("@descrip", If(UCase(unRubro), "")))

        comm.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Inserts a subcategory in upper case under its parent category id, inside the caller's
    ''' transaction.
    ''' </summary>
    Public Sub AgregoSubRubro(ByVal unRubro As String, ByVal unRubID As Double, ByVal tran As OdbcTransaction)
        Dim comm As New OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        comm.Transaction = tran

        Dim sql As String
        sql = "INSERT INTO subrubros (descrip, rubro_id)   VALUES (?, '" & unRubID & "' )"

        comm.CommandText = sql
        comm.Parameters.Add(New OdbcParameter("@descrip", If(UCase(unRubro), "")))

        comm.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Inserts a locality in upper case with an empty provincia, inside the caller's transaction.
    ''' </summary>
    Public Sub AgregoLocalidad(ByVal unaLocalidad As String, ByVal tran As OdbcTransaction)
        Dim comm As New OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        comm.Transaction = tran

        Dim sql As String
        sql = "INSERT INTO localidades (descrip,provincia)   VALUES (?,'' )"

        comm.CommandText = sql
        comm.Parameters.Add(New OdbcParameter("@descrip", If(UCase(unaLocalidad), "")))

        comm.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Copies up to 10000 products, with their categories, from a password-protected Access file
    ''' into productos. All ODBC writes run in one transaction. Missing suppliers and categories are
    ''' created on first sight. After the commit, the same batch is deleted from the Access table.
    ''' </summary>
    Public Function IMPORTACION_PRODUCTOS_MDB(ByVal unaRuta As String) As Boolean
        Dim vSql As String = ""
        Dim unSaldo As String
        Dim unContador As Double = 0
        Dim unProdCodAlternativo As String
        Dim unRubro As String
        Dim unRRID As Double
        Dim unProv As String
        Dim unProvID As Double
        Dim unPreUni As Double
        Dim unCodTmp As Double = 0

        Dim ruta As String = unaRuta
        Dim comm1 As New OdbcCommand

        Dim unCodigoBulto As String
        Dim unStok As String
        Dim unNombre As String
        Dim unStockCri As Double
        Dim unProdId_Aux As String = ""
        Dim aConnection As OleDbConnection = Nothing

        comm1.Connection = class_ConexionODBC.CONN


        Dim tran As OdbcTransaction
        ' The transaction is opened before the Try. The Catch can then roll back every product,
        ' supplier and category inserted so far.
        tran = class_ConexionODBC.CONN.BeginTransaction


        Try
            comm1.Connection = class_ConexionODBC.CONN
            comm1.Transaction = tran

            Configuracion_ABM.Cursor = Cursors.WaitCursor

            Dim sqlOLEDB_ As String
            ' SELECT * over the join gives the product columns followed by the category columns.
            ' The reads below depend on that column order by ordinal position.
            sqlOLEDB_ = "SELECT TOP 10000 * FROM productos p INNER JOIN rubros r on p.rubro_id = r.rubro_id ORDER BY producto_id  "


            aConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & ";Jet OLEDB:Database Password=<MDB_PASSWORD>")
            Dim aCommand As OleDbCommand = New OleDbCommand(sqlOLEDB_, aConnection)

            aConnection.Open()

            Dim aReader As OleDbDataReader = aCommand.ExecuteReader

            While aReader.Read()
                unProdId_Aux = aReader.GetString(0).ToString

                ' When the source column at ordinal 16 is null, prod_pre3 falls back to the price
                ' at ordinal 2, the same value stored in prod_pre1.
                If aReader.IsDBNull(16) Then
                    unPreUni = aReader.GetDouble(2)

                Else
                    unPreUni = aReader.GetDouble(16)

                End If

                ' The critical stock falls back to ordinal 13, the same column used for the
                ' current stock.
                If aReader.IsDBNull(17) Then
                    unStockCri = aReader.GetDouble(13)

                Else
                    unStockCri = aReader.GetDouble(17)

                End If
                If aReader.IsDBNull(9) Then
                    unProdCodAlternativo = ""

                Else
                    unProdCodAlternativo = aReader.GetString(9)

                End If


                If aReader.IsDBNull(14) Then
                    unSaldo = "0"

                Else
                    unSaldo = aReader.GetDouble(14).ToString

                End If

                If aReader.IsDBNull(13) Then
                    unStok = "0"

                Else
                    unStok = aReader.GetDouble(13).ToString

                End If

                ' A null bulk code becomes the string "0". It is later passed through Convertir
                ' like the numeric fields.
                If aReader.IsDBNull(4) Then

                    unCodigoBulto = "0"

                Else
                    unCodigoBulto = aReader.GetDouble(4).ToString

                End If
                If aReader.IsDBNull(10) Then

                    unCodTmp = 0

                Else
                    unCodTmp = aReader.GetInt32(10)

                End If
                If aReader.IsDBNull(5) Then

                    unNombre = ""

                Else
                    unNombre = aReader.GetString(5)

                End If


                ' A null supplier or category maps to "SIN ESPECIFICAR". That placeholder is then
                ' created once and reused for every later row without one.
                If aReader.IsDBNull(19) Then
                    unProv = "SIN ESPECIFICAR"

                Else
                    unProv = aReader.GetString(19)

                End If
                If aReader.IsDBNull(22) Then
                    unRubro = "SIN ESPECIFICAR"

                Else
                    unRubro = UCase(aReader.GetString(22))

                End If

                ' The lookups pass tran, so a supplier or category inserted earlier in this same
                ' import is already seen. This prevents a duplicate row each time the name
                ' reappears.
                If Existe_DatoEnTabla(unProv, "proveedores", "prov_razsoc", tran) = False Then
                    AgregoProveedor(unProv, tran)
                End If

                unProvID = Recupero_PROVEEDOR_ID(unProv, tran)

                If Existe_DatoEnTabla(unRubro, "rubros", "descrip", tran) = False Then
                    AgregoRubro(unRubro, vclass_login.VPS_ID, tran)
                End If

                unRRID = Recupero_RUBRO_ID(unRubro, tran)

                ' Counts the rows reached so far. The error message shows it, which locates the
                ' failing source row.
                unContador = unContador + 1


                ' iva_id, marca_id, talle_id and color_id are fixed at 1. The four "?"
                ' placeholders are, in order, prod_id, prod_descrip, prod_cod_alternativo and
                ' prod_ubicacion.
                vSql = "INSERT INTO productos(prod_id, prod_descrip , prod_precos, iva_id ,prod_pre1,prod_pre2,prod_pre3, " & _
                    "  prod_rent1, prod_rent2, prod_rent3, prod_stock_act, prod_stock_cri, prod_stock_ped, rubro_id, marca_id,  " & _
                    " prod_cod_alternativo, prod_ubicacion, prod_cod_bulto, prov_id,prod_observaciones, talle_id,color_id,vps_id ) " & _
                    "  VALUES (?,?,'" & _
                    Convertir(aReader.GetDouble(7)) & "',1,'" & Convertir(aReader.GetDouble(2)) & "','" & Convertir(aReader.GetDouble(8)) & "','" & _
                   Convertir(unPreUni) & "',    '" & Convertir(unStok) & "','" & Convertir(unSaldo) & "','" & Convertir(unStockCri) & "','" & Convertir(unCodigoBulto) & "','" & Convertir(unCodTmp) & "','" & Convertir(unCodTmp) & "','" & unRRID & "',1,   " & _
                    "?,?, '', " & unProvID & ", '', 1,1,'" & vclass_login.VPS_ID & "'  )"



                comm1.CommandText = vSql
                ' comm1 is reused for every row, so the previous row's four parameters must be
                ' cleared. Otherwise they would pile up ahead of the new ones.
                comm1.Parameters.Clear()
                comm1.Parameters.Add(New OdbcParameter("@prod_id", unProdId_Aux))
                comm1.Parameters.Add(New OdbcParameter("@prod_descrip", aReader.GetString(1)))
                ' ODBC ignores these names and binds by position. The source name column (ordinal
                ' 5) fills prod_cod_alternativo, and ordinal 9 fills prod_ubicacion.
                comm1.Parameters.Add(New OdbcParameter("@prod_cod_alternativo", unNombre))
                comm1.Parameters.Add(New OdbcParameter("@prod_ubicacion", unProdCodAlternativo))
                comm1.ExecuteNonQuery()
            End While


            aReader.Close()
            ' The commit happens before the source rows are deleted. If the delete then fails, the
            ' Rollback in the Catch raises on a finished transaction, and the inner Try swallows
            ' that.
            tran.Commit()

            ' The delete takes the same TOP 10000 by producto_id as the read, so the batch just
            ' imported leaves the Access file. A later run then reads the following rows.
            vSql = "DELETE FROM (SELECT TOP 10000 * FROM Productos order by producto_id)"
            Dim aCommand1 As OleDbCommand = New OleDbCommand(vSql, aConnection)
            aCommand1.ExecuteNonQuery()
            aConnection.Close()



            Configuracion_ABM.Cursor = Cursors.Default
            MsgBox("La importacion fue efectuada correctamente", MsgBoxStyle.Information, vsistema_nombre)

        Catch ex As Exception
            ' The failing statement is copied into the mail body box on Configuracion_ABM, so it
            ' can be sent on.
            Configuracion_ABM.tmail_cuerpo.Text = vSql

            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message & vbCrLf & "Contador: " & unContador.ToString & vbCrLf & "Codigo: " & unProdId_Aux.ToString & vbCrLf & vSql, MsgBoxStyle.Critical, vsistema_nombre)

            Try
                Configuracion_ABM.Cursor = Cursors.Default
                If aConnection IsNot Nothing Then aConnection.Close()
                tran.Rollback()
            Catch

            End Try

        End Try
    End Function

    ''' <summary>
    ''' Replaces every client and client account entry, except ids 1, 2 and 3, with the clients in
    ''' the Access table z_clientes. The deletes and inserts share one transaction.
    ''' </summary>
    Public Function IMPORTACION_CLIENTES_MDB(ByVal unaRuta As String) As Boolean
        Dim unCliente As String
        Dim vSql As String = ""
        Dim ruta As String = unaRuta
        Dim comm1 As New OdbcCommand


        comm1.Connection = class_ConexionODBC.CONN

        Dim aConnection As OleDbConnection = Nothing, aConnection1 As OleDbConnection = Nothing
        Dim tran As OdbcTransaction
        tran = class_ConexionODBC.CONN.BeginTransaction

        Try
            comm1.Connection = class_ConexionODBC.CONN
            comm1.Transaction = tran

            Configuracion_ABM.Cursor = Cursors.WaitCursor


            'borro tabla
            comm1.CommandText = "DELETE FROM clientes where clie_id not in(1,2,3) "
            comm1.ExecuteNonQuery()

            comm1.CommandText = "DELETE FROM cuenta_corriente where cliente_id not in(1,2,3)"
            comm1.ExecuteNonQuery()

            Dim sqlOLEDB_ As String
            'clientes
            sqlOLEDB_ = "SELECT * FROM z_clientes "
            ' Mode=Read opens the Access file read-only, since this import only reads from it.
            aConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & ";Jet OLEDB:Database Password=<MDB_PASSWORD>;Mode=Read")
            Dim aCommand As OleDbCommand = New OleDbCommand(sqlOLEDB_, aConnection)

            aConnection.Open()

            Dim aReader As OleDbDataReader = aCommand.ExecuteReader
            While aReader.Read()

                ' The stored name joins source column 4, a space, and column 3. For example,
                ' "Juan" and "Perez" become "Juan Perez".
                unCliente = aReader.GetString(4) & " " & aReader.GetString(3)

                vSql = "INSERT INTO clientes(clie_id, clie_nombres, clie_direccion , clie_telefono)  " & _
             " VALUES (?,?,?,? )"

                comm1.CommandText = vSql
                comm1.Parameters.Clear()
                ' Prefixing "" turns the id into a string whatever its source type. A DBNull
                ' becomes an empty string instead of raising.
                comm1.Parameters.Add(New OdbcParameter("@clie_id", CStr("" & aReader.GetValue(0))))
                comm1.Parameters.Add(New OdbcParameter("@clie_nombres", unCliente))
                comm1.Parameters.Add(New OdbcParameter("@clie_direccion", aReader.GetString(5)))
                comm1.Parameters.Add(New OdbcParameter("@clie_telefono", Convertir(aReader.GetString(7))))
                comm1.ExecuteNonQuery()

            End While


            aReader.Close()
            aConnection.Close()
            sqlOLEDB_ = "SELECT round(sum(monto),2) as mon, cliente_id from  clientes_movimientos group by cliente_id "
            aConnection1 = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & ";Jet OLEDB:Database Password=<MDB_PASSWORD>;Mode=Read")
            Dim aCommand1 As OleDbCommand = New OleDbCommand(sqlOLEDB_, aConnection1)

            aConnection1.Open()

            Dim aReader1 As OleDbDataReader = aCommand1.ExecuteReader
            While aReader1.Read()

            End While

            aReader1.Close()
            aConnection1.Close()

            Configuracion_ABM.Cursor = Cursors.Default
            MsgBox("La importacion fue efectuada correctamente", MsgBoxStyle.Information, vsistema_nombre)


            tran.Commit()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & vSql, MsgBoxStyle.Critical, vsistema_nombre)

            Try
                If aConnection IsNot Nothing Then aConnection.Close()
                If aConnection1 IsNot Nothing Then aConnection1.Close()
                tran.Rollback()
            Catch

            End Try

        End Try

    End Function




    ''' <summary>
    ''' Returns the name of a profile-1 user whose stored usu_clave equals the server's password()
    ''' of the given key. It returns an empty string when none matches. Nothing is sent as an empty
    ''' string.
    ''' </summary>
    Public Function Recupero_USER_NAME_ADMIN(ByVal unaClave As String) As String

        Dim vret As String

        Dim sql As String
        sql = "SELECT usu_nombre from usuarios WHERE usu_clave =password(?) and usu_perfil=1 "
        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        comm1.Parameters.Add(New OdbcParameter("@clave", If(unaClave, "")))
        Dim dr1 As OdbcDataReader
        dr1 = comm1.ExecuteReader
        If dr1.Read Then
            vret = dr1.GetString(0)
        Else
            vret = ""
        End If
        dr1.Close()

        Return vret
    End Function

    ''' <summary>
    ''' Same lookup as Recupero_USER_NAME_ADMIN but for any profile. If two users share a key, the
    ''' first row read wins.
    ''' </summary>
    Public Function Recupero_USER_NAME(ByVal unaClave As String) As String

        Dim vret As String

        Dim sql As String
        sql = "SELECT usu_nombre from usuarios WHERE usu_clave =password(?)  "
        Dim comm1 As New OdbcCommand(sql, class_ConexionODBC.CONN)
        comm1.Parameters.Add(New OdbcParameter("@clave", If(unaClave, "")))
        Dim dr1 As OdbcDataReader
        dr1 = comm1.ExecuteReader
        If dr1.Read Then
            vret = dr1.GetString(0)
        Else
            vret = ""
        End If
        dr1.Close()

        Return vret
    End Function

    ''' <summary>
    ''' Replaces every match, ignoring case, from the first character onward; a count of -1 means
    ''' all matches. For example, "Hola HOLA" with "hola" replaced by "x" gives "x x".
    ''' </summary>
    Public Function reemplazarTexto(ByVal textoCompleto As String, ByVal textoBuscar As String, ByVal textoReemplazar As String) As String
        Dim Resultado As String

        Resultado = Replace(textoCompleto, textoBuscar, textoReemplazar, 1, -1, CompareMethod.Text)

        Return Resultado
    End Function

End Module
