' Copies a product from the logged-in branch (vclass_login.VPS_ID) into another branch's rows of
' the same tables, inside a transaction supplied by the caller. UPDATE_PRODUCTO_EN_SUCURSAL drives
' the work: it reads the rubro and marca descriptions from the source branch and makes sure both
' exist in the target. It then reads the target's current stock figures, replaces the target
' product row with a copy of the source row, and copies the attribute rows. Last, it writes a
' history entry. The helpers all run on the shared class_ConexionODBC.CONN connection, enlisted in
' the same transaction.
Imports System
Imports System.Net.Mail
Imports System.Data.Odbc

Partial Module LIBRERIAS



    'Inserto item en cada Sucursal
#Region "UPDATE PRODUCTO EN SUCURSAL"

    ''' <summary>
    ''' Returns True when an exception was caught and False when every statement ran. Commit or
    ''' rollback is left to whoever holds tran.
    ''' </summary>
    Public Function UPDATE_PRODUCTO_EN_SUCURSAL(ByVal vProdID As String, _
                                                ByVal unVPS As Double, _
                                                ByVal tran As OdbcTransaction) As Boolean

        Dim Sql As String = ""
        Dim flgERROR As Boolean = False
        Dim cmd As OdbcCommand = New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        cmd.Transaction = tran
        Dim rub_id As Double
        Dim mar_id As Double
        Dim StockActualVPS As Double = 0
        Dim StockCriticoVPS As Double = 0
        Dim StockPedidoVPS As Double = 0
        Dim elRubro As String = ""
        Dim laMArca As String = ""
        Try
            elRubro = Recupero_Rubro_de_Producto(vProdID, tran)
            laMArca = Recupero_Marca_de_Producto(vProdID, tran)

            ' Missing rubros and marcas are created before their IDs are looked up, so the lookups
            ' on the next lines find a row in the target branch.
            If Existe_DatoEnTabla_VPS_REMOTO(elRubro, "rubros", "descrip", unVPS, tran) = False Then
                'rubro , creo uno en el vps
                AgregoRubro(elRubro, unVPS, tran)
            End If

            If Existe_DatoEnTabla_VPS_REMOTO(laMArca, "marcas", "descrip", unVPS, tran) = False Then
                'alta Marca
                AgregoMarca(laMArca, unVPS, tran)
            End If
            rub_id = Recupero_RUBRO_ID_VPS(elRubro, unVPS, tran)
            mar_id = Recupero_MARCA_ID_VPS(laMArca, unVPS, tran)

            ' The target's stock values must be read before the DELETE below. Otherwise they would
            ' be gone and the copy would lose them. If the product has no row in the target,
            ' ExecuteScalar returns Nothing, which converts to 0.
            StockActualVPS = Recupero_Campo_de_Producto_VPS_REMOTO(vProdID, unVPS, "prod_stock_act", tran)
            StockCriticoVPS = Recupero_Campo_de_Producto_VPS_REMOTO(vProdID, unVPS, "prod_stock_cri", tran)
            StockPedidoVPS = Recupero_Campo_de_Producto_VPS_REMOTO(vProdID, unVPS, "prod_stock_ped", tran)

            'Inserto Producto 
            Sql = "DELETE FROM productos WHERE prod_id = ?" _
                   & " AND vps_id = ? "
            ' One command object is reused for every statement. Each AgregoParametros call
            ' replaces the previous parameter set.
            cmd.CommandText = Sql
            AgregoParametros(cmd, vProdID, unVPS)
            cmd.ExecuteNonQuery()
            Sql = "INSERT INTO productos (prod_id, prod_descrip , prod_precos, iva_id ,prod_pre1,prod_pre2,prod_pre3,prod_pre4,prod_pre5," _
                    & " prod_ubicacion, usar_rentabilidad,   " _
                    & " prod_rent1, prod_rent2, prod_rent3,prod_rent4,prod_rent5," _
                    & " prod_stock_act,  " _
                    & " rubro_id, marca_id, subrubro_id, cant_ponderada," _
                    & " costo_prov, tp1,tp2,tp3, " _
                    & " prov_id, fecha_alta, prod_cod_alternativo, prod_observaciones," _
                    & " prod_stock_cri, prod_stock_ped, mon_id, tipo_id, ver_att_desc," _
                    & " vps_id, prod_balanza, codigo_sku " _
                    & " ) " _
                    & "  SELECT prod_id, prod_descrip , prod_precos, iva_id ,prod_pre1,prod_pre2,prod_pre3,prod_pre4,prod_pre5," _
                    & " prod_ubicacion, usar_rentabilidad,   " _
                    & " prod_rent1, prod_rent2, prod_rent3,prod_rent4,prod_rent5," _
                    & " ?, " _
                    & "  ?, ?, subrubro_id, cant_ponderada," _
                    & " costo_prov, tp1,tp2,tp3, " _
                    & " prov_id, fecha_alta, prod_cod_alternativo, prod_observaciones," _
                    & " ?, ?, mon_id, tipo_id, ver_att_desc," _
                    & " ?, prod_balanza , codigo_sku  " _
                    & " FROM productos where prod_id = ? and vps_id = ? "
            cmd.CommandText = Sql
            ' ODBC binds by position, so this order must match the ? marks in the text: stock_act,
            ' rubro_id, marca_id, stock_cri, stock_ped, the target vps_id, then the source prod_id
            ' and vps_id. Every other column is taken from the source branch's row.
            AgregoParametros(cmd, StockActualVPS, rub_id, mar_id, StockCriticoVPS, StockPedidoVPS, unVPS, vProdID, vclass_login.VPS_ID)
            cmd.ExecuteNonQuery()

            'Inserto Atributos
            Sql = "INSERT INTO productos_att( prod_id, vps_id, att1,att1_desc, att2, att2_desc, stock, id_int, hab_venta ) " _
                   & "  SELECT prod_id, ?, att1,att1_desc, att2, att2_desc, ?, id_int, hab_venta  " _
                   & " FROM productos_att where prod_id = ? and vps_id = ? "
            cmd.CommandText = Sql
            ' Each copied attribute row gets the same stock value, the product's StockActualVPS,
            ' rather than its own stock from the source.
            AgregoParametros(cmd, unVPS, StockActualVPS, vProdID, vclass_login.VPS_ID)
            cmd.ExecuteNonQuery()

            'Historial carga en cero
            cmd.CommandText = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id, prod_att_id, fact_id)  " _
                            & "VALUES (?, " _
                                     & "'Alta de Producto desde Ficha de Producto Remoto', " _
                                     & "'0', ?, ?, ? , ?, '0', 0 ) "
            ' The entry records stock going from the literal '0' to the preserved target stock,
            ' tagged with the current user, host and target branch.
            AgregoParametros(cmd, vProdID, Convertir(StockActualVPS), vclass_login.NombreUsuario, vclass_login.HostUsuario, unVPS)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            flgERROR = True
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
        Return flgERROR
    End Function

    ''' <summary>
    ''' OdbcCommand ignores the "?" names and matches parameters to placeholders in the order they
    ''' are added. Clearing first keeps values from an earlier statement from shifting the
    ''' positions.
    ''' </summary>
    Private Sub AgregoParametros(ByVal cmd As OdbcCommand, ByVal ParamArray valores() As Object)
        cmd.Parameters.Clear()
        For Each valor As Object In valores
            cmd.Parameters.Add(New OdbcParameter("?", valor))
        Next
    End Sub


    Function Recupero_Rubro_de_Producto(ByVal unProdID As String, _
                                      ByVal tran As OdbcTransaction) As String

        Dim Resp As String
        Dim cmd As OdbcCommand = New OdbcCommand("SELECT rubro FROM view_productos WHERE prod_id = ? AND vps_id = ? ", class_ConexionODBC.CONN)
        cmd.Transaction = tran
        AgregoParametros(cmd, unProdID, vclass_login.VPS_ID)
        ' The description is read from the source branch. When no row matches, Resp is Nothing and
        ' the caller uses that as the description.
        Resp = cmd.ExecuteScalar()
        Return Resp
    End Function

    Function Recupero_Marca_de_Producto(ByVal unProdID As String, _
                                      ByVal tran As OdbcTransaction) As String

        Dim Resp As String
        Dim cmd As OdbcCommand = New OdbcCommand("SELECT marca FROM view_productos WHERE prod_id = ? AND vps_id = ? ", class_ConexionODBC.CONN)
        cmd.Transaction = tran
        AgregoParametros(cmd, unProdID, vclass_login.VPS_ID)
        Resp = cmd.ExecuteScalar()
        Return Resp
    End Function

    Function Recupero_Campo_de_Producto_VPS_REMOTO(ByVal unProdID As String, _
                                      ByVal unVPS As Integer, _
                                      ByVal unCampo As String, _
                                      ByVal tran As OdbcTransaction) As Double

        Dim Resp As Double
        ' Column names cannot be bound as parameters, so unCampo is concatenated into the SQL
        ' text. Only prod_id and vps_id are bound. The Double vps passed by the caller is narrowed
        ' to Integer here, for example 3.0 becomes 3.
        Dim cmd As OdbcCommand = New OdbcCommand("SELECT " & unCampo & " FROM view_productos WHERE prod_id = ? AND vps_id = ? ", class_ConexionODBC.CONN)
        cmd.Transaction = tran
        AgregoParametros(cmd, unProdID, unVPS)
        Resp = cmd.ExecuteScalar()
        Return Resp
    End Function

#End Region


End Module
