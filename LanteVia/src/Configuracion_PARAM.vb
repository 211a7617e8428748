Imports System.Data.Odbc
''' <summary>
''' Posicion de un campo de la factura preimpresa (fila de conf_facturas para vfactura y
''' vcampo): margenes en cm, tamaño de letra y negrita. Es lo que lee Configuracion_CLASS al
''' imprimir.
''' </summary>
Public Class Configuracion_PARAM

    ''' <summary>
    ''' Together with vfactura, picks the conf_facturas row this form edits, so both must be set
    ''' before the form is shown. On load a Nothing value is sent as an empty string, but saving
    ''' passes both as they are.
    ''' </summary>
    Public vcampo As String
    Public vfactura As String

    ''' <summary>La instancia se reabre para cada campo, por eso se carga cada vez que se muestra.</summary>
    Private Sub Configuracion_PARAM_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' Defaults for a field with no saved row are margins 0, size 10 and not bold. Resetting
        ' here also clears values left over from the previous field, because the same instance is
        ' shown again.
        tizq.Text = "0" : tsup.Text = "0" : ttam.Text = "10" : cnegrita.Checked = False
        ' ODBC binds "?" placeholders by position, so the parameters must be added in the order
        ' the placeholders appear.
        Dim cmd As New OdbcCommand("SELECT margen_izq, margen_sup, tamanio_tipog, negrita FROM conf_facturas WHERE factura = ? AND campo = ?", CONN)
        cmd.Parameters.AddWithValue("factura", If(vfactura, ""))
        cmd.Parameters.AddWithValue("campo", If(vcampo, ""))
        Dim dr As OdbcDataReader = cmd.ExecuteReader()
        If dr.Read() Then
            tizq.Text = Convert.ToString(dr("margen_izq"))
            tsup.Text = Convert.ToString(dr("margen_sup"))
            ttam.Text = Convert.ToString(dr("tamanio_tipog"))
            ' Bold is stored as the text "True" or "False" and compared exactly, so any other
            ' stored value leaves the box unchecked.
            cnegrita.Checked = (Convert.ToString(dr("negrita")) = "True")
        End If
        dr.Close()
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        ' IsNumeric runs before CDbl and CInt so the conversions below get numbers. The size still
        ' goes through CInt, which rounds half to even: "10.5" is saved as 10.
        If Not IsNumeric(tizq.Text) Or Not IsNumeric(tsup.Text) Or Not IsNumeric(ttam.Text) Then
            MsgBox("Los margenes y el tamaño deben ser numeros", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim sql As String
        ' Both statements list their placeholders in the same order, margins, size, bold, factura,
        ' campo, so one parameter list serves either branch.
        If LIBRERIAS.Existe_Campo_Factura(vcampo, vfactura) Then
            sql = "UPDATE conf_facturas SET margen_izq = ?, margen_sup = ?, tamanio_tipog = ?, negrita = ? WHERE factura = ? AND campo = ?"
        Else
            sql = "INSERT INTO conf_facturas (margen_izq, margen_sup, tamanio_tipog, negrita, factura, campo) VALUES (?, ?, ?, ?, ?, ?)"
        End If
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.AddWithValue("margen_izq", CDbl(tizq.Text))
        cmd.Parameters.AddWithValue("margen_sup", CDbl(tsup.Text))
        cmd.Parameters.AddWithValue("tamanio_tipog", CInt(ttam.Text))
        cmd.Parameters.AddWithValue("negrita", IIf(cnegrita.Checked, "True", "False"))
        cmd.Parameters.AddWithValue("factura", vfactura)
        cmd.Parameters.AddWithValue("campo", vcampo)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            ' On failure the form stays open with its values, and nothing is logged.
            Exit Sub
        End Try
        CargoEventoLog("Configuracion", "Configuracion de " & vfactura & ": campo " & vcampo)
        Me.Close()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub Configuracion_PARAM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub
End Class
