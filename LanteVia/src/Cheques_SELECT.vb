''' <summary>
''' Lets the user pick a cheque from a grid. On load it queries the logged-in entity's cheques in
''' state 'Inicial' or 'A Cobrar' within a date range and binds them through bindingSource1, then
''' narrows them in memory as the user types. Choosing a row by double-click or Enter sets
''' vseleccion and closes the form, and Recupero_Cheque_Nro reads the hidden cheque_id of the
''' current row. The grid can also be exported to a semicolon-separated file in the temp folder and
''' opened.
''' </summary>
Public Class Cheques_SELECT
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter

    Dim vtitulo As String = "SELECCIONE UN CHEQUE"
    Dim unProducto As Productos_CLASS
    ''' <summary>
    ''' Stays False unless a row is chosen by double-click or Enter; Escape and the menu exits close
    ''' the form without setting it.
    ''' </summary>
    Public vseleccion As Boolean
    Public vlimite As String = ""
    Public vLlamado_por As String = ""
    ''' <summary>
    ''' Last value read by Recupero_Cheque_Nro; it is kept when that read fails.
    ''' </summary>
    Public vCheque_ID As Double = 0


    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo

        cfec.Text = "Fecha Emision"
        fecha1.Value = Now
        ' The default range starts 360 days before now; fecha2 keeps whatever value it already
        ' has.
        fecha1.Value = fecha1.Value.AddDays(-360)
        vseleccion = False


        Me.EjecutoConsulta()
    End Sub
    Private Sub EjecutoConsulta()

        Try


            Dim strSeleccion As String
            ' Column order here fixes the indexes used in TamanioColumnas and Recupero_Cheque_Nro,
            ' where index 0 is cheque_id.
            strSeleccion = "SELECT cheque_id, cheque_nro as ChequeNro, descrip as Banco, cheque_dest as Destino, cheque_imp as Importe, fecha_emi as FechaEmi, Estado FROM cheques c INNER JOIN bancos b ON c.banco_id=b.id " + Condiciones() + " ORDER BY fecha_emi "
            Dim AdaptadorDeDatos As New Odbc.OdbcDataAdapter(strSeleccion,
            class_ConexionODBC.CONN_STRING)
            ' ODBC parameters are positional, so these four must follow the order of the ? marks
            ' in Condiciones: ent_id, then descrip, cheque_nro and emitido_a. With an empty search
            ' box each pattern is '%%'.
            AdaptadorDeDatos.SelectCommand.Parameters.AddWithValue("?", vclass_login.ent_id)
            AdaptadorDeDatos.SelectCommand.Parameters.AddWithValue("?", "%" & tbus.Text & "%")
            AdaptadorDeDatos.SelectCommand.Parameters.AddWithValue("?", "%" & tbus.Text & "%")
            AdaptadorDeDatos.SelectCommand.Parameters.AddWithValue("?", "%" & tbus.Text & "%")

            Dim TablaDeDatos As New DataTable()
            AdaptadorDeDatos.Fill(TablaDeDatos)

            bindingSource1.DataSource = TablaDeDatos
            grilla.DataSource = bindingSource1
            Call TamanioColumnas()

            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString()

        Catch ex As System.Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Function Condiciones() As String
        Dim strCondWHERE As String
        ' WHERE 1=1 lets every later clause start with 'and'.
        strCondWHERE = " WHERE 1= 1 and estado in ('Inicial', 'A Cobrar') AND ent_id = ?  "

        strCondWHERE = strCondWHERE & " and ((descrip like ? ) " _
                                    & "or (cheque_nro like ? ) " _
                                    & "or (emitido_a like ? ) ) " _
                                    & " "


        ' Dates go in as text literals covering whole days, from the start of fecha1's day to
        ' 23:59:59 on fecha2's day. They apply to fecha_emi when cfec shows 'Fecha Emision', as
        ' set at load, and to fecha_cob otherwise.
        If cfec.Text = "Fecha Emision" Then
            strCondWHERE = strCondWHERE & " and (fecha_emi >= '" & Format(CDate(fecha1.Value), "yyyy-MM-dd 00:00:00") & "'  and fecha_emi <= " & " '" & Format(CDate(fecha2.Value), "yyyy-MM-dd 23:59:59") & "' ) "
        Else
            strCondWHERE = strCondWHERE & " and (fecha_cob >= '" & Format(CDate(fecha1.Value), "yyyy-MM-dd 00:00:00") & "'  and fecha_cob <= " & " '" & Format(CDate(fecha2.Value), "yyyy-MM-dd 23:59:59") & "'  )"
        End If
        Return strCondWHERE

    End Function
    Private Sub TamanioColumnas()
        ' Indexes follow the SELECT in EjecutoConsulta: 0 cheque_id (hidden), 1 ChequeNro, 2
        ' Banco, 3 Destino, 4 Importe, 5 FechaEmi, 6 Estado. Reordering the query without changing
        ' this would size the wrong columns.
        grilla.Columns(0).Width = 5

        grilla.Columns(0).Visible = False ' id

        grilla.Columns(1).Width = 80
        grilla.Columns(2).Width = 250
        grilla.Columns(3).Width = 180
        grilla.Columns(4).Width = 60
        grilla.Columns(5).Width = 100
        grilla.Columns(6).Width = 80


    End Sub


    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim y As Object
        Dim x As Object
        Dim total_rows, total_cols As Integer
        Dim arch As String
        Dim strline As Object
        total_rows = grilla.Rows.Count
        total_cols = grilla.Columns.Count

        ' The name changes only once per second, so a second export within the same second reuses
        ' it; hence the delete before opening.
        Dim tiempo As String = Format(Now(), "HHmmss").ToString()
        arch = System.IO.Path.GetTempPath & Chr(92) & "chequesl_" & tiempo & ".csv"
        System.IO.File.Delete(arch) ' Elimino el archivo si es que ya existe.

        Dim stream As IO.Stream = IO.File.OpenWrite(arch)
        Dim escritor As New IO.StreamWriter(stream, System.Text.Encoding.UTF8)
        strline = ""
        ' The header uses every column name, including the hidden cheque_id, joined by ';'. Mid
        ' drops the trailing separator, so 'cheque_id;ChequeNro;' becomes 'cheque_id;ChequeNro'.
        For y = 0 To total_cols - 1
            strline = strline & grilla.Columns.Item(y).Name & ";"
        Next
        strline = Mid(strline, 1, CInt(strline.ToString.Length) - 1)
        escritor.WriteLine(strline)
        strline = Nothing
        For x = 0 To total_rows - 1
            For y = 0 To total_cols - 1
                ' Each cell goes through CampoCsv before joining, and each row is trimmed the same
                ' way as the header.
                strline = strline & CampoCsv(grilla.Item(y, x).Value) & ";"
            Next
            strline = Mid(strline, 1, CInt(strline.ToString.Length) - 1)
            escritor.WriteLine(strline)
            strline = Nothing
        Next
        escritor.Close()
        Try
            ' Opens the file with whatever application the system associates with .csv.
            Process.Start(arch)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub
    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        ' Typed apostrophes are swapped for an acute accent, so the box never holds an apostrophe
        ' typed by key.
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            ' Enter moves focus to the next control instead of being handled by the box.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub tbus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        ' Typing only filters rows already loaded; the database is not queried again.
        Aplicar_Filtro()

    End Sub
    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        If grilla.RowCount = 0 Then
            Exit Sub
        End If
        ' Only a non-empty grid can set the selection flag by double-click.
        vseleccion = True

        Me.Close()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        ' Enter sets the flag without the empty-grid check that double-click has. SuppressKeyPress
        ' stops the grid from also moving to the next row.
        If e.KeyCode = Keys.Enter Then
            vseleccion = True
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

    End Sub

    Private Sub Aplicar_Filtro()
        Dim strFiltro As String

        Try
            strFiltro = String.Empty

            ' A row stays when the whole trimmed text appears in Banco, ChequeNro or Destino, or
            ' when every word appears in Banco.
            strFiltro = " (([Banco] like '%" & EscapoLike(tbus.Text.Trim) & "%' ) OR ([ChequeNro] like '%" & EscapoLike(tbus.Text.Trim) & "%' ) OR ([Destino] like '%" & EscapoLike(tbus.Text.Trim) & "%' )) OR ( " & Filtro_Desc() & " )"


            bindingSource1.Filter = strFiltro

            ' Counted after filtering, since the grid then shows only the rows that pass the
            ' filter.
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString()

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try

    End Sub
    Private Function Filtro_Desc() As String
        Dim vrecorrido As String
        Dim vsal As String = ""
        Dim sdesc() As String

        ' Guardo en un vector de string cada una de las palabras que se ingresaron en el filtro
        sdesc = Split(tbus.Text, " ")

        ' Words come from the untrimmed text, so consecutive spaces give empty words whose pattern
        ' '%%' matches any non-null Banco. For example 'banco sur' yields ([Banco] LIKE '%banco%')
        ' AND ([Banco] LIKE '%sur%').
        For Each vrecorrido In sdesc
            If vsal = "" Then
                vsal = "  ([Banco] LIKE '%" & EscapoLike(vrecorrido) & "%'  ) "
            Else
                vsal = vsal & " AND ([Banco] LIKE '%" & EscapoLike(vrecorrido) & "%'   ) "
            End If
        Next

        Filtro_Desc = vsal

    End Function

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub
    Public Function Recupero_Cheque_Nro() As Double
        ' With no current row the assignment fails silently, so vCheque_ID keeps its previous
        ' value (0 at start) and that value is returned.
        On Error Resume Next

        vCheque_ID = grilla(0, grilla.CurrentRow.Index).Value

        Recupero_Cheque_Nro = vCheque_ID


    End Function

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub
End Class
