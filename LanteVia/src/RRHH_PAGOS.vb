' Records a payment to an employee. The user picks an employee, adds payment forms to
' grilla_fpago, attaches cheques whose IDs are kept in vListaCheques and shown in grilla, and
' types a cash amount in timpEfe. Every change refreshes vImporteFormasPago or vImporteCheques and
' then calls Calculo_Total_Pagos, which writes the grand total to timpTot. Saving writes a
' legajos_pagos header, its legajos_pagos_fp rows and the cheque links inside one ODBC
' transaction. NUEVO resets the shared state so the form can be reused, and other forms can set
' the employee or refresh cheques through the public methods.
Imports System.Data.Odbc

Public Class RRHH_PAGOS
    ''' <summary>
    ''' IDs of the cheques attached to this payment, in the order added; GeneroListChequesForSQL
    ''' turns them into vChequeSQLlist.
    ''' </summary>
    Dim vListaCheques As New List(Of Double)
    ''' <summary>
    ''' Comma-separated cheque IDs, used both by the grid query and by the UPDATE on save.
    ''' </summary>
    Dim vChequeSQLlist As String = ""
    Dim vImporteCheques As Double = 0
    Dim vImporteFormasPago As Double = 0
    Dim vImporteRemitos As Double = 0
    Dim vImporteRemitosPagar As Double = 0

    Dim vLegID As Double = 0 'recibido del form que lo llama
    Public vLegDesc As String = "" 'recibido del form que lo llama

    Private Sub RRHH_PAGOS_V2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes the form at once, discarding any rows not yet saved.
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If

    End Sub

    Private Sub bBotonNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBotonNuevo.Click
        NUEVO()

    End Sub

    Public Sub NUEVO()
        Me.grilla_fpago.Rows.Clear()
        Me.grilla.DataSource = Nothing
        ' Setting timpEfe fires TextChanged, which recomputes timpTot from the old totals; timpTot
        ' is reset on the next line so that stale value does not stay.
        timpEfe.Text = "0"
        timpTot.Text = "0"
        tclie.Text = ""
        tobs.Text = ""
        vLegID = 0

        vImporteCheques = 0
        vImporteFormasPago = 0
        vImporteRemitos = 0
        vImporteRemitosPagar = 0
        vLegDesc = ""
        ' Re-enables saving, which a successful save turns off.
        menuGuardar.Enabled = True
        vListaCheques.Clear()
        vChequeSQLlist = ""
        lClieID.Text = ""

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        AgregoFormaPago()

    End Sub

    Private Sub bAgregoFormaPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregoFormaPago.Click
        AgregoFormaPago()

    End Sub

    Private Sub AgregoFormaPago()
        ' The detail dialog is shown modally and its fields are read according to FormaPago; any
        ' value outside the five cases leaves vImporte at zero, so no row is added.
        If vLegID = 0 Then
            MsgBox("Seleccione un Empleado", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If


        Dim sql As String
        Dim fila As Integer = 0
        Dim vFormaPago As String = ""
        Dim vImporte As Double = 0
        Dim vTransac As String = ""
        sql = ""


        Dim pago As New PROVEEDOR_PAGOS_V2_det

        pago.ShowDialog()

        vFormaPago = pago.FormaPago

        Select Case vFormaPago
            Case "EFECTIVO"
                vImporte = pago.EfectivoImporte
            Case "TARJETAS"
                vImporte = pago.TarjetaImporte
                ' sql holds the detail text here, not a query; it ends up in column 1.
                sql = pago.TarjetaTarjeta
                vTransac = pago.TarjetaPostnet
            Case "OTRAS FORMAS DE PAGO"
                vImporte = pago.OtrosImporte
                sql = pago.OtrosDetalle
            Case "TRANSFERENCIA BANCARIA"
                vImporte = pago.TransferenciasImporte
                sql = pago.TransferenciasBanco
                vTransac = pago.TransferenciasTransaccion
            Case "RETENCIONES"
                vImporte = pago.RetencionesImporte
                sql = pago.RetencionesTipo
                vTransac = pago.RetencionesDetalle
        End Select

        pago.Dispose()

        'Si el vImporte es cero no hago nada
        If vImporte = 0 Then
            Exit Sub
        End If

        ' Row layout is fixed: 0 form, 1 detail, 2 transaction, 3 amount as text; menuGuardar
        ' reads cells by these indexes, so they must stay in step.
        grilla_fpago.Rows.Add(1)
        fila = grilla_fpago.RowCount - 1
        grilla_fpago.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla_fpago.Item(0, fila).Value = vFormaPago
        grilla_fpago.Item(1, fila).Value = sql 'detalle
        grilla_fpago.Item(2, fila).Value = vTransac
        grilla_fpago.Item(3, fila).Value = vImporte.ToString
        grilla_fpago.FirstDisplayedScrollingRowIndex = grilla_fpago.RowCount - 1

        ' Example: rows of 200 and 150.5 give vImporteFormasPago 350.5.
        vImporteFormasPago = SumoColumna(3, grilla_fpago)
        lTotalFormasPago.Text = "TOTAL $ " & vImporteFormasPago.ToString

        Calculo_Total_Pagos()
        Exit Sub

    End Sub

    Public Sub Actualizo_Grilla_Cheques() 'llamado leg cht chtprov ctaprov
        Try
            ' Rebuilds vChequeSQLlist first so the IN clause matches vListaCheques, including a
            ' cheque just appended by the add or search buttons.
            GeneroListChequesForSQL() 'para que actualice la cadena de cheques

            'Actualizo grilla DETALLE
            Dim sql As String = "SELECT cheque_id as ID, cheque_nro as Numero , fecha_emi FechaEmi, fecha_cob as FechaCob, cheque_dest as Dest, cheque_imp as Importe, banco_id, b.descrip as Banco, cheque_dest as Firmante FROM cheques c INNER JOIN bancos b ON c.banco_id=b.id WHERE cheque_id in (" & vChequeSQLlist & ")  "
            Dim dtb As New OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            Dim inputdata As New DataTable

            dtb.Fill(inputdata)
            grilla.DataSource = inputdata
            grilla.Font = New Font("Arial ", 7, FontStyle.Regular)
            grilla.DefaultCellStyle.Font = New Font("Arial", 7)

            grilla.Columns(0).Width = 20
            grilla.Columns(0).Visible = False
            grilla.Columns(1).Width = 80
            grilla.Columns(2).Width = 100
            grilla.Columns(3).Width = 100
            grilla.Columns(4).Width = 50
            grilla.Columns(4).Visible = False
            grilla.Columns(5).Width = 80
            grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla.Columns(6).Width = 20
            grilla.Columns(6).Visible = False
            grilla.Columns(7).Width = 120
            grilla.Columns(8).Width = 100

            ' The cheque total comes from the returned rows, so an ID with no matching cheque and
            ' bank adds nothing.
            vImporteCheques = SumoColumna(5, grilla)
            Calculo_Total_Pagos()
            Exit Sub

        Catch ex As Exception
            ' A failure here leaves vImporteCheques and the total as they were.
            MessageBox.Show("Error al abrir la base de datos" & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub

    Private Sub GeneroListChequesForSQL() 'genera string para consulta IN de grilla cheques
        vChequeSQLlist = ""
        ' Each Double in the list is converted to Integer by the loop, rounding to the nearest
        ' whole number; a list of 12 and 15 gives "12, 15", and an empty list leaves the string
        ' empty.
        Dim unCh As Integer 'como se que es un numeroentero convierte los decimales en lista sql
        For Each unCh In vListaCheques
            If vChequeSQLlist = "" Then
                vChequeSQLlist = unCh.ToString
            Else
                vChequeSQLlist = vChequeSQLlist & ", " & unCh.ToString
            End If
        Next
    End Sub

    Private Sub bcliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bProveedor.Click
        CambioEmpleado()

    End Sub

    Private Sub CambioEmpleado()
        ' The employee search is shown modally with vLlamado "PAGOS" and the chosen ID and
        ' description are read after it closes.
        Dim pBusCte As New RRHH_BUS
        pBusCte.vLlamado = "PAGOS"
        pBusCte.ShowDialog()

        Me.vLegID = pBusCte.RetornoLegajoID()
        Me.vLegDesc = pBusCte.RetornoLegajoDesc()

        ' vLegID is already replaced here; a zero return exits without touching tclie or lClieID.
        If vLegID = 0 Then
            Exit Sub
        End If

        tclie.Text = vLegDesc
        lClieID.Text = "Cliente #" & vLegID.ToString

    End Sub

    Public Sub CambioProveedor_VENTANA(ByVal unProvID As Double, ByVal unProvDesc As String)
        'proveedor que vuelve de la ventana de busqueda de proveedor
        NUEVO()
        vLegID = unProvID
        vLegDesc = unProvDesc
        tclie.Text = vLegDesc
        lClieID.Text = "Empleado #" & vLegID.ToString

    End Sub

    ''' <summary>
    ''' Adds the chosen column row by row, letting late binding convert text or numeric cells to
    ''' Double, then rounds to inicioCentral.sys_cant_dec decimals; example: 100 and "50.25" give
    ''' 150.25. An empty grid returns 0.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer, ByVal unaGrilla As DataGridView) As Double
        Dim sumofilas As Double
        Dim vTot As Double

        If unaGrilla.RowCount <> 0 Then
            Dim TotLin As DataGridViewRow
            For Each TotLin In unaGrilla.Rows
                sumofilas += TotLin.Cells(unaCol).Value
            Next

            vTot = Math.Round(sumofilas, inicioCentral.sys_cant_dec)
            Return vTot
        Else
            'caso donde no hay registros
            Return sumofilas
        End If
    End Function

    Private Sub timpEfe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles timpEfe.KeyPress
        ' A typed period becomes a comma, so the cash amount is entered with a comma as decimal
        ' separator.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub timpEfe_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles timpEfe.TextChanged
        Calculo_Total_Pagos()

    End Sub

    Private Sub Calculo_Total_Pagos()
        ' A non-numeric entry, including an empty box, becomes "0"; that assignment fires
        ' TextChanged and re-enters this method with a numeric value.
        If IsNumeric(timpEfe.Text) = False Then
            timpEfe.Text = "0"
        End If


        ' The + with Double operands converts timpEfe.Text to Double, so cheques 1500, forms 350.5
        ' and cash "100" give 1950.5.
        Me.timpTot.Text = vImporteCheques + vImporteFormasPago + timpEfe.Text
    End Sub

    ''' <summary>
    ''' Returns True when any row's first cell equals unValor, checking every row; an empty grid
    ''' gives False.
    ''' </summary>
    Private Function ExisteRemitoEnGrilla(ByVal unaGrilla As DataGridView, ByVal unValor As Double) As Boolean
        Dim vExiste As Boolean = False

        If unaGrilla.RowCount <> 0 Then
            Dim fila As DataGridViewRow
            For Each fila In unaGrilla.Rows
                If unValor = fila.Cells(0).Value Then
                    vExiste = True
                End If
            Next
        End If

        Return vExiste

    End Function

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Removes the selected row; totals are recomputed even when nothing was removed.
        If grilla_fpago.RowCount > 0 Then
            grilla_fpago.Rows.Remove(grilla_fpago.CurrentRow)
        End If
        vImporteFormasPago = SumoColumna(3, grilla_fpago)
        lTotalFormasPago.Text = "TOTAL $ " & vImporteFormasPago.ToString
        Calculo_Total_Pagos()

    End Sub

    ''' <summary>
    ''' Checks run in order: nonzero total, concepto, employee, then a Yes/No confirmation whose
    ''' default button is No.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim sql As String = ""
        Dim cmd As New System.Data.Odbc.OdbcCommand
        Dim LastID As Double = 0

        ' timpTot.Text is compared numerically with 0 through late binding.
        If timpTot.Text = 0 Then
            MsgBox("ERROR, el importe total no puede ser igual a cero", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If tconcepto.Text = "" Then
            MsgBox("ERROR, concepto NO puede ser vacio", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If vLegID = 0 Then
            MsgBox("Seleccione un Empleado", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim rta As MsgBoxResult = MessageBox.Show("Esta seguro de guardar el pago?" & Chr(13) & "Guardar pago de Empleado", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If rta = MsgBoxResult.No Then
            Exit Sub
        End If

        cmd.Connection = class_ConexionODBC.CONN
        Dim objTrans As System.Data.Odbc.OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction()
        Try
            cmd.Connection = class_ConexionODBC.CONN
            cmd.Transaction = objTrans

            'GUARDAR ENCABEZADO PAGO

            sql = " INSERT INTO legajos_pagos (operacion,monto,leg_id,fecha, obs, autoriza, negocio,  periodo, concepto) " _
                & " VALUES ('PAGO','" & Convertir(timpTot.Text) & "','" & (vLegID) & "','" & Format(Now(), "yyyy-MM-dd HH:mm:ss") _
                & "', ?,  '" & vclass_login.NombreUsuario & "', '" & inicioCentral.sys_negocio _
                & "', '" & Format(tperiodo.Value, "yyyy-MM-dd HH:mm:ss") _
                & "', ?) "
            ' The two ? markers are positional ODBC parameters filled in the order of
            ' Parameters.Add, so obs must be added before concepto.
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("obs", "" & tobs.Text))
            cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("concepto", "" & tconcepto.Text))
            cmd.ExecuteNonQuery()

            ' LastID is read with objTrans right after the header insert and links every detail
            ' row and cheque to that header.
            LastID = LIBRERIAS.LastInsertID(objTrans)

            Dim x As DataGridViewRow

            'GUARDAR FORMAS DE PAGO
            For Each x In grilla_fpago.Rows
                ' Each grid row becomes one detail row; its three ? markers take forma_pago,
                ' detalle and transaccion in that order.
                sql = " INSERT INTO legajos_pagos_fp (lpid, forma_pago, detalle, transaccion, importe) " _
                    & " VALUES ('" & LastID & "', ?, ?, ?,'" & Convertir(x.Cells(3).Value) & "') "
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("forma_pago", "" & x.Cells(0).Value))
                cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("detalle", "" & x.Cells(1).Value))
                cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("transaccion", "" & x.Cells(2).Value))
                cmd.ExecuteNonQuery()

            Next
            ' Cleared because the following statements use no ? markers.
            cmd.Parameters.Clear()

            ' Cash is stored as its own EFECTIVO row, and cheques as one CHEQUES row carrying
            ' their combined amount rather than one row per cheque.
            If timpEfe.Text > 0 Then
                'forma EFECTIVO si tiene valor
                sql = " INSERT INTO legajos_pagos_fp (lpid, forma_pago, detalle, transaccion, importe) " _
                    & " VALUES ('" & LastID & "','EFECTIVO','','','" & Convertir(timpEfe.Text) & "') "
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If

            'guardar CHEQUES si hay
            If vImporteCheques > 0 Then
                sql = " INSERT INTO legajos_pagos_fp (lpid, forma_pago, detalle, transaccion, importe) " _
                                   & " VALUES ('" & LastID & "','CHEQUES','','','" & Convertir(vImporteCheques) & "') "
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If

            'actualizo cheques con lastid de pago
            If grilla.RowCount <> 0 Then
                ' Every cheque in vChequeSQLlist gets ctacte_id set to this payment's LastID.
                sql = " UPDATE cheques set ctacte_id= '" & LastID & "' WHERE cheque_id in ( " & vChequeSQLlist & " )"
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If

            ' Nothing written above is kept until Commit; an error before it goes to Catch and
            ' every insert is rolled back.
            objTrans.Commit()

            menuGuardar.Enabled = False 'para que no pueda hacer click dos veces
            Dim detalle As String = "Pago a Empleado $ " & timpTot.Text.ToString & " | Pago ID: " & LastID.ToString _
                                   & " | LegID " & vLegID.ToString & " | Legajo " & vLegDesc
            class_ConexionODBC.CargoEventoLogQuery("Alta de Pago a Empleado", detalle, "")

            'le mostramos al usuario que se guardo OK
            MsgBox("Los datos del pago han sido guardados correctamente", vbInformation, vsistema_nombre)

            ' The receipt is printed only after the commit, using the saved payment ID.
            If cimp.Checked = True Then
                ImprimoRecibo(LastID)
            End If
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                ' Errors from Rollback are ignored; the original error has already been shown.
                objTrans.Rollback()
            Catch exRb As Exception

            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Queries view_leg_pagos for the single payment whose lpid matches unCtaID, with the company
    ''' header fields, and opens the CrystalReport form without blocking this one.
    ''' </summary>
    Private Sub ImprimoRecibo(ByVal unCtaID As Double)
        Dim unSQL As String

        unSQL = " SELECT com_nombre, com_direccion, com_telefono, com_cuit, " _
            & "view_leg_pagos.leg_nomyap, view_leg_pagos.leg_dni, view_leg_pagos.lpid, view_leg_pagos.periodo, view_leg_pagos.fecha, view_leg_pagos.concepto, view_leg_pagos.monto " _
            & " FROM " _
            & "  view_leg_pagos view_leg_pagos " _
            & "     WHERE " _
            & "  view_leg_pagos.lpid= " & unCtaID & " "

        CrystalReport.AbroReporte_EMPLEADO_RECIBO_PAGO(unSQL)

        CrystalReport.Show()
        CrystalReport.Focus()

    End Sub

    Private Sub bAgregoCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregoCheque.Click
        If vLegID = 0 Then
            MsgBox("Seleccione un Proveedor", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' The default CHEQUES_ABM instance is configured before ShowDialog; afterwards its
        ' returned cheque number is appended and the cheque grid refreshed.
        CHEQUES_ABM.vLlamadoPor = "LEG"
        CHEQUES_ABM.vTipoX = "E"
        CHEQUES_ABM.ctipo.Text = "Tercero"
        CHEQUES_ABM.ShowDialog()
        vListaCheques.Add(CHEQUES_ABM.RecuperoNumeroCheque())
        CHEQUES_ABM.Dispose()
        Me.Actualizo_Grilla_Cheques()

    End Sub

    Private Sub bbuscoCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbuscoCheque.Click
        Dim bc As New Cheques_Bus
        Dim vCheq As Double = 0

        ' Same flow as adding a cheque, but picks an existing one through the search form; the
        ' returned value is appended as is.
        bc.vLlamado_por = "CTAPROV"
        bc.ShowDialog()
        vCheq = bc.RetornoProducto()
        bc.Dispose()
        vListaCheques.Add(vCheq)
        CHEQUES_ABM.Dispose()
        Me.Actualizo_Grilla_Cheques()

    End Sub

    Private Sub RRHH_PAGOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' formatear el picker para que solo muestre mes y año
        tperiodo.Format = DateTimePickerFormat.Custom
        ' Only month and year are shown, while menuGuardar stores tperiodo.Value with its full
        ' date and time.
        tperiodo.CustomFormat = "MM/yyyy"
    End Sub
End Class
