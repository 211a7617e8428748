Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data.OleDb

Imports clases_generales
Public Class Clientes_EXPORT_LIST
    Private bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter
    Dim vtitulo As String = "DATOS DE CLIENTES PARA EXPORTAR"
    Private Sub Clientes_LIST_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed apostrophe is swapped for an acute accent, and Escape closes the form.
        If e.KeyChar = "'" Then e.KeyChar = "´"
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

        LIBRERIAS.LlenoCombo_CategoriasClientes(ccat)
        ccat.Text = "TODOS"

        LIBRERIAS.LlenoCombo_Vendedores_NomYApellido(cven)
        cven.Items.Add("TODOS")
        cven.Text = "TODOS"

        LIBRERIAS.LlenoCombo_Listas_Precios(clis)
        clis.Items.Add("TODOS")
        clis.Text = "TODOS"


        ' Unknown company codes fall through to the generic small logo.
        Select Case inicioCentral.vempresa
            Case "SELVIVO"
                Me.PictureBox1.Image = My.Resources.logo_rentero
            Case "VALVITO"
                Me.PictureBox1.Image = My.Resources.logo_renvavik5
            Case "GESTION"
                Me.PictureBox1.Image = My.Resources.logo_gestion
            Case "LANRERIX"
                Me.PictureBox1.Image = My.Resources.logo_lanrerix2
            Case "DALRITOR"
                Me.PictureBox1.Image = My.Resources.logo_dalritor_300x100
            Case Else
                Me.PictureBox1.Image = My.Resources.logo_mini_scc
        End Select


    End Sub
    Private Sub EjecutoConsulta()
        Try

            Dim cmd As New OdbcCommand()
            ' Column order here is fixed because TamanioColumnas sizes columns by index 0 to 13;
            ' Saldo is computed per client by the database function f_cliente_deuda, and Cuit has
            ' its hyphens stripped. The inner join on localities drops clients with no matching
            ' locality, while the left join keeps clients with no salesperson.
            Dim sql As String = "SELECT clie_id as Nro, clie_nombres as RazonSocial, clie_direccion as Direccion, clie_cp as CP,clie_telefono as Telefono, clie_mail as Mail,clie_iva as CategoriaIVA, l.descrip as Localidad, " & _
                " v.nomyape as vendedor,clie_lista_precio, REPLACE(clie_cuit,'-','') as Cuit, transp_des as Transportista, clie_cat as Categoria, f_cliente_deuda(c.clie_id) as Saldo " & _
                "FROM clientes c " & _
                "INNER JOIN localidades l ON c.loc_id = l.id " & _
                "LEFT JOIN vendedores v ON c.clie_vendedor = v.id " & Condiciones(cmd) & _
                " ORDER BY clie_nombres"
            cmd.CommandText = sql
            ' The connection is not opened here; Fill opens a closed connection and closes it
            ' again.
            cmd.Connection = New OdbcConnection(class_ConexionODBC.CONN_STRING)
            Dim ad As New OdbcDataAdapter(cmd)
            Dim dt As New DataTable
            ad.Fill(dt)
            grilla.DataSource = dt
            'tomo los anchos

            TamanioColumnas()
            lcant.Text = "Cantidad de Registros: " + grilla.RowCount.ToString


        Catch ex As Exception

            ' Any failure, including column sizing, ends here and the grid keeps its previous
            ' data.
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ODBC markers are positional, so parameter names are ignored and each AddWithValue must
    ''' follow its own placeholder. For example, with public clients "NO", a locality chosen and a
    ''' salesperson chosen, the parameters go ent_id, descrip, nomyape, clie_nombres: four values
    ''' for four markers.
    ''' </summary>
    Private Function Condiciones(ByVal cmd As OdbcCommand) As String

        Dim estado As String
        Dim cliente_publico As String = ""

        If inicioCentral.vClientesPublicos = "NO" Then

            cliente_publico = " AND c.ent_id =  ? "
            cmd.Parameters.AddWithValue("ent_id", vclass_login.ent_id)

        End If


        ' "WHERE 1= 1" lets every later condition start with AND, whichever are present.
        estado = " WHERE 1= 1 " & cliente_publico
        If cloc.Text <> "TODOS" And cloc.Text <> "" Then
            estado = estado & " and l.descrip = ? "
            cmd.Parameters.AddWithValue("descrip", cloc.Text)
        End If
        If ccat.Text <> "TODOS" And ccat.Text <> "" Then
            estado = estado & " and clie_cat = ? "
            cmd.Parameters.AddWithValue("clie_cat", ccat.Text)
        End If
        If cven.Text <> "TODOS" Then
            estado = estado & " and v.nomyape = ? "
            cmd.Parameters.AddWithValue("nomyape", cven.Text)
        End If
        If clis.Text <> "TODOS" Then
            estado = estado & " and clie_lista_precio = ? "
            cmd.Parameters.AddWithValue("clie_lista_precio", clis.Text)
        End If
        ' The name filter is always added; an empty search box yields "%%", which matches every
        ' non-null name.
        estado = estado & " AND clie_nombres like ? "
        cmd.Parameters.AddWithValue("clie_nombres", "%" & tape.Text & "%")

        Return estado

    End Function
    Private Sub TamanioColumnas()

        ' These widths assume the fourteen columns of the query in EjecutoConsulta.
        grilla.Font = New Font("Arial ", 8, FontStyle.Regular)
        grilla.Columns.Item(0).Width = 35
        grilla.Columns.Item(1).Width = 160
        grilla.Columns.Item(2).Width = 160
        grilla.Columns.Item(3).Width = 45
        grilla.Columns.Item(4).Width = 100
        grilla.Columns.Item(5).Width = 150
        grilla.Columns.Item(6).Width = 100
        grilla.Columns.Item(7).Width = 100
        grilla.Columns.Item(8).Width = 100
        grilla.Columns.Item(9).Width = 60
        grilla.Columns.Item(10).Width = 50
        grilla.Columns.Item(11).Width = 100
        grilla.Columns.Item(12).Width = 100
        grilla.Columns.Item(13).Width = 70

        ' Saldo, the last column, is right-aligned like a number.
        grilla.Columns.Item(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim i As Object
        Dim j As Object
        Dim filas As Integer = grilla.Rows.Count
        Dim columnas As Integer = grilla.Columns.Count
        Dim aStream As IO.Stream
        Dim sw As IO.StreamWriter
        Dim fichero As String = ""
        Dim vhora As String = Format(Now(), "HHmmss").ToString
        ' The name only carries the time to the second, so two exports in the same second share a
        ' path, which is why any existing file is deleted before writing.
        Dim ruta As String = System.IO.Path.GetTempPath & "\clie_export_" & vhora & ".csv"
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        IO.File.Delete(ruta)
        aStream = IO.File.OpenWrite(ruta)
        sw = New IO.StreamWriter(aStream, System.Text.Encoding.UTF8)
        'primero los labels de las columnas
        Dim labelColumnas As Object = ""
        For j = 0 To columnas - 1
            labelColumnas = labelColumnas & grilla.Columns.Item(j).Name & ";"
        Next
        ' Drops the trailing separator; fourteen names give thirteen semicolons.
        labelColumnas = Mid(labelColumnas, 1, labelColumnas.ToString.Length - 1)
        sw.WriteLine(labelColumnas)
        labelColumnas = Nothing
        For i = 0 To filas - 1
            For j = 0 To columnas - 1
                ' Each cell goes through CampoCsv before being joined; the row is trimmed the same
                ' way as the header.
                fichero = fichero & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next
            fichero = Mid(fichero, 1, fichero.ToString.Length - 1)
            sw.WriteLine(fichero)
            fichero = Nothing
        Next
        sw.Close()
        Try
            ' Starting the file path opens it with the program associated with .csv; failures are
            ' only reported.
            Process.Start(ruta)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        If grilla.RowCount > 0 Then AbroCliente()
    End Sub

    Private Sub AbroCliente()

        Dim vForm As New Clientes_ABM
        vForm.Show()
        ' The form is shown first and then loaded with the id from column 0, converted to Double.
        vForm.RecuperoDatosCLIENTE(CDbl(grilla.Item(0, grilla.CurrentRow.Index).Value))
        vForm.Focus()

    End Sub

    Private Sub AbrirDatosDelClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirDatosDelClienteToolStripMenuItem.Click
        If grilla.RowCount = 0 Then
            Exit Sub
        End If
        AbroCliente()
    End Sub

    Private Sub VerEstadoDeCuentaToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles VerEstadoDeCuentaToolStripMenuItem.Click

        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The account statement uses the same column 0 id as AbroCliente.
        CrystalReport.Impresion_CLIENTE_ESTADO_DE_CTA_CTE(CDbl(grilla.Item(0, grilla.CurrentRow.Index).Value))
        CrystalReport.Show()

    End Sub

    Private Sub menuSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        ' The form is disposed right after closing it.
        Me.Dispose()
    End Sub
End Class
