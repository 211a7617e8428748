Imports System.Data.Odbc

''' <summary>
''' Finds a delivery saved by ENTREGAS_V2 (to a customer, to a branch or a write-off) by its number,
''' shows it and reprints its delivery note with Configuracion_IMPRESION.Impresion_GESTION_ENTREGA_v2.
''' </summary>
Public Class ENTREGAS_GESTION
    ''' <summary>fact_id of the delivery shown; 0 while none is found, and Imprimir does nothing then.</summary>
    Private vEntrega_id As Double = 0

    ''' <summary>
    ''' Lets another form, such as ENTREGAS_LIST, open a delivery by number. It goes through tnro so
    ''' the same check and search run as when typing.
    ''' </summary>
    Public Sub SeleccionoEntregaRemotamente(ByVal unNumero As Double)
        tnro.Text = unNumero.ToString
        BuscoEntrega()
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        BuscoEntrega()
    End Sub

    Private Sub tnro_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tnro.KeyPress
        ' Enter in the number box runs the search. Handled stops the key from being processed
        ' further.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            BuscoEntrega()
        End If
    End Sub

    Private Sub BuscoEntrega()
        ' Everything is reset first, so a failed search leaves nothing of the previous delivery
        ' shown and printing stays disabled.
        vEntrega_id = 0
        ldatos.Text = ""
        lest.Text = ""
        ltot.Text = ""
        grilla.DataSource = Nothing
        If Not IsNumeric(tnro.Text) Then
            MsgBox("Ingrese un Numero de Entrega", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Only the three delivery types of the logged-in entity match. A number that belongs to
        ' another sale type or entity is reported as not existing.
        Dim cm As New OdbcCommand("SELECT * FROM view_ventas WHERE Numero = ? AND fact_tipo IN ('ENTREGA', 'ENTREGA SUCURSAL', 'BAJA POR DEFECTO') AND ent_id = ?", CONN)
        cm.Parameters.AddWithValue("?", tnro.Text)
        cm.Parameters.AddWithValue("?", vclass_login.ent_id)
        Dim rs As OdbcDataReader = cm.ExecuteReader
        If rs.Read Then
            vEntrega_id = rs("Numero")
            ldatos.Text = Convert.ToString(rs("fact_tipo")) & vbNewLine &
                "Destino: " & Convert.ToString(rs("cliente")) & vbNewLine &
                "Fecha: " & Convert.ToString(rs("Fecha")) & "   Talonario: " & Convert.ToString(rs("fact_talonario")) & vbNewLine &
                "Envio: " & Convert.ToString(rs("FormaEnvio")) & "   Items: " & Convert.ToString(rs("Items"))
            lest.Text = Convert.ToString(rs("fact_estado"))
            ltot.Text = "Total $ " & Convert.ToString(rs("Total"))
        End If
        rs.Close()

        ' vEntrega_id is still 0 here only when no row was read above.
        If vEntrega_id = 0 Then
            MsgBox("El numero de entrega ingresado no existe", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' PTotal is computed per line: 3 units at 2.5 give 7.5. This query uses its own adapter
        ' built from CONN_STRING rather than CONN.
        Dim da As New OdbcDataAdapter("SELECT prod_id as Codigo, prod_desc as Descripcion, prod_cant as Cant, prod_preciou as PUnitario, (prod_cant*prod_preciou) as PTotal " &
                                      "FROM view_ventas_detalle WHERE numero = ?", CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("?", CStr(vEntrega_id))
        Dim dt As New DataTable
        da.Fill(dt)
        grilla.DataSource = dt
        ' Column 1 is Descripcion, widened for long product names.
        grilla.Columns(1).Width = 300
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        If vEntrega_id = 0 Then Exit Sub
        Configuracion_IMPRESION.Impresion_GESTION_ENTREGA_v2(vEntrega_id, "Imp", "", 0)
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
