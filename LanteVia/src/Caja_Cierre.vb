Imports System.Data.Odbc

''' <summary>
''' Cierre de la caja abierta (Gestion / Cierre de Caja, despues de confirmar). Suma desde la apertura
''' los movimientos de view_movim_caja y las ventas por forma de pago (formas_pago.caja dice cuales
''' entran en la caja), guarda los totales en la fila de caja, la deja CERRADA e imprime el informe
''' (rep_caja, o rep_caja_80 con formato de remito de 80mm). Caja_Cierre_Temporal hereda esta ventana
''' y muestra los mismos totales sin cerrar; su impresion sale de caja_temp.
''' Las columnas caja_detalle_tipo/_ing/_egr/_caja llevan una linea por tipo de movimiento, como la
''' grilla: tipo, monto que entra, monto que sale y si afecta la caja.
''' </summary>
Public Class Caja_Cierre

    ''' <summary>
    ''' Set to True by the Caja_Cierre_Temporal constructor before Load runs. Load reads it to
    ''' switch the title and hide the save menu.
    ''' </summary>
    Protected vTemporal As Boolean = False

    ''' <summary>
    ''' Id of the open caja row found at load, and the row the closing UPDATE targets. It stays 0
    ''' when no open row is read, because RecuperoCajaAbierta assigns it only after a successful
    ''' Read.
    ''' </summary>
    Private vcaja_id As Double = 0
    ''' <summary>
    ''' Start of the summing window: both queries in CalculoTotales take only movements and sales
    ''' dated at or after this moment. menuImprimir also copies it, with the other opening values,
    ''' into caja_temp.
    ''' </summary>
    Private vfecha_apertura As Date
    Private vmonto_apertura As Double
    Private vresp_apertura As String = ""
    Private vhost_apertura As String = ""
    ' Valores de las columnas de caja que guarda el cierre, por nombre de columna.
    Private vtotales As New Dictionary(Of String, Object)

    ''' <summary>
    ''' Builds the four grid columns, loads the open caja and only then computes totals. When no
    ''' open caja exists it disables saving and printing and returns, so vtotales stays empty.
    ''' </summary>
    Private Sub Caja_Cierre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If vTemporal Then
            ltitulo.Text = "CIERRE DE CAJA TEMPORAL"
            Me.Text = "Cierre de Caja Temporal"
            menuGuardar.Visible = False
        End If
        grilla.Columns.Add("Tipo", "Tipo")
        grilla.Columns.Add("Ingresos", "Ingresos $")
        grilla.Columns.Add("Egresos", "Egresos $")
        grilla.Columns.Add("Caja", "Afecta Caja")
        grilla.Columns(0).Width = 250
        grilla.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        If Not RecuperoCajaAbierta() Then
            MsgBox("La caja ya se encuentra cerrada", MsgBoxStyle.Critical, "ATENCION")
            menuGuardar.Enabled = False
            menuImprimir.Enabled = False
            Exit Sub
        End If
        lapertura.Text = "Apertura: " & Format(vfecha_apertura, "dd/MM/yyyy HH:mm") & "  |  Responsable: " & vresp_apertura & "  |  Monto $ " & vmonto_apertura
        CalculoTotales()
        ' Pre-fills the counted amount with the computed total, so the difference starts at 0.
        ' TextChanged can already read caja_monto_cierre here because CalculoTotales ran just
        ' before.
        treal.Text = vtotales("caja_monto_cierre")
    End Sub

    Private Sub Caja_Cierre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' La misma fila ABIERTA que busca RecuperoConf_Caja (por negocio cuando la caja es MULTIPLE).
    ''' </summary>
    Private Function RecuperoCajaAbierta() As Boolean
        ' When several rows are ABIERTA for these filters, ORDER BY caja_id DESC plus a single
        ' Read picks the one with the highest id.
        Dim sql As String = "SELECT caja_id, caja_fecha_apertura, caja_monto_apertura, caja_resp_apertura, caja_apertura_host FROM caja WHERE caja_estado='ABIERTA' AND ent_id = ? "
        ' The negocio marker comes after ent_id in the SQL and in the parameter list, because ODBC
        ' binds ? markers by position.
        If inicioCentral.sys_control_caja = "MULTIPLE" Then sql = sql & " AND negocio = ? "
        Dim cmd As New OdbcCommand(sql & " ORDER BY caja_id DESC", CONN)
        cmd.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        If inicioCentral.sys_control_caja = "MULTIPLE" Then cmd.Parameters.Add(New OdbcParameter("@negocio", inicioCentral.sys_negocio))
        Dim rs As OdbcDataReader = cmd.ExecuteReader()
        ' The result is whether a row was read; the fields below are filled only in that case.
        RecuperoCajaAbierta = rs.Read()
        If RecuperoCajaAbierta Then
            vcaja_id = Convert.ToDouble(rs("caja_id"))
            vfecha_apertura = Convert.ToDateTime(rs("caja_fecha_apertura"))
            vmonto_apertura = Convert.ToDouble(rs("caja_monto_apertura"))
            vresp_apertura = Convert.ToString(rs("caja_resp_apertura"))
            vhost_apertura = Convert.ToString(rs("caja_apertura_host"))
        End If
        rs.Close()
    End Function

    ''' <summary>
    ''' Works in two passes. The queries collect per-type and per-payment lines into lineas and
    ''' accumulate the category totals. The loop then rounds each line, fills the grid and the four
    ''' detail strings and derives the cash total, and every value ends up in vtotales for saving or
    ''' printing.
    ''' </summary>
    Private Sub CalculoTotales()
        Dim ing, ret, gas, prov, cta, efe, tar, ctacte, cant, cant_tar, enCaja, totIng, totEgr As Double
        Dim detTipo As String = "", detIng As String = "", detEgr As String = "", detCaja As String = ""
        Dim lineas As New List(Of Object())
        Dim rs As OdbcDataReader
        Dim monto As Double

        ' Movimientos de caja, gastos, pagos y cobros desde la apertura (las ventas van aparte).
        Dim cmd As New OdbcCommand("SELECT Tipo, caja, SUM(monto) FROM view_movim_caja WHERE ent_id = ? AND fecha >= ? AND Tipo <> 'Venta' GROUP BY Tipo, caja ORDER BY Tipo, caja", CONN)
        cmd.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        cmd.Parameters.Add(New OdbcParameter("@fecha", vfecha_apertura))
        rs = cmd.ExecuteReader()
        While rs.Read()
            ' Column 2 is SUM(monto) per Tipo and caja flag, so one Tipo can give two lines, one
            ' with caja SI and one with NO.
            monto = Convert.ToDouble(rs(2))
            Select Case Convert.ToString(rs(0))
                Case "Ingresos" : ing = ing + monto
                ' Retiros, Gastos and the catch-all are accumulated negated. If the view returns
                ' -500 for Gastos, gas becomes 500, and the grid shows that row as 500 under
                ' Egresos.
                Case "Retiros" : ret = ret - monto
                Case "Gastos" : gas = gas - monto
                Case "Pago CtaCte Cte." : cta = cta + monto
                ' Any Tipo other than the four named lands in the provider payments total.
                Case Else : prov = prov - monto
            End Select
            ' Each line keeps its raw signed sum. The later loop uses the sign to choose the
            ' Ingresos or Egresos column and the caja flag to decide whether the line moves the
            ' cash total.
            lineas.Add(New Object() {Convert.ToString(rs(0)), Convert.ToString(rs(1)), monto})
        End While
        rs.Close()

        ' Ventas por forma de pago. PAGO COMBINADO reparte su total en efectivo y tarjeta.
        cmd = New OdbcCommand("SELECT v.FormaPago, IFNULL(fp.caja,'SI'), COUNT(*), SUM(v.Total), SUM(IFNULL(v.combinado_efe,0)), SUM(IFNULL(v.combinado_tar,0)) " & _
                              " FROM view_ventas v LEFT JOIN formas_pago fp ON fp.descrip = v.FormaPago AND fp.ent_id = v.ent_id " & _
                              " WHERE v.ent_id = ? AND v.Fecha >= ? AND v.fact_tipo <> 'PRESUPUESTO' GROUP BY v.FormaPago, IFNULL(fp.caja,'SI') ORDER BY v.FormaPago", CONN)
        cmd.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        cmd.Parameters.Add(New OdbcParameter("@fecha", vfecha_apertura))
        rs = cmd.ExecuteReader()
        While rs.Read()
            ' FormaPago is upper-cased so the two special names match whatever case the sale
            ' stored.
            Dim fpago As String = UCase(Convert.ToString(rs(0)))
            monto = Convert.ToDouble(rs(3))
            cant = cant + Convert.ToDouble(rs(2))
            ' Account sales never count as cash, whatever formas_pago.caja says for them.
            If fpago = "CUENTA CORRIENTE" Then
                ctacte = ctacte + monto
                lineas.Add(New Object() {"Ventas " & fpago, "NO", monto})
            ElseIf fpago = "PAGO COMBINADO" Then
                efe = efe + Convert.ToDouble(rs(4))
                tar = tar + Convert.ToDouble(rs(5))
                ' Combined sales are counted both in cant and in cant_tar.
                cant_tar = cant_tar + Convert.ToDouble(rs(2))
                lineas.Add(New Object() {"Ventas " & fpago & " (efectivo)", "SI", Convert.ToDouble(rs(4))})
                lineas.Add(New Object() {"Ventas " & fpago & " (tarjeta)", "NO", Convert.ToDouble(rs(5))})
            ElseIf Convert.ToString(rs(1)) = "SI" Then
                efe = efe + monto
                lineas.Add(New Object() {"Ventas " & fpago, "SI", monto})
            Else
                tar = tar + monto
                cant_tar = cant_tar + Convert.ToDouble(rs(2))
                lineas.Add(New Object() {"Ventas " & fpago, "NO", monto})
            End If
        End While
        rs.Close()

        ' Lo que debe haber en la caja: la apertura mas todo lo que entra o sale de ella.
        enCaja = vmonto_apertura
        grilla.Rows.Clear()
        ' The opening amount is shown as a row but does not enter totIng; enCaja already starts
        ' from it.
        grilla.Rows.Add("Apertura de Caja", vmonto_apertura, "", "SI")
        For Each l As Object() In lineas
            ' Each line is rounded before it is added, so the cash total equals the sum of the
            ' rounded figures shown in the grid.
            monto = Math.Round(CDbl(l(2)), inicioCentral.sys_cant_dec)
            ' Example: opening 1000, cash sales 2500 (SI), gastos -300 (SI) and card sales 1200
            ' (NO) give enCaja 3200, totIng 3700 and totEgr 300.
            If l(1) = "SI" Then enCaja = enCaja + monto
            If monto >= 0 Then totIng = totIng + monto Else totEgr = totEgr - monto
            grilla.Rows.Add(l(0), IIf(monto >= 0, monto, ""), IIf(monto < 0, -monto, ""), l(1))
            ' Each of the four detail strings gets one vbCrLf-terminated entry per line, so entry
            ' n of every string belongs to the same grid row. An entry is left blank when its
            ' column does not apply.
            detTipo = detTipo & l(0) & vbCrLf
            detIng = detIng & IIf(monto >= 0, monto, "") & vbCrLf
            detEgr = detEgr & IIf(monto < 0, -monto, "") & vbCrLf
            detCaja = detCaja & l(1) & vbCrLf
        Next
        enCaja = Math.Round(enCaja, inicioCentral.sys_cant_dec)

        ' Clearing first makes this list the full set of saved columns. The keys must be column
        ' names in both caja and caja_temp, because menuGuardar and menuImprimir turn them
        ' directly into SQL column lists.
        vtotales.Clear()
        vtotales("caja_ingresos") = ing
        vtotales("caja_retiros") = ret
        vtotales("caja_gastos") = gas
        vtotales("caja_pago_prov") = prov
        vtotales("caja_cta_cte") = cta
        vtotales("caja_cant_ventas") = cant
        vtotales("caja_cant_tarjcred") = cant_tar
        vtotales("caja_efectivo") = efe
        vtotales("caja_tarjeta") = tar
        vtotales("caja_cuenta_corriente") = ctacte
        vtotales("caja_monto_cierre") = enCaja
        vtotales("total_ingresos") = totIng
        vtotales("total_egresos") = totEgr
        vtotales("caja_detalle_tipo") = detTipo
        vtotales("caja_detalle_ing") = detIng
        vtotales("caja_detalle_egr") = detEgr
        vtotales("caja_detalle_caja") = detCaja

        lresumen.Text = "Ventas: " & cant & "   |   Efectivo $ " & efe & "   |   Tarjeta $ " & tar & "   |   Cuenta Corriente $ " & ctacte & vbCrLf & _
                        "Ingresos $ " & ing & "   |   Retiros $ " & ret & "   |   Gastos $ " & gas & "   |   Pagos a Proveedores $ " & prov & "   |   Cobros Cta. Cte. $ " & cta
        lcaja.Text = "Total en Caja $ " & enCaja
    End Sub

    ''' <summary>
    ''' Completa los totales con lo contado (treal) y su diferencia con lo calculado.
    ''' </summary>
    Private Function TotalesContados() As Boolean
        ' Rejects a non-numeric count before touching vtotales, so a failed check leaves it
        ' unchanged.
        If Not IsNumeric(treal.Text) Then
            MessageBox.Show("Ingrese el monto contado en la caja.", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            treal.Focus()
            Return False
        End If
        ' These four keys are set through the indexer, so repeated prints overwrite them instead
        ' of adding entries. vtotales stays at 21 keys: 17 from CalculoTotales plus these four.
        vtotales("caja_total_real") = CDbl(treal.Text)
        ' Counted minus computed: counting 3150 against a computed 3200 stores -50.
        vtotales("caja_diferencia") = Math.Round(CDbl(treal.Text) - vtotales("caja_monto_cierre"), inicioCentral.sys_cant_dec)
        ' Stored as text in a year-first date-time layout and bound like the other values.
        vtotales("caja_fecha_cierre") = Format(Now, "yyyy-MM-dd HH:mm:ss")
        vtotales("caja_resp_cierre") = vclass_login.NombreUsuario
        Return True
    End Function

    Private Sub treal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treal.TextChanged
        ' The key check skips the update while vtotales is empty (no open caja, or before
        ' CalculoTotales ran), since the indexer would throw on a missing key.
        If IsNumeric(treal.Text) And vtotales.ContainsKey("caja_monto_cierre") Then
            ldif.Text = "Diferencia $ " & Math.Round(CDbl(treal.Text) - vtotales("caja_monto_cierre"), inicioCentral.sys_cant_dec)
        End If
    End Sub

    ''' <summary>
    ''' Adds one positional parameter per value. Dictionary enumerates Values in the same order as
    ''' Keys, which lines each value up with its column in statements built from vtotales.Keys.
    ''' </summary>
    Private Sub AgregoValores(ByVal cmd As OdbcCommand)
        For Each v As Object In vtotales.Values
            cmd.Parameters.Add(New OdbcParameter("?", v))
        Next
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        If Not TotalesContados() Then Exit Sub

        ' Builds col1 = ?, ..., colN = ? from the keys, with caja_id bound last. The caja_estado
        ' condition makes the update change nothing once the row is no longer open.
        Dim cmd As New OdbcCommand("UPDATE caja SET " & String.Join(" = ?, ", vtotales.Keys.ToArray()) & " = ?, caja_estado = 'CERRADA' WHERE caja_id = ? AND caja_estado = 'ABIERTA'", CONN)
        AgregoValores(cmd)
        cmd.Parameters.Add(New OdbcParameter("@caja_id", vcaja_id))
        Try
            ' Zero affected rows means the row was no longer ABIERTA. Nothing is logged or
            ' printed, and the menu state is refreshed before the form closes.
            If cmd.ExecuteNonQuery() = 0 Then
                MsgBox("La caja ya se encuentra cerrada", MsgBoxStyle.Critical, "ATENCION")
                RecuperoConf_Caja()
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End Try

        ' Logged only after the update succeeded.
        CargoEventoLog("Cierre de Caja", "Cierre de Caja Nro " & vcaja_id & "  |  Total en Caja $ " & vtotales("caja_monto_cierre") & "  |  Total Real $ " & treal.Text & "  |  Diferencia $ " & vtotales("caja_diferencia"))

        ' Deja caja_estado en CERRADA y vuelve a habilitar la apertura en el menu.
        RecuperoConf_Caja()

        MsgBox("La caja fue cerrada exitosamente", MsgBoxStyle.Information, vsistema_nombre)
        ' The report reads the row that was just written, selected by its id.
        ImprimoInforme("SELECT * FROM caja WHERE caja_id = " & vcaja_id)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Guarda los totales del momento en caja_temp (una fila por entidad y negocio) y la imprime.
    ''' </summary>
    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        If Not TotalesContados() Then Exit Sub

        ' Deleting first replaces any previous row for this entidad and negocio, which is the row
        ' the report query below selects.
        Dim cmd As New OdbcCommand("DELETE FROM caja_temp WHERE ent_id = ? AND negocio = ?", CONN)
        cmd.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        cmd.Parameters.Add(New OdbcParameter("@negocio", inicioCentral.sys_negocio))
        cmd.ExecuteNonQuery()

        ' There are vtotales.Count plus six placeholders, 27 with the 21 keys present after
        ' TotalesContados. The parameters follow the same order: the vtotales values first, then
        ' the six values in the listed column order.
        cmd = New OdbcCommand("INSERT INTO caja_temp (" & String.Join(", ", vtotales.Keys.ToArray()) & ", caja_fecha_apertura, caja_monto_apertura, caja_resp_apertura, caja_apertura_host, negocio, ent_id) VALUES (" & _
                              String.Join(", ", Enumerable.Repeat("?", vtotales.Count + 6).ToArray()) & ")", CONN)
        AgregoValores(cmd)
        For Each v As Object In New Object() {vfecha_apertura, vmonto_apertura, vresp_apertura, vhost_apertura, inicioCentral.sys_negocio, vclass_login.ent_id}
            cmd.Parameters.Add(New OdbcParameter("?", v))
        Next
        cmd.ExecuteNonQuery()

        ' The negocio is embedded as a quoted literal with its single quotes doubled, because the
        ' report receives a finished query string.
        ImprimoInforme("SELECT * FROM caja_temp WHERE ent_id = " & vclass_login.ent_id & " AND negocio = '" & Replace(inicioCentral.sys_negocio, "'", "''") & "'")
    End Sub

    ''' <summary>
    ''' Informe de caja en el formato de remito configurado: 80mm o A4 (tambien lo usa Caja_LIST).
    ''' </summary>
    Friend Shared Sub ImprimoInforme(ByVal unaQuery As String)
        If InStr(inicioCentral.rem_format, "80mm") > 0 Then
            CrystalReport.AbroReporte_INFORME_CAJA_80(unaQuery)
        Else
            CrystalReport.AbroReporte_INFORME_CAJA(unaQuery)
        End If
        CrystalReport.Show()
    End Sub
End Class
