' Runs lookups and list queries over the shared ODBC connection CONN, fills WinForms combo boxes
' and toolbar buttons, and applies a few account and version updates. Most lookups open an
' OdbcDataReader and read at most the first row. When no row comes back they fall back to a
' default such as 0, "0", "NO", "0.0.0" or an empty string, then close the reader. The overloads
' that take an OdbcTransaction attach it to the command, so the read joins work the caller already
' has open on CONN. Product queries are scoped by vclass_login.VPS_ID. The DataTable-backed
' readers fill through adapters built from CONN_STRING rather than CONN.
Imports System.Data.Odbc

Partial Module LIBRERIAS

    ''' <summary>
    ''' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''' STOCK : PRODUCTO : ATRIBUTOS
    ''' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''' </summary>
    Public Function Producto_PRECIO_SEGUN_LISTA(ByVal unCodigo As String, ByVal unaLista As String) As Double
        ' Maps list number 1 to 5 onto price columns prod_pre1 to prod_pre5. unaLista is a String,
        ' so each Case compares it as a number; the text "3" selects prod_pre3.
        Dim unCampoLista As String = ""
        Select Case unaLista
            Case 1
                unCampoLista = "prod_pre1"
            Case 2
                unCampoLista = "prod_pre2"
            Case 3
                unCampoLista = "prod_pre3"
            Case 4
                unCampoLista = "prod_pre4"
            Case 5
                unCampoLista = "prod_pre5"
        End Select
        ' The chosen price column comes back as column 0 and the currency factor mon_valor as
        ' column 1, which is the order the multiplication below relies on.
        Dim sql As String = "SELECT " & unCampoLista & ", mon_valor from view_productos where prod_id= ? and vps_id=" & vclass_login.VPS_ID & " "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", If(unCodigo, "")))
        Dim CDR As OdbcDataReader = cmd.ExecuteReader()
        Dim unPrecio As Double
        If CDR.Read() = True Then
            ' Converts the list price with the currency value: a list price of 10 with mon_valor
            ' 350 yields 3500.
            unPrecio = CDR.GetDouble(0) * CDR.GetDouble(1) 'MONEDA PESOS
        Else
            unPrecio = 0 'Producto Con Valor 0 xq no tiene valor para la lista elegida
        End If
        CDR.Close()
        Return unPrecio
    End Function

    ''' <summary>
    ''' Reads the version text from the version table. Both an empty table and any exception while
    ''' querying return "0.0.0", so the caller receives the same value in either case.
    ''' </summary>
    Public Function Version_Sistema_BD() As String
        Dim sql As String = "SELECT version from version "
        Dim cmd As New OdbcCommand(sql, CONN)
        Dim CDR As OdbcDataReader
        Try
            CDR = cmd.ExecuteReader()
            If CDR.Read() = True Then
                ' Assigning to the function name sets the result without leaving, so the reader
                ' below is still closed.
                Version_Sistema_BD = CDR.GetString(0)
            Else
                Version_Sistema_BD = "0.0.0"
            End If
            CDR.Close()
        Catch ex As Exception
            Version_Sistema_BD = "0.0.0"
        End Try
    End Function
    ''' <summary>
    ''' Writes the running application's vsistema_version into the version table, which
    ''' Version_Sistema_BD reads back. The UPDATE has no WHERE, so every row receives it. A failure
    ''' is shown in a message box and is not raised to the caller.
    ''' </summary>
    Public Sub Version_UPDATE()
        Dim CMD = New OdbcCommand
        CMD.Connection = CONN
        Try
            CMD.CommandText = "UPDATE version set version='" & vsistema_version & "' "
            CMD.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error al actualizar la version: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub
    ''' <summary>
    ''' Replaces the combo items with every nomyape in transportista and selects the first one.
    ''' </summary>
    Public Sub LlenoCombo_TRANSPORTISTA(ByRef unCombo As ComboBox)
        Dim sql As String = "SELECT nomyape FROM transportista "
        Dim cmd As New OdbcCommand(sql, CONN)
        ' The reader is opened before the Try, so a failing query propagates to the caller.
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        Try
            unCombo.Items.Clear()
            While CDR.Read = True
                unCombo.Items.Add(CDR.GetString(0))
            End While
            ' On an empty table, SelectedIndex 0 throws. The Catch then only closes the reader and
            ' leaves the combo with no items.
            unCombo.SelectedIndex = 0
            CDR.Close()
        Catch ex As Exception
            CDR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fixed cheque states in a fixed order. "Inicial" starts selected at index 0, and "General"
    ''' sits at index 5.
    ''' </summary>
    Public Sub LlenoCombo_CHEQUE_ESTADO(ByRef unCombo As ComboBox)
        unCombo.Items.Clear()
        unCombo.Items.Add("Inicial")
        unCombo.Items.Add("Emitido")
        unCombo.Items.Add("A Cobrar")
        unCombo.Items.Add("Cobrado")
        unCombo.Items.Add("Rechazado")
        unCombo.Items.Add("General")
        unCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns the bank id for an exact description match; with no match the Integer keeps its
    ''' default of 0.
    ''' </summary>
    Public Function Recupero_BANCO_ID(ByVal unaDescrip As String) As Integer
        Dim sql As String = "SELECT id from bancos WHERE descrip = ? "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("descrip", If(unaDescrip, "")))
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        Dim unID As Integer
        If CDR.Read = True Then
            ' GetString returns text, which VB converts to Integer on this assignment.
            unID = CDR.GetString(0)
        End If
        CDR.Close()
        Return unID
    End Function
    ''' <summary>
    ''' Same pattern as the transportista combo; the descriptions it lists are what
    ''' Recupero_BANCO_ID maps back to ids.
    ''' </summary>
    Public Sub LlenoCombo_BANCOS(ByRef unCombo As ComboBox)
        Dim sql As String = "SELECT descrip FROM bancos "
        Dim cmd As New OdbcCommand(sql, CONN)
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        Try
            unCombo.Items.Clear()
            While CDR.Read = True
                unCombo.Items.Add(CDR.GetString(0))
            End While
            unCombo.SelectedIndex = 0
            CDR.Close()
        Catch ex As Exception
            CDR.Close()
        End Try
    End Sub
    ''' <summary>
    ''' unaTabla is spliced into the SQL, so it must name a table that has both descrip and
    ''' cod_remoto columns. The result is cod_remoto converted to Integer, or 0 when nothing
    ''' matches. Running under tran lets it see rows the caller wrote earlier in the same
    ''' transaction.
    ''' </summary>
    Public Function Recupero_RUBRO_SUBRUB_ID(ByVal unaDescrip As String, unaTabla As String, tran As OdbcTransaction) As Integer
        Dim sql As String = "SELECT cod_remoto from " & unaTabla & " WHERE descrip = ? "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("descrip", If(unaDescrip, "")))
        cmd.Transaction = tran
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        Dim unID As Integer
        If CDR.Read = True Then
            unID = CDR.GetString(0)
        End If
        CDR.Close()
        Return unID
    End Function

    ''' <summary>
    ''' Returns the product's subrubro_id under the current VPS_ID, or 0 when the product is not
    ''' found.
    ''' </summary>
    Public Function Recupero_Producto_SubRubroID(ByVal unProd_id As String, tran As OdbcTransaction) As Integer
        Dim sql As String = "SELECT subrubro_id FROM productos where prod_id = ? and vps_id=" & vclass_login.VPS_ID & " "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", If(unProd_id, "")))
        cmd.Transaction = tran
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read = True Then
            ' GetInt16 reads a 16-bit value, which is widened to the Integer result.
            Recupero_Producto_SubRubroID = CDR.GetInt16(0)
        Else
            Recupero_Producto_SubRubroID = 0
        End If
        CDR.Close()
    End Function
    ''' <summary>
    ''' Same lookup as Recupero_Producto_SubRubroID, but for the subrubro3_id column.
    ''' </summary>
    Public Function Recupero_Producto_SubRubro3ID(ByVal unProd_id As String, tran As OdbcTransaction) As Integer
        Dim sql As String = "SELECT subrubro3_id FROM productos where prod_id = ? and vps_id=" & vclass_login.VPS_ID & " "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", If(unProd_id, "")))
        cmd.Transaction = tran
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read = True Then
            Recupero_Producto_SubRubro3ID = CDR.GetInt16(0)
        Else
            Recupero_Producto_SubRubro3ID = 0
        End If
        CDR.Close()
    End Function

    ''' <summary>
    ''' unCampoCodRem names the column read from view_productos, and unlike the other product
    ''' lookups there is no VPS_ID filter. A missing product and a NULL column both return the text
    ''' "0".
    ''' </summary>
    Public Function Recupero_Producto_CodRemoto(ByVal vProdID As String, ByVal unCampoCodRem As String, tran As OdbcTransaction) As String
        Dim sql As String = "SELECT " & unCampoCodRem & " from view_productos WHERE prod_id = ? "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", If(vProdID, "")))
        cmd.Transaction = tran
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read = True Then
            If CDR.IsDBNull(0) = True Then
                Recupero_Producto_CodRemoto = "0"
            Else
                Recupero_Producto_CodRemoto = CDR.GetString(0)
            End If
        Else : Recupero_Producto_CodRemoto = "0"
        End If
        CDR.Close()
    End Function
    ''' <summary>
    ''' Returns list price 1 of the product. With no row the function name is never assigned, so the
    ''' Double default of 0 comes back.
    ''' </summary>
    Public Function Recupero_PRECIO_PRODUCTO(ByVal unProd_id As String, tran As OdbcTransaction) As Double
        Dim sql As String = "SELECT prod_pre1  FROM productos where prod_id = ?  and vps_id=" & vclass_login.VPS_ID & "   "

        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", If(unProd_id, "")))
        cmd.Transaction = tran
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read = True Then
            Recupero_PRECIO_PRODUCTO = Convert.ToDouble(CDR("prod_pre1"))
        End If
        CDR.Close()
    End Function

    ''' <summary>
    ''' Puts stock back for each detail line of the given sale. Each line passes its attribute id,
    ''' product, quantity and a motive naming the sale to ALTERO_STOCK_PRODUCTO_O_Atributo under
    ''' tran. When the product has subproducts, ReestablecerSTOCK_SUBPRODUCTOS then receives the
    ''' same quantity.
    ''' </summary>
    Public Sub ReestablecerSTOCK(ByVal unaVentaID As Double, tran As OdbcTransaction)
        Dim CMD As New OdbcCommand
        Dim MsgError As String = ""
        CMD.Connection = CONN
        Dim sql As String = "SELECT * FROM factura_detalle where fact_id= '" & unaVentaID & "' "
        Dim Prod As String
        Dim TIENESUBPRODUCTOS As Boolean
        Dim ProdPrec As Double = 0
        Dim ProdDesc As Double = 0
        Dim unMotivo As String = ""
        Dim vProdAttID As Double = 0
        Dim vProdCant As Double
        ' The detail rows are loaded through an adapter on a connection built from CONN_STRING,
        ' not inside tran.
        Dim da As New Odbc.OdbcDataAdapter(sql, CONN_STRING)
        Dim tbl As New DataTable
        ' Fill materialises every detail row before the loop, so the stock calls can run further
        ' commands without an open reader on these rows.
        da.Fill(tbl)
        CMD.Transaction = tran
        For Each currow As DataRow In tbl.Rows
            'cuando cancelo una venta reestablezco el SRTOCK
            Prod = currow.Item("prod_id")
            vProdAttID = currow.Item("prod_att_id")
            vProdCant = currow.Item("prod_cant")
            'Llamada a mi funcion que alterara STOCK
            unMotivo = "Carga de Stock por Edicion de Remito " & unaVentaID.ToString
            ALTERO_STOCK_PRODUCTO_O_Atributo(vProdAttID, Prod, vProdCant, unMotivo, unaVentaID, tran)
            'PARA REESTABLECER STOCK CUANDO SE CANCELA UNA VENTA
            '*****************************************************************************************************************************************************************************************************
            TIENESUBPRODUCTOS = Recupero_TIENE_SUBPRODUCTO_UN_PRODUCTO(Prod, tran)
            ' Subproducts are handled after the parent line's own stock, one product line at a
            ' time.
            If TIENESUBPRODUCTOS = True Then
                'VENTA 
                ReestablecerSTOCK_SUBPRODUCTOS(Prod, tran, vProdCant, unaVentaID, 0)
            End If

        Next
    End Sub
    ''' <summary>
    ''' Returns fact_tipo for the invoice, or an empty string when it does not exist. Any runtime
    ''' error jumps to eh, which calls CrearConexion and still returns the empty string.
    ''' </summary>
    Public Function Recupero_FACTURA_TIPO_ACTUAL(ByVal unaFactID As Double) As String
        On Error GoTo eh
        Dim sql As String = "SELECT fact_tipo from factura WHERE fact_id ='" & unaFactID & "' "
        Dim cmd As New OdbcCommand(sql, CONN)
        Dim unaFACT_TIPO As String = ""
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read() Then
            unaFACT_TIPO = CDR.GetString(0)
        End If
        CDR.Close()
        Return unaFACT_TIPO
        Exit Function
eh:     CrearConexion()
        Return unaFACT_TIPO
    End Function
    ''' <summary>
    ''' Reads devol_stock inside the caller's transaction and defaults to "NO" when the invoice is
    ''' missing. The overload below does the same read without a transaction.
    ''' </summary>
    Public Function Recupero_FACTURA_HUBO_DEVOL_STOCK_CAMBIO_ESTADO(ByVal unaFactID As Double, ByVal tran As OdbcTransaction) As String
        Dim sql As String = "SELECT devol_stock from factura WHERE fact_id ='" & unaFactID & "' "
        Dim cmd As New OdbcCommand(sql, CONN)
        Dim uhubo As String = "NO"
        cmd.Transaction = tran
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read() Then
            uhubo = CDR.GetString(0)
        End If
        CDR.Close()
        Return uhubo
    End Function
    Public Function Recupero_FACTURA_HUBO_DEVOL_STOCK_CAMBIO_ESTADO(ByVal unaFactID As Double) As String
        Dim sql As String = "SELECT devol_stock from factura WHERE fact_id ='" & unaFactID & "' "
        Dim cmd As New OdbcCommand(sql, CONN)
        Dim uhubo As String = "NO"
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read() Then
            uhubo = CDR.GetString(0)
        End If
        CDR.Close()
        Return uhubo
    End Function
    ''' <summary>
    ''' True only when a single import_rapipago row matches terminal, payment date, payment time and
    ''' terminal sequence together. A match means this payment is already recorded.
    ''' </summary>
    Public Function Existe_Pago_Pagofacil(ByVal unaTerminal As String, ByVal unaFecha As String, ByVal unaHora As String, ByVal unaTrans As String) As Boolean
        Dim sql As String = "SELECT id from import_rapipago WHERE terminal= ? and fecpay= ? and hspay= ? and secterm= ?  "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("terminal", If(unaTerminal, "")))
        cmd.Parameters.Add(New OdbcParameter("fecpay", If(unaFecha, "")))
        cmd.Parameters.Add(New OdbcParameter("hspay", If(unaHora, "")))
        cmd.Parameters.Add(New OdbcParameter("secterm", If(unaTrans, "")))
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read = True Then
            Existe_Pago_Pagofacil = True
        Else
            Existe_Pago_Pagofacil = False
        End If
        CDR.Close()
    End Function
    ''' <summary>
    ''' Lists negocios for the logged-in ent_id, sorted by description. Under On Error Resume Next
    ''' any failure, including SelectedIndex 0 on an empty list, is skipped and the next line runs.
    ''' </summary>
    Public Sub LlenoCombo_NEGOCIOS(ByRef unCombo As ComboBox)
        On Error Resume Next
        Dim sql As String = "SELECT descrip FROM negocios WHERE ent_id = '" & vclass_login.ent_id & "' order by descrip "
        Dim cmd As New OdbcCommand(sql, CONN)
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        unCombo.Items.Clear()
        While CDR.Read = True
            unCombo.Items.Add(CDR.GetString(0))
        End While
        unCombo.SelectedIndex = 0
        CDR.Close()
    End Sub
    ''' <summary>
    ''' Returns com_nombre from the first conf_com row. An empty table gives "No Autorizado", and a
    ''' failed query gives "LICENCIA NO VALIDA", so callers tell the three outcomes apart only by
    ''' text.
    ''' </summary>
    Function RecuperoLICENCIA_DESC() As String
        On Error GoTo eh
        Dim sql As String = "SELECT com_nombre FROM conf_com "
        Dim cmd As New OdbcCommand(sql, CONN)
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        Dim EMPRESA_NOM As String = ""
        If CDR.Read = True Then
            EMPRESA_NOM = Convert.ToString(CDR("com_nombre"))
        Else
            EMPRESA_NOM = "No Autorizado"
        End If
        CDR.Close()
        Return EMPRESA_NOM
        Exit Function
eh:     Return "LICENCIA NO VALIDA"
    End Function
    ''' <summary>
    ''' Shows a save dialog that opens on the desktop, filtered to unTipo files. It returns the
    ''' chosen path, or an empty string when the user cancels.
    ''' </summary>
    Function RutaDeArhivo_Exportado(ByVal unTipo As String) As String
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        saveFileDialog1.Title = "EXPORTAR ETIQUETA " & unTipo
        saveFileDialog1.CheckFileExists = False
        saveFileDialog1.CheckPathExists = True
        ' DefaultExt is added when the user types no extension, so with unTipo "pdf" the suggested
        ' name becomes Etiquetas_PDF.pdf.
        saveFileDialog1.DefaultExt = unTipo
        saveFileDialog1.FileName = "Etiquetas_PDF"
        saveFileDialog1.Filter = "Archivos de (*." & unTipo & ")|*." & unTipo & ""
        saveFileDialog1.FilterIndex = 2
        saveFileDialog1.RestoreDirectory = True
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            Return saveFileDialog1.FileName
        Else
            Return ""
        End If
    End Function

    Public Sub LlenoCombo_TARJETAS(ByRef unCombo As ComboBox)
        Dim sql As String = "SELECT descrip FROM tarjetas  "
        Dim cmd As New OdbcCommand(sql, CONN)
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        unCombo.Items.Clear()
        unCombo.Items.Add("") 'LE PONGO VACIO PARA QUE GUARDE TRASNAPARENCIA
        While CDR.Read = True
            unCombo.Items.Add(CDR.GetString(0))
        End While
        ' Index 0 is the blank entry, so no card is chosen at first, and each card name sits one
        ' position after its place in the query result.
        unCombo.SelectedIndex = 0
        CDR.Close()
    End Sub


    ''' <summary>
    ''' Counts products whose critical stock is set and above the current stock. A critical level of
    ''' 5 with 3 in stock counts, while a critical level of 0 never does. A nonzero count is shown
    ''' on the button and makes it visible; otherwise the button is hidden.
    ''' </summary>
    Public Sub ALERTAS_TEXTO_BOTON(unControl As ToolStripButton)
        On Error Resume Next
        Dim sql As String = "SELECT count(prod_id) as Cant FROM view_productos  " & _
                            "WHERE (prod_stock_cri >0 AND prod_stock_cri >prod_stock_act) "
        Dim cmd As New OdbcCommand(sql, CONN)
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read = True Then
            ' The count is compared as text, so only the exact string "0" means no alerts.
            If CDR.GetString(0) <> "0" Then
                unControl.Text = "ALERTAS (" & CDR.GetString(0) & ")"
                unControl.Visible = True
            Else
                unControl.Text = "NO HAY ALERTAS"
                unControl.Visible = False
            End If
        Else
            unControl.Text = "NO HAY ALERTAS"
            unControl.Visible = False
        End If
        CDR.Close()
    End Sub
    ''' <summary>
    ''' Counts distinct clients with a negative balance whose days since last payment reach
    ''' seg_aler_ctacte, and shows or hides the button the same way as the stock alert.
    ''' </summary>
    Public Sub ALERTAS_TEXTO_BOTON_CTA(unControl As ToolStripButton)
        On Error Resume Next
        Dim sql As String = "SELECT count(distinct clie_id) FROM view_clientes_dias v INNER JOIN cuenta_corriente cc ON v.clie_id=cc.cliente_id where DiasUltPay >= '" & inicioCentral.seg_aler_ctacte & "' and saldoClie <0 "
        Dim cmd As New OdbcCommand(sql, CONN)
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read = True Then
            If CDR.GetString(0) <> "0" Then
                unControl.Text = "ALERTA CTA (" & CDR.GetString(0) & ")"
                unControl.Visible = True
            Else
                unControl.Text = "NO HAY ALERTAS"
                unControl.Visible = False
            End If
        Else
            unControl.Text = "NO HAY ALERTAS"
            unControl.Visible = False
        End If
        CDR.Close()

        ' A zero seg_bloq_ctacte turns off automatic blocking. Blocking runs before unblocking; a
        ' client just blocked has DiasUltPay at or above the threshold, so the unblock filter of
        ' DiasUltPay below it excludes that client.
        If inicioCentral.seg_bloq_ctacte <> 0 Then
            BLOQUEO_CUENTAS_CORRIENTES()
            DES_BLOQUEO_CUENTAS_CORRIENTES()
        End If
    End Sub

    ''' <summary>
    ''' Blocks every client whose account is enabled, whose balance is negative, and whose days
    ''' since last payment reach seg_bloq_ctacte. Each UPDATE text is logged through
    ''' CargoEventoLogQuery.
    ''' </summary>
    Public Sub BLOQUEO_CUENTAS_CORRIENTES()
        Dim cmd As New OdbcCommand
        cmd.Connection = CONN

        Dim sql As String = "SELECT distinct clie_id FROM view_clientes_dias v INNER JOIN cuenta_corriente cc ON v.clie_id=cc.cliente_id where DiasUltPay >= '" & inicioCentral.seg_bloq_ctacte & "' and saldoClie <0 AND clie_hab_cta = 'SI' "
        Dim da As New Odbc.OdbcDataAdapter(sql, CONN_STRING)
        Dim tbl As New DataTable
        ' Candidates are read first through a separate adapter, and then updated one client at a
        ' time on CONN.
        da.Fill(tbl)
        For Each currow As DataRow In tbl.Rows
            Dim cliente_id As Double = currow.Item("clie_id")
            Dim unMotivo As String = "Bloqueo de Cta Cte por Configuracion de Seguridad. Cliente: " & cliente_id.ToString
            'LE CAMBIO EL ESTADO
            sql = "UPDATE clientes set clie_hab_cta = 'NO' WHERE clie_id = '" & cliente_id & "' AND clie_hab_cta = 'SI' "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            'SE GRABA EL EVENTO PARA AUDITORIA DE MODIFICACION DE STOCK
            CargoEventoLogQuery("Bloqueo de Cta Cte", unMotivo, sql)
        Next
    End Sub

    ''' <summary>
    ''' Unblocks enabled-NO clients whose last payment is less than seg_bloq_ctacte days old and whose
    ''' cant_cta_blq is 3 or less. No balance condition applies here. Each automatic unblock adds 1
    ''' to cant_cta_blq, so a client at 3 is unblocked once more, reaches 4, and is never unblocked
    ''' automatically again.
    ''' </summary>
    Public Sub DES_BLOQUEO_CUENTAS_CORRIENTES()
        Dim cmd As New OdbcCommand
        cmd.Connection = CONN

        ' Uses the same seg_bloq_ctacte threshold as blocking. With 30, a client at 29 days
        ' qualifies for unblocking here, and one at 30 days would be blocked instead.
        Dim sql As String = "SELECT distinct clie_id FROM view_clientes_dias v INNER JOIN cuenta_corriente cc ON v.clie_id=cc.cliente_id where DiasUltPay < '" & inicioCentral.seg_bloq_ctacte & "'  AND clie_hab_cta = 'NO' AND  cant_cta_blq <=3  "
        Dim da As New Odbc.OdbcDataAdapter(sql, CONN_STRING)
        Dim tbl As New DataTable
        da.Fill(tbl)
        For Each currow As DataRow In tbl.Rows
            Dim cliente_id As Double = currow.Item("clie_id")
            Dim unMotivo As String = "DesBloqueo de Cta Cte Automatico. Cliente: " & cliente_id.ToString
            'LE CAMBIO EL ESTADO
            sql = "UPDATE clientes set clie_hab_cta = 'SI', cant_cta_blq=cant_cta_blq+1 WHERE clie_id = '" & cliente_id & "' AND clie_hab_cta = 'NO' "

            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            'SE GRABA EL EVENTO PARA AUDITORIA DE MODIFICACION DE STOCK
            CargoEventoLogQuery("Bloqueo de Cta Cte", unMotivo, sql)
        Next
    End Sub

    ''' <summary>
    ''' Returns devol_stock as stored, or an empty string for a missing invoice. This default
    ''' differs from the "NO" returned by Recupero_FACTURA_HUBO_DEVOL_STOCK_CAMBIO_ESTADO.
    ''' </summary>
    Public Function TUVO_DEVOLUCION_DE_STOCK(ByVal vVenta_ID As Double) As String
        Dim cmd As OdbcCommand
        Dim sql As String = "SELECT devol_stock FROM factura WHERE fact_id ='" & vVenta_ID & "' "
        cmd = New OdbcCommand(sql, CONN)
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read() = True Then 'OBTUVO STOCK DE BASE
            TUVO_DEVOLUCION_DE_STOCK = CDR.GetString(0)
        Else
            TUVO_DEVOLUCION_DE_STOCK = ""
        End If
        CDR.Close()


    End Function

    ''' <summary>
    ''' IFNULL turns a NULL fiscal_numero into 0, so a result of 0 covers both a missing invoice and
    ''' an invoice with no fiscal number.
    ''' </summary>
    Public Function TIENE_FISCAL_NUMERO(ByVal vVenta_ID As Double) As Double
        Dim cmd As OdbcCommand
        Dim sql As String = "SELECT IFNULL(fiscal_numero,0) FROM factura WHERE fact_id ='" & vVenta_ID & "' "
        cmd = New OdbcCommand(sql, CONN)
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read() = True Then
            TIENE_FISCAL_NUMERO = CDR.GetDouble(0)
        Else
            TIENE_FISCAL_NUMERO = 0
        End If
        CDR.Close()


    End Function

    ''' <summary>
    ''' Returns iva_tipo.valor for the description, or 0 when none matches.
    ''' </summary>
    Public Function Recupero_IVA_VAL(ByVal unaDescrip As String) As Double
        Dim sql As String = "SELECT valor from iva_tipo WHERE descrip = ? "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("descrip", If(unaDescrip, "")))
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        Dim unIVA As Double
        If CDR.Read = True Then
            unIVA = CDR.GetDouble(0)
        End If
        CDR.Close()
        Return unIVA
    End Function

    ''' <summary>
    ''' Binds the combo to every cotizaciones row so it displays mon_descrip while SelectedValue
    ''' yields mon_id. SelectedIndex 0 throws on an empty table.
    ''' </summary>
    Public Sub LlenoCombo_MONEDAS(ByRef unCombo As ComboBox)
        Dim sql As String = "SELECT mon_id,mon_descrip FROM cotizaciones "
        Dim da As New Odbc.OdbcDataAdapter(sql, CONN_STRING)
        Dim tbl As New DataTable
        da.Fill(tbl)
        unCombo.DisplayMember = "mon_descrip" 'to tell the combobox what to display
        unCombo.ValueMember = "mon_id" 'can be used to tell which actual data is stored when the item is selected
        ' Both member names are set before DataSource, so the first binding already uses these
        ' columns.
        unCombo.DataSource = tbl
        unCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same binding over iva_tipo. A displayed description can be turned into its rate with
    ''' Recupero_IVA_VAL.
    ''' </summary>
    Public Sub LlenoCombo_IVA(ByRef unCombo As ComboBox)
        Dim sql As String = "SELECT id,descrip FROM iva_tipo "
        Dim da As New Odbc.OdbcDataAdapter(sql, CONN_STRING)
        Dim tbl As New DataTable
        da.Fill(tbl)
        unCombo.DisplayMember = "descrip" 'to tell the combobox what to display
        unCombo.ValueMember = "id" 'can be used to tell which actual data is stored when the item is selected
        unCombo.DataSource = tbl
        unCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' This overload returns 0 when no currency matches, while the transactional overload returns 1
    ''' in that case.
    ''' </summary>
    Public Function Recupero_MONEDA_ID(ByVal unaDescrip As String) As Integer
        Dim sql As String = "SELECT mon_id from cotizaciones WHERE mon_descrip = ? "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("mon_descrip", If(unaDescrip, "")))
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        Dim unID As Integer
        If CDR.Read = True Then
            unID = CDR.GetString(0)
        End If
        CDR.Close()
        Return unID
    End Function


    ''' <summary>
    ''' RECUPERO EL ID DE LA MONEDA CONTRA EL NOMBRE, ME DEVUELVE 1 SI NO LO ENCUENTRA
    ''' </summary>
    Public Function Recupero_MONEDA_ID(ByVal unaDescrip As String, tran As OdbcTransaction) As Integer
        Dim sql As String = "SELECT mon_id from cotizaciones WHERE mon_descrip = ? "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("mon_descrip", If(unaDescrip, "")))
        ' Attaching tran lets the lookup run on CONN while the caller's transaction is open.
        cmd.Transaction = tran
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        Dim unID As Integer
        If CDR.Read = True Then
            unID = CDR.GetString(0)
        Else
            unID = 1
        End If
        CDR.Close()
        Return unID
    End Function
    ''' <summary>
    ''' True when the product is linked to that matprim_id under the current VPS_ID.
    ''' </summary>
    Public Function Existe_Producto_en_Materia_Prima(ByVal unProdID As String, ByVal unaMatPrim As String) As Boolean
        Dim sql As String = "SELECT prod_id from productos_matprim WHERE prod_id = ? and matprim_id = ? and vps_id=" & vclass_login.VPS_ID & " "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("prod_id", If(unProdID, "")))
        cmd.Parameters.Add(New OdbcParameter("matprim_id", If(unaMatPrim, "")))
        Dim CDR As OdbcDataReader = cmd.ExecuteReader
        If CDR.Read = True Then
            Existe_Producto_en_Materia_Prima = True
        Else
            Existe_Producto_en_Materia_Prima = False
        End If
        CDR.Close()
    End Function

End Module
