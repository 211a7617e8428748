Imports System.Data.Odbc
''' <summary>
''' Configuracion de la factura B preimpresa: cada boton abre Configuracion_PARAM para su campo
''' (la clave del campo esta en el Tag del boton); tcan es la cantidad de items por hoja.
''' Configuracion_FactA es la misma pantalla con vfactura = "FacturaA".
''' </summary>
Public Class Configuracion_FactB

    ''' <summary>
    ''' Chooses which conf_facturas rows and which conf_sistema column this screen works on. A
    ''' derived class sets it in its constructor, before Load reads it.
    ''' </summary>
    Protected vfactura As String = "FacturaB"

    Private Sub Configuracion_FactB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If vfactura = "FacturaA" Then
            tcan.Text = inicioCentral.sys_can_item_fa
        Else
            tcan.Text = inicioCentral.sys_can_item_fb
        End If
        ' Takes the last letter of vfactura. For "FacturaB" the title becomes "Configuracion de
        ' Factura B (Preimpresa)".
        Me.Text = "Configuracion de Factura " & Strings.Right(vfactura, 1) & " (Preimpresa)"
        ltitulo.Text = Me.Text
    End Sub

    ''' <summary>
    ''' One handler serves every field button. The late-bound Text and Tag of the clicked button
    ''' become the dialog's label and field key. They are set on the default Configuracion_PARAM
    ''' instance before ShowDialog, so the dialog reads them when it opens.
    ''' </summary>
    Private Sub bCampo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bdia.Click, bmes.Click, banio.Click, bclie_dat.Click, bclie_dir.Click, bcuit.Click, bcantidad.Click, bdetalle.Click, bunitario.Click, bimporte.Click, btotal.Click, blocalidad.Click, bcondiva.Click, bCodigo.Click
        Configuracion_PARAM.lcampo.Text = "Campo " & sender.Text
        Configuracion_PARAM.vcampo = sender.Tag
        Configuracion_PARAM.vfactura = vfactura
        Configuracion_PARAM.ShowDialog()
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        ' IsNumeric also accepts decimals, and CInt rounds them to even. For example, "12.5" is
        ' stored as 12.
        If Not IsNumeric(tcan.Text) Then
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & "La cantidad de items por factura debe ser un numero", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            Exit Sub
        End If
        ' Only one of two literal column names ever reaches the SQL text.
        Dim columna As String = IIf(vfactura = "FacturaA", "sys_can_item_fa", "sys_can_item_fb")
        ' The UPDATE has no WHERE clause, so it applies to every row of conf_sistema.
        Dim comm As New OdbcCommand("UPDATE conf_sistema SET " & columna & " = ?", class_ConexionODBC.CONN)
        comm.Parameters.AddWithValue("cantidad", CInt(tcan.Text))
        Try
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ATENCION")
            Exit Sub
        End Try
        ' The in-memory copy changes only after the database write succeeds, so a failed write
        ' leaves the old count in place.
        If vfactura = "FacturaA" Then
            inicioCentral.sys_can_item_fa = tcan.Text
        Else
            inicioCentral.sys_can_item_fb = tcan.Text
        End If
    End Sub

    ''' <summary>Borra los campos de esta factura y vuelve a cargar las posiciones por defecto (cm).</summary>
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        ' Each row holds campo, margen_izq, margen_sup, tamanio_tipog and negrita, in that order.
        ' This matches the INSERT columns that follow factura.
        Dim valores(,) As Object = {{"Dia", 5, 5, 10, "False"}, {"Mes", 6.6, 5, 10, "False"}, {"Anio", 7.1, 5, 10, "False"}, _
            {"DatosCliente", 1, 5.2, 10, "False"}, {"DatosDomicilio", 1, 6, 10, "False"}, {"DatosCuit", 1, 6.8, 10, "False"}, _
            {"Cantidad", 0.5, 9, 10, "False"}, {"Producto", 1, 9, 10, "False"}, {"PUnitario", 5, 9, 10, "False"}, _
            {"Importe", 6.5, 9, 10, "False"}, {"Total", 5, 26, 10, "True"}, {"SubTotal", 6, 24.8, 10, "False"}, _
            {"TotalIVA", 1, 26, 10, "False"}, {"Encabezado", 1, 0, 10, "False"}, {"Pie", 0, 20, 10, "False"}}
        Dim comm As New OdbcCommand("DELETE FROM conf_facturas WHERE factura = ?", class_ConexionODBC.CONN)
        ' The DELETE and all fifteen INSERTs share one transaction. A failure part way through
        ' rolls back to the previous layout instead of leaving it half-written.
        Dim tran As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction()
        Try
            comm.Transaction = tran
            comm.Parameters.AddWithValue("factura", vfactura)
            comm.ExecuteNonQuery()
            comm.CommandText = "INSERT INTO conf_facturas (factura, campo, margen_izq, margen_sup, tamanio_tipog, negrita) VALUES (?, ?, ?, ?, ?, ?)"
            For i As Integer = 0 To valores.GetUpperBound(0)
                ' ODBC binds "?" by position, so the parameters are cleared on each row. Without
                ' this, every row would append six more parameters.
                comm.Parameters.Clear()
                comm.Parameters.AddWithValue("factura", vfactura)
                For j As Integer = 0 To 4
                    comm.Parameters.AddWithValue("p" & j, valores(i, j))
                Next
                comm.ExecuteNonQuery()
            Next
            tran.Commit()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ATENCION")
            ' The rollback is wrapped so that its own failure adds nothing after the error message
            ' has already been shown.
            Try
                tran.Rollback()
            Catch
            End Try
        End Try
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
