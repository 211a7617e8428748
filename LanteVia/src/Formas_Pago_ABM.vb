' Implements the maintenance screen for payment methods, scoped to the logged-in entity: listing,
' adding, editing, deleting and exporting rows of the formas_pago table. The grid is refilled by
' ActualizoGrilla, and clicking a row copies its values into the edit fields and sets vedicion.
' Saving then issues an UPDATE when vedicion is set and an INSERT otherwise, both through
' EjecutarComando. After a successful save or delete, the grid is reloaded and inicializoCampos
' resets the fields and vedicion.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Public Class Formas_Pago_ABM
    ''' <summary>
    ''' False means Guardar inserts a new row; True means the fields hold a grid row and Guardar
    ''' updates or Eliminar deletes it.
    ''' </summary>
    Private vedicion As Boolean
    '-- Configurar Esta Parte
    Private vtabla As String = " formas_pago ", vcampo_id As String = " id ", vcampo_desc As String = " descrip "
    ''' <summary>
    ''' Evaluated once, when the form instance is created, so vclass_login must already be filled by
    ''' then.
    ''' </summary>
    Private vtitulo As String = "FORMAS DE PAGO | Entidad: " & vclass_login.ent_descrip

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case UCase("")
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

        ActualizoGrilla()
        Me.Text = Me.vtitulo
        Me.ltitulo.Text = Me.vtitulo
        Me.vedicion = False
        ' Prefills the order field for a new entry with one more than the current maximum order.
        Me.tord.Text = SiguienteOrden()

    End Sub
    Public Sub ActualizoGrilla()
        '-- listado ptal de formas de pago --
        Dim cmd As OdbcCommand
        Dim reader As OdbcDataReader
        ' Wraps the search text for a contains match, so "efe" becomes "%efe%"; an empty box gives
        ' "%%" and lists every row of the entity.
        Dim vbus As String = "%" & tbus.Text & "%"
        cmd = New OdbcCommand("SELECT " & vcampo_id & "," & vcampo_desc & ", orden, caja from " & vtabla & " WHERE (" & vcampo_id & " like ? or " & vcampo_desc & " like ?) AND ent_id= ?  ", CONN)
        cmd.Parameters.Add(New OdbcParameter("p0", vbus))
        cmd.Parameters.Add(New OdbcParameter("p1", vbus))
        cmd.Parameters.Add(New OdbcParameter("p2", vclass_login.ent_id))
        reader = cmd.ExecuteReader()
        grilla.Rows.Clear()
        While reader.Read()
            ' The four cells follow the SELECT order of id, description, orden and caja, which
            ' grilla_CellClick and Exportar read back by index.
            grilla.Rows.Add(reader.GetString(0), reader.GetString(1), reader.GetString(2), reader.GetString(3))
        End While
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
        reader.Close()
        '---
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        Dim fila As Integer
        If grilla.CurrentRow Is Nothing Then Exit Sub
        fila = grilla.CurrentRow.Index
        '---
        tcod.Text = grilla.Item(0, fila).Value
        tdes.Text = grilla.Item(1, fila).Value
        tord.Text = grilla.Item(2, fila).Value
        cCaja.Text = grilla.Item(3, fila).Value
        tdes.Enabled = False
        tcod.Enabled = False
        Me.vedicion = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tcod.Focus()
    End Sub
    Private Sub inicializoCampos()
        ' Lets the reset continue when the grid has no selected row, since SelectedRows(0) would
        ' otherwise throw and skip re-enabling tdes.
        On Error Resume Next
        tdes.Text = ""
        tcod.Text = ""
        cCaja.Text = "SI"
        tord.Text = SiguienteOrden()
        Me.vedicion = False
        tcod.Enabled = False
        '--
        grilla.SelectedRows(0).Selected = False '--elimino la seleccion actual--'
        '--
        tdes.Enabled = True
    End Sub
    ''' <summary>
    ''' Checks the description first, then the order, and stops at the first failure, focusing the
    ''' offending field.
    ''' </summary>
    Private Function validar() As Boolean
        validar = True
        If tdes.Text = "" Then
            MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            validar = False
        ElseIf Not IsNumeric(Me.tord.Text) Then
            MsgBox("Ingrese un orden", MsgBoxStyle.Critical, "ATENCION")
            Me.tord.Focus()
            validar = False
        End If
    End Function
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim vsql As String
        Dim vok As Boolean
        ' validar guarantees tord is numeric, which the CDbl calls below depend on.
        If validar() = False Then
            Exit Sub
        End If
        If Me.vedicion = False Then
            ' The id column is not in the INSERT, so the new row's id is whatever the database
            ' assigns.
            vsql = "INSERT INTO " & vtabla & "(" & vcampo_desc & ",orden,caja, ent_id) VALUES (?, ?, ?, ? )"
            vok = EjecutarComando(vsql, tdes.Text, CDbl(Me.tord.Text), Me.cCaja.Text, vclass_login.ent_id)
        Else
            vsql = "UPDATE " & vtabla & " SET " & vcampo_desc & "= ?, orden= ?, caja= ?, ent_id = ? WHERE " & vcampo_id & "= ?"
            vok = EjecutarComando(vsql, tdes.Text, CDbl(Me.tord.Text), Me.cCaja.Text, vclass_login.ent_id, tcod.Text)
        End If

        If vok Then
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub

    ''' <summary>
    ''' ODBC binds ? markers by position, so the values must be passed in the same order as the
    ''' markers; the "p" names are only labels.
    ''' </summary>
    Private Function EjecutarComando(ByVal vsql As String, ByVal ParamArray valores() As Object) As Boolean
        Dim cmd As New OdbcCommand(vsql, CONN)
        For i As Integer = 0 To valores.Length - 1
            cmd.Parameters.Add(New OdbcParameter("p" & i, valores(i)))
        Next
        Try
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ' Failures are shown to the user and reported as False, so callers skip the reload and
            ' reset.
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
            Return False
        End Try
    End Function

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()
    End Sub
    Private Sub EliminarItem()
        Dim resp As MsgBoxResult
        Dim cmds As String
        ' The delete matches both the id and the current entity.
        cmds = "DELETE FROM " & vtabla & " WHERE " & vcampo_id & " = ? AND ent_id = ? "
        If Me.vedicion = True Then
            resp = MessageBox.Show("Esta seguro que desea eliminar el item " & Me.tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If resp = MsgBoxResult.Yes Then
                ' The grid and fields are refreshed whether or not the delete succeeded.
                EjecutarComando(cmds, tcod.Text, vclass_login.ent_id)
                '---
                ActualizoGrilla()
                inicializoCampos()
            End If
        End If
    End Sub
    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        EliminarItem()
    End Sub
    Private Sub MenuContextualEliminarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        EliminarItem()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim f, c
        Dim nf As Integer, nc As Integer
        nf = grilla.Rows.Count
        nc = grilla.Columns.Count
        Dim dat
        Dim ads As String
        Dim fs As Stream
        Dim sw As StreamWriter

        Dim dato As String = Format(Now, "HHmmss").ToString
        ' The HHmmss stamp makes the name repeat within the same second, in which case the older
        ' file is replaced.
        ads = Path.GetTempPath & "\fpagos_" & dato & ".csv"
        ' File.OpenWrite does not truncate an existing file, so deleting first keeps old bytes
        ' from trailing the new content.
        File.Delete(ads)

        fs = File.OpenWrite(ads)
        sw = New StreamWriter(fs, System.Text.Encoding.UTF8)

        dat = ""
        For c = 0 To nc - 1
            dat = dat & grilla.Columns.Item(c).Name & ";"
        Next
        ' Drops the trailing semicolon left by the loop.
        dat = Mid(dat, 1, dat.ToString.Length - 1) '-- elimino el ultimo caracter
        sw.WriteLine(dat)

        ' Nothing concatenates as an empty string, so each row starts fresh.
        dat = Nothing
        For f = 0 To nf - 1
            For c = 0 To nc - 1
                dat = dat & CampoCsv(grilla.Item(c, f).Value) & ";"
            Next
            dat = Mid(dat, 1, dat.ToString.Length - 1)
            sw.WriteLine(dat)
            dat = Nothing
        Next
        sw.Close()

        Try
            ' Opens the CSV with whatever program the system associates with that extension.
            Process.Start(ads)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub
    '---
    Public Function SiguienteOrden() As Double
        Dim cmd As OdbcCommand
        Dim reader As OdbcDataReader
        cmd = New OdbcCommand("SELECT max(orden) as orden FROM formas_pago WHERE ent_id = ?  ", CONN)
        cmd.Parameters.Add(New OdbcParameter("p0", vclass_login.ent_id))
        reader = cmd.ExecuteReader()

        ' MAX over no rows returns one NULL row, which yields 1; otherwise a maximum of 4 is read
        ' as text and added to 1, which VB converts to the number 5.
        If reader.Read Then
            If reader.IsDBNull(0) Then
                SiguienteOrden = 1
            Else
                SiguienteOrden = Convert.ToString(reader("orden")) + 1
            End If
        End If
        reader.Close()
    End Function

    Private Sub grilla_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    Private Sub AgregarCuotasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarCuotasToolStripMenuItem.Click
        '--
        If tcod.Text = "" Then Exit Sub
        ' Passes the description and id to the default instance of Formas_Pago_DET before showing
        ' it modally.
        Formas_Pago_DET.vtitulo = tdes.Text
        Formas_Pago_DET.vfpago_id = CInt(tcod.Text)
        Formas_Pago_DET.ShowDialog()
        '--
    End Sub
End Class
