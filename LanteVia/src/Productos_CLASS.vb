' Loads one product row from view_productos into private fields and exposes them through
' read/write properties. It also offers lookups for purchase history, units sold, attribute
' variants and quantity-tier pack prices. A lookup constructor or one of the BUSCO_PRODUCTO
' methods has to run first, because the later queries read tcod, CODIGO, vtipo_mercaderia or
' vDepositoID, which those loads fill. Every query runs on the connection CONN, and the methods
' that take an OdbcTransaction attach it so their reads and writes join the caller's transaction.
' Guardo_Atributo is the only method here that writes: it inserts or updates a productos_att
' variant, records a stock history row when stock changes, recalculates total stock and logs the
' event.
Imports System.Data.Odbc
''' <summary>
''' Most properties are typed String over Double, Integer or Boolean fields. A read formats the
''' value with Visual Basic's implicit conversion, and a write parses the text back. A setter given
''' text that is not a number (or, for Boolean fields, not "True", "False" or a number) throws
''' InvalidCastException.
''' </summary>
Public Class Productos_CLASS
    'Class productos

#Region "DECLARACION DE VARIABLES"

    ''' <summary>
    ''' The code as given by the caller, kept apart from tcod, the prod_id actually found. The sales
    ''' query uses this one.
    ''' </summary>
    Dim CODIGO As String
    ''' <summary>
    ''' prod_id of the row that was actually loaded. It can differ from CODIGO when the match came
    ''' through a pack, alternative, SKU or scale code. The three Proveedor queries and
    ''' BUSCO_PRECIO_BULTO_CANTIDAD_ACUMULADA filter on this value, not on the typed code.
    ''' </summary>
    Dim tcod As String
    Dim tdes As String
    ''' <summary>
    ''' Cost price from prod_precos. It is read by every load and exposed as text through
    ''' precosto_producto.
    ''' </summary>
    Dim tprecos As Double
    Dim civa As String
    Dim tiva As Double
    ''' <summary>
    ''' Five list prices from prod_pre1 to prod_pre5, each paired with the matching tren field
    ''' loaded from prod_rent1 to prod_rent5. Only the loads set them; nothing in the class
    ''' recalculates one from another.
    ''' </summary>
    Dim tpre1 As Double
    Dim tpre2 As Double
    Dim tpre3 As Double
    Dim tpre4 As Double
    Dim tpre5 As Double
    ''' <summary>
    ''' Rentabilidad values prod_rent1 to prod_rent5, stored as given. No method here applies them
    ''' to the prices.
    ''' </summary>
    Dim tren1 As Double
    Dim tren2 As Double
    Dim tren3 As Double
    Dim tren4 As Double
    Dim tren5 As Double
    Dim timp_interno As Double
    ''' <summary>
    ''' Every load starts this at the value of prod_pre1. After that, only the precio_utilizado
    ''' setter changes it, so changing precio1_producto later leaves it at the old price.
    ''' </summary>
    Dim tprecio_utilizado As Double
    ''' <summary>
    ''' Stock of the loaded deposit, from prod_stock_act. The lookup constructor overwrites it with
    ''' stock_total when the row has no attribute variant; the BUSCO_PRODUCTO methods never do.
    ''' OtorgoStock compares requested quantities against this value.
    ''' </summary>
    Dim tstoact As Double
    Dim tstocri As Double
    Dim tstoped As Double
    ''' <summary>
    ''' Catalogue references come in pairs: the c-prefixed String holds the description and the
    ''' t-prefixed field holds the id. This holds for rubro, marca, proveedor and moneda, matching
    ''' the rubro/rubro_id, marca/marca_id, prov_razsoc/prov_id and mon_descrip/mon_id columns.
    ''' </summary>
    Dim crub As String
    Dim trub As Integer
    Dim cmar As String
    Dim tmar As Integer
    Dim ttalle As Integer
    Dim ctalle As String
    Dim tcolor As Integer
    Dim ccolor As String
    Dim tmoneda As Integer
    Dim cmoneda As String
    ''' <summary>
    ''' mon_valor of the product's currency, loaded as a Double and exposed unchanged by
    ''' moneda_valor.
    ''' </summary>
    Dim vmoneda As Double
    Dim tcodalt As String
    Dim tubi As String
    Dim tcodbul As String
    ''' <summary>
    ''' prod_cant_bulto. Unlike most numeric columns, a DBNull here is turned into 0 instead of
    ''' failing the conversion.
    ''' </summary>
    Dim tcanbul As Double
    Dim cprov As String
    Dim tprov As Integer
    Dim tobs As String
    ''' <summary>
    ''' These four flags become True only when their column holds exactly "SI". Any other text,
    ''' including an empty string or NULL read through Convert.ToString, gives False.
    ''' </summary>
    Dim thab As Boolean
    Dim taler As Boolean
    Dim tpreman As Boolean
    Dim usa_rent As Boolean
    Dim sub_id As Integer
    Dim sub_desc As String
    Dim sub3_id As Integer
    Dim sub3_desc As String
    Dim es_matprim As Integer
    Dim es_produccion As Integer
    ''' <summary>
    ''' Both fields keep the raw column text, unlike the Boolean flags above. A prod_balanza of 'SI'
    ''' is what lets the lookup constructor match a product by the first seven characters of the
    ''' code.
    ''' </summary>
    Dim prod_alerta_on As String
    Dim prod_balanza As String
    Dim vunidad_desc As String
    Dim tiene_subprod As Integer
    ''' <summary>
    ''' Pack data from productos_bulto. It is filled only when the lookup constructor matched the
    ''' code as a prod_bulto_id. Otherwise the second UNION branch supplies '' and 0, and the
    ''' BUSCO_PRODUCTO methods never touch these four fields.
    ''' </summary>
    Dim tCodBulto As String
    Dim tDescBulto As String
    Dim tPreBulto As Double
    Dim tCantBulto As Double
    ''' <summary>
    ''' es_servicio, es_optica and modulo_adicional_tipo all come from the single es_servicio
    ''' column. Example: a column value of 2 gives es_servicio 0, es_optica 1 and
    ''' modulo_adicional_tipo 2.
    ''' </summary>
    Dim es_servicio As Integer
    Dim prod_oferta As String
    ''' <summary>
    ''' tipo_id kept as text. Atributo1 and Atributo2 bind it as the tipo_id parameter, and the
    ''' tipo_mercaderia property converts it to Integer on every read.
    ''' </summary>
    Dim vtipo_mercaderia As String
    ''' <summary>
    ''' prod_id_att of the loaded row, where 0 means a product without an attribute variant. The
    ''' lookup constructor tests it to decide which stock figure to keep.
    ''' </summary>
    Dim vprod_id_att As Double
    Dim vprod_stock_total As Double
    Dim vAtt1 As String
    Dim vAtt2 As String
    Dim vAtt1_desc As String
    Dim vAtt2_desc As String
    Dim vDescripcionUnica As String
    Dim ver_att_desc As String
    Dim hab_att_venta As String
    ''' <summary>
    ''' Stays "NO" until the lookup constructor reads the bulk_cant_acu column. The BUSCO_PRODUCTO
    ''' methods do not read it, so after those it keeps its default or an earlier value.
    ''' </summary>
    Dim bulk_cant_acu As String = "NO"
    Dim es_optica As Integer
    Dim modulo_adicional_tipo As Integer

    ''' <summary>
    ''' cant_ponderada, costo_flete, costo_prov and tp1 to tp3 are loaded as Doubles. Some of them
    ''' are exposed as text and others as Double.
    ''' </summary>
    Dim cant_ponderada As Double
    Dim vCosto_Flete As Double
    Dim vCostoProv As Double
    Dim vTP1 As Double
    Dim vTP2 As Double
    Dim vTP3 As Double
    Dim vAlquiler As Double
    Dim vCodigo_sku As String
    Dim vEstado As String
    Dim vGestionCosSubProd As String
    ''' <summary>
    ''' Deposit id used by Atributo1 and Atributo2. Only the lookup constructor assigns it, and only
    ''' when a row is found, so it stays 0 after the empty constructor or a failed lookup.
    ''' </summary>
    Dim vDepositoID As Double
    Dim tweb As String


#End Region


    ''' <summary>
    ''' Leaves the object unloaded: only these three strings become "", and every other field keeps
    ''' its default of 0, False or Nothing. A caller then fills it through a BUSCO_PRODUCTO method
    ''' or through the property setters.
    ''' </summary>
    Public Sub New()
        '*********************************************************************************************
        'CONSTRUCTOR Vacío
        '*********************************************************************************************
        tcod = ""
        CODIGO = ""
        tdes = ""
    End Sub

    ''' <summary>
    ''' The product of that code in the given deposit, whatever its attribute variant.
    ''' </summary>
    Public Sub New(ByVal unCodigo As String, ByVal unDeposito_VPS_ID As Double)
        Me.New(unCodigo, unDeposito_VPS_ID, 0)
    End Sub

    ''' <summary>
    ''' Looks up the code in one deposit and loads the first matching row. The first UNION branch
    ''' treats the code as a prod_bulto_id and brings that pack's code, description, quantity and
    ''' price. The second branch matches prod_id, prod_cod_bulto, prod_cod_alternativo or
    ''' codigo_sku, or, for scale products, a prod_id equal to the code's first seven characters.
    ''' The outer query keeps one row and has no ORDER BY, so when several rows match, the database
    ''' picks which. When nothing matches, the fields keep their defaults and tcod stays Nothing.
    ''' </summary>
    Public Sub New(ByVal unCodigo As String, ByVal unDeposito_VPS_ID As Double, ByVal att_id As Double)
        '*********************************************************************************************
        'CONSTRUCTOR Busca Producto recibe codigo
        '*********************************************************************************************
        On Error GoTo L0
        Dim cmd As OdbcCommand
        Dim dr As OdbcDataReader
        Dim strsql, strsql1 As String

        ' Stored before the query runs, so CantidadVendida uses the code as typed even when the
        ' lookup finds no row or matched through a pack or alternative code.
        CODIGO = unCodigo
        Dim str As String = ""
        ' Mid counts from 1, so this keeps at most the first seven characters, and a shorter code
        ' is kept whole. Example: a scanned scale code of "1234567089912" gives "1234567". That
        ' value matches prod_id "1234567" only when that product's prod_balanza is 'SI'.
        Dim str2 As String = Mid(unCodigo, 1, 7)

        ' str is appended to both UNION branches. A nonzero att_id therefore limits the pack match
        ' and the direct match alike to that one variant, and 0 leaves both unfiltered.
        If att_id <> 0 Then
            str = " AND prod_id_att = " & att_id & " "
        End If

        ' SI EXISTE EL PROD_BULTO_ID = CODIGO TOMA LA CANTIDAD
        strsql = "SELECT * FROM ( SELECT v.prod_id, prod_descrip , prod_prelis, prod_precos, iva_id, prod_pre1, " _
        & "prod_pre2, prod_pre3, prod_rent1, prod_rent2, prod_rent3, prod_stock_act, prod_stock_cri, " _
        & "prod_stock_ped, rubro_id, marca_id, prod_cod_alternativo, prod_ubicacion, prod_cod_bulto, " _
        & "prod_cant_bulto, prov_id, prod_habilitado, prov_razsoc, rubro, marca, iva, prod_observaciones, " _
        & "prod_alerta, iva_valor, prod_precio_manual, usar_rentabilidad, fecha_alta, " _
        & " envio_web, subrubro_id, subrubro_desc, subrubro3_desc, subrubro3_id, codrem1, codrem2, codrem3, " _
        & "mon_id, mon_descrip, mon_valor, es_matprim, es_produccion, prod_pre4, prod_rent4, unidad, unidad_id, prod_alerta_on, " _
        & "prod_balanza, tiene_subprod, fecha_ult_act, fecha_ult_mov, prod_bulto_id, prod_descr, " _
        & "prod_cantbul, prod_pre, es_servicio, prod_oferta, prod_pre5, prod_rent5, prod_impint, tipo_id, att1, att1_desc, att2, att2_desc, stock_total, prod_id_att , descripcion_unica, ver_att_desc,hab_venta, bulk_cant_acu, cant_ponderada, costo_flete, costo_prov, tp1,tp2,tp3, codigo_sku,prod_alquiler, prod_estado, gestion_cos_subprod " _
        & "FROM view_productos v INNER JOIN productos_bulto pb ON v.prod_id = pb.prod_id " _
        & "WHERE prod_bulto_id = ? AND (pb.vps_id= " & unDeposito_VPS_ID & " )  " & str _
        & "UNION " _
        & "SELECT prod_id , prod_descrip  " _
        & ",prod_prelis  " _
        & ",prod_precos  " _
        & ",iva_id  " _
        & ",prod_pre1  " _
        & ",prod_pre2  " _
        & ",  prod_pre3, prod_rent1 " _
        & ",prod_rent2  " _
        & ",  prod_rent3,  " _
        & "prod_stock_act,  " _
        & "prod_stock_cri,  " _
        & "prod_stock_ped,  " _
        & "rubro_id,  " _
        & "marca_id,  " _
        & "prod_cod_alternativo," _
        & "prod_ubicacion  " _
        & ",prod_cod_bulto  " _
        & ",prod_cant_bulto  " _
        & ",  prov_id," _
        & "prod_habilitado  " _
        & ",prov_razsoc  , " _
        & "rubro,  " _
        & "marca,  " _
        & "iva," _
        & "prod_observaciones  " _
        & ",prod_alerta  " _
        & ",  iva_valor," _
        & "prod_precio_manual  " _
        & ",usar_rentabilidad  " _
        & ",fecha_alta  " _
        & ",envio_web  ," _
        & "  subrubro_id,  " _
        & "subrubro_desc,  " _
        & "subrubro3_desc,  " _
        & "subrubro3_id,  " _
        & "codrem1,  " _
        & "codrem2, " _
        & "codrem3,  " _
        & "mon_id,  " _
        & "mon_descrip,  " _
        & "mon_valor," _
        & "es_matprim  " _
        & ",es_produccion  " _
        & ",prod_pre4  " _
        & ",prod_rent4  " _
        & ",  unidad, unidad_id," _
        & "prod_alerta_on  " _
        & ",prod_balanza  " _
        & ",tiene_subprod  " _
        & ",fecha_ult_act  " _
        & ",fecha_ult_mov, '' as prod_bulto_id, '' as prod_descr, 0 as prod_cantbul, 0 as prod_pre, es_servicio,  prod_oferta, prod_pre5, prod_rent5, prod_impint, tipo_id, att1, att1_desc, att2, att2_desc, stock_total, prod_id_att , descripcion_unica, ver_att_desc,hab_venta, bulk_cant_acu, cant_ponderada, costo_flete, costo_prov, tp1,tp2,tp3 ,codigo_sku,prod_alquiler, prod_estado, gestion_cos_subprod " _
        & "FROM view_productos v WHERE (v.prod_id = ? OR prod_cod_bulto= ? or prod_cod_alternativo =?  or codigo_sku =?  OR (v.prod_id= ? and prod_balanza='SI' ) ) AND (v.vps_id= " & unDeposito_VPS_ID & " )  " & str & ") as foo limit 1 "

        ' ODBC binds the ? markers by position, so this order must follow the query text:
        ' prod_bulto_id, then prod_id, prod_cod_bulto, prod_cod_alternativo and codigo_sku, and
        ' last the seven-character prefix for the scale condition.
        Dim parametros() As Object = {unCodigo, unCodigo, unCodigo, unCodigo, unCodigo, str2}

        ' When inicioCentral.com_empcodigo equals 1531, the query is replaced by an exact prod_id
        ' match in the deposit. It has no pack branch and no alternative, SKU or scale matching,
        ' so the pack fields always come back as '' and 0.
        If inicioCentral.com_empcodigo = 1531 Then
            strsql = "SELECT * FROM ( SELECT prod_id , prod_descrip  " _
        & ",prod_prelis  " _
        & ",prod_precos  " _
        & ",iva_id  " _
        & ",prod_pre1  " _
        & ",prod_pre2  " _
        & ",  prod_pre3, prod_rent1 " _
        & ",prod_rent2  " _
        & ",  prod_rent3,  " _
        & "prod_stock_act,  " _
        & "prod_stock_cri,  " _
        & "prod_stock_ped,  " _
        & "rubro_id,  " _
        & "marca_id,  " _
        & "prod_cod_alternativo," _
        & "prod_ubicacion  " _
        & ",prod_cod_bulto  " _
        & ",prod_cant_bulto  " _
        & ",  prov_id," _
        & "prod_habilitado  " _
        & ",prov_razsoc  , " _
        & "rubro,  " _
        & "marca,  " _
        & "iva," _
        & "prod_observaciones  " _
        & ",prod_alerta  " _
        & ",  iva_valor," _
        & "prod_precio_manual  " _
        & ",usar_rentabilidad  " _
        & ",fecha_alta  " _
        & ",envio_web  ," _
        & "  subrubro_id,  " _
        & "subrubro_desc,  " _
        & "subrubro3_desc,  " _
        & "subrubro3_id,  " _
        & "codrem1,  " _
        & "codrem2, " _
        & "codrem3,  " _
        & "mon_id,  " _
        & "mon_descrip,  " _
        & "mon_valor," _
        & "es_matprim  " _
        & ",es_produccion  " _
        & ",prod_pre4  " _
        & ",prod_rent4  " _
        & ",  unidad, unidad_id," _
        & "prod_alerta_on  " _
        & ",prod_balanza  " _
        & ",tiene_subprod  " _
        & ",fecha_ult_act  " _
        & ",fecha_ult_mov, '' as prod_bulto_id, '' as prod_descr, 0 as prod_cantbul, 0 as prod_pre, es_servicio,  prod_oferta, prod_pre5, prod_rent5, prod_impint, tipo_id, att1, att1_desc, att2, att2_desc, stock_total, prod_id_att , descripcion_unica, ver_att_desc,hab_venta, bulk_cant_acu, cant_ponderada, costo_flete, costo_prov, tp1,tp2,tp3, codigo_sku,prod_alquiler, prod_estado, gestion_cos_subprod " _
        & "FROM view_productos v WHERE (v.prod_id = ?  " _
        & " ) AND (v.vps_id= " & unDeposito_VPS_ID & " )  " & str & ") as foo limit 1 "

            ' The parameter list shrinks to one value to match the single ? left in the
            ' replacement query. Keeping the six-value list would bind more values than markers.
            parametros = New Object() {unCodigo}
        End If

        cmd = New OdbcCommand(strsql, CONN)
        ' Passing the array as a whole fills the ParamArray of AgregoParametros, so each element
        ' becomes its own positional parameter.
        AgregoParametros(cmd, parametros)
        dr = cmd.ExecuteReader

        ' Only the first row is read. Numeric columns pass through Convert.ToString and then the
        ' implicit conversion into Double or Integer fields. A NULL in one of them becomes an
        ' empty string that fails to convert and sends control to L0. prod_cant_bulto,
        ' prod_cantbul and prod_pre are checked for DBNull and become 0 instead.
        If dr.Read Then
            tcod = Convert.ToString(dr("prod_id"))
            tdes = Convert.ToString(dr("prod_descrip"))
            vDescripcionUnica = Convert.ToString(dr("descripcion_unica"))
            tprecos = Convert.ToString((dr("prod_precos")))
            tpre1 = Convert.ToString((dr("prod_pre1")))
            ' The price in use starts as list price 1 on every load, whatever was set before
            ' through precio_utilizado.
            tprecio_utilizado = Convert.ToString((dr("prod_pre1")))
            tpre2 = Convert.ToString((dr("prod_pre2")))
            tpre3 = Convert.ToString((dr("prod_pre3")))
            tpre4 = Convert.ToString((dr("prod_pre4")))
            tpre5 = Convert.ToString((dr("prod_pre5")))
            tren1 = Convert.ToString(dr("prod_rent1"))
            tren2 = Convert.ToString(dr("prod_rent2"))
            tren3 = Convert.ToString(dr("prod_rent3"))
            tren4 = Convert.ToString(dr("prod_rent4"))
            tren5 = Convert.ToString(dr("prod_rent5"))
            timp_interno = Convert.ToString(dr("prod_impint"))
            civa = Convert.ToString(dr("iva"))
            tiva = Convert.ToString(dr("iva_valor"))
            tstoact = Convert.ToString((dr("prod_stock_act")))
            tstocri = Convert.ToString((dr("prod_stock_cri")))
            tstoped = Convert.ToString((dr("prod_stock_ped")))
            crub = Convert.ToString(dr("rubro"))
            trub = Convert.ToString(dr("rubro_id"))
            cmar = Convert.ToString(dr("marca"))
            tmar = Convert.ToString(dr("marca_id"))
            cprov = Convert.ToString(dr("prov_razsoc"))
            tprov = Convert.ToString(dr("prov_id"))
            tcodalt = Convert.ToString(dr("prod_cod_alternativo"))
            tubi = Convert.ToString(dr("prod_ubicacion"))
            tcodbul = Convert.ToString(dr("prod_cod_bulto"))
            tcanbul = IIf(dr("prod_cant_bulto") Is DBNull.Value, 0, dr("prod_cant_bulto"))
            tobs = Convert.ToString(dr("prod_observaciones"))
            tmoneda = Convert.ToString(dr("mon_id"))
            cmoneda = Convert.ToString(dr("mon_descrip"))
            vmoneda = Convert.ToString(dr("mon_valor"))
            ' Comparison is exact and case-sensitive under the default Option Compare Binary, so
            ' "Si" or "si" gives False.
            thab = IIf((Convert.ToString(dr("prod_habilitado"))) = "SI", True, False)
            taler = IIf((Convert.ToString(dr("prod_alerta"))) = "SI", True, False)
            tpreman = IIf((Convert.ToString(dr("prod_precio_manual"))) = "SI", True, False)
            usa_rent = IIf((Convert.ToString(dr("usar_rentabilidad"))) = "SI", True, False)
            tweb = Convert.ToString(dr("envio_web"))
            sub_id = Convert.ToString(dr("subrubro_id"))
            sub_desc = Convert.ToString(dr("subrubro_desc"))
            sub3_id = Convert.ToString(dr("subrubro3_id"))
            sub3_desc = Convert.ToString(dr("subrubro3_desc"))
            es_matprim = Convert.ToString(dr("es_matprim"))
            es_produccion = Convert.ToString(dr("es_produccion"))
            prod_alerta_on = Convert.ToString(dr("prod_alerta_on"))
            prod_balanza = Convert.ToString(dr("prod_balanza"))
            vunidad_desc = Convert.ToString(dr("unidad"))
            tiene_subprod = Convert.ToString(dr("tiene_subprod"))
            vtipo_mercaderia = Convert.ToString(dr("tipo_id"))
            tCodBulto = Convert.ToString(dr("prod_bulto_id"))
            tDescBulto = Convert.ToString(dr("prod_descr"))
            tCantBulto = IIf(dr("prod_cantbul") Is DBNull.Value, 0, dr("prod_cantbul"))
            tPreBulto = IIf(dr("prod_pre") Is DBNull.Value, 0, dr("prod_pre"))
            ' The text is compared with a number, so Visual Basic converts it to a number first. A
            ' value of 1 sets es_servicio, 2 sets es_optica, and any other number leaves both at
            ' 0.
            es_servicio = IIf((Convert.ToString(dr("es_servicio"))) = 1, 1, 0)
            es_optica = IIf((Convert.ToString(dr("es_servicio"))) = 2, 1, 0)
            ' Keeps the raw value, so module types other than 1 and 2 are still available through
            ' TipoMODULO_ADICIONAL.
            modulo_adicional_tipo = (Convert.ToString(dr("es_servicio")))
            prod_oferta = Convert.ToString(dr("prod_oferta"))
            vprod_stock_total = Convert.ToString(dr("stock_total"))
            ver_att_desc = Convert.ToString(dr("ver_att_desc"))
            bulk_cant_acu = Convert.ToString(dr("bulk_cant_acu"))
            hab_att_venta = Convert.ToString(dr("hab_venta"))
            cant_ponderada = Convert.ToString((dr("cant_ponderada")))
            vCosto_Flete = Convert.ToString((dr("costo_flete")))
            vCostoProv = Convert.ToString((dr("costo_prov")))
            vTP1 = Convert.ToString((dr("tp1")))
            vTP2 = Convert.ToString((dr("tp2")))
            vTP3 = Convert.ToString((dr("tp3")))
            vAlquiler = Convert.ToString((dr("prod_alquiler")))
            vCodigo_sku = Convert.ToString(dr("codigo_sku"))
            vEstado = Convert.ToString(dr("prod_estado"))
            vGestionCosSubProd = Convert.ToString(dr("gestion_cos_subprod"))

            vprod_id_att = Convert.ToString((dr("prod_id_att")))
            vAtt1 = Convert.ToString(dr("att1"))
            vAtt1_desc = Convert.ToString(dr("att1_desc"))
            vAtt2 = Convert.ToString(dr("att2"))
            vAtt2_desc = Convert.ToString(dr("att2_desc"))

            ' For a product without variants, the deposit stock is replaced with stock_total.
            ' Example: a row with prod_id_att 0, prod_stock_act 4 and stock_total 10 makes
            ' stock_actual_producto read "10". A row for a variant keeps 4.
            If vprod_id_att = 0 Then
                tstoact = vprod_stock_total
            End If

            ' Assigned only after a row is read, which is why Atributo1 and Atributo2 filter on
            ' deposit 0 after a lookup that found nothing.
            vDepositoID = unDeposito_VPS_ID

        End If
        dr.Close()
        Exit Sub
' On any error the constructor stops, rebuilds the connection through CrearConexion and rethrows
' the error to the caller.
L0:
        ' The exception is captured before CrearConexion runs, so the error rethrown to the caller
        ' is the one raised while loading.
        Dim exCarga As Exception = Err.GetException()
        Call CrearConexion()
        Throw exCarga
    End Sub

    Private Sub AgregoParametros(ByVal cmd As OdbcCommand, ByVal ParamArray valores() As Object)
        For i As Integer = 0 To valores.Length - 1
            cmd.Parameters.Add("@p" & i, valores(i))
        Next
    End Sub

    ''' <summary>
    ''' Returns the att_desc of the 'Atributo 1' definition for this product's tipo_id in
    ''' vDepositoID. When no definition exists, ExecuteScalar gives Nothing and so does this
    ''' function. There is no error handler, so database errors reach the caller.
    ''' </summary>
    Public Function Atributo1() As String
        Dim strsql, ver_desc As String
        Dim cmd As OdbcCommand

        ' The deposit id is written into the text while the type id is bound. vDepositoID is 0
        ' unless the lookup constructor found the product.
        strsql = "select att_desc  from atributos a WHERE tipo_id = ? AND orden = 'Atributo 1' AND vps_id= " & vDepositoID & " "
        cmd = New OdbcCommand(strsql, CONN)
        AgregoParametros(cmd, vtipo_mercaderia)

        ver_desc = cmd.ExecuteScalar
        Return ver_desc
    End Function

    ''' <summary>
    ''' Same lookup as Atributo1 for the 'Atributo 2' definition, with the same dependence on
    ''' vtipo_mercaderia and vDepositoID.
    ''' </summary>
    Public Function Atributo2() As String
        Dim strsql, ver_desc As String
        Dim cmd As OdbcCommand

        strsql = "select att_desc  from atributos a WHERE tipo_id = ? AND orden = 'Atributo 2' AND vps_id= " & vDepositoID & " "
        cmd = New OdbcCommand(strsql, CONN)
        AgregoParametros(cmd, vtipo_mercaderia)

        ver_desc = cmd.ExecuteScalar
        Return ver_desc
    End Function

    ''' <summary>
    ''' Asks the database function f_cantidad_vendida for the quantity sold of CODIGO over the given
    ''' number of days. Returns 0 when no row comes back. Any error rebuilds the connection and
    ''' returns what was assigned so far (0 when nothing was) without rethrowing, so a failure looks
    ''' like a count of 0.
    ''' </summary>
    Public Function CantidadVendida(ByVal dias As Integer) As Double

        '*********************************************************************************************
        'FUNCTION Busca Cantidad Vendida en los ultimos dias
        '*********************************************************************************************

        On Error GoTo L0
        Dim strsql As String
        Dim cmd As OdbcCommand
        Dim dr As OdbcDataReader

        ' The day count goes into the text as a number. For example, dias 30 gives "SELECT
        ' f_cantidad_vendida(?, 30) as cant_vend".
        strsql = "SELECT f_cantidad_vendida(?, " & dias & ") as cant_vend  "
        cmd = New OdbcCommand(strsql, CONN)
        ' Binds CODIGO, the code as typed, rather than tcod. A product found through a pack or
        ' alternative code is therefore counted under that typed code.
        AgregoParametros(cmd, CODIGO)
        dr = cmd.ExecuteReader

        If dr.Read Then
            ' The result goes through text into the Double return value, so a NULL result fails
            ' the conversion and takes the L0 path, giving 0.
            CantidadVendida = Convert.ToString((dr("cant_vend")))
        End If

        dr.Close()
        Exit Function
L0:
        Call CrearConexion()
    End Function

    ''' <summary>
    ''' Returns the lowest purchase cost recorded for tcod, with the supplier and purchase date, as
    ''' text. When several purchases share that cost, the most recent one wins. There is no error
    ''' handler, so database errors reach the caller.
    ''' </summary>
    Public Function ProveedorMejorPrecio() As String
        Dim cmd As OdbcCommand
        Dim DR As OdbcDataReader
        Dim strsql As String
        Dim ProveedorMejorPrecio_str As String

        ' compras_det gives the unit cost, compras the date and supplier id, and proveedores the
        ' name. The productos join restricts the rows to the product as defined in the login
        ' deposit.
        strsql = "SELECT  c.prod_precio as Costo, prov_razsoc as Proveedor, DATE_FORMAT(compra_fecha,'%d/%m/%Y') as fecha " & _
        "FROM compras_det c INNER JOIN productos p ON c.prod_id = p.prod_id " & _
        "INNER JOIN compras cc ON cc.compra_id = c.compra_id " & _
        "INNER JOIN proveedores pp ON cc.prov_id = pp.prov_id " & _
        "where c.prod_id = ? AND p.vps_id = ? order by costo asc, compra_fecha desc limit 1 "


        cmd = New OdbcCommand(strsql, CONN)
        ' Filters on tcod, the prod_id found, and on vclass_login.VPS_ID, not on the deposit
        ' used to load the object.
        AgregoParametros(cmd, tcod, vclass_login.VPS_ID)
        ' Returned unchanged when the product has no purchase rows in that deposit.
        ProveedorMejorPrecio_str = "No hay datos disponibles"


        DR = cmd.ExecuteReader
        If DR.Read Then

            ' The result reads cost, supplier in parentheses, then the date as dd/mm/yyyy. For
            ' example, cost 120.5 from supplier X gives "120.5 (X) " followed by the date.
            ProveedorMejorPrecio_str = Convert.ToString(DR("Costo")) & " (" & Convert.ToString(DR("Proveedor")) & ") " & Convert.ToString(DR("fecha"))

        End If

        DR.Close()

        Return ProveedorMejorPrecio_str


    End Function

    ''' <summary>
    ''' Mirror of ProveedorMejorPrecio that returns the highest purchase cost instead. Ties are
    ''' again resolved toward the most recent purchase, and it uses the same text format and default
    ''' message.
    ''' </summary>
    Public Function ProveedorPeorPrecio() As String
        Dim cmd As OdbcCommand
        Dim DR As OdbcDataReader
        Dim strsql As String
        Dim ProveedorPeorPrecio_str As String

        strsql = "SELECT  c.prod_precio as Costo, prov_razsoc as Proveedor, DATE_FORMAT(compra_fecha,'%d/%m/%Y') as fecha " & _
        "FROM compras_det c INNER JOIN productos p ON c.prod_id = p.prod_id " & _
        "INNER JOIN compras cc ON cc.compra_id = c.compra_id " & _
        "INNER JOIN proveedores pp ON cc.prov_id = pp.prov_id " & _
        "where c.prod_id = ? AND p.vps_id = ? order by costo desc, compra_fecha desc limit 1 "


        cmd = New OdbcCommand(strsql, CONN)
        ' Binds the same two values as ProveedorMejorPrecio: tcod and the login deposit.
        AgregoParametros(cmd, tcod, vclass_login.VPS_ID)
        ProveedorPeorPrecio_str = "No hay datos disponibles"


        DR = cmd.ExecuteReader
        If DR.Read Then

            ProveedorPeorPrecio_str = Convert.ToString(DR("Costo")) & " (" & Convert.ToString(DR("Proveedor")) & ") " & Convert.ToString(DR("fecha"))

        End If

        DR.Close()

        Return ProveedorPeorPrecio_str


    End Function

    ''' <summary>
    ''' Returns the most recent purchase of tcod, whatever its cost, in the same text format as the
    ''' other two supplier queries. Purchases on the same date have no further ordering, so the
    ''' database picks among them.
    ''' </summary>
    Public Function ProveedorUltimoPrecio() As String
        Dim cmd As OdbcCommand
        Dim DR As OdbcDataReader
        Dim strsql As String
        Dim ProveedorUltimoPrecio_str As String

        strsql = "SELECT  c.prod_precio as Costo, prov_razsoc as Proveedor, DATE_FORMAT(compra_fecha,'%d/%m/%Y') as fecha " & _
        "FROM compras_det c INNER JOIN productos p ON c.prod_id = p.prod_id " & _
        "INNER JOIN compras cc ON cc.compra_id = c.compra_id " & _
        "INNER JOIN proveedores pp ON cc.prov_id = pp.prov_id " & _
        "where c.prod_id = ? AND p.vps_id = ?  order by  compra_fecha desc limit 1 "


        cmd = New OdbcCommand(strsql, CONN)
        ' Binds the same two values as the other supplier queries: tcod and the login deposit.
        AgregoParametros(cmd, tcod, vclass_login.VPS_ID)
        ProveedorUltimoPrecio_str = "No hay datos disponibles"


        DR = cmd.ExecuteReader
        If DR.Read Then

            ProveedorUltimoPrecio_str = Convert.ToString(DR("Costo")) & " (" & Convert.ToString(DR("Proveedor")) & ") " & Convert.ToString(DR("fecha"))

        End If

        DR.Close()

        Return ProveedorUltimoPrecio_str


    End Function

#Region "PROPIEDADES"

#Region "PROPIEDADES DEL PROCUTO"


    ''' <summary>
    ''' Writing this changes tcod only. It reloads nothing, but it redirects the three supplier
    ''' queries and BUSCO_PRECIO_BULTO_CANTIDAD_ACUMULADA to the new prod_id.
    ''' </summary>
    Public Property codigo_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Codigo de Producto
        '*********************************************************************************************
        Get
            Return tcod
        End Get
        Set(ByVal value As String)
            tcod = value
        End Set
    End Property

    Public Property codigo_sku() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Codigo SKU de Producto
        '*********************************************************************************************
        Get
            Return vCodigo_sku
        End Get
        Set(ByVal value As String)
            vCodigo_sku = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the Double variant id as text, "0" for a product without variants. Setting it does
    ''' not reload the variant's stock or attributes.
    ''' </summary>
    Public Property codigo_attributo_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Id de Atributo de Producto
        '*********************************************************************************************
        Get
            Return (vprod_id_att)
        End Get
        Set(ByVal value As String)
            vprod_id_att = (value)
        End Set
    End Property

    Public Property descrip_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descripcion de Producto
        '*********************************************************************************************
        Get
            Return tdes
        End Get
        Set(ByVal value As String)
            tdes = value
        End Set
    End Property

    ''' <summary>
    ''' String view of a Double field: prod_alquiler reads back as a number formatted as text, and a
    ''' non-numeric value set here throws.
    ''' </summary>
    Public Property ProductoAlquiler() As String
        Get
            Return (vAlquiler)
        End Get
        Set(ByVal value As String)
            vAlquiler = (value)
        End Set
    End Property

    Public Property descripcionUnicaProducto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descripcion Unica de Producto
        '*********************************************************************************************
        Get
            Return vDescripcionUnica
        End Get
        Set(ByVal value As String)
            vDescripcionUnica = value
        End Set
    End Property

    ''' <summary>
    ''' Cost price as text. Assigning text that is not numeric throws, because the field is a
    ''' Double.
    ''' </summary>
    Public Property precosto_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Precio de Costo
        '*********************************************************************************************
        Get
            Return tprecos
        End Get
        Set(ByVal value As String)
            tprecos = value
        End Set
    End Property

    ''' <summary>
    ''' Changing list price 1 here does not change precio_utilizado, which keeps the value it got at
    ''' load time.
    ''' </summary>
    Public Property precio1_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Precio 1
        '*********************************************************************************************
        Get
            Return tpre1
        End Get
        Set(ByVal value As String)
            tpre1 = value
        End Set
    End Property

    Public Property precio2_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Precio 2
        '*********************************************************************************************
        Get
            Return tpre2
        End Get
        Set(ByVal value As String)
            tpre2 = value
        End Set
    End Property

    Public Property precio3_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Precio 3
        '*********************************************************************************************
        Get
            Return tpre3
        End Get
        Set(ByVal value As String)
            tpre3 = value
        End Set
    End Property

    Public Property precio4_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Precio 4
        '*********************************************************************************************
        Get
            Return tpre4
        End Get
        Set(ByVal value As String)
            tpre4 = value
        End Set
    End Property

    Public Property precio5_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Precio 5
        '*********************************************************************************************
        Get
            Return tpre5
        End Get
        Set(ByVal value As String)
            tpre5 = value
        End Set
    End Property

    ''' <summary>
    ''' prod_impint as text over a Double field, with the same conversion rules as the prices.
    ''' </summary>
    Public Property impuesto_interno_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Impuesto Interno
        '*********************************************************************************************
        Get
            Return timp_interno
        End Get
        Set(ByVal value As String)
            timp_interno = value
        End Set
    End Property

    Public Property rentabilidad1_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Rentabilidad 1
        '*********************************************************************************************
        Get
            Return tren1
        End Get
        Set(ByVal value As String)
            tren1 = value
        End Set
    End Property

    Public Property rentabilidad2_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Rentabilidad 2
        '*********************************************************************************************
        Get
            Return tren2
        End Get
        Set(ByVal value As String)
            tren2 = value
        End Set
    End Property

    Public Property rentabilidad3_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Rentabilidad 3
        '*********************************************************************************************
        Get
            Return tren3
        End Get
        Set(ByVal value As String)
            tren3 = value
        End Set
    End Property

    Public Property rentabilidad4_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Rentabilidad 4
        '*********************************************************************************************
        Get
            Return tren4
        End Get
        Set(ByVal value As String)
            tren4 = value
        End Set
    End Property

    Public Property rentabilidad5_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Rentabilidad 5
        '*********************************************************************************************
        Get
            Return tren5
        End Get
        Set(ByVal value As String)
            tren5 = value
        End Set
    End Property

    Public Property iva_desc_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descrip de I.V.A.
        '*********************************************************************************************
        Get
            Return civa
        End Get
        Set(ByVal value As String)
            civa = value
        End Set
    End Property

    ''' <summary>
    ''' iva_valor as text over a Double. iva_desc_producto holds the matching iva description from
    ''' the same row.
    ''' </summary>
    Public Property iva_valor_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Valor de I.V.A.
        '*********************************************************************************************
        Get
            Return tiva
        End Get
        Set(ByVal value As String)
            tiva = value
        End Set
    End Property

    ''' <summary>
    ''' OtorgoStock reads this property. Setting it therefore changes the outcome of later stock
    ''' checks without touching the database.
    ''' </summary>
    Public Property stock_actual_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Stock Actual
        '*********************************************************************************************
        Get
            Return tstoact
        End Get
        Set(ByVal value As String)
            tstoact = value
        End Set
    End Property

    ''' <summary>
    ''' stock_total as text. Only the lookup constructor loads it, so after a BUSCO_PRODUCTO method
    ''' it keeps its previous value.
    ''' </summary>
    Public Property stock_total_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Stock Total
        '*********************************************************************************************
        Get
            Return vprod_stock_total
        End Get
        Set(ByVal value As String)
            vprod_stock_total = value
        End Set
    End Property


    Public Property stock_critico_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Stock Critico
        '*********************************************************************************************
        Get
            Return tstocri
        End Get
        Set(ByVal value As String)
            tstocri = value
        End Set
    End Property

    Public Property stock_pedido_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Stock Pedido
        '*********************************************************************************************
        Get
            Return tstoped
        End Get
        Set(ByVal value As String)
            tstoped = value
        End Set
    End Property

    Public Property rubro_desc_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descrip. de Rubro
        '*********************************************************************************************
        Get
            Return crub
        End Get
        Set(ByVal value As String)
            crub = value
        End Set
    End Property

    ''' <summary>
    ''' Integer rubro_id exposed as text. Setting it does not change rubro_desc_producto.
    ''' </summary>
    Public Property rubro_id_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Id de Rubro
        '*********************************************************************************************
        Get
            Return trub
        End Get
        Set(ByVal value As String)
            trub = value
        End Set
    End Property

    Public Property marca_desc_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descrip. de Marca
        '*********************************************************************************************
        Get
            Return cmar
        End Get
        Set(ByVal value As String)
            cmar = value
        End Set
    End Property

    ''' <summary>
    ''' Integer marca_id as text. It is independent of marca_desc_producto once loaded.
    ''' </summary>
    Public Property marca_id_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Id de Marca
        '*********************************************************************************************
        Get
            Return tmar
        End Get
        Set(ByVal value As String)
            tmar = value
        End Set
    End Property

    Public Property proveedor_desc_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descrip. de Proveedor
        '*********************************************************************************************
        Get
            Return cprov
        End Get
        Set(ByVal value As String)
            cprov = value
        End Set
    End Property

    ''' <summary>
    ''' Integer prov_id as text. It is independent of proveedor_desc_producto once loaded.
    ''' </summary>
    Public Property proveedor_id_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Id de Proveedor
        '*********************************************************************************************
        Get
            Return tprov
        End Get
        Set(ByVal value As String)
            tprov = value
        End Set
    End Property


    Public Property codigo_alternativo_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Codigo Alternativo
        '*********************************************************************************************
        Get
            Return tcodalt
        End Get
        Set(ByVal value As String)
            tcodalt = value
        End Set
    End Property

    Public Property ubicacion_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Ubicación en Deposito
        '*********************************************************************************************
        Get
            Return tubi
        End Get
        Set(ByVal value As String)
            tubi = value
        End Set
    End Property

    Public Property codigo_bulto_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Codigo de Bulto
        '*********************************************************************************************
        Get
            Return tcodbul
        End Get
        Set(ByVal value As String)
            tcodbul = value
        End Set
    End Property

    ''' <summary>
    ''' Double pack quantity as text. It reads "0" when the column was NULL.
    ''' </summary>
    Public Property cantidad_bulto_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Cantidad por Bulto
        '*********************************************************************************************
        Get
            Return tcanbul
        End Get
        Set(ByVal value As String)
            tcanbul = value
        End Set
    End Property

    Public Property observaciones_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Observaciones de Producto
        '*********************************************************************************************
        Get
            Return tobs
        End Get
        Set(ByVal value As String)
            tobs = value
        End Set
    End Property


    ''' <summary>
    ''' Boolean exposed as text. It reads "True" or "False", not the "SI" stored in the database.
    ''' </summary>
    Public Property habilitado_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si esta Habilitado
        '*********************************************************************************************
        Get
            Return thab
        End Get
        Set(ByVal value As String)
            thab = value
        End Set
    End Property

    ''' <summary>
    ''' Reads "True" only when prod_alerta was "SI". OtorgoStock skips its stock check entirely when
    ''' this is False.
    ''' </summary>
    Public Property alerta_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si desea ver Alerta
        '*********************************************************************************************
        Get
            Return taler
        End Get
        Set(ByVal value As String)
            taler = value
        End Set
    End Property

    ''' <summary>
    ''' Raw prod_alerta_on text, a different column from the prod_alerta flag behind
    ''' alerta_producto.
    ''' </summary>
    Public Property alerta_on() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si desea la Alerta
        '*********************************************************************************************
        Get
            Return prod_alerta_on
        End Get
        Set(ByVal value As String)
            prod_alerta_on = value
        End Set
    End Property

    ''' <summary>
    ''' Raw prod_balanza text. 'SI' is the value the lookup constructor's scale-code match looks
    ''' for.
    ''' </summary>
    Public Property balanza() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si el Producto es de Balanza
        '*********************************************************************************************
        Get
            Return prod_balanza
        End Get
        Set(ByVal value As String)
            prod_balanza = value
        End Set
    End Property


    Public Property precio_manual() As Boolean
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si el Articulo se le cargo un precio manualmente
        '*********************************************************************************************
        Get
            Return tpreman
        End Get
        Set(ByVal value As Boolean)
            tpreman = value
        End Set
    End Property

    Public Property usar_rentabilidad() As Boolean
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si el Articulo se utiliza Rentabilidad o Precio Manual
        '*********************************************************************************************
        Get
            Return usa_rent
        End Get
        Set(ByVal value As Boolean)
            usa_rent = value
        End Set
    End Property


    ''' <summary>
    ''' Starts at list price 1 on every load. Setting it lets a caller record a different price
    ''' without touching the five list prices.
    ''' </summary>
    Public Property precio_utilizado() As Double
        '*********************************************************************************************
        'PROPIEDAD Devuelve Precio Utilizado en el Producto
        '*********************************************************************************************
        Get
            Return tprecio_utilizado
        End Get
        Set(ByVal value As Double)
            tprecio_utilizado = value
        End Set
    End Property

    Public Property envio_web() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si el Producto se Envia a la Web
        '*********************************************************************************************
        Get
            Return tweb
        End Get
        Set(ByVal value As String)
            tweb = value
        End Set
    End Property

    Public Property producto_oferta() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si el Producto esta en Oferta
        '*********************************************************************************************
        Get
            Return prod_oferta
        End Get
        Set(ByVal value As String)
            prod_oferta = value
        End Set
    End Property

    Public Property subrubro_desc_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descrip. de Sub-Rubro
        '*********************************************************************************************
        Get
            Return sub_desc
        End Get
        Set(ByVal value As String)
            sub_desc = value
        End Set
    End Property

    Public Property subrubro_id_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Id de Sub-Rubro
        '*********************************************************************************************
        Get
            Return sub_id
        End Get
        Set(ByVal value As String)
            sub_id = value
        End Set
    End Property

    Public Property subrubro3_desc_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descrip. de Sub-Rubro 3
        '*********************************************************************************************
        Get
            Return sub3_desc
        End Get
        Set(ByVal value As String)
            sub3_desc = value
        End Set
    End Property

    Public Property subrubro3_id_producto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Id de Sub-Rubro 3
        '*********************************************************************************************
        Get
            Return sub3_id
        End Get
        Set(ByVal value As String)
            sub3_id = value
        End Set
    End Property

    Public Property moneda_id() As Integer
        '*********************************************************************************************
        'PROPIEDAD Devuelve Id de Moneda
        '*********************************************************************************************
        Get
            Return tmoneda
        End Get
        Set(ByVal value As Integer)
            tmoneda = value
        End Set
    End Property

    Public Property moneda_descrip() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descrip. de Moneda
        '*********************************************************************************************
        Get
            Return cmoneda
        End Get
        Set(ByVal value As String)
            cmoneda = value
        End Set
    End Property

    Public Property moneda_valor() As Double
        '*********************************************************************************************
        'PROPIEDAD Devuelve Valor de Moneda
        '*********************************************************************************************
        Get
            Return vmoneda
        End Get
        Set(ByVal value As Double)
            vmoneda = value
        End Set
    End Property

    Public Property es_MateriaPrima() As Integer
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si es Materia Prima o No
        '*********************************************************************************************
        Get
            Return es_matprim
        End Get
        Set(ByVal value As Integer)
            es_matprim = value
        End Set
    End Property

    Public Property EsProduccion() As Integer
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si es Produccion o No
        '*********************************************************************************************
        Get
            Return es_produccion
        End Get
        Set(ByVal value As Integer)
            es_produccion = value
        End Set
    End Property

    Public Property TieneSubproductos() As Integer
        '*********************************************************************************************
        'PROPIEDAD Devuelve si Tiene Sub-Productos o No
        '*********************************************************************************************
        Get
            Return tiene_subprod
        End Get
        Set(ByVal value As Integer)
            tiene_subprod = value
        End Set
    End Property


    Public Property unidad() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descrip. de Unidad
        '*********************************************************************************************
        Get
            Return vunidad_desc
        End Get
        Set(ByVal value As String)
            vunidad_desc = value
        End Set
    End Property

    ''' <summary>
    ''' Empty unless the lookup constructor matched the code as a pack code, which makes it a way to
    ''' tell a pack sale from a unit sale.
    ''' </summary>
    Public Property CodigoBulto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Codigo del Bulto
        '*********************************************************************************************
        Get
            Return tCodBulto
        End Get
        Set(ByVal value As String)
            tCodBulto = value
        End Set
    End Property

    Public Property DescripBulto() As String
        '*********************************************************************************************
        'PROPIEDAD Devuelve Descripcion de Bulto
        '*********************************************************************************************
        Get
            Return tDescBulto
        End Get
        Set(ByVal value As String)
            tDescBulto = value
        End Set
    End Property

    ''' <summary>
    ''' Units in the matched pack (prod_cantbul). It is 0 when no pack matched or the column was
    ''' NULL.
    ''' </summary>
    Public Property CantidadBulto() As Double
        '*********************************************************************************************
        'PROPIEDAD Devuelve Cantidad en Bulto
        '*********************************************************************************************
        Get
            Return tCantBulto
        End Get
        Set(ByVal value As Double)
            tCantBulto = value
        End Set
    End Property

    ''' <summary>
    ''' Price of the matched pack (prod_pre). It is 0 when no pack matched or the column was NULL.
    ''' </summary>
    Public Property PrecioBulto() As Double
        '*********************************************************************************************
        'PROPIEDAD Devuelve Precio del Bulto
        '*********************************************************************************************
        Get
            Return tPreBulto
        End Get
        Set(ByVal value As Double)
            tPreBulto = value
        End Set
    End Property

    ''' <summary>
    ''' 1 only when the es_servicio column was 1. Other module types show up through EsOPTICA or
    ''' TipoMODULO_ADICIONAL.
    ''' </summary>
    Public Property EsServicio() As Integer
        '*********************************************************************************************
        'PROPIEDAD Devuelve si Es Servicio o No
        '*********************************************************************************************
        Get
            Return es_servicio
        End Get
        Set(ByVal value As Integer)
            es_servicio = value
        End Set
    End Property

    ''' <summary>
    ''' The raw es_servicio value, kept so callers can test module types beyond service and optica.
    ''' </summary>
    Public Property TipoMODULO_ADICIONAL() As Integer
        '*********************************************************************************************
        'PROPIEDAD Devuelve el Tipo de Modulo Adicional
        '*********************************************************************************************
        Get
            Return modulo_adicional_tipo
        End Get
        Set(ByVal value As Integer)
            modulo_adicional_tipo = value
        End Set
    End Property

    ''' <summary>
    ''' 1 only when the es_servicio column held 2.
    ''' </summary>
    Public Property EsOPTICA() As Integer
        '*********************************************************************************************
        'PROPIEDAD Devuelve Si Es OPTICA o No
        '*********************************************************************************************
        Get
            Return es_optica
        End Get
        Set(ByVal value As Integer)
            es_optica = value
        End Set
    End Property

    ''' <summary>
    ''' Integer view of a String field: the getter converts tipo_id text on each read, so an empty
    ''' tipo_id throws InvalidCastException. The setter stores the number as text, and Atributo1 and
    ''' Atributo2 bind that text.
    ''' </summary>
    Public Property tipo_mercaderia() As Integer
        Get
            Return vtipo_mercaderia
        End Get
        Set(ByVal value As Integer)
            vtipo_mercaderia = value
        End Set
    End Property

    Public Property Att1() As String
        Get
            Return vAtt1
        End Get
        Set(ByVal value As String)
            vAtt1 = value
        End Set
    End Property

    Public Property Att2() As String
        Get
            Return vAtt2
        End Get
        Set(ByVal value As String)
            vAtt2 = value
        End Set
    End Property

    Public Property Att2_DESC() As String
        Get
            Return vAtt2_desc
        End Get
        Set(ByVal value As String)
            vAtt2_desc = value
        End Set
    End Property

    Public Property Att1_DESC() As String
        Get
            Return vAtt1_desc
        End Get
        Set(ByVal value As String)
            vAtt1_desc = value
        End Set
    End Property

    Public Property VER_ATTRIBUTO_DESCRIP() As String
        Get
            Return ver_att_desc
        End Get
        Set(ByVal value As String)
            ver_att_desc = value
        End Set
    End Property

    ''' <summary>
    ''' Reads "NO" until the lookup constructor loads bulk_cant_acu.
    ''' </summary>
    Public Property BULTO_CANTIDAD_ACTUMULADA() As String
        Get
            Return bulk_cant_acu
        End Get
        Set(ByVal value As String)
            bulk_cant_acu = value
        End Set
    End Property

    Public Property HABILITADO_ATT_PRODUCTO() As String
        Get
            Return hab_att_venta
        End Get
        Set(ByVal value As String)
            hab_att_venta = value
        End Set
    End Property
    ''' <summary>
    ''' Double exposed as text, with the same conversion rules as the other numeric String
    ''' properties.
    ''' </summary>
    Public Property Cantidad_Ponderada() As String
        Get
            Return cant_ponderada
        End Get
        Set(ByVal value As String)
            cant_ponderada = value
        End Set
    End Property

    ''' <summary>
    ''' costo_flete as text. Non-numeric input to the setter throws.
    ''' </summary>
    Public Property Costo_Flete() As String
        Get
            Return vCosto_Flete
        End Get
        Set(ByVal value As String)
            vCosto_Flete = value
        End Set
    End Property

    Public Property Estado_Producto() As String
        Get
            Return vEstado
        End Get
        Set(ByVal value As String)
            vEstado = value
        End Set
    End Property
    ''' <summary>
    ''' costo_prov as text. Non-numeric input to the setter throws.
    ''' </summary>
    Public Property Costo_Prov() As String
        Get
            Return vCostoProv
        End Get
        Set(ByVal value As String)
            vCostoProv = value
        End Set
    End Property

    ''' <summary>
    ''' TP1 to TP3 keep their Double type. Only the lookup constructor, BUSCO_PRODUCTO_TRANSACTION
    ''' and BUSCO_PRODUCTO_ATRIBUTO_TRANSACTION load them; BUSCO_PRODUCTO does not.
    ''' </summary>
    Public Property TP1() As Double
        Get
            Return vTP1
        End Get
        Set(ByVal value As Double)
            vTP1 = value
        End Set
    End Property

    Public Property TP2() As Double
        Get
            Return vTP2
        End Get
        Set(ByVal value As Double)
            vTP2 = value
        End Set
    End Property

    Public Property TP3() As Double
        Get
            Return vTP3
        End Get
        Set(ByVal value As Double)
            vTP3 = value
        End Set
    End Property

    Public Property GestionCostoSubProducto() As String
        Get
            Return vGestionCosSubProd
        End Get
        Set(ByVal value As String)
            vGestionCosSubProd = value
        End Set
    End Property

#End Region

#Region "OTRAS PROPIEDADES"
    ''' <summary>
    ''' Returns "OKA" when the product has no stock alert or the quantity fits in stock. Otherwise
    ''' it returns a warning message. Example: 2 reserved in the grid, 5 requested and 3 already on
    ''' a remito give 4; against a stock of 3 that warns and shows a stock of 6 (3 plus the 3 on the
    ''' remito). Against a stock of 5 it returns "OKA".
    ''' </summary>
    Public Function OtorgoStock(ByVal vStockReservadoGrilla As Double, ByVal vStockSolicitado As Double, ByVal vStockEnRemito As Double) As String

        Dim retorno As String

        retorno = "OKA"
        ' Cantidad Otorgada sin considerar la cantidad que es descontada del pedido
        Dim vCantidad As Double = vStockReservadoGrilla + vStockSolicitado - vStockEnRemito

        ' alerta_producto is text, so it is converted to Boolean for the comparison. A product
        ' loaded without prod_alerta 'SI' returns "OKA" before any stock is checked.
        If alerta_producto = False Then
            Return retorno
        End If

        Select Case True
            ' stock_actual_producto is converted back to a number for the comparison. Equal
            ' quantities pass, so requesting exactly the stock on hand returns "OKA".
            Case vCantidad > stock_actual_producto
                ' The shown stock adds back the quantity already on a remito, since the check
                ' subtracted it from the requested total.
                retorno = "Alerta de Producto: NO dispone de Stock Suficiente" _
                                       & vbCrLf & vbCrLf & "Stock Actual: " & (stock_actual_producto + vStockEnRemito).ToString
            Case Else
                retorno = "OKA"
        End Select

        Return retorno

    End Function

#End Region

#End Region
#Region "FUNCIONES"

    ''' <summary>
    ''' Reloads this object inside the caller's transaction, matching the code against prod_id or
    ''' prod_cod_alternativo in the given deposit. It reads fewer columns than the lookup
    ''' constructor: descriptions unique to variants, attribute fields, stock_total, pack fields,
    ''' bulk_cant_acu and vDepositoID are left as they were. Reusing an object therefore keeps those
    ''' values from an earlier load.
    ''' </summary>
    Public Sub BUSCO_PRODUCTO_TRANSACTION(ByVal unCodigo As String, ByVal unDeposito_VPS_ID As Double, ByVal tran As OdbcTransaction)
        '*********************************************************************************************
        'SUB Busca Producto
        '*********************************************************************************************
        CODIGO = unCodigo
        On Error GoTo L0
        Dim cmd As OdbcCommand
        Dim dr As OdbcDataReader
        Dim strsql As String

        ' The deposit id is compared as quoted text. There is no ORDER BY or LIMIT, and the code
        ' reads only the first row returned.
        strsql = "SELECT * FROM view_productos WHERE (prod_id = ? or prod_cod_alternativo =?) AND vps_id = '" & unDeposito_VPS_ID & "'  "
        Dim parametros() As Object = {unCodigo, unCodigo}
        ' Same override as the lookup constructor when com_empcodigo equals 1531: exact prod_id
        ' only, with a single parameter.
        If inicioCentral.com_empcodigo = 1531 Then

            strsql = "SELECT * FROM view_productos WHERE prod_id = ? AND vps_id = '" & unDeposito_VPS_ID & "'  "
            parametros = New Object() {unCodigo}
        End If


        cmd = New OdbcCommand(strsql, CONN)
        AgregoParametros(cmd, parametros)
        ' Attaching the transaction lets this read run on a connection with a pending transaction
        ' and see the caller's uncommitted changes. A tran of Nothing runs the read outside any
        ' transaction.
        cmd.Transaction = tran
        dr = cmd.ExecuteReader

        ' When no row matches, every field keeps its previous value, so a failed reload does not
        ' blank an already loaded product.
        If dr.Read Then
            tcod = Convert.ToString(dr("prod_id"))
            tdes = Convert.ToString(dr("prod_descrip"))
            tprecos = Convert.ToString((dr("prod_precos")))
            tpre1 = Convert.ToString((dr("prod_pre1")))
            tprecio_utilizado = Convert.ToString((dr("prod_pre1")))
            tpre2 = Convert.ToString((dr("prod_pre2")))
            tpre3 = Convert.ToString((dr("prod_pre3")))
            tpre4 = Convert.ToString((dr("prod_pre4")))
            tpre5 = Convert.ToString((dr("prod_pre5")))
            tren1 = Convert.ToString(dr("prod_rent1"))
            tren2 = Convert.ToString(dr("prod_rent2"))
            tren3 = Convert.ToString(dr("prod_rent3"))
            tren4 = Convert.ToString(dr("prod_rent4"))
            tren5 = Convert.ToString(dr("prod_rent5"))
            timp_interno = Convert.ToString(dr("prod_impint"))
            civa = Convert.ToString(dr("iva"))
            tiva = Convert.ToString(dr("iva_valor"))
            tstoact = Convert.ToString((dr("prod_stock_act")))
            tstocri = Convert.ToString((dr("prod_stock_cri")))
            tstoped = Convert.ToString((dr("prod_stock_ped")))
            crub = Convert.ToString(dr("rubro"))
            trub = Convert.ToString(dr("rubro_id"))
            cmar = Convert.ToString(dr("marca"))
            tmar = Convert.ToString(dr("marca_id"))
            cprov = Convert.ToString(dr("prov_razsoc"))
            tprov = Convert.ToString(dr("prov_id"))
            tcodalt = Convert.ToString(dr("prod_cod_alternativo"))
            tubi = Convert.ToString(dr("prod_ubicacion"))
            tcodbul = Convert.ToString(dr("prod_cod_bulto"))
            tcanbul = IIf(dr("prod_cant_bulto") Is DBNull.Value, 0, dr("prod_cant_bulto"))
            tobs = Convert.ToString(dr("prod_observaciones"))
            tmoneda = Convert.ToString(dr("mon_id"))
            cmoneda = Convert.ToString(dr("mon_descrip"))
            vmoneda = Convert.ToString(dr("mon_valor"))
            thab = IIf((Convert.ToString(dr("prod_habilitado"))) = "SI", True, False)
            taler = IIf((Convert.ToString(dr("prod_alerta"))) = "SI", True, False)
            tpreman = IIf((Convert.ToString(dr("prod_precio_manual"))) = "SI", True, False)
            usa_rent = IIf((Convert.ToString(dr("usar_rentabilidad"))) = "SI", True, False)
            tweb = Convert.ToString(dr("envio_web"))
            sub_id = Convert.ToString(dr("subrubro_id"))
            sub_desc = Convert.ToString(dr("subrubro_desc"))
            sub3_id = Convert.ToString(dr("subrubro3_id"))
            sub3_desc = Convert.ToString(dr("subrubro3_desc"))
            es_matprim = Convert.ToString(dr("es_matprim"))
            es_produccion = Convert.ToString(dr("es_produccion"))
            prod_alerta_on = Convert.ToString(dr("prod_alerta_on"))
            prod_balanza = Convert.ToString(dr("prod_balanza"))
            vunidad_desc = Convert.ToString(dr("unidad"))
            tiene_subprod = Convert.ToString(dr("tiene_subprod"))
            prod_oferta = Convert.ToString(dr("prod_oferta"))
            vCosto_Flete = Convert.ToString((dr("costo_flete")))
            vCostoProv = Convert.ToString((dr("costo_prov")))
            vTP1 = Convert.ToString((dr("tp1")))
            vTP2 = Convert.ToString((dr("tp2")))
            vTP3 = Convert.ToString((dr("tp3")))
            vAlquiler = Convert.ToString((dr("prod_alquiler")))
            vCodigo_sku = Convert.ToString(dr("codigo_sku"))

            ' Unlike the lookup constructor, modulo_adicional_tipo is not refreshed here.
            es_servicio = IIf((Convert.ToString(dr("es_servicio"))) = 1, 1, 0)
            es_optica = IIf((Convert.ToString(dr("es_servicio"))) = 2, 1, 0)
        End If
        dr.Close()
        Exit Sub
' Errors are rethrown to the caller here as in the constructor, but the connection is rebuilt only
' when no transaction was passed. The caller's transaction is not rolled back by this sub.
L0:
        Dim exCarga As Exception = Err.GetException()
        If tran Is Nothing Then Call CrearConexion()
        Throw exCarga

    End Sub

    ''' <summary>
    ''' Reloads one attribute variant by prod_id and prod_id_att inside the caller's transaction,
    ''' with no deposit filter. It loads the variant and attribute fields but not stock_total, pack
    ''' fields or vDepositoID, and it keeps prod_stock_act as read without replacing it. Errors are
    ''' handled as in BUSCO_PRODUCTO_TRANSACTION.
    ''' </summary>
    Public Sub BUSCO_PRODUCTO_ATRIBUTO_TRANSACTION(ByVal unCodigo As String, ByVal unAtributo As Double, ByVal unDeposito_VPS_ID As Double, ByVal tran As OdbcTransaction)
        '*********************************************************************************************
        'SUB Busca Producto
        '*********************************************************************************************
        CODIGO = unCodigo
        On Error GoTo L0
        Dim cmd As OdbcCommand
        Dim dr As OdbcDataReader
        Dim strsql As String
        ' The variant id goes into the text as a quoted value, and only the product code is bound.
        strsql = "SELECT * FROM view_productos WHERE prod_id = ? AND prod_id_att = '" & unAtributo & "'   "
        cmd = New OdbcCommand(strsql, CONN)
        AgregoParametros(cmd, unCodigo)
        cmd.Transaction = tran
        dr = cmd.ExecuteReader

        If dr.Read Then
            tcod = Convert.ToString(dr("prod_id"))
            tdes = Convert.ToString(dr("prod_descrip"))
            tprecos = Convert.ToString((dr("prod_precos")))
            tpre1 = Convert.ToString((dr("prod_pre1")))
            tprecio_utilizado = Convert.ToString((dr("prod_pre1")))
            tpre2 = Convert.ToString((dr("prod_pre2")))
            tpre3 = Convert.ToString((dr("prod_pre3")))
            tpre4 = Convert.ToString((dr("prod_pre4")))
            tpre5 = Convert.ToString((dr("prod_pre5")))
            tren1 = Convert.ToString(dr("prod_rent1"))
            tren2 = Convert.ToString(dr("prod_rent2"))
            tren3 = Convert.ToString(dr("prod_rent3"))
            tren4 = Convert.ToString(dr("prod_rent4"))
            tren5 = Convert.ToString(dr("prod_rent5"))
            timp_interno = Convert.ToString(dr("prod_impint"))
            civa = Convert.ToString(dr("iva"))
            tiva = Convert.ToString(dr("iva_valor"))
            tstoact = Convert.ToString((dr("prod_stock_act")))
            tstocri = Convert.ToString((dr("prod_stock_cri")))
            tstoped = Convert.ToString((dr("prod_stock_ped")))
            crub = Convert.ToString(dr("rubro"))
            trub = Convert.ToString(dr("rubro_id"))
            cmar = Convert.ToString(dr("marca"))
            tmar = Convert.ToString(dr("marca_id"))
            cprov = Convert.ToString(dr("prov_razsoc"))
            tprov = Convert.ToString(dr("prov_id"))
            tcodalt = Convert.ToString(dr("prod_cod_alternativo"))
            tubi = Convert.ToString(dr("prod_ubicacion"))
            tcodbul = Convert.ToString(dr("prod_cod_bulto"))
            tcanbul = IIf(dr("prod_cant_bulto") Is DBNull.Value, 0, dr("prod_cant_bulto"))
            tobs = Convert.ToString(dr("prod_observaciones"))
            tmoneda = Convert.ToString(dr("mon_id"))
            cmoneda = Convert.ToString(dr("mon_descrip"))
            vmoneda = Convert.ToString(dr("mon_valor"))
            thab = IIf((Convert.ToString(dr("prod_habilitado"))) = "SI", True, False)
            taler = IIf((Convert.ToString(dr("prod_alerta"))) = "SI", True, False)
            tpreman = IIf((Convert.ToString(dr("prod_precio_manual"))) = "SI", True, False)
            usa_rent = IIf((Convert.ToString(dr("usar_rentabilidad"))) = "SI", True, False)
            tweb = Convert.ToString(dr("envio_web"))
            sub_id = Convert.ToString(dr("subrubro_id"))
            sub_desc = Convert.ToString(dr("subrubro_desc"))
            sub3_id = Convert.ToString(dr("subrubro3_id"))
            sub3_desc = Convert.ToString(dr("subrubro3_desc"))
            es_matprim = Convert.ToString(dr("es_matprim"))
            es_produccion = Convert.ToString(dr("es_produccion"))
            prod_alerta_on = Convert.ToString(dr("prod_alerta_on"))
            prod_balanza = Convert.ToString(dr("prod_balanza"))
            vunidad_desc = Convert.ToString(dr("unidad"))
            tiene_subprod = Convert.ToString(dr("tiene_subprod"))
            prod_oferta = Convert.ToString(dr("prod_oferta"))

            ' Variant fields are read here, so codigo_attributo_producto and Att1 to Att2_DESC
            ' reflect this variant after the call.
            vprod_id_att = Convert.ToString((dr("prod_id_att")))
            vAtt1 = Convert.ToString(dr("att1"))
            vAtt2 = Convert.ToString(dr("att2"))
            vAtt1_desc = Convert.ToString(dr("att1_desc"))
            vAtt2_desc = Convert.ToString(dr("att2_desc"))

            vCosto_Flete = Convert.ToString((dr("costo_flete")))
            vCostoProv = Convert.ToString((dr("costo_prov")))
            vTP1 = Convert.ToString((dr("tp1")))
            vTP2 = Convert.ToString((dr("tp2")))
            vTP3 = Convert.ToString((dr("tp3")))

            vAlquiler = Convert.ToString((dr("prod_alquiler")))
            vCodigo_sku = Convert.ToString(dr("codigo_sku"))

            es_servicio = IIf((Convert.ToString(dr("es_servicio"))) = 1, 1, 0)
            es_optica = IIf((Convert.ToString(dr("es_servicio"))) = 2, 1, 0)
        End If
        dr.Close()
        Exit Sub
L0:
        Dim exCarga As Exception = Err.GetException()
        If tran Is Nothing Then Call CrearConexion()
        Throw exCarga

    End Sub

    ''' <summary>
    ''' Reloads by exact prod_id in the login deposit, outside any transaction. On any error it
    ''' rebuilds the connection and returns without rethrowing. Fields assigned before the failure
    ''' keep their new values and the rest keep their old ones, so the caller cannot tell a failed
    ''' load from a partial one.
    ''' </summary>
    Public Sub BUSCO_PRODUCTO(ByVal unCodigo As String)
        '*********************************************************************************************
        'SUB Busca Producto
        '*********************************************************************************************
        CODIGO = unCodigo
        On Error GoTo L0
        Dim cmd As OdbcCommand
        Dim dr As OdbcDataReader
        Dim strsql As String
        ' Both values are bound, with the deposit taken from vclass_login.VPS_ID rather than from
        ' an argument.
        strsql = "SELECT * FROM view_productos WHERE prod_id = ? AND vps_id = ?  "
        cmd = New OdbcCommand(strsql, CONN)
        AgregoParametros(cmd, unCodigo, vclass_login.VPS_ID)
        dr = cmd.ExecuteReader

        If dr.Read Then
            tcod = Convert.ToString(dr("prod_id"))
            tdes = Convert.ToString(dr("prod_descrip"))
            tprecos = Convert.ToString((dr("prod_precos")))
            tpre1 = Convert.ToString((dr("prod_pre1")))
            tprecio_utilizado = Convert.ToString((dr("prod_pre1")))
            tpre2 = Convert.ToString((dr("prod_pre2")))
            tpre3 = Convert.ToString((dr("prod_pre3")))
            tpre4 = Convert.ToString((dr("prod_pre4")))
            tpre5 = Convert.ToString((dr("prod_pre5")))
            tren1 = Convert.ToString(dr("prod_rent1"))
            tren2 = Convert.ToString(dr("prod_rent2"))
            tren3 = Convert.ToString(dr("prod_rent3"))
            tren4 = Convert.ToString(dr("prod_rent4"))
            tren5 = Convert.ToString(dr("prod_rent5"))
            timp_interno = Convert.ToString(dr("prod_impint"))
            civa = Convert.ToString(dr("iva"))
            tiva = Convert.ToString(dr("iva_valor"))
            tstoact = Convert.ToString((dr("prod_stock_act")))
            tstocri = Convert.ToString((dr("prod_stock_cri")))
            tstoped = Convert.ToString((dr("prod_stock_ped")))
            crub = Convert.ToString(dr("rubro"))
            trub = Convert.ToString(dr("rubro_id"))
            cmar = Convert.ToString(dr("marca"))
            tmar = Convert.ToString(dr("marca_id"))
            cprov = Convert.ToString(dr("prov_razsoc"))
            tprov = Convert.ToString(dr("prov_id"))
            tcodalt = Convert.ToString(dr("prod_cod_alternativo"))
            tubi = Convert.ToString(dr("prod_ubicacion"))
            tcodbul = Convert.ToString(dr("prod_cod_bulto"))
            tcanbul = IIf(dr("prod_cant_bulto") Is DBNull.Value, 0, dr("prod_cant_bulto"))
            tobs = Convert.ToString(dr("prod_observaciones"))
            tmoneda = Convert.ToString(dr("mon_id"))
            cmoneda = Convert.ToString(dr("mon_descrip"))
            vmoneda = Convert.ToString(dr("mon_valor"))
            thab = IIf((Convert.ToString(dr("prod_habilitado"))) = "SI", True, False)
            taler = IIf((Convert.ToString(dr("prod_alerta"))) = "SI", True, False)
            tpreman = IIf((Convert.ToString(dr("prod_precio_manual"))) = "SI", True, False)
            usa_rent = IIf((Convert.ToString(dr("usar_rentabilidad"))) = "SI", True, False)
            tweb = Convert.ToString(dr("envio_web"))
            sub_id = Convert.ToString(dr("subrubro_id"))
            sub_desc = Convert.ToString(dr("subrubro_desc"))
            sub3_id = Convert.ToString(dr("subrubro3_id"))
            sub3_desc = Convert.ToString(dr("subrubro3_desc"))
            es_matprim = Convert.ToString(dr("es_matprim"))
            es_produccion = Convert.ToString(dr("es_produccion"))
            prod_alerta_on = Convert.ToString(dr("prod_alerta_on"))
            prod_balanza = Convert.ToString(dr("prod_balanza"))
            vunidad_desc = Convert.ToString(dr("unidad"))
            tiene_subprod = Convert.ToString(dr("tiene_subprod"))
            prod_oferta = Convert.ToString(dr("prod_oferta"))


            ' Only this method and the lookup constructor load prod_estado. TP1 to TP3, SKU and
            ' alquiler are not read here.
            vEstado = Convert.ToString(dr("prod_estado"))
            vCosto_Flete = Convert.ToString((dr("costo_flete")))
            vCostoProv = Convert.ToString((dr("costo_prov")))

            es_servicio = IIf((Convert.ToString(dr("es_servicio"))) = 1, 1, 0)
            es_optica = IIf((Convert.ToString(dr("es_servicio"))) = 2, 1, 0)
        End If
        dr.Close()
        Exit Sub
L0:
        Call CrearConexion()
    End Sub

    Public Function VerificoExistenciaAtributo(ByVal unProducto As String, ByVal unVPSID As Double, ByVal xAtt1 As String, ByVal xAtt1_desc As String, ByVal xAtt2 As String, ByVal xAtt2_desc As String, ByVal tran As OdbcTransaction) As Double
        Dim sqlstr, sqlstr2 As String
        Dim cmd As OdbcCommand
        Dim existeID As Double = 0

        ' Only the arguments are uppercased in SQL. Passing "rojo" therefore finds a row stored as
        ' "ROJO"; whether it finds one stored as "Rojo" depends on the column's collation.
        sqlstr2 = "SELECT id FROM productos_att v where prod_id= ? AND vps_id= " & unVPSID & "  AND att1 = UPPER(?) AND att1_desc = UPPER(?)   AND att2 = UPPER(?) AND att2_desc = UPPER(?) "

        cmd = New OdbcCommand(sqlstr2, CONN)
        AgregoParametros(cmd, unProducto, xAtt1, xAtt1_desc, xAtt2, xAtt2_desc)
        cmd.Transaction = tran

        existeID = Convert.ToDouble((cmd.ExecuteScalar))
        Return existeID

    End Function

    ''' <summary>
    ''' Returns the stock of one variant in the login deposit, or 0 when the id does not exist
    ''' there, because Nothing converts to 0. Guardo_Atributo calls it to get the stock before an
    ''' update.
    ''' </summary>
    Public Function RecuperoStock_Producto_Atributo(ByVal unID As Double, ByVal trans As OdbcTransaction) As Double
        Dim strsql, ver_desc As String
        Dim cmd As OdbcCommand
        Dim existeID As Double = 0

        strsql = "select stock FROM  productos_att a WHERE id = '" & unID & "' AND vps_id= ? "
        cmd = New OdbcCommand(strsql, CONN)
        AgregoParametros(cmd, vclass_login.VPS_ID)
        cmd.Transaction = trans
        existeID = cmd.ExecuteScalar
        Return existeID

    End Function

    ''' <summary>
    ''' Counts the variants of a product in one deposit. Guardo_Atributo uses the count as the next
    ''' id_int, so an empty product gives 0.
    ''' </summary>
    Public Function RecuperoCantProdAtt(ByVal unProducto As String, ByVal unVPSID As Double, ByVal tran As OdbcTransaction) As Integer
        Dim sqlstr2 As String
        Dim cmd As OdbcCommand
        Dim existeIDCantidad As Integer = 0

        sqlstr2 = "SELECT count(id) FROM productos_att v where prod_id= ? AND vps_id= " & unVPSID & "   "

        cmd = New OdbcCommand(sqlstr2, CONN)
        AgregoParametros(cmd, unProducto)
        cmd.Transaction = tran

        existeIDCantidad = Convert.ToInt32((cmd.ExecuteScalar))
        Return existeIDCantidad

    End Function

    ''' <summary>
    ''' Inserts a new variant when vProdAttID is 0 and updates that id otherwise. All statements run
    ''' on tran. It returns False on success and True on any error, after showing the message in a
    ''' box. Nothing here commits or rolls back; the caller decides from the returned flag.
    ''' </summary>
    Public Function Guardo_Atributo(ByVal unProdCod As String, ByVal vProdAttID As Double, ByVal att1 As String, ByVal att1_desc As String, ByVal att2 As String, ByVal att2_desc As String, ByVal stock As Double, ByVal vHabATT As String, ByVal tran As OdbcTransaction) As Boolean
        Dim sqlstr, accion, detalle As String
        Dim cmd As OdbcCommand
        Dim existeID, cantProdAtt As Integer, retorno As Boolean

        Dim StockActual As Double = 0
        Dim StockFinal As Double = 0


        retorno = False
        sqlstr = ""
        detalle = ""
        accion = ""
        StockActual = 0
        StockFinal = 0

        existeID = 0
        cantProdAtt = 0

        ' One command serves every statement in this method, which is why its parameters are
        ' cleared between statements.
        cmd = New OdbcCommand()
        cmd.Connection = CONN
        cmd.Transaction = tran

        Try

            If vProdAttID = 0 Then

                ' Counted before the insert, so the new row's id_int equals the number of variants
                ' that already exist. Example: with three variants, the new one gets "3".
                cantProdAtt = RecuperoCantProdAtt(unProdCod, CDbl(vclass_login.VPS_ID), tran)

                sqlstr = "INSERT INTO productos_att (prod_id, vps_id, att1, att1_desc, att2, att2_desc, stock, id_int, hab_venta )  VALUES (?, ?, ?, ?, ?, ?, ? , ? , ? ) "
                ' The values follow the column order of the INSERT. The deposit is always
                ' vclass_login.VPS_ID, whatever deposit the object was loaded from.
                AgregoParametros(cmd, unProdCod, vclass_login.VPS_ID, att1, att1_desc, att2, att2_desc, Convertir(stock), cantProdAtt.ToString, vHabATT)
                detalle = "Alta Atributo ProdCod " & unProdCod & " | IdInt " & cantProdAtt.ToString & " | Attributo 1: " & att1 & "  " & att1_desc & " | Attributo 2: " & att2 & "  " & att2_desc & " | Stock: " & stock.ToString

                accion = "Alta de Producto Atributo"

                ' A new variant counts as going from 0 to its initial stock. A history row is
                ' written only when that stock is nonzero.
                StockActual = 0
                StockFinal = stock

            Else
                ' The variant id goes into the text, and the six bound values follow the SET
                ' order.
                sqlstr = "UPDATE productos_att SET  att1=?, att1_desc= ?, att2=?, att2_desc= ?, stock=? ,hab_venta= ?  WHERE  id = '" & vProdAttID & "' "
                AgregoParametros(cmd, att1, att1_desc, att2, att2_desc, Convertir(stock), vHabATT)
                detalle = "Edicion Atributo ProdCod " & unProdCod & " | Attributo 1: " & att1 & "  " & att1_desc & " | Attributo 2: " & att2 & "  " & att2_desc & " | Stock: " & stock.ToString

                accion = "Modificacion de Producto Atributo"
                ' Read before the UPDATE runs below, so this is the old stock. Reading it after
                ' the UPDATE would return the new value, making both equal and suppressing the
                ' history row.
                StockActual = RecuperoStock_Producto_Atributo(vProdAttID, tran)
                StockFinal = stock

            End If
            cmd.CommandText = sqlstr
            cmd.ExecuteNonQuery()

            ' The attribute values are appended after detalle was built, so the history row and
            ' the event log both receive this longer action text.
            accion = accion & " | " & att1 & "  " & att1_desc & " | " & att2 & "  " & att2_desc & ""

            ' Example: an update from stock 5 to 8 writes a history row with stock_ant 5 and
            ' stock_nue 8, while an edit that leaves stock at 5 writes none.
            If StockActual <> StockFinal Then
                cmd.CommandText = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id)  VALUES (?, ?, ?, ?, ?, ? , ? ) "
                ' AgregoParametros only appends. Without this clear, the nine or six earlier
                ' values would bind to the history insert's markers first and shift every column.
                cmd.Parameters.Clear()
                AgregoParametros(cmd, unProdCod, accion, Convertir(StockActual), Convertir(StockFinal), vclass_login.NombreUsuario, vclass_login.HostUsuario, vclass_login.VPS_ID)
                cmd.ExecuteNonQuery()
            End If

            '********* STOCK TOTAL x PRODUCTO  *******************
            LIBRERIAS.CalculoStockGeneral(unProdCod, CInt(vclass_login.VPS_ID), tran)
            '*******************************************

            '********* CARGO EVENTO LOG  *******************
            Call CargoEventoLogQuery(accion, detalle, sqlstr, tran)
            'FIN CARGO EVENTO LOG
        Catch ex As Exception
            ' A failure in any statement, including the history insert, the stock recalculation or
            ' the log, lands here. Statements that already ran stay pending in tran.
            retorno = True
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

        Return retorno

    End Function

    ''' <summary>
    ''' Returns the pack price of the largest quantity tier not above the given quantity for tcod in
    ''' the login deposit. Example: with tiers at 6 and 12 units, a quantity of 10 picks the 6-unit
    ''' price and 12 picks the 12-unit price.
    ''' </summary>
    Public Function BUSCO_PRECIO_BULTO_CANTIDAD_ACUMULADA(ByVal unaCantidad As Double) As Double
        BUSCO_PRECIO_BULTO_CANTIDAD_ACUMULADA = 0
        Dim cmd As OdbcCommand

        cmd = New OdbcCommand("SELECT prod_pre FROM productos_bulto p  WHERE prod_id = ? AND vps_id= ?  AND prod_cantbul <=  ? order by prod_cantbul desc limit 1 ", CONN)
        AgregoParametros(cmd, tcod, vclass_login.VPS_ID, unaCantidad)
        ' A quantity below the smallest tier finds no row. ExecuteScalar then gives Nothing, which
        ' converts to 0 as the result.
        BUSCO_PRECIO_BULTO_CANTIDAD_ACUMULADA = cmd.ExecuteScalar

    End Function
#End Region

End Class
