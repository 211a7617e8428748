' Gives a product bulk-edit form its CSV export and its bulk price, cost and margin adjustment,
' plus the keyboard and grid-error handling around the grid `grilla`. The search button runs a
' query into the grid, and `bcalculo_Click` checks the inputs and hands one or more column indexes
' to `EfectuoCalculo`. For margin targets it then calls `CalculoDeAcuerdoARentabilidad` to rebuild
' the matching price list. The shared flag `vedicion` is set after a calculation and cleared by
' `menuNuevo_Click`, so a new query asks for confirmation while edits are unsaved. Decimal points
' typed into the grid and value box are turned into commas.
#Region "Imports"

Imports BaseDeDatos
Imports System.IO
#End Region
Partial Public Class Productos_MOD
    Inherits System.Windows.Forms.Form


#Region "Exportando"

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    ''' <summary>
    ''' Writes every grid column name and cell value to a semicolon-separated UTF-8 file in the temp
    ''' folder, then opens it with the program associated with .csv files.
    ''' </summary>
    Private Sub Exportar()
        Dim mArchivo As String
        Dim mFila, mColu As Object
        Dim fCantidadFilas As Integer = grilla.Rows.Count
        Dim fCantidadColum As Integer = grilla.Columns.Count
        Dim stringRecibidos As Object

        ' A 24-hour time stamp keeps repeated exports apart, e.g. run at 14:03:25 the file is
        ' productos_mod_140325.csv.
        Dim ahora As String = Format(Now(), "HHmmss").ToString

        mArchivo = Path.GetTempPath & "\productos_mod_" & ahora & ".csv"

        ' An empty grid produces no file and opens nothing.
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Any file left with the same name is removed so OpenWrite starts from an empty file
        ' rather than overwriting only the start of the old content.
        File.Delete(mArchivo)
        Dim stream As Stream = File.OpenWrite(mArchivo)
        Dim m_writer As New StreamWriter(stream, System.Text.Encoding.UTF8)
        stringRecibidos = ""
        For mColu = 0 To fCantidadColum - 1
            stringRecibidos = stringRecibidos & grilla.Columns.Item(mColu).Name & ";"
        Next

        ' Drops the trailing separator, e.g. columns A, B, C build "A;B;C;" and are written as
        ' "A;B;C".
        stringRecibidos = Mid(stringRecibidos, 1, stringRecibidos.ToString.Length - 1)
        m_writer.WriteLine(stringRecibidos)
        ' Reset to Nothing so each data row starts its own line and does not carry the header
        ' text.
        stringRecibidos = Nothing

        For mFila = 0 To fCantidadFilas - 1
            For mColu = 0 To fCantidadColum - 1
                ' Values are joined with ';', each through CampoCsv.
                stringRecibidos = stringRecibidos & CampoCsv(grilla.Item(mColu, mFila).Value) & ";"
            Next
            ' Same trailing-separator trim as the header row.
            stringRecibidos = Mid(stringRecibidos, 1, stringRecibidos.ToString.Length - 1)
            m_writer.WriteLine(stringRecibidos)
            stringRecibidos = Nothing
        Next
        ' Closing flushes the writer and releases the file before another program is asked to open
        ' it.
        m_writer.Close()

        Try
            ' If opening fails, the error is shown but the written file stays in the temp folder.
            Process.Start(mArchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

#End Region

#Region "Buscando"
    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Esc (27) closes the form, and Enter (13) is turned into a Tab so focus moves to the next
        ' control.
        If e.KeyChar = ChrW(27) Then
            e.Handled = True
            Me.Close()
        End If


        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Shows a general message first and then one for the specific context. Context is a flags
    ''' value compared with =, so a context that combines several flags matches none of the specific
    ''' messages.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grilla.DataError
        MessageBox.Show("Error, verifique algun dato ingresado", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        If e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Error al Guardar", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
            MessageBox.Show("Error durante el cambio de celda", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If e.Context = DataGridViewDataErrorContexts.Parsing Then
            MessageBox.Show("Error de Analisis", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If e.Context = DataGridViewDataErrorContexts.LeaveControl Then
            MessageBox.Show("Error al salir de la celda", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Constraint failures mark both the row and the cell with error text and keep the grid
        ' from rethrowing the exception.
        If (TypeOf (e.Exception) Is ConstraintException) Then
            Dim view As DataGridView = CType(sender, DataGridView)
            view.Rows(e.RowIndex).ErrorText = "an error"
            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"
            e.ThrowException = False
        End If
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown

        ' Suppressing Enter stops the grid from moving to the next row when a cell edit is
        ' confirmed.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub


    Private Sub grilla_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = ChrW(27) Then
            e.Handled = True
            Me.Close()
        End If


        ' Turns a typed point into a comma, the decimal separator these values are typed with.
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub



    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        ' Dispose after Close releases the form's resources at once.
        Me.Dispose()
    End Sub


    Private Sub DGLineas_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grilla.EditingControlShowing
        ' The handler is attached to the cell's editing control, because keys typed while editing
        ' go to that control and not to the grid.
        AddHandler e.Control.KeyPress, AddressOf ValidarPunto

    End Sub

    ''' <summary>
    ''' Acts only when the current column header is one of the twelve cost, price and margin
    ''' headers. There a point or comma becomes a comma, and any other key except digits and
    ''' Backspace is swallowed. Other columns are not filtered.
    ''' </summary>
    Public Sub ValidarPunto(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Costo" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Precio" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Precio2" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Precio3" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Precio4" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Precio5" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Rent1" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Rent2" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Rent3" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Rent4" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Rent5" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "CostoPro" Then
            If (e.KeyChar = "." Or e.KeyChar = ",") Then
                e.KeyChar = ","
            ElseIf Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub


    Private Sub tval_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tval.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub


    Private Sub bquery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bquery.Click
        ' With unsaved calculated changes, asks before re-querying, with No as the default button;
        ' only Yes continues and discards the grid.
        If vedicion = True Then
            Dim dialogResult As MsgBoxResult = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS" + Chr(13) + "¿Esta seguro que desea continuar?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If dialogResult <> vbYes Then
                Exit Sub
            End If
        End If
        EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Resets the filters and value inputs, restores the two value modes and two adjustment types,
    ''' empties the grid and clears the unsaved-changes flag.
    ''' </summary>
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        tbus.Clear()
        tcod.Clear()
        tval.Clear()
        cval.Items.Clear()
        cval.Items.Add("Porcentaje")
        cval.Items.Add("Manual")
        ctip.Items.Clear()
        ctip.Items.Add("Incremento")
        ctip.Items.Add("Descuento")
        cprov.Text = ""
        cmar.Text = ""
        LlenoComboCAPLI()
        grilla.DataSource = Nothing
        lcant.Text = "Cantidad en Seleccion: 0"
        vedicion = False
    End Sub

    Private Sub bcalculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcalculo.Click

        ' The checks run in order and stop at the first failure, putting focus on the control to
        ' correct.
        If capli.Text = "Stock" And cval.Text <> "Monto fijo" Then
            MessageBox.Show("Para modificar el Stock debe seleccionar Monto fijo", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cval.Focus()
            Exit Sub
        End If

        If grilla.Rows.Count = 0 Then
            MessageBox.Show("Seleccione filtro y realice una búsqueda", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbus.Focus()
            Exit Sub
        End If

        If Not IsNumeric(tval.Text) Then
            MessageBox.Show("El valor debe ser numerico", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            tval.Focus()
            Exit Sub
        End If

        If cval.Text = "" Then
            MessageBox.Show("Seleccione si es Porcentaje o Monto Fijo", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cval.Focus()
            Exit Sub
        End If

        If cval.Text = "Porcentaje" And ctip.Text = "" Then
            MessageBox.Show("Seleccione el tipo, Incremento o Descuento", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctip.Focus()
            Exit Sub
        End If

        If capli.Text = "" Then
            MessageBox.Show("Seleccione a que lista/rentabilidad se aplica", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctip.Focus()
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor


        ' Each target maps to a column index. "Todas" targets apply the same adjustment to all
        ' five in turn. Margin targets first change the margin column, then rebuild the matching
        ' price list from it. Text matching no case changes nothing, but the changes flag is still
        ' set.
        Select Case capli.Text
            Case "Costo Prov"
                EfectuoCalculo(vCostoProv)

            Case "Formula 1"
                EfectuoCalculo(vT1)

            Case "Formula 2"
                EfectuoCalculo(vT2)

            Case "Formula 3"
                EfectuoCalculo(vT3)

            Case "Costo Flete"
                EfectuoCalculo(vFlete)

            Case "Todas Listas Precios"
                EfectuoCalculo(vPre1)
                EfectuoCalculo(vPre2)
                EfectuoCalculo(vPre3)
                EfectuoCalculo(vPre4)
                EfectuoCalculo(vPre5)


            Case "Lista Precio 1"
                EfectuoCalculo(vPre1)

            Case "Lista Precio 2"
                EfectuoCalculo(vPre2)

            Case "Lista Precio 3"
                EfectuoCalculo(vPre3)

            Case "Lista Precio 4"
                EfectuoCalculo(vPre4)

            Case "Lista Precio 5"
                EfectuoCalculo(vPre5)

            Case "Todas Rentabilidades"
                EfectuoCalculo(vRen1)
                CalculoDeAcuerdoARentabilidad(vPre1)
                EfectuoCalculo(vRen2)
                CalculoDeAcuerdoARentabilidad(vPre2)
                EfectuoCalculo(vRen3)
                CalculoDeAcuerdoARentabilidad(vPre3)
                EfectuoCalculo(vRen4)
                CalculoDeAcuerdoARentabilidad(vPre4)
                EfectuoCalculo(vRen5)
                CalculoDeAcuerdoARentabilidad(vPre5)

            Case "Rentabilidad 1"
                EfectuoCalculo(vRen1)
                CalculoDeAcuerdoARentabilidad(vPre1)

            Case "Rentabilidad 2"
                EfectuoCalculo(vRen2)
                CalculoDeAcuerdoARentabilidad(vPre2)

            Case "Rentabilidad 3"
                EfectuoCalculo(vRen3)
                CalculoDeAcuerdoARentabilidad(vPre3)

            Case "Rentabilidad 4"
                EfectuoCalculo(vRen4)
                CalculoDeAcuerdoARentabilidad(vPre4)

            Case "Rentabilidad 5"
                EfectuoCalculo(vRen5)
                CalculoDeAcuerdoARentabilidad(vPre5)

        End Select


        Cursor = Cursors.Default
        ' Marks the grid as changed, which makes the next query ask for confirmation.
        vedicion = True

    End Sub
    ''' <summary>
    ''' Applies the chosen value mode to one column in every row. "Porcentaje" adjusts each cell
    ''' from its own current value. "Porcentaje a Lista 1" uses that row's list 1 price as the base,
    ''' so with list 1 at 100 the target cell gets PorcentajeCalculo(100, value, type). "Manual"
    ''' writes the value box text unchanged into every row. Any other mode leaves the grid
    ''' unchanged.
    ''' </summary>
    Private Sub EfectuoCalculo(ByVal unaColumna As Integer)
        Dim prog As Integer
        Dim auxCodigo As Double = 0

        ProgressBar1.Visible = True

        If cval.Text = "Porcentaje" Then
            For prog = 0 To grilla.Rows.Count - 1
                grilla.Item(unaColumna, prog).Value = PorcentajeCalculo(grilla.Item(unaColumna, prog).Value, tval.Text, ctip.Text)
                ProgressBar1.Value = prog
            Next
        End If
        If cval.Text = "Porcentaje a Lista 1" Then
            For prog = 0 To grilla.Rows.Count - 1
                grilla.Item(unaColumna, prog).Value = PorcentajeCalculo(grilla.Item(vPre1, prog).Value, tval.Text, ctip.Text)
                ProgressBar1.Value = prog
            Next
        End If
        If cval.Text = "Manual" Then
            For prog = 0 To grilla.Rows.Count - 1
                grilla.Item(unaColumna, prog).Value = tval.Text
                ProgressBar1.Value = prog
            Next
        End If
        ProgressBar1.Visible = False
    End Sub
    ''' <summary>
    ''' Rebuilds the given price list row by row through CalculoPrecio, but only when automatic
    ''' calculation is checked; otherwise only the margin column changes.
    ''' </summary>
    Private Sub CalculoDeAcuerdoARentabilidad(ByVal unaLista As Object)
        Dim prog As Integer
        Dim auxCodigo As Double = 0

        ProgressBar1.Visible = True

        If cCalculoAutomatico.Checked = True Then
            For prog = 0 To grilla.Rows.Count - 1
                CalculoPrecio(prog, unaLista)
                ProgressBar1.Value = prog
            Next
        End If

        ProgressBar1.Visible = False
    End Sub


    Private Sub cval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cval.SelectedIndexChanged
        ' The two percentage modes offer Incremento or Descuento and clear the supplier text.
        ' Manual clears the value box and the type list, and any other mode leaves the type list
        ' empty.
        Select Case cval.Text
            Case "Porcentaje"
                ctip.Items.Clear()
                ctip.Items.Add("Incremento")
                ctip.Items.Add("Descuento")
                cprov.Text = ""
            Case "Porcentaje a Lista 1"
                ctip.Items.Clear()
                ctip.Items.Add("Incremento")
                ctip.Items.Add("Descuento")
                cprov.Text = ""
            Case "Manual"
                tval.Text = ""
                ctip.Items.Clear()
            Case Else
                ctip.Items.Clear()
        End Select
    End Sub

End Class
