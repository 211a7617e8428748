' Brings an existing database up to the schema this build of the program expects, and holds
' module-wide globals such as the login instance and the program's version string. VerificoVersion
' compares vsistema_version with the version stored in the database, and runs
' Actualizo_Version_del_Sistema only when the program is newer. That routine walks an ordered list
' of checks. Each check asks INFORMATION_SCHEMA, through ExisteTabla or ExisteColumna, whether a
' table or column is present, and calls the matching ALTER/CREATE routine only when it is missing.
' All queries share the single connection class_ConexionODBC.CONN, which must already be open.
Option Strict Off
Option Explicit On

Imports System.Net.Mail
Imports System.Data.Odbc
Imports LanteVia.class_imprimir
Imports LanteVia.frm_ticket

Partial Module mod_declaraciones
    'CLASES
    Public vclass_login As New class_login("", "", "", "", "")

    ''' <summary>
    ''' This is compared part by part as numbers with the version stored in the database. Raising
    ''' it above the stored value is what makes the upgrade pass run.
    ''' </summary>
    Public vsistema_version As String = "4.5.5"
    ''' <summary>
    ''' Kept as display text only; nothing in this module parses or compares it.
    ''' </summary>
    Public vsistema_ult_act As String = "28/12/2023"
    Public vsistema_nombre As String = "SCC Plataforma"
    Public vsistema_DSN As String = "sccplat_demo"
    ''' <summary>Brand codes choosing the logo (SELVIVO, VALVITO, GESTION, LANRERIX, DALRITOR); "" is the program's own.</summary>
    Public LOGO_PRINCIPAL As String = ""
    Public vsist_carpeta As String = ""

    'FUNCION PARA DARME CUENTA QUE NO CON CANADITAS NO PUEDO INSERTAR VALORES NUMERICOS EN LA BD
    Public Function Convertir(ByVal TextoIni As String) As String

        ' Returns a copy of the input with every comma replaced by a dot, so a decimal typed with
        ' a comma becomes text the database accepts as a number. It works by walking the string
        ' one character at a time and building a new string.
        Dim Caracter As String
        Dim Texto2 As String

        Dim Texto1 As String = TextoIni
        Dim Long1 As Integer

        'CALCULAMOS EL NUMERO DE CARACTERES DE TEXTO1
        Long1 = Len(Texto1)

        ' Starting from empty means an empty or Nothing input (Len gives 0, so the loop never
        ' runs) returns "", not Nothing.
        Texto2 = ""

        'CICLO FOR PARA IR TRABAJANDO DE A UN CARACTER EN CADA ITERACION
        For i As Integer = 1 To Long1

            ' Mid is 1-based, so the loop runs from 1 to Long1 inclusive and reads each character
            ' exactly once.
            Caracter = Mid(Texto1, i, 1)

            ' Only the comma is swapped and every other character is copied unchanged: "1234,56"
            ' becomes "1234.56", and "12" stays "12".
            If Caracter <> "," Then
                Texto2 = Texto2 & Caracter
            Else
                Texto2 = Texto2 & "."
            End If
        Next

        ' Assigning to the function name sets the return value; the function ends right after.
        Convertir = Texto2

    End Function

    'PARA VER SI EXISTE UNA TABLA
    Public Function ExisteTabla(ByVal unaTabla As String) As Boolean
        ' Returns True when the named table exists in the current database schema
        ' (class_ConexionODBC.vdb). This limits the check to this program's database, so a table
        ' with the same name in another schema on the server does not count.
        Dim CONSULTA As String
        ' ODBC placeholders are positional, so the two Add calls below must stay in this order:
        ' schema first, then table. The "@" names are ignored by the driver.
        CONSULTA = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_SCHEMA = ? AND TABLE_NAME = ?  "
        Dim CMD1 As New OdbcCommand(CONSULTA, class_ConexionODBC.CONN)
        ' Concatenating with "" turns a Nothing value into an empty string, so the parameter is
        ' never null; an empty name simply matches no row.
        CMD1.Parameters.Add(New OdbcParameter("@esquema", "" & class_ConexionODBC.vdb))
        CMD1.Parameters.Add(New OdbcParameter("@tabla", "" & unaTabla))
        Dim DR1 As OdbcDataReader

        ' Any returned row is enough; the query's columns are never read.
        DR1 = CMD1.ExecuteReader()
        If DR1.Read Then
            ExisteTabla = True
        Else
            ExisteTabla = False
        End If
        ' The reader is closed before returning so the shared connection has no open result set
        ' when the next check runs. The upgrade pass fires well over a hundred of these checks
        ' back to back.
        DR1.Close()

    End Function

    'PARA VER SI EXISTE UNA COLUMNA
    Public Function ExisteColumna(ByVal unaTabla As String, ByVal unaColumna As String) As Boolean
        ' Same pattern as ExisteTabla, with the column name as a third positional parameter. If
        ' the table itself is missing there are no rows, so the result is False, not an error.
        Dim CONSULTA As String
        CONSULTA = "SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_SCHEMA = ? AND TABLE_NAME = ? and COLUMN_NAME=?  "
        Dim CMD1 As New OdbcCommand(CONSULTA, class_ConexionODBC.CONN)
        CMD1.Parameters.Add(New OdbcParameter("@esquema", "" & class_ConexionODBC.vdb))
        CMD1.Parameters.Add(New OdbcParameter("@tabla", "" & unaTabla))
        CMD1.Parameters.Add(New OdbcParameter("@columna", "" & unaColumna))
        Dim DR1 As OdbcDataReader

        DR1 = CMD1.ExecuteReader()
        If DR1.Read Then
            ExisteColumna = True
        Else
            ExisteColumna = False
        End If
        DR1.Close()

    End Function

    'VERIFICAMOS LA VERSION DE LA BASE DE DATOS
    Public Function VerificoVersion() As Integer

        ' Holds the result of Version.CompareTo: -1, 0 or 1. That value is both used here and
        ' returned to the caller.
        Dim devuelve As Integer

        ' Version.CompareTo orders the two version strings part by part as numbers, not as text.
        ' With "4.5.10" here and "4.5.9" stored, it returns 1 and the upgrade pass runs.
        devuelve = New Version(vsistema_version).CompareTo(New Version(LIBRERIAS.Version_Sistema_BD()))
        ' A database newer than the program (-1) or at the same version (0) is left untouched;
        ' only a newer program (1) triggers the upgrade pass.
        Select Case devuelve
            Case -1
            Case 0
            Case 1
                ' Runs on the calling thread and uses the shared connection, so the upgrade
                ' finishes before VerificoVersion returns.
                Actualizo_Version_del_Sistema()
        End Select
        ' The caller gets the raw comparison, so it can react, for example, to a database newer
        ' than the program.
        VerificoVersion = devuelve
    End Function

    ''' <summary>
    ''' Applies every schema change the database still lacks, as a fixed sequence of "if missing,
    ''' add it" steps. Each step tests for the exact table or column its routine creates, so running
    ''' the pass again skips what is already there, and a partly upgraded database only gets the
    ''' missing pieces. Order matters wherever a step adds a column to a table created by an earlier
    ''' step. ExisteColumna reports False for a column of a missing table, so a reordered step would
    ''' try to alter a table that does not exist yet.
    ''' </summary>
    Private Sub Actualizo_Version_del_Sistema()
        ' Set by every step that applies a change.
        Dim Hubo_Cambio As Boolean = False

        ' Each block has the same shape: a presence check on the database, then the routine that
        ' creates that object. New upgrades are added as another block of this kind, checking the
        ' exact object the new routine creates.
        If Not ExisteColumna("config_tickets", "enc_remito") Then
            Agrego_Campo_EncRemito()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("config_tickets", "ctic_def") Then
            Agrego_Campo_TicDefault()
            Hubo_Cambio = True
        End If

        ' The "version" table is created here, early in the pass.
        If Not ExisteTabla("version") Then
            Agrego_Tabla_Version()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("transportista") Then
            Agrego_Tabla_TRANSPORTISTA()
            Hubo_Cambio = True
        End If

        ' The "cheques" table is created here; later steps at the ctacte_id and tipo checks add
        ' columns to it, so this block must stay ahead of them.
        If Not ExisteTabla("cheques") Then
            Agrego_Tabla_CHEQUES_BANCOS()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("productos_imagen") Then
            Agrego_Tabla_PRODUCTOS_IMAGEN()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_seguridad", "seg_det_ven") Then
            Agrego_Campos_Seguridad_Detalle_Venta()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura_cliente", "clie_telefono2") Then
            Agrego_Columna_Fact_Clie_Tel2()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_sistema", "sys_can_item_fa") Then
            Agrego_Config_Factura_Cant_Items()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_com", "com_host_db") Then
            Agrego_Config_com_host_db()
            Hubo_Cambio = True
        End If

        ' actualizacion_remota must exist before the cat1 column check further down, or that check
        ' would report False and its ALTER would target a missing table.
        If Not ExisteTabla("actualizacion_remota") Then
            Agrego_Tabla_Actualizacion_Remota()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "envio_web") Then
            Agrego_Productos_envio_web()
            Hubo_Cambio = True
        End If

        ' subrubros is created before the rubro_id check below and before productos gets
        ' subrubro_id, keeping the category tables ahead of the columns that refer to them.
        If Not ExisteTabla("subrubros") Then
            Agrego_Tabla_SUBRUBROS()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("subrubros3") Then
            Agrego_Tabla_SUBRUBROS3()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "subrubro_id") Then
            Agrego_Productos_SUBRUBRO_ID()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "subrubro3_id") Then
            Agrego_Productos_SUBRUBRO3_ID()
            Hubo_Cambio = True
        End If

        ' Tests rubro_id on subrubros, the table created a few steps earlier; on a fresh table
        ' this only runs if the creating routine did not already include that column.
        If Not ExisteColumna("subrubros", "rubro_id") Then
            ResuevoBUG_SUbrubros_SUBRUBRO_ID()
            Hubo_Cambio = True
        End If

        ' factura_nota_credito (singular) here and factura_notas_credito (plural) in a later block
        ' are two different table names, each checked on its own.
        If Not ExisteTabla("factura_nota_credito") Then
            Agrego_Tabla_FACTURA_NOTA_CREDITO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("rubros", "cod_remoto") Then
            AGREGO_CAMPO_COD_REMOTO_EN_RUB_SUBRUB_CAT()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("actualizacion_remota", "cat1") Then
            AGREGO_CAMPO_ACTUALIZACION_REMOTA_Categorias()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("import_rapipago") Then
            Agrego_Tabla_IMPORTACION_RAPIPAGO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_ventas", "ven_est_def") Then
            AGREGO_CAMPO_VENTAS_CONFIG_ESTADOS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura", "devol_stock") Then
            AGREGO_CAMPO_FACTURA_hubo_devolucion_Stock()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura", "fecha_caduca") Then
            AGREGO_CAMPO_FACTURA_fecha_caduca()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 2.7.5
        '========================================================================

        If Not ExisteTabla("conf_local") Then
            ' conf_local is created here; the negocio, form_factura, pto_venta, concepto,
            ' sys_lispre_auto and seguridad_pc checks all depend on this table existing first.
            AGREGO_TABLA_CONF_LOCAL()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_sistema", "proc_blq") Then
            AGREGO_CAMPO_CONF_SISTEMA_proc_blq()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_local", "negocio") Then
            AGREGO_CAMPO_CONF_LOCAL_negocio()
            Hubo_Cambio = True
        End If

        ' negocios is created here, ahead of the later check that adds ent_id to it.
        If Not ExisteTabla("negocios") Then
            AGREGO_TABLA_NEGOCIOS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("caja_ingresos", "negocio") Then
            AGREGO_CAMPO_negocio_otrasTABLAS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos_temp", "prod_prov") Then
            AGREGO_CAMPO_PRODUCTOS_TEMP_COLOR_PROV_ETC()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("tarjetas") Then
            AGREGO_TABLA_TARJETAS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura", "postnet") Then
            AGREGO_TABLA_FACTURAS_POSTNET()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura", "combinado_efe") Then
            AGREGO_CAMPO_PARA_PAGO_COMBINADO()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 2.9.0 PEDORRA
        '========================================================================

        If Not ExisteTabla("conf_afip") Then
            ' Start of a group of invoicing steps: configuration table, credit-note tables, the
            ' cae column on factura and the per-rate tax columns.
            AGREGO_TABLA_CONF_AFIP()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("factura_notas_credito") Then
            AGREGO_TABLA_FACTURAS_NOTAS_DE_CREDITOS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_local", "form_factura") Then
            AGREGO_CAMPO_CONF_LOCAL_forma_factura()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura", "cae") Then
            AGREGO_TABLA_FACTURAS_CAE()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_local", "pto_venta") Then
            AGREGO_CAMPO_CONF_LOCAL_punto_de_venta()
            Hubo_Cambio = True
        End If

        ' The credit-note detail table comes after its header table (factura_notas_credito) so
        ' both exist before the remito_vinculante column is added to the header.
        If Not ExisteTabla("factura_notas_credito_det") Then
            AGREGO_TABLA_DETALLE_NC()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura", "iva21") Then
            AGREGO_CAMPOS_ALICUOTAS_IVA()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_com", "logo") Then
            AGREGO_TABLA_CONF_COM_LOGO()
            Hubo_Cambio = True
        End If

        ' Adds a column to cheques, which the earlier "cheques" block guarantees exists.
        If Not ExisteColumna("cheques", "ctacte_id") Then
            ALTERO_TABLA_CTA_CTE_PAGOS_CON_CHEQUE()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_ventas", "ven_clie_ctacte") Then
            AGREGO_CAMPO_VENTAS_CLIENTE_CTA_CTE()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 2.9.1 CRISTAL
        '========================================================================

        If Not ExisteColumna("conf_seguridad", "seg_mas_adm") Then
            Agrego_Campos_Seguridad_Masivo_ADM()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_sistema", "sys_pcos_iva") Then
            AGREGO_CAMPO_CONF_SISTEMA_PCOS_IVA()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_codebar", "cod_busq") Then
            AGREGO_CAMPO_CONF_CODEBAR_PROD_SEARCH()
            Hubo_Cambio = True
        End If

        ' Steps grouped under each version banner only reflect when they were added; every step
        ' still runs on its own presence check, whatever the database's stored version.
        If Not ExisteTabla("cotizaciones") Then
            CREAR_TABLA_COTIZACIONES()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("proveedores", "datos_cuentas") Then
            AGREGO_CAMPO_PROV_DATOS_BANCARIOS()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 2.9.2 ZORRINO
        '========================================================================

        If Not ExisteColumna("conf_sistema", "sys_prod") Then
            AGREGO_CAMPO_CONF_SYS_PROD()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 2.9.3
        '========================================================================

        If Not ExisteColumna("cuenta_corriente_prov", "efectivo") Then
            AGREGO_CAMPO_PROV_CUENTAS_CORR_AVANZAD()
            Hubo_Cambio = True
        End If

        ' Raw-material and production tables are created together here, ahead of the later
        ' productos columns about sub-product costs.
        If Not ExisteTabla("productos_matprim") Then
            CREAR_TABLA_MATERIASPRIMAS()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("productos_producidos") Then
            CREAR_TABLA_PRODUCCIONES()
            Hubo_Cambio = True
        End If

        ' prod_pre4 is tested and added here; prod_pre5 is handled in a later block by its own
        ' check, so each price list column is added independently.
        If Not ExisteColumna("productos", "prod_pre4") Then
            LISTA_PRECIOS_4()
            Hubo_Cambio = True
        End If

        ' Creates the conexiones table when absent.
        If Not ExisteTabla("conexiones") Then
            CONEXIONES_MODULO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_com", "text_presup") Then
            TEXTO_PRESUPUESTO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_com", "com_mail") Then
            MAIL_CONF_COM()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_seguridad", "seg_gest_ven") Then
            Agrego_Campos_Seguridad_GESTION_VENTA()
            Hubo_Cambio = True
        End If

        ' Temporary product images get their own table, separate from productos_imagen created
        ' earlier in the pass.
        If Not ExisteTabla("productos_temp_img") Then
            PRODUCTOS_TEMP_IMAGES_TABLE()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura_cliente", "clie_mail") Then
            Agrego_Columna_Fact_CLIE_MAIL_CP()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("config_tickets", "rem_format") Then
            Agrego_Campo_REMITO_FORMATO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_ventas", "cant_boton_def") Then
            Agrego_Campo_BOTON_CANTIDAD_DEF()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 2.9.4 Platini
        '========================================================================

        If Not ExisteColumna("formas_pago", "caja") Then
            ' Adds the caja column to formas_pago when absent.
            Agrego_Campo_FPAGO_CAJA()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 2.9.5 ZION
        '========================================================================

        If Not ExisteTabla("unidades") Then
            ' Creates the unidades table before the later step that adds unidad_id to
            ' productos_temp_masivo.
            AGREGO_TABLA_UNIDADES()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("clientes_cat") Then
            AGREGO_TABLA_CLIE_CAT()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "prod_alerta_on") Then
            CAMPO_ALERTA_ON()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("config_tickets", "ctic_enc_tic") Then
            AGREGO_CAMPO_CONFIGURACION_TICKET_ENCAB_PIE()
            Hubo_Cambio = True
        End If

        '========================================================================
        'OPEN 2.9.7 conclu
        '========================================================================

        If Not ExisteColumna("productos", "prod_balanza") Then
            ' Although named for ticket configuration, this step is triggered by the prod_balanza
            ' column of productos.
            AGREGO_CAMPO_CONFIGURACION_TICKET_BALANZA()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 2.9.8 Letras
        '========================================================================

        If Not ExisteColumna("conf_com", "enc_remito") Then
            Agrego_Campo_EncRemito_CONFCOM()
            Hubo_Cambio = True
        End If

        ' tipos_compras here and ventas_exp_comp / tipos_ventas further down are separate tables,
        ' each with its own check.
        If Not ExisteTabla("tipos_compras") Then
            AFIP_COMPRAS_CITY()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 2.9.9 MalaFe
        '========================================================================

        If Not ExisteColumna("conf_sistema", "fa_agrega_iva") Then
            AgregoCampos_FA_IVA()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_sistema", "sys_subprod") Then
            AgregoCampos_MODULO_SUBPRODUCTOS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura", "fec_presup") Then
            AgregoCampos_FACTURA_FECHA_PRESUP()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_sistema", "sys_decim_fisc") Then
            AgregoCampo_Reportes_Fiscales_Decimales()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 3.0.0
        '========================================================================

        If Not ExisteColumna("conf_seguridad", "seg_aler_ctacte") Then
            Agrego_Campos_Seguridad_ALERTAS_BLOQUEO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("clientes", "cant_cta_blq") Then
            AgregoCampos_Cant_Cta_cte_blq()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 3.0.2 Danton
        '========================================================================

        If Not ExisteColumna("config_tickets", "ttick_desc") Then
            AgregoCampos_Ticket_Labels()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_ventas", "tven_recargo") Then
            AGREGO_CAMPO_VENTAS_RECARGO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("cuenta_corriente", "transf") Then
            AGREGO_CAMPO_CTA_CTE_TRANSFERENCIAS_BANCARIAS()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 3.0.3 BLADEN
        '========================================================================

        If Not ExisteTabla("productos_temp_masivo") Then
            ' productos_temp_masivo is created here, ahead of the unidad_id column check on it
            ' further down.
            Agrego_TABLA_PRODUCTOS_TEMP_MASIVO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_seguridad", "seg_listodo_enc") Then
            Agrego_Campos_Seguridad_INFORMES()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("caja", "caja_detalle_caja") Then
            Agrego_Campos_CAJA_DETALLE()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 3.0.5 ???
        '========================================================================

        'al pedo este
        If Not ExisteTabla("control_stock_man") Then
            ' Creates control_stock_man when it is missing.
            CREO_TABLAS_CONTROL_MANUAL()
            Hubo_Cambio = True
        End If

        ' conf_remoto is created here; conf_tiempo, conf_hash, fec_ult_act_img, conf_host_act and
        ' tmail_host are all added to it by later steps, so this block must come first.
        If Not ExisteTabla("conf_remoto") Then
            CREO_TABLA_CONFIGURACION_REMOTA()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 3.0.6 BUENOS AIRES?
        '========================================================================

        If Not ExisteColumna("conf_ventas", "tven_lprec") Then
            AGREGO_CAMPO_VENTAS_LISTA_PRECIOS_DEFAULT()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_remoto", "conf_tiempo") Then
            CREO_CAMPO_CANTIDAD_TIEMPO_CONF_REMOTO()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("ventas_exp_comp") Then
            AFIP_VENTAS_CITY()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("tipos_ventas") Then
            VENTAS_CITY_TIPO()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 3.0.9
        '========================================================================
        'ENERO 2019

        If Not ExisteTabla("modulos_scc") Then
            ' Creates the modulos_scc table when absent.
            CREO_TABLA_MODULOS_DEL_SISTEMA()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_sistema", "last_backup") Then
            Agrego_Campo_LastBackup()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_local", "concepto") Then
            AGREGO_CAMPO_CONF_LOCAL_concepto()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("caja_temp") Then
            AGREGO_TABLA_CAJA_TEMP()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("cheques", "tipo") Then
            AGREGO_CAMPO_CHEQUE_TIPO()
            Hubo_Cambio = True
        End If

        ' Adds permiso_web to usuarios; a later step adds clie_id to the same table.
        If Not ExisteColumna("usuarios", "permiso_web") Then
            AGREGO_CAMPO_USUARIO_WEB()
            Hubo_Cambio = True
        End If

        '================================================
        'FEBRERO 2019

        If Not ExisteColumna("conf_seguridad", "seg_compras_ven") Then
            Agrego_Campos_Seguridad_COMPRAS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura", "operacion_tp") Then
            Agrego_Campo_Venta_OperacionTP()
            Hubo_Cambio = True
        End If

        ' puntos_venta is created here, ahead of the pto_venta column check on it near the end of
        ' the pass.
        If Not ExisteTabla("puntos_venta") Then
            CREAR_TABLA_PUNTOS_VENTA()
            Hubo_Cambio = True
        End If

        '================================================
        'ENERO 2020

        If Not ExisteTabla("productos_bulto") Then
            ' productos_bulto is created here; its prod_rent column is added much later, which
            ' only works because this block runs first.
            CREAR_TABLA_PRODUCTOS_BULTO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("config_tickets", "fac_format") Then
            Agrego_Campo_FACT_FORMATO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_sistema", "imp_rem_pre") Then
            Agrego_Campo_FACT_IMPRESION()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura_notas_credito", "remito_vinculante") Then
            Agrego_Campo_FAC_NC_VINCULANTE()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("talonario", "imp") Then
            Agrego_Campo_TALONARIO_IMP()
            Hubo_Cambio = True
        End If

        ' Multiple-payment table for supplier accounts; a matching client table is created in a
        ' later block.
        If Not ExisteTabla("cuenta_corriente_prov_fp") Then
            CC_PAGOS_MULTIPLES_PROV()
            Hubo_Cambio = True
        End If

        '================================================
        'MARZO

        If Not ExisteColumna("conf_sistema", "sys_serv") Then
            AGREGO_MODULO_SERVICIOS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_local", "sys_lispre_auto") Then
            Agrego_Campo_DOWNLOAD_LISTA_PRECIOS_AUTO()
            Hubo_Cambio = True
        End If

        '================================================
        ' NOVIEMBRE 2020 3.0.31=3031

        If Not ExisteColumna("productos_temp_masivo", "unidad_id") Then
            ' Depends on productos_temp_masivo, created by the earlier block.
            Agrego_Campo_PROD_TMP()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_seguridad", "seg_prodopen_ven") Then
            Agrego_Campos_Seguridad_ABRO_PRODUCTOS()
            Hubo_Cambio = True
        End If

        '================================================
        ' MAYO 2021 3.0.32=3032

        If Not ExisteColumna("conf_com", "com_iva") Then
            Agrego_Campos_COM_IVA()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura_detalle", "rubro") Then
            Agrego_Campos_FACTURA_DETALLE_NEW()
            Hubo_Cambio = True
        End If

        ' The entidades table is created here; later steps add ent_id to cuenta_corriente_prov,
        ' clientes, negocios and vendedores.
        If Not ExisteTabla("entidades") Then
            AGREGO_PROCESO_ENTIDADES_NUEVA_VERSION()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_remoto", "conf_hash") Then
            AgregoCampos_CONF_REMOTO_HASH()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("cuenta_corriente_clie_fp") Then
            CC_PAGOS_MULTIPLES_CLIENTES()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_com", "imagen_portada") Then
            AgregoCampos_CONF_COM_IMAGEN_PORTADA()
            Hubo_Cambio = True
        End If

        ' conf_web is created here, before the step that adds the horario_att1 column to it.
        If Not ExisteTabla("conf_web") Then
            TABLA_CONFIGURACION_WEB()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("auto_contador") Then
            TABLA_AUTOCONTADOR()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_remoto", "fec_ult_act_img") Then
            AGREGO_CAMPO_FECHA_ULT_ACT_IMG()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_ventas", "unifica_prods") Then
            AgregoCampos_CONF_VENTAS_UNIFICAR_PRODUCTOS_VENTA()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("cuenta_corriente_prov", "ent_id") Then
            AgregoCampos_CUENTACORRIENTE_PROV_ENT_ID()
            Hubo_Cambio = True
        End If

        '========================================================================
        'VERSION 3.0.65
        '========================================================================

        If Not ExisteTabla("atributos") Then
            ' atributos is created before the orden and valida_fecha column checks that extend it,
            ' and before productos_att and the prod_att_id column in factura_detalle.
            AGREGO_TABLA_ATRIBUTOS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "prod_pre5") Then
            LISTA_PRECIOS_5()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "prod_impint") Then
            IMPUESTO_INTERNO()
            Hubo_Cambio = True
        End If


        If Not ExisteTabla("productos_att") Then
            PRODUCTOS_ATRIBUTOS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("atributos", "orden") Then
            PRODUCTOS_ATRIBUTOS_PPAL()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura_detalle", "prod_att_id") Then
            PRODUCTOS_ATRIBUTOS_FACTURA_DETALLE()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_web", "horario_att1") Then
            MODIFICO_CONF_WEB_AGREGO_HORARIOS_ATENCION()
            Hubo_Cambio = True
        End If

        'en esta version se reestructuro todo el select de las ventas y facturas

        If Not ExisteTabla("tmp_tmp") Then
            ' Presence of the tmp_tmp table is used as the marker for this step; the routine
            ' rebuilds the selects behind sales and invoices and is expected to create tmp_tmp,
            ' which the tmp_ptoventa check below relies on.
            UPDATE_CON_VISTAS_REESTRUCTURADAS()
            Hubo_Cambio = True
        End If

        '================================================
        ' NOVIEMBRE 2023

        If Not ExisteColumna("conf_ventas", "ven_bus_stock_posit") Then
            ' From here on the steps carry no version banner but follow the same check-then-apply
            ' pattern.
            VENTAS_STOCK_BUSQUEDA_DEFAULT()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura_detalle", "descuento") Then
            DESCUENTO_FACTURA_DETALLE()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "ver_att_desc") Then
            PRODUCTOS_VISUALIZA_DESCRIPCION_DE_ATRIBUTOS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("atributos", "valida_fecha") Then
            ATRIBUTOS_VALIDA_FECHA()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_seguridad", "seg_etiqueta_ven") Then
            Agrego_Campos_Seguridad_ETIQUETAS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura_cliente", "clie_cat") Then
            MODIFICACION_TABLA_FACTURA_CLIENTES_CATEGO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_remoto", "conf_host_act") Then
            CREO_CAMPO_CONF_REMOTO_CONF_HOST_ACT()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "bulk_cant_acu") Then
            PRODUCTOS_BULTOS_CANTIDADES_ACUMULADAS()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("factura_optica") Then
            TABLA_FACTURA_OPTICA()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "cant_ponderada") Then
            PRODUCTOS_CANTIDAD_PONDERADA()
            Hubo_Cambio = True
        End If

        ' Creates factura_qr when absent.
        If Not ExisteTabla("factura_qr") Then
            CODIGOS_QR_AFIP()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_remoto", "tmail_host") Then
            CONF_REMOTO_CONF_MAILS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_local", "seguridad_pc") Then
            AGREGO_CAMPO_CONF_LOCAL_SEGURIDAD()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura", "lista_precio") Then
            AGREGO_CAMPO_FACTURA_LISTA_PRECIO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("proveedores", "fantasia") Then
            AGREGO_CAMPO_PROV_FANTASIA_NAME()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("clientes", "ent_id") Then
            AGREGO_CLIENTES_ENTIDAD()
            Hubo_Cambio = True
        End If

        'GRUPO TRABAJO

        If Not ExisteColumna("conf_sistema", "sys_consulta_neg_remoto") Then
            AgregoCampos_CONSULTA_NEGOCIO_REMOTO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("negocios", "ent_id") Then
            AGREGO_NEGOCIOS_ENTIDAD()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("clientes", "provincia") Then
            AGREGO_CLIENTES_PROVINCIA()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("legajos") Then
            EMPLEADOS_TABLE()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("legajos_pagos") Then
            EMPLEADOS_PAGOS_TABLE()
            Hubo_Cambio = True
        End If

        ' This routine is reached from two checks, pto_venta on puntos_venta and tmp_ptoventa on
        ' tmp_tmp. It runs when either column is missing, so it can run twice in one pass if both
        ' are absent.
        If Not ExisteColumna("puntos_venta", "pto_venta") Then
            MODIFICO_PUNTOS_VENTA_OJO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("tmp_tmp", "tmp_ptoventa") Then
            MODIFICO_PUNTOS_VENTA_OJO()
            Hubo_Cambio = True
        End If

        ' mesas_temp is not created anywhere in this pass. If that table is absent, ExisteColumna
        ' returns False and SCC_RESTO_VERSION runs.
        If Not ExisteColumna("mesas_temp", "estado") Then
            SCC_RESTO_VERSION()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "costo_flete") Then
            AGREGO_COLUMNA_COSTO_FLETE()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("pedidos_web") Then
            PEDIDOS_WEB_JALREVEX()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "tp1") Then
            AGREGO_COLUMNA_FORMULAS_PRODUCTOS()
            Hubo_Cambio = True
        End If

        ' factura_web is created here, ahead of the forma_pago column check on it a few blocks
        ' later.
        If Not ExisteTabla("factura_web") Then
            FACTURA_WEB()
            Hubo_Cambio = True
        End If


        If Not ExisteColumna("productos_bulto", "prod_rent") Then
            PRODUCTOS_BULTO_RENTABILIDAD()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_seguridad", "seg_bloq_ctacte_fa") Then
            Agrego_Campos_Seguridad_ALERTAS_BLOQUEO_FACTURA_ANTIGUA()
            Hubo_Cambio = True
        End If

        ' Creates productos_prehis when absent.
        If Not ExisteTabla("productos_prehis") Then
            HISTORICO_PRECIOS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("vendedores", "ent_id") Then
            AGREGO_VENDEDORES_ENTIDAD()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("config_tickets", "imp_um") Then
            AGREGO_CONFIG_TICKETS_UM()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_sistema", "alquiler_productos") Then
            AGREGO_CONF_SISTEMA_ALQUILERES()
            Hubo_Cambio = True
        End If

        ' usuarios_permisos here and permisos_maq further down are separate tables, each with its
        ' own check.
        If Not ExisteTabla("usuarios_permisos") Then
            PERMISOS_PLATAFORMA_WEB()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("clientes", "importe_max_cta") Then
            CLIENTES_IMPORTE_MAX_CTA_CTE()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("usuarios", "clie_id") Then
            CLIENTES_USUARIOS()
            Hubo_Cambio = True
        End If


        If Not ExisteColumna("productos", "prod_estado") Then
            PRODUCTOS_ESTADO()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura", "abona_con") Then
            VUELTO_FACTURA()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_seguridad", "seg_gedit_ven") Then
            Agrego_Campos_Seguridad_GESTION_VENTA_EDIT_DEL()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("liquidaciones", "metodo") Then
            Agrego_Campos_Liquidaciones_metodo()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("factura_web", "forma_pago") Then
            Agrego_Campos_FACTURA_WEB_FPAGO()
            Hubo_Cambio = True
        End If

        ' servicios is created here, before its codigo_patron column is checked and added.
        If Not ExisteTabla("servicios") Then
            AGREG_TABLA_SERVICIOS()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_ventas", "init_venta_forma") Then
            Agrego_Campos_CONFIGURACIONES_VENTA_INICIALIZO_VENTA()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("conf_seguridad", "seg_vis_stock_enc") Then
            Agrego_Campos_Seguridad_VISTA_STOCK()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("servicios", "codigo_patron") Then
            CAMPOS_SERVICIOS_CODIGO_PATRON()
            Hubo_Cambio = True
        End If

        If Not ExisteColumna("productos", "gestion_cos_subprod") Then
            CAMPOS_PRODUCTOS_GESTION_COSTOS_SUBPRODUCTOS()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("clientes_gestion") Then
            CREO_TABLA_CLIENTES_GESTION()
            Hubo_Cambio = True
        End If

        If Not ExisteTabla("permisos_maq") Then
            PERMISOS_MAQ_PLATAFORMA_WEB()
            Hubo_Cambio = True
        End If

        ' Last schema step; add new upgrade blocks above the two calls that follow.
        If Not ExisteColumna("conf_sistema", "bultorent") Then
            CAMPOS_BULTORENTABILIDAD()
            Hubo_Cambio = True
        End If

        ' Both calls run after the whole check list, whether or not any step applied a change or a
        ' step failed and only showed its message.
        ACTUALIZO_VISTAS()
        LIBRERIAS.Version_UPDATE()

    End Sub

    ''' <summary>
    ''' Adds the bultorent flag to conf_sistema. It is reached only when ExisteColumna reports the
    ''' column missing, so on a given database it runs once.
    ''' </summary>
    Private Sub CAMPOS_BULTORENTABILIDAD()
        Dim CMD1 As New OdbcCommand
        Try
            CMD1.Connection = class_ConexionODBC.CONN
            ' MySQL-style column type. NOT NULL with DEFAULT 1 gives every existing conf_sistema
            ' row the value 1 at once, so reads need no null handling.
            CMD1.CommandText = "ALTER TABLE conf_sistema ADD COLUMN bultorent  TINYINT(1) NOT NULL DEFAULT 1;"
            CMD1.ExecuteNonQuery()
        Catch ex As Exception
            ' The error is shown and swallowed, so the upgrade pass continues with the steps that
            ' follow, and the version update at its end still runs.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

End Module
