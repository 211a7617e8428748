''' <summary>
''' Lets the user search cheques for the logged-in entity by text, state, type and an emission or
''' collection date range, and shows them in a grid with a totals row. EjecutoConsulta builds the
''' ODBC query, and Condiciones appends the WHERE clause and its positional parameters to the same
''' command. Typing in the search box narrows the loaded rows in memory through bindingSource1,
''' without going back to the database. Double-click or the menu opens the selected cheque in
''' CHEQUES_ABM, and Enter marks a selection and closes the form. Exportar writes the visible grid
''' to a CSV file and opens it.
''' </summary>
Public Class Cheques_Bus
    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter
    Dim vtitulo As String = "Busqueda de Cheques"
    Dim unProducto As Productos_CLASS
    ''' <summary>
    ''' Reset to False on load; set to True only when Enter is pressed in the grid, just before the
    ''' form closes.
    ''' </summary>
    Public vseleccion As Boolean
    Public vlimite As String = ""
    Public vLlamado_por As String = ""

    Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '--LOGO--
        Dim vlogo As String = ""
        ' vlogo starts empty, so the Else branch's logo is the one shown.
        If vlogo = "SELVIVO" Then
            PictureBox2.Image = My.Resources.logo_rentero
        ElseIf vlogo = "VALVITO" Then
            PictureBox2.Image = My.Resources.logo_renvavik5
        ElseIf vlogo = "GESTION" Then
            PictureBox2.Image = My.Resources.logo_gestion
        ElseIf vlogo = "LANRERIX" Then
            PictureBox2.Image = My.Resources.logo_lanrerix2
        ElseIf vlogo = "DALRITOR" Then
            PictureBox2.Image = My.Resources.logo_dalritor_300x100
        Else
            PictureBox2.Image = My.Resources.logo_mini_scc
        End If

        ltitulo.Text = vtitulo
        cfec.Text = "Fecha Emision"
        fecha1.Value = Now
        ' The default range starts 30 days before today; fecha2 keeps whatever value it already
        ' has.
        fecha1.Value = fecha1.Value.AddDays(-30)
        LIBRERIAS.LlenoCombo_CHEQUE_ESTADO(cestado)
        ' An empty state means Condiciones adds no state filter.
        cestado.Text = ""
        vseleccion = False
        ctipo.Text = "Todos"
        EjecutoConsulta()
    End Sub

    Private Sub EjecutoConsulta()
        Try
            Dim sSQL As String
            Dim UnComando As New Odbc.OdbcCommand()
            ' Condiciones runs while this string is built, so its parameters are added to
            ' UnComando before CommandText is assigned.
            sSQL = "SELECT cheque_id, cheque_nro as ChequeNro, descrip as Banco, cheque_dest as Destino, cheque_imp as Importe, " & _
                    "fecha_emi as FechaEmi, fecha_cob as FechaCob, c.Estado, emitido_a as EmitidoA, clie_nombres as CtaCteCliente " & _
                    " FROM cheques c INNER JOIN bancos b ON c.banco_id=b.id " & _
                    " left join cuenta_corriente cc ON (c.ctacte_id = cc.id AND ctacte_tipo = 'C' ) " & _
                    " left join clientes cl ON cl.clie_id = cc.cliente_id   " & _
                    Condiciones(UnComando) & " ORDER BY fecha_emi "
            UnComando.CommandText = sSQL
            UnComando.Connection = New Odbc.OdbcConnection(class_ConexionODBC.CONN_STRING)
            Dim UnAdaptador As New Odbc.OdbcDataAdapter(UnComando)
            Dim unDatatable As New DataTable()
            ' A blank row is appended after Fill to hold the totals. Its cheque_id stays null,
            ' which AbroCHEQUE relies on to ignore it.
            Dim Registro As DataRow = unDatatable.NewRow

            UnAdaptador.Fill(unDatatable)
            unDatatable.Rows.Add(Registro)

            bindingSource1.DataSource = unDatatable
            grilla.DataSource = unDatatable
            ' The last grid row is taken to be the appended totals row. Its Importe cell is still
            ' null when SumoColumna runs, so the sum covers only real cheques.
            grilla(2, grilla.RowCount - 1).Value = "TOTAL"
            grilla(4, grilla.RowCount - 1).Value = SumoColumna(4)

            TamanioColumnas()
            ' The count subtracts one to exclude the totals row.
            lcant.Text = "Cantidad en Seleccion: " & (grilla.Rows.Count - 1).ToString

        Catch ex As Exception

            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ODBC placeholders are positional, so the parameter names are ignored. Each AddWithValue must
    ''' follow the same order as its "?" in cnd. For the search text "ban", the three LIKE
    ''' parameters all become "%ban%".
    ''' </summary>
    Private Function Condiciones(ByVal unComando As Odbc.OdbcCommand) As String
        Dim cnd As String = " WHERE 1= 1 and c.ent_id= " & vclass_login.ent_id & " "
        cnd = cnd + " and ((descrip like ? ) or (cheque_nro like ? )" & _
                " or (emitido_a like ? ) )  "
        unComando.Parameters.AddWithValue("@descrip", "%" & tbus.Text & "%")
        unComando.Parameters.AddWithValue("@cheque_nro", "%" & tbus.Text & "%")
        unComando.Parameters.AddWithValue("@emitido_a", "%" & tbus.Text & "%")
        If cestado.Text <> "" Then
            cnd = cnd + "and estado = ? "
            unComando.Parameters.AddWithValue("@estado", cestado.Text)
        End If

        If ctipo.Text <> "Todos" Then
            cnd = cnd + "and tipo = ? "
            unComando.Parameters.AddWithValue("@tipo", ctipo.Text)
        End If
        ' The date filter is inlined rather than parameterised. It covers fecha1 from 00:00:00 to
        ' fecha2 at 23:59:59, so both end days are included whole.
        If cfec.Text = "Fecha Emision" Then
            cnd = cnd + " and (fecha_emi >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "' " & _
                " and fecha_emi <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' ) "
        Else
            cnd = cnd + " and (fecha_cob >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "' " & _
                " and fecha_cob <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "'  )"

        End If


        Return cnd
    End Function

    ''' <summary>
    ''' Indexes follow the SELECT column order. Column 0, cheque_id, is hidden but still read by
    ''' AbroCHEQUE and RetornoProducto.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Columns.Item(0).Width = 5
        grilla.Columns.Item(0).Visible = False
        grilla.Columns.Item(1).Width = 80
        grilla.Columns.Item(2).Width = 200
        grilla.Columns.Item(3).Width = 180
        grilla.Columns.Item(4).Width = 90
        grilla.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns.Item(5).Width = 100
        grilla.Columns.Item(6).Width = 100
        grilla.Columns.Item(7).Width = 80
        grilla.Columns.Item(8).Width = 150
        grilla.Columns.Item(9).Width = 150
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()

    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim filas As Integer, col As Integer, r As Object, c As Object
        filas = grilla.Rows.Count
        col = grilla.Columns.Count

        ' The file name carries the current time to the second, so exports made in different
        ' seconds do not share a file.
        Dim hora As String = Format(Now(), "HHmmss").ToString
        Dim FN As String = System.IO.Path.GetTempPath & "\cheques_" & hora & ".csv"
        ' The old file is deleted first because File.OpenWrite does not truncate an existing file,
        ' and leftover bytes would otherwise remain at its end.
        System.IO.File.Delete(FN)

        Dim strm As System.IO.Stream = System.IO.File.OpenWrite(FN)
        Dim sw As New System.IO.StreamWriter(strm, System.Text.Encoding.UTF8)

        Dim renglon = ""

        For c = 0 To col - 1

            renglon = renglon & grilla.Columns.Item(c).Name & ";"
        Next
        ' Drops the trailing ";" left by the loop.
        renglon = Mid(renglon, 1, renglon.ToString.Length - 1)
        sw.WriteLine(renglon)
        renglon = Nothing
        ' Every grid row is exported, including the totals row.
        For r = 0 To filas - 1
            For c = 0 To col - 1
                renglon = renglon & CampoCsv(grilla.Item(c, r).Value) & ";"
            Next
            renglon = Mid(renglon, 1, renglon.ToString.Length - 1)
            sw.WriteLine(renglon)
            renglon = Nothing
        Next
        sw.Close()

        Try
            ' Opens the CSV with whatever program is associated with the extension.
            Process.Start(FN)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        If e.KeyChar = "'" Then
            ' Apostrophes are swapped for an acute accent, so the text cannot break the quoted
            ' literals in Aplicar_Filtro.
            e.KeyChar = "´"
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            ' Enter moves focus to the next control instead of inserting anything.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub tbus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        Aplicar_Filtro()
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        If grilla.RowCount = 0 Then
            Exit Sub
        End If
        AbroCHEQUE()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            vseleccion = True
            ' The returned id is discarded here; only vseleccion and the closing of the form carry
            ' the result.
            RetornoProducto()
            e.SuppressKeyPress = True
            Me.Close()

        End If
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()

    End Sub

    Public Function RetornoProducto() As String
        ' If there is no current row, the error is skipped and Nothing is returned.
        On Error Resume Next
        RetornoProducto = grilla(0, grilla.CurrentRow.Index).Value

    End Function

    Private Sub Aplicar_Filtro()
        Try
            Dim filtro As String = String.Empty
            ' A row matches if the whole trimmed text appears in Banco, ChequeNro or Destino. It
            ' also matches if each word matches through Filtro_Desc, since the two groups are
            ' joined by OR.
            filtro = " (([Banco] like '%" + EscapoLike(tbus.Text.Trim) + "%' ) OR ([ChequeNro] like '%" + EscapoLike(tbus.Text.Trim) + _
                                                    "%' ) OR ([Destino] like '%" + EscapoLike(tbus.Text.Trim) + "%' )) OR ( " & Filtro_Desc() & " )"
            bindingSource1.Filter = filtro
            ' This count includes the totals row, unlike the one in EjecutoConsulta.
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Function Filtro_Desc() As String
        Dim aPal() As String
        Dim unfiltro As String = ""
        ' For "banco juan", this builds two clauses joined by AND. Each word must appear in Banco
        ' or EmitidoA. Empty text yields one "%%" clause.
        aPal = Split(EscapoLike(tbus.Text), " ")
        For Each pal As String In aPal
            If unfiltro = "" Then
                unfiltro = "  ([Banco] LIKE '%" & pal & "%' OR [EmitidoA] LIKE '%" & pal & "%' ) "
            Else
                unfiltro = unfiltro & " AND ([Banco] LIKE '%" & pal & "%'  OR [EmitidoA] LIKE '%" & pal & "%' ) "
            End If
        Next
        Filtro_Desc = unfiltro
    End Function

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then
            Exit Sub
        End If
        AbroCHEQUE()
    End Sub

    Private Sub AbroCHEQUE()
        Dim unCHEQ As CHEQUES_ABM = Nothing
        Try

            ' Skips the totals row and any row without a numeric id.
            If IsNumeric(grilla(0, grilla.CurrentRow.Index).Value) = False Then
                Exit Sub
            End If
            unCHEQ = New CHEQUES_ABM
            ' The form is shown before RecuperoCheque loads the cheque. If loading throws, the
            ' catch closes the form again.
            unCHEQ.Show()
            unCHEQ.RecuperoCheque(grilla(0, grilla.CurrentRow.Index).Value)
            unCHEQ.Focus()
        Catch ex As Exception
            If unCHEQ IsNot Nothing Then unCHEQ.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub mrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Dim unCHEQ As New CHEQUES_ABM
        unCHEQ.Show()
        unCHEQ.Focus()
    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        EjecutoConsulta()
    End Sub

    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        If grilla.RowCount = 0 Then
            ' Exits early with the default return value of 0.
            Exit Function
        End If
        Dim indice As Integer = grilla.CurrentCell.ColumnIndex
        Dim total As Double = 0.0
        Dim row As DataGridViewRow
        For Each row In grilla.Rows
            If Not IsDBNull(row.Cells(unaCol).Value) Then
                total += Val(row.Cells(unaCol).Value)

            End If
        Next
        ' Rounded to the decimal count held in inicioCentral.sys_cant_dec. Val turns non-numeric
        ' cells into 0, so they add nothing.
        SumoColumna = Math.Round(total, inicioCentral.sys_cant_dec)
    End Function

End Class
