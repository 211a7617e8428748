' Lists clients' phone-contact records, filtered by locality, salesperson, a name fragment and a
' date range, and can export or print that list. Condiciones builds the filter text for both
' paths. The grid query passes a command, so each value is bound as an ODBC parameter. The print
' path passes none, so values are inlined as quoted literals into the SQL handed to the report.
' The query runs only from menuNuevo, and export writes whatever the grid currently shows.
Imports System.Data.Odbc

Public Class Clientes_LIST_TEL
    Private bindingSource1 As New BindingSource
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter
    Dim vtitulo As String = "Listado de Clientes"

    ''' <summary>
    ''' A typed apostrophe is swapped for an acute accent, and Escape closes the form.
    ''' </summary>
    Private Sub Clientes_LIST_TEL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo

        LIBRERIAS.LlenoCombo_LOCALIDADES(cloc)
        cloc.Text = "TODOS"

        Call LIBRERIAS.LlenoCombo_Vendedores_NomYApellido(cven)
        cven.Items.Add("TODOS")
        cven.Text = "TODOS"

    End Sub


    Private Sub EjecutoConsulta()
        Try
            Dim sql As String
            Dim comando As New OdbcCommand()
            ' Condiciones runs while the SQL is built and adds a parameter for each "?" it writes.
            ' ODBC binds them by position, so the parameter order matches the placeholder order.
            sql = "SELECT ct.id, clie_nombres as cliente, fecha, responsable, detalle, clie_telefono, clie_mail FROM clientes_contacto_tel ct INNER JOIN clientes c ON c.clie_id=ct.clie_id LEFT JOIN vendedores v on c.clie_vendedor = v.id LEFT JOIN localidades l on c.loc_id = l.id " & Condiciones(comando) & " order by fecha desc"
            comando.CommandText = sql
            comando.Connection = New OdbcConnection(class_ConexionODBC.CONN_STRING)
            Dim adaptador As New OdbcDataAdapter(comando)
            Dim tabla As New DataTable
            adaptador.Fill(tabla)
            grilla.DataSource = tabla
            Call TamanioColumnas()
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub


    Private Function Condiciones(Optional ByVal comando As OdbcCommand = Nothing) As String
        Dim sCondicion As String
        ' "1= 1" lets every later filter start with "and", whichever filters are active.
        sCondicion = " WHERE 1= 1 "
        If Not (cloc.Text = "TODOS") And Not (cloc.Text = "") Then
            sCondicion = sCondicion & " and l.descrip = " & Valor(comando, cloc.Text) & " "
        End If
        If Not (cven.Text = "TODOS") And Not (cven.Text = "") Then
            sCondicion = sCondicion & " and nomyape = " & Valor(comando, cven.Text) & " "
        End If
        ' The name filter is always applied. An empty box gives '%%', which matches any non-null
        ' name.
        sCondicion = sCondicion & " AND clie_nombres like " & Valor(comando, "%" & tape.Text & "%") & " "
        ' The times span both whole days. With both pickers on the same day, the range runs from
        ' 00:00:00 to 23:59:59 of that day.
        sCondicion = sCondicion & " and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        Condiciones = sCondicion
    End Function

    ''' <summary>
    ''' With no command, Valor returns a quoted literal with single quotes doubled, so a'b becomes
    ''' 'a''b'. Otherwise it adds a parameter and returns the placeholder.
    ''' </summary>
    Private Function Valor(ByVal comando As OdbcCommand, ByVal texto As String) As String
        If comando Is Nothing Then
            Return "'" & texto.Replace("'", "''") & "'"
        End If
        comando.Parameters.AddWithValue("?", texto)
        Return "?"
    End Function

    Private Sub TamanioColumnas()
        Me.grilla.Font = New Font("Arial ", 8, FontStyle.Regular)
        ' Widths are set by position and assume the seven columns in the SELECT's order.
        grilla.Columns(0).Width = 35
        grilla.Columns(1).Width = 170
        grilla.Columns(2).Width = 130
        grilla.Columns(3).Width = 80
        grilla.Columns(4).Width = 250
        grilla.Columns(5).Width = 80
        grilla.Columns(6).Width = 130


    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Call EjecutoConsulta()

    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Call Exportar()
    End Sub


    Private Sub Exportar()

        Dim cantfilas, cantcol As Integer
        cantfilas = grilla.Rows.Count
        cantcol = grilla.Columns.Count
        Dim Cadena As Object
        Dim sNombre, sHora As String
        Dim x, y As Object
        ' The name uses the time of day to the second, so two exports in the same second reuse one
        ' file. The Delete before writing clears that file.
        sHora = Format(Now, "HHmmss").ToString
        sNombre = System.IO.Path.GetTempPath & "\" & "clie_contact_" & sHora & ".csv"
        If grilla.Rows.Count = 0 Then Exit Sub

        Dim fs As System.IO.Stream
        Dim w As System.IO.StreamWriter

        System.IO.File.Delete(sNombre)
        fs = System.IO.File.OpenWrite(sNombre)
        w = New System.IO.StreamWriter(fs, System.Text.Encoding.UTF8)
        Cadena = ""
        For x = 0 To cantcol - 1
            Cadena = Cadena & grilla.Columns.Item(x).Name & ";"
        Next
        ' Mid drops the trailing separator left by the loop.
        Cadena = Mid(Cadena, 1, Cadena.ToString.Length - 1)
        w.WriteLine(Cadena)   'Grabamos a Excel las columnas seleccionadas
        ' Concatenating onto Nothing acts as an empty string, so each row starts fresh.
        Cadena = Nothing


        For y = 0 To cantfilas - 1
            For x = 0 To cantcol - 1
                Cadena = Cadena & CampoCsv(grilla.Item(x, y).Value) & ";"
            Next
            Cadena = Mid(Cadena, 1, Cadena.ToString.Length - 1)
            w.WriteLine(Cadena)
            Cadena = Nothing
        Next
        w.Close()

        Try
            ' The file is opened through the shell's association for .csv.
            Process.Start(sNombre)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, ex.Source)
        End Try


    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim SQL As String
        ' Condiciones is called without a command, because the report receives only the SQL text
        ' and cannot carry bound parameters.
        SQL = "SELECT ct.id, clie_nombres as cliente, fecha, responsable, detalle, clie_telefono, clie_mail FROM clientes_contacto_tel ct INNER JOIN clientes c ON c.clie_id=ct.clie_id LEFT JOIN vendedores v on c.clie_vendedor = v.id LEFT JOIN localidades l on c.loc_id = l.id " & Condiciones() & " order by fecha desc"

        CrystalReport.AbroReporte_INFORME_STOCK(SQL)
        CrystalReport.Show()
    End Sub


End Class
