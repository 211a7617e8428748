' Lists suppliers in a searchable grid, either to open one for editing or to pick one for a
' caller. On load the form sets its logo and title and runs EjecutoConsulta, which fills a
' DataTable over ODBC and binds it to the grid through bindingSource1. Typing in tbus then narrows
' that same table through the binding source's filter, without a new query. Double-click or Enter
' on a row either opens Proveedores_ABM for it, when vedicion_prov is True, or takes the selection
' path, and then closes the window. Exportar writes the grid to a semicolon-separated file and
' opens it.
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Drawing
Public Class Proveedores_BUS

    ''' <summary>
    ''' Holds the query result, so both the grid and the text filter in Aplicar_Filtro work on one
    ''' in-memory table.
    ''' </summary>
    Dim bindingSource1 As New BindingSource
    Dim AdaptadorDeDatos As New SqlDataAdapter
    ''' <summary>
    ''' Shown both in the ltitulo label and in the window caption.
    ''' </summary>
    Dim vtitulo As String = "Proveedores"
    ''' <summary>
    ''' Set from outside: True makes double-click and Enter open the edit form, and False makes them
    ''' take the selection path.
    ''' </summary>
    Public vedicion_prov As Boolean
    Private Sub Proveedores_BUS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Typed apostrophes become an acute accent, so typed text does not bring in the single
        ' quote that delimits the literal in Aplicar_Filtro's filter.
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        ' Enter acts like Tab and moves focus to the next control.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub PROVEEDORES_BUS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cliente_pdf As String = ""
        ' Picks the header logo by comparing cliente_pdf with fixed names; any other value gets
        ' the default logo.
        If cliente_pdf = "SELVIVO" Then
            Me.PictureBox2.Image = My.Resources.logo_rentero
        Else
            If cliente_pdf = "VALVITO" Then
                Me.PictureBox2.Image = My.Resources.logo_renvavik5
            Else
                If cliente_pdf = "GESTION" Then
                    Me.PictureBox2.Image = My.Resources.logo_gestion
                Else
                    If cliente_pdf = "LANRERIX" Then
                        Me.PictureBox2.Image = My.Resources.logo_lanrerix2
                    Else
                        If cliente_pdf = "DALRITOR" Then
                            Me.PictureBox2.Image = My.Resources.logo_dalritor_300x100
                        Else
                            Me.PictureBox2.Image = My.Resources.logo_mini_scc
                        End If
                    End If
                End If
            End If
        End If

        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        EjecutoConsulta()
    End Sub

    Private Sub EjecutoConsulta()
        Try
            ' Unites the suppliers of the logged-in entity with suppliers of any entity whose
            ' permisos is 'Solo Lectura' or 'Publico'. UNION drops rows that are identical in both
            ' halves. The outer SELECT named foo lets the WHERE from Condiciones use the aliases
            ' RazonSocial, Contacto and Mail. CtaCte is computed per row by f_proveedor_deuda.
            Dim sql As String = "SELECT * FROM ( " & _
            "SELECT prov_id as Nro, prov_razsoc as RazonSocial, " & _
                "fantasia as NomFantasia," & _
                "prov_contacto as Contacto," & _
                "prov_mail as Mail, " & _
                "prov_telefono as Telefono, " & _
                "prov_dias as Dias, " & _
                "permisos as Permisos, " & _
                "ent_descrip as Entidad," & _
                "f_proveedor_deuda(prov_id)  as CtaCte " & _
            "FROM proveedores p " & _
            "INNER JOIN entidades e ON p.ent_id=e.ent_id " & _
            "WHERE 1= 1 " & _
            "AND prov_id <> 0 " & _
            "AND e.ent_id = " & vclass_login.ent_id &
            " UNION " & _
            "SELECT prov_id as Nro, prov_razsoc as RazonSocial, " & _
                "fantasia as NomFantasia, " & _
                "prov_contacto as Contacto," & _
                "prov_mail as Mail, " & _
                "prov_telefono as Telefono, " & _
                "prov_dias as Dias, " & _
                "permisos as Permisos, " & _
                "ent_descrip as Entidad, " & _
                "f_proveedor_deuda(prov_id) as CtaCte " & _
            "FROM proveedores p " & _
            "INNER JOIN entidades e ON p.ent_id=e.ent_id " & _
            "WHERE 1= 1 " & _
            "AND prov_id <> 0 " & _
            "AND permisos in ('Solo Lectura', 'Publico')  " & _
            ") as foo   " & Condiciones()

            ' ODBC binds the ? markers by position, so the parameter names are ignored. The three
            ' values must be added in the same order as the three markers in Condiciones. For
            ' example, the text "ana" becomes the pattern "%ana%".
            Dim adaptador As New OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            Dim patron As String = "%" & tbus.Text & "%"
            adaptador.SelectCommand.Parameters.AddWithValue("RazonSocial", patron)
            adaptador.SelectCommand.Parameters.AddWithValue("Contacto", patron)
            adaptador.SelectCommand.Parameters.AddWithValue("Mail", patron)
            Dim tabladatos As New DataTable

            adaptador.Fill(tabladatos)

            bindingSource1.DataSource = tabladatos
            grilla.DataSource = bindingSource1
            ' Widths are set only after binding, because the grid columns exist only once the
            ' DataSource is assigned.
            TamanioColumnas()

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns three ? markers; each one is filled by one of the parameters added in
    ''' EjecutoConsulta.
    ''' </summary>
    Private Function Condiciones() As String
        Dim cond As String
        cond = " WHERE 1=1 "
        cond = cond & " and ((RazonSocial like ? )" & _
                    " OR (Contacto like ? )" & _
                    " OR (Mail like ? )) "


        Return cond
    End Function

    ''' <summary>
    ''' Sizes the columns by position and expects the ten columns of the query. With fewer columns
    ''' the index throws, and the Try in EjecutoConsulta reports it.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 40
        grilla.Columns(1).Width = 180
        grilla.Columns(2).Width = 150
        grilla.Columns(3).Width = 160
        grilla.Columns(4).Width = 120
        grilla.Columns(5).Width = 100
        grilla.Columns(6).Width = 60
        grilla.Columns(7).Width = 80
        grilla.Columns(8).Width = 110
        grilla.Columns(9).Width = 70
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    ''' <summary>
    ''' The file name comes from the time, so an export at 14:05:09 writes export_140509.csv in the
    ''' temp folder. Two exports in the same second reuse that file.
    ''' </summary>
    Private Sub Exportar()
        Dim linea As Object
        Dim i As Object
        Dim filas As Integer
        Dim columnas As Integer
        Dim j As Object
        filas = grilla.Rows.Count
        columnas = grilla.Columns.Count

        Dim Ruta As String
        Dim hor As String

        Dim Stream As System.IO.Stream
        Dim EscribirArchivo As System.IO.StreamWriter

        hor = Format(Now, "HHmmss").ToString
        Ruta = System.IO.Path.GetTempPath + "\export_" + hor + ".csv"

        ' An empty grid produces no file at all.
        If grilla.Rows.Count = 0 Then Exit Sub
        ' File.OpenWrite does not truncate an existing file, so the old file is deleted first to
        ' keep no leftover bytes from a longer earlier export.
        System.IO.File.Delete(Ruta)
        Stream = System.IO.File.OpenWrite(Ruta)
        EscribirArchivo = New System.IO.StreamWriter(Stream, System.Text.Encoding.UTF8)

        'Agrego los encabezados
        linea = ""
        For j = 0 To columnas - 1
            linea = linea & grilla.Columns(j).Name & ";"
        Next
        ' Drops the trailing separator: "Nro;RazonSocial;" becomes "Nro;RazonSocial".
        linea = Mid(linea, 1, linea.ToString.Length - 1)
        EscribirArchivo.WriteLine(linea)
        'grabo los registros
        linea = Nothing

        For i = 0 To filas - 1
            For j = 0 To columnas - 1
                ' grilla.Item takes the column first and then the row. Each cell value goes
                ' through CampoCsv before it is joined.
                linea = linea & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next
            linea = Mid(linea, 1, linea.ToString.Length - 1)
            EscribirArchivo.WriteLine(linea)
            linea = Nothing
        Next

        ' Closing flushes the writer and releases the file, so the associated program can open it.
        EscribirArchivo.Close()

        ' Lo abrimos con el programa asociado
        Try
            Process.Start(Ruta)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Filters only by RazonSocial and only within the rows already loaded. A filter expression
    ''' that cannot be parsed is caught and shown.
    ''' </summary>
    Private Sub Aplicar_Filtro()
        Try
            Dim filt As String = String.Empty
            filt = "([RazonSocial] like '%" & tbus.Text.Trim & "%' ) "
            bindingSource1.Filter = filt
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Refilters on every keystroke without going back to the database.
    ''' </summary>
    Private Sub tbus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        Aplicar_Filtro()
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        If vedicion_prov = True Then
            AbroProveedores()
        Else
            RetornoProveedorID()
        End If
        ' The grid is still inside its own event: the window closes once that event has returned.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

    ''' <summary>
    ''' Enter does the same as a double-click. SuppressKeyPress marks the key as handled, so the
    ''' grid does not also act on Enter.
    ''' </summary>
    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If vedicion_prov = True Then
                AbroProveedores()
            Else
                RetornoProveedorID()
            End If
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Shows the edit form and then loads into it the supplier whose Nro is in column 0 of the
    ''' current row.
    ''' </summary>
    Private Sub AbroProveedores()
        If grilla.Rows.Count = 0 Then Exit Sub
        Dim cliente As New Proveedores_ABM
        cliente.Show()
        cliente.RecuperoDatosProveedor(grilla.Item(0, grilla.CurrentRow.Index).Value)
        cliente.Focus()
    End Sub
    ''' <summary>
    ''' Escape closes the window even while the grid has focus.
    ''' </summary>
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

    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        ' Opens the default Proveedores_ABM instance with no supplier loaded, for entering a new
        ' one.
        Proveedores_ABM.Show()
    End Sub
    ''' <summary>
    ''' Returns "0" when the grid is empty; otherwise returns the Nro of the current row.
    ''' </summary>
    Public Function RetornoProveedorID() As String
        If grilla.Rows.Count = 0 Then Return "0"
        Return grilla.Item(0, grilla.CurrentRow.Index).Value
    End Function
    ''' <summary>
    ''' Returns the RazonSocial of the current row, or "" when the grid is empty.
    ''' </summary>
    Public Function RetornoProveedorDESC() As String
        If grilla.Rows.Count = 0 Then Return ""
        Return grilla.Item(1, grilla.CurrentRow.Index).Value
    End Function
End Class
