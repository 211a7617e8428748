' Sets up the product grid's column widths, alignment and editability, and exports the grid's
' contents to a semicolon-separated CSV file in the temp folder, which it then opens. Exportar
' walks every column for a header line, then every row and column for the data, and closes the
' writer before launching the file. The key handler turns Escape into closing the form and Enter
' into a Tab press.
Imports System.IO

Partial Public Class Productos_MOD_OLD
    Inherits System.Windows.Forms.Form

#Region "Variables de Columnas"
#End Region

    ''' <summary>
    ''' The code, description, stock and provider columns are locked. The cost, price and Ren
    ''' columns are right-aligned and left editable. Each column is looked up by the index held in
    ''' its variable.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Columns.Item(vCodigo).Width = 105
        grilla.Columns.Item(vCodigo).ReadOnly = True

        grilla.Columns.Item(vDescrip).Width = 210
        grilla.Columns.Item(vDescrip).ReadOnly = True

        grilla.Columns.Item(vCosto).Width = 60
        grilla.Columns.Item(vCosto).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vPre1).Width = 60
        grilla.Columns.Item(vPre1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vPre2).Width = 60
        grilla.Columns.Item(vPre2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vPre3).Width = 60
        grilla.Columns.Item(vPre3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vPre4).Width = 60
        grilla.Columns.Item(vPre4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vPre5).Width = 60
        grilla.Columns.Item(vPre5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vRen1).Width = 60
        grilla.Columns.Item(vRen1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vRen2).Width = 60
        grilla.Columns.Item(vRen2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vRen3).Width = 60
        grilla.Columns.Item(vRen3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vRen4).Width = 60
        grilla.Columns.Item(vRen4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vRen5).Width = 60
        grilla.Columns.Item(vRen5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(vStock).Width = 60
        grilla.Columns.Item(vStock).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns.Item(vStock).ReadOnly = True

        grilla.Columns.Item(vProv).Width = 140
        grilla.Columns.Item(vProv).ReadOnly = True

        ' Forces the alternate-code column to show even if it was hidden.
        grilla.Columns.Item(vCodAlt).Width = 200
        grilla.Columns.Item(vCodAlt).Visible = True
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Const SEPARARCION As String = ";"
        Dim ARCHIVOEXPORTAR As String

        Dim colu, rows As Integer
        Dim col, row As Object
        rows = grilla.Rows.Count
        colu = grilla.Columns.Count

        Dim texto As Object

        ' The time stamp keeps exports from different seconds apart; for example, 14:05:09 gives
        ' productos_mod_140509.csv.
        Dim Hora As String = Format(Now, "HHmmss").ToString

        ARCHIVOEXPORTAR = Path.GetTempPath & "\productos_mod_" & Hora & ".csv"
        ' Exits before any file is created when the grid has no rows.
        If grilla.Rows.Count = 0 Then Exit Sub

        Dim Str As Stream
        Dim sWValor As StreamWriter

        ' File.OpenWrite does not truncate, so the old file is deleted first to avoid leftover
        ' bytes from a longer earlier export.
        File.Delete(ARCHIVOEXPORTAR)
        Str = File.OpenWrite(ARCHIVOEXPORTAR)
        sWValor = New StreamWriter(Str, System.Text.Encoding.UTF8)

        '--> Cabecera
        texto = ""
        For col = 0 To colu - 1
            texto = texto & grilla.Columns(col).Name & SEPARARCION
        Next col
        ' Drops the trailing separator; for example, columns A and B build "A;B;", which becomes
        ' "A;B".
        texto = Mid(texto, 1, texto.ToString.Length - 1)

        sWValor.WriteLine(texto)

        '--> Grilla
        texto = Nothing
        For row = 0 To rows - 1
            For col = 0 To colu - 1
                ' Values are concatenated as they are, and an empty cell adds nothing before its
                ' separator.
                texto = texto & grilla.Item(col, row).Value & SEPARARCION
            Next col

            texto = Mid(texto, 1, texto.ToString.Length - 1)
            sWValor.WriteLine(texto)
            texto = Nothing
        Next row

        ' Closing flushes the writer and the stream so the file is complete before it is opened.
        sWValor.Close()

        Try
            ' Opens the CSV with the application associated with its extension, and any failure is
            ' reported in a message box.
            Process.Start(ARCHIVOEXPORTAR)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Chr(27) is Escape and Chr(13) is Enter. Setting Handled stops the key from reaching the
        ' control.
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

End Class
