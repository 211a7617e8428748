''' <summary>
''' Records one expense per save. On load, the type combo is filled and the cash flag defaults to
''' "SI". Saving checks the amount and expense type, looks up the type's id and inserts a row into
''' gastos. It then writes an event log entry and clears the detail and amount fields.
''' </summary>
Public Class GASTOS_ABM

    Dim vedicion As Boolean            'Es un flag que indica se se trata de una 
    Dim vtabla As String = " gastos "    'Esta variable la uso para determinar de que tabla voy a sacar los datos 
    Dim vtitulo As String = "ALTA DE GASTOS"
    Dim vlog As String = "Gastos Det"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = vtitulo
        ltitulo.Text = vtitulo

        ' This text is stored as-is in the caja column when saving.
        ccaja.Text = "SI"
        LlenoCombo_GASTOS_DETALLE(cgast)
        ' Preselects the first type only if the combo has items. Otherwise it stays empty and the
        ' type check on save rejects it.
        If cgast.Items.Count > 0 Then cgast.Text = cgast.Items(0)
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tfecha.Focus()
    End Sub

    Private Sub inicializoCampos()
        ' Any error in the resets below is ignored, so clearing continues regardless.
        On Error Resume Next
        vedicion = False
        ' Only detail and amount are cleared. Date, type and caja keep their values for the next
        ' entry.
        tgas_det.Text = ""
        tgas_monto.Text = ""
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim vconsulta As String = ""
        Dim vdetalle As String = ""
        Dim vtipo_gto_det As Integer = 0

        If Not IsNumeric(tgas_monto.Text) Then
            MessageBox.Show("Ingrese un monto  válido.", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The typed or chosen text must match a descrip in gastos_det, since the id lookup below
        ' relies on it.
        If Not Existe_DatoEnCombo(cgast.Text, "gastos_det", "descrip") Then
            MsgBox("Verifique el tipo de gasto seleccionado", MsgBoxStyle.Critical, "ATENCION")
            cgast.Focus()
            Exit Sub
        End If

        vtipo_gto_det = Recupero_GASTO_DET_ID(cgast.Text)

        ' Single quotes in the description are doubled, so "Juan's" is stored as Juan''s. ent_id
        ' is the only value left unquoted.
        vconsulta = "INSERT INTO gastos(gasto_descrip, gasto_monto,caja,usuario, gasto_det_id,negocio, gasto_fecha, ent_id) " _
            & "VALUES ( '" & Replace(tgas_det.Text, "'", "''") & "','" & Convertir(tgas_monto.Text) & "','" & ccaja.Text & "','" & vclass_login.NombreUsuario & "','" & vtipo_gto_det & "','" & inicioCentral.sys_negocio & "', '" & Format(tfecha.Value, "yyyy-MM-dd HH:mm:ss") & "', " & vclass_login.ent_id & " ) "

        ExecuteSimple(vconsulta)

        '' Si todo es correcto, muestro mensaje y limpio campos
        vdetalle = "Nuevo Gasto $ " & tgas_monto.Text & "  |  Descipcion: " & tgas_det.Text & "  |  Tipo Gasto: " & cgast.Text & _
       "  |  Fecha: " & tfecha.Value.ToString & "  |  Caja: " & ccaja.Text

        CargoEventoLog("Alta de Gasto", vdetalle)

        MsgBox("La operacion fue guardada exitosamente", MsgBoxStyle.Information, vsistema_nombre)
        inicializoCampos()

    End Sub


    Private Sub tgas_monto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tgas_monto.KeyPress
        ' A typed "." becomes ",", so entering 12.5 puts 12,5 in the amount box.
        If CStr(e.KeyChar) = "." Then
            e.KeyChar = ","
        End If
    End Sub

End Class
