' Builds a grouped expense report for a WinForms screen: for the logged-in entity and a chosen
' date range, it sums expenses per description and shows each group's share of the total.
' EjecutoConsulta runs the query, binds the grid and then appends and fills a TOTAL row using
' SumoColumna. Condiciones and Condiciones2 build the shared filter, and the print action reuses
' Condiciones. Exportar writes whatever the grid holds, TOTAL row included, to a
' semicolon-separated file.
Imports System.Windows.Forms
Imports System.IO
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.Odbc
Imports System.Data.SqlClient

Public Class GASTOS_INFORME_AGRUPADO

    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlDataAdapter()
    Private vtitulo As String = "INFORME DE GASTOS AGRUPADO"

    Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ltitulo.Text = vtitulo
        Me.Text = vtitulo

        Dim unaEmpresa As String = ""
        If unaEmpresa = "SELVIVO" Then
            Me.PictureBox2.Image = My.Resources.logo_rentero
        ElseIf unaEmpresa = "VALVITO" Then
            Me.PictureBox2.Image = My.Resources.logo_renvavik5
        ElseIf unaEmpresa = "GESTION" Then
            Me.PictureBox2.Image = My.Resources.logo_gestion
        ElseIf unaEmpresa = "LANRERIX" Then
            Me.PictureBox2.Image = My.Resources.logo_lanrerix2
        ElseIf unaEmpresa = "DALRITOR" Then
            Me.PictureBox2.Image = My.Resources.logo_dalritor_300x100

        Else
            Me.PictureBox2.Image = My.Resources.logo_mini_scc
        End If

    End Sub

    Private Sub EjecutoConsulta()

        Try
            ' Porc divides each group's sum by the total from the subquery, which reads gastos
            ' alone without the join, and multiplies by 100. For example, a group summing 30 out
            ' of a total of 120 gives 25.00.
            Dim sql As String = "SELECT descrip, sum(gasto_monto) as Gastos,  round(sum(gasto_monto)/(SELECT SUM(gasto_monto) FROM gastos " & Condiciones2() & " ) * 100,2) as Porc " & _
                                " FROM  gastos g INNER JOIN gastos_det gd ON g.gasto_det_id = gd.id " & Condiciones() & _
                                " GROUP by descrip "

            Dim DA_tabla As New OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            Dim DT_tabla As New DataTable()
            Dim campos_A_sum As DataRow
            ' The row is created before Fill but added after it, so it always lands last and
            ' becomes the TOTAL row filled in below.
            campos_A_sum = DT_tabla.NewRow 'Creo una fila vacia'


            DA_tabla.Fill(DT_tabla) 'Relleno la tabla'
            DT_tabla.Rows.Add(campos_A_sum) 'Añade la fila creada a la tabla
            Me.grilla.DataSource = DT_tabla


            ' These writes rely on the TOTAL row being last. Each SumoColumna call runs before its
            ' cell is written, and the DBNull check there skips the still-empty total cell.
            Me.grilla.Item(0, grilla.RowCount - 1).Value = "TOTAL"
            Me.grilla.Item(1, grilla.RowCount - 1).Value = Me.SumoColumna(1)
            ' This sums the percentages, so with groups of 25 and 75 the total shows 100.
            Me.grilla.Item(2, grilla.RowCount - 1).Value = Me.SumoColumna(2)


            Me.grilla.Rows(Me.grilla.Rows.Count() - 1).DefaultCellStyle.BackColor = Color.Salmon


            ' This must run after DataSource is set, because the columns it sizes only exist once
            ' the table is bound.
            Me.TamanioColumnas()


            ' The TOTAL row is not counted, so 4 categories show 4.
            Me.lcant.Text = "Cantidad de Registros: " & (Me.grilla.RowCount - 1).ToString()

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" + vbCrLf + ex.Message)
        End Try

    End Sub

    Private Function Condiciones() As String

        ' Single quotes in ent_id are doubled so they stay inside the SQL literal. "1= 1" lets
        ' every later condition start with "and".
        Dim Condicion As String = " WHERE 1= 1 and g.ent_id = '" & Replace(CStr(mod_declaraciones.vclass_login.ent_id), "'", "''") & "'  "

        ' The range covers whole days, from midnight of fecha1 to the last second of fecha2.
        Dim fecha1Str As String = Format(Me.fecha1.Value, "yyyy-MM-dd 00:00:00")
        Dim fecha2Str As String = Format(Me.fecha2.Value, "yyyy-MM-dd 23:59:59")

        Condicion = Condicion & " and gasto_fecha between '" & fecha1Str & "'  and   '" & fecha2Str & "' "


        Return Condicion

    End Function

    ''' <summary>
    ''' This matches Condiciones but qualifies ent_id with the table name gastos, because the
    ''' subquery in EjecutoConsulta uses no alias g.
    ''' </summary>
    Private Function Condiciones2() As String

        Dim Condicion As String = " WHERE 1= 1 and gastos.ent_id = '" & Replace(CStr(mod_declaraciones.vclass_login.ent_id), "'", "''") & "'  "

        Dim fecha1Str As String = Format(Me.fecha1.Value, "yyyy-MM-dd 00:00:00")
        Dim fecha2Str As String = Format(Me.fecha2.Value, "yyyy-MM-dd 23:59:59")

        Condicion = Condicion & " and gasto_fecha between '" & fecha1Str & "'  and   '" & fecha2Str & "' "


        Return Condicion

    End Function

    Private Sub TamanioColumnas()

        Me.grilla.Font = New System.Drawing.Font("Arial ", 10, FontStyle.Regular)
        grilla.Columns.Item(0).Width = 500

        grilla.Columns.Item(1).Width = 100
        grilla.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns.Item(2).Width = 100
        grilla.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub


    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim sf As String
        Dim i, f, g As Object
        Dim fila As Integer = grilla.Rows.Count
        Dim col As Integer = grilla.Columns.Count
        Dim h As String


        h = Format(Now, "HHmmss").ToString()
        ' The HHmmss suffix separates exports made in different seconds. Within the same second,
        ' the Delete below means the later export replaces the earlier one.
        sf = System.IO.Path.GetTempPath() & "\informe_movim_" & h & ".csv"

        If Me.grilla.Rows.Count = 0 Then
            Exit Sub
        End If


        File.Delete(sf)
        Dim fs As Stream = File.OpenWrite(sf)
        Dim st As New StreamWriter(fs, System.Text.Encoding.UTF8)
        g = ""
        For i = 0 To col - 1
            g = g & grilla.Columns.Item(i).Name & ";"
        Next
        ' Mid drops the trailing semicolon left by the loop. The same is done for each data row.
        g = Mid(g, 1, g.ToString.Length - 1)
        st.WriteLine(g)
        g = Nothing
        ' Every grid row is written, so the appended TOTAL row also ends up in the file.
        For f = 0 To fila - 1
            For i = 0 To col - 1
                g = g & CampoCsv(grilla.Item(i, f).Value) & ";"
            Next
            g = Mid(g, 1, g.ToString.Length - 1)
            st.WriteLine(g)
            g = Nothing
        Next
        st.Close()

        Try
            ' The file is opened with whatever application is associated with .csv. A failure here
            ' only shows a message, because the file has already been written and closed.
            Process.Start(sf)
        Catch l_excepcion As Exception
            MsgBox(l_excepcion.Message, MsgBoxStyle.Critical, l_excepcion.Source)
        End Try


    End Sub


    Private Sub grilla_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    Private Sub menuImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuImprimir.Click

        Dim nombre_report As String = vtitulo
        ' This uses the same filter as the grid, but without the percentage column. The aliases
        ' prod_desc and prod_cant and the descending order by amount are what the report receives.
        Dim sql As String = "SELECT descrip as prod_desc, sum(gasto_monto) as prod_cant " & _
                            " FROM gastos g INNER JOIN gastos_det gd ON g.gasto_det_id = gd.id " & Condiciones() & _
                            "  GROUP by descrip ORDER BY sum(gasto_monto) desc"

        CrystalReport.AbroReporte_INFORME_GANANCIA_PROV_MAR_RUB(sql, nombre_report)


        CrystalReport.Show()
    End Sub

    Private Function SumoColumna(ByVal unaCol As Integer) As Double

        Dim res, resu As Double

        ' An empty grid returns 0.
        If grilla.RowCount = 0 Then
            Return res
        End If

        Dim col As Integer = Me.grilla.CurrentCell.ColumnIndex


        For Each fila As DataGridViewRow In Me.grilla.Rows

            If (Not IsDBNull(fila.Cells.Item(unaCol).Value)) Then
                resu = resu + Val(fila.Cells.Item(unaCol).Value)
            End If
        Next

        ' The result is rounded to the number of decimal places in inicioCentral.sys_cant_dec.
        Return Math.Round(resu, inicioCentral.sys_cant_dec)
    End Function


End Class
