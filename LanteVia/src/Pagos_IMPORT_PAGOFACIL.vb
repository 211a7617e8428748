Imports System.Data.Odbc
''' <summary>
''' Importacion de pagos de PagoFacil / Rapipago (Clientes / Importar Pagos): lee el archivo de cobranzas del
''' cobrador, reconoce al cliente de cada pago por su codigo de pago (clientes.clie_cod_pago_cod, ver
''' mod_rapipago) o por su numero de cliente, y al importar acredita el pago en su cuenta corriente
''' (PagoCtaCteCliente, fuera de caja) y lo guarda en import_rapipago. Un pago que Existe_Pago_Pagofacil ya
''' encuentra (misma terminal, fecha, hora y secuencia) no se vuelve a importar.
''' Registros de 128 caracteres; solo los de detalle (tipo "D") son pagos, los demas se saltean:
'''   1 tipo "D" | 2-9 fecha de proceso AAAAMMDD | 10-17 fecha de creacion AAAAMMDD | 18-38 identificacion del
'''   cliente | 39-41 moneda | 42-52 importe en centavos | 53-58 terminal | 59-66 fecha de pago AAAAMMDD |
'''   67-70 hora de pago HHMM | 71-74 secuencia de la terminal | 75-128 codigo de barras.
''' </summary>
Public Class Pagos_IMPORT_PAGOFACIL

    Private varchivo As String = ""
    Private tabla As DataTable

    Private Sub Pagos_IMPORT_PAGOFACIL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        varchivo = ""
        tabla = Nothing
        grilla.DataSource = Nothing
        lcant.Text = "Pagos en el Archivo: 0"
        ltotal.Text = "Pagos a Importar: 0 | Importe: 0"
    End Sub

    Private Sub MenuArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuArchivo.Click
        OpenFileDialog1.Title = "Seleccione el Archivo de Pagos a Importar"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Archivos de Pagos (*.txt)|*.txt|Todos los Archivos (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then Cargar(OpenFileDialog1.FileName)
    End Sub

    Private Function Fecha(ByVal unTexto As String) As Date
        Return Date.ParseExact(unTexto, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Lee los pagos del archivo a la grilla, cada uno con su cliente y su estado.</summary>
    Public Sub Cargar(ByVal unArchivo As String)
        Dim t As New DataTable
        For Each col As String In New String() {"Estado", "FechaPago", "Hora", "Terminal", "Secuencia", "Cliente", "Importe", "CodigoBarras", "ClienteID", "IdentClie", "Moneda", "FecProc", "FecCrea", "Registro"}
            t.Columns.Add(col, If(col = "Importe", GetType(Double), If(col.StartsWith("Fec"), GetType(Date), GetType(String))))
        Next
        Try
            For Each linea As String In IO.File.ReadAllLines(unArchivo, System.Text.Encoding.Default)
                If Not linea.StartsWith("D") Then Continue For
                linea = linea.PadRight(128)
                Dim r As DataRow = t.NewRow()
                r("FecProc") = Fecha(linea.Substring(1, 8))
                r("FecCrea") = Fecha(linea.Substring(9, 8))
                r("IdentClie") = linea.Substring(17, 21).Trim
                r("Moneda") = linea.Substring(38, 3).Trim
                r("Importe") = CDbl(linea.Substring(41, 11)) / 100
                r("Terminal") = linea.Substring(52, 6).Trim
                r("FechaPago") = Fecha(linea.Substring(58, 8))
                r("Hora") = linea.Substring(66, 2) & ":" & linea.Substring(68, 2)
                r("Secuencia") = linea.Substring(70, 4).Trim
                r("CodigoBarras") = linea.Substring(74).Trim
                r("Registro") = linea.TrimEnd
                ' Un codigo de barras o una identificacion vacios no buscan nada; si dan clientes distintos vale el codigo.
                Dim barras As Object = If(r("CodigoBarras") = "", DBNull.Value, r("CodigoBarras"))
                Dim cmd As New OdbcCommand("SELECT clie_id, clie_nombres FROM clientes WHERE clie_cod_pago_cod = ? OR clie_id = ? ORDER BY clie_cod_pago_cod = ? DESC LIMIT 1", CONN)
                cmd.Parameters.Add(New OdbcParameter("?", barras))
                cmd.Parameters.Add(New OdbcParameter("?", If(r("IdentClie") = "", -1, Val(r("IdentClie")))))
                cmd.Parameters.Add(New OdbcParameter("?", barras))
                Dim dr As OdbcDataReader = cmd.ExecuteReader()
                If dr.Read Then
                    r("ClienteID") = dr("clie_id").ToString
                    r("Cliente") = dr("clie_nombres").ToString
                End If
                dr.Close()
                If Existe_Pago_Pagofacil(r("Terminal"), Format(r("FechaPago"), "yyyy-MM-dd"), r("Hora"), r("Secuencia")) Then
                    r("Estado") = "YA IMPORTADO"
                ElseIf IsDBNull(r("ClienteID")) Then
                    r("Estado") = "CLIENTE INEXISTENTE"
                Else
                    r("Estado") = "A IMPORTAR"
                End If
                t.Rows.Add(r)
            Next
        Catch ex As Exception
            MsgBox("Error, el archivo no tiene el formato de pagos de PagoFacil / Rapipago: " & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End Try
        varchivo = unArchivo
        tabla = t
        grilla.DataSource = tabla
        For Each col As String In New String() {"ClienteID", "IdentClie", "Moneda", "FecProc", "FecCrea", "Registro"}
            grilla.Columns(col).Visible = False
        Next
        grilla.Columns("Importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns("Importe").DefaultCellStyle.Format = "N2"
        grilla.AutoResizeColumns()
        For Each fila As DataGridViewRow In grilla.Rows
            If CStr(fila.Cells("Estado").Value) <> "A IMPORTAR" Then fila.DefaultCellStyle.BackColor = Color.Salmon
        Next
        lcant.Text = "Pagos en el Archivo: " & tabla.Rows.Count.ToString
        Dim suma As Object = tabla.Compute("SUM(Importe)", "Estado = 'A IMPORTAR'")
        ltotal.Text = "Pagos a Importar: " & tabla.Select("Estado = 'A IMPORTAR'").Length.ToString & " | Importe: " & Format(If(IsDBNull(suma), 0, suma), "0.00")
    End Sub

    Private Sub MenuImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImportar.Click
        If tabla Is Nothing Then
            MsgBox("Seleccione un archivo a importar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim cant As Integer = 0
        Dim total As Double = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            For Each r As DataRow In tabla.Select("Estado = 'A IMPORTAR'")
                If Existe_Pago_Pagofacil(r("Terminal"), Format(r("FechaPago"), "yyyy-MM-dd"), r("Hora"), r("Secuencia")) Then Continue For
                PagoCtaCteCliente(r("Importe"), CInt(r("ClienteID")), 0, "NO", vclass_login.NombreUsuario)
                Dim cmd As New OdbcCommand("INSERT INTO import_rapipago (cod, fecproc, feccrea, identclie, cliente, moneda, importe, terminal, fecpay, hspay, secterm, barcode, reg_det_completo) " &
                                           "VALUES ('D', ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", CONN)
                For Each v As Object In New Object() {Format(r("FecProc"), "yyyy-MM-dd"), Format(r("FecCrea"), "yyyy-MM-dd"), r("IdentClie"), r("Cliente"), r("Moneda"), Convertir(r("Importe")),
                                                      r("Terminal"), Format(r("FechaPago"), "yyyy-MM-dd"), r("Hora"), r("Secuencia"), r("CodigoBarras"), r("Registro")}
                    cmd.Parameters.Add(New OdbcParameter("?", v))
                Next
                cmd.ExecuteNonQuery()
                cant += 1
                total += r("Importe")
            Next
            Me.Cursor = Cursors.Default
            CargoEventoLog("Importacion de Pagos PagoFacil", "Archivo: " & IO.Path.GetFileName(varchivo) & " | Pagos: " & cant.ToString & " | Importe: " & Format(total, "0.00"))
            MsgBox("Se importaron " & cant.ToString & " pagos por un total de " & Format(total, "0.00"), MsgBoxStyle.Information, vsistema_nombre)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
        End Try
        Cargar(varchivo)
    End Sub
End Class
