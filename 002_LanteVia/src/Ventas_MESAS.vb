Imports System.Data.Odbc

''' <summary>
''' Plano de mesas del restaurant (boton Mesas de RESTO_ABM): un boton por mesa con su importe,
''' en verde libre, naranja en uso y rojo A COBRAR. Al elegir una mesa RESTO_ABM la abre como si se
''' la eligiera en su lista (GrillaMesas).
''' </summary>
Public Class Ventas_MESAS

    Private Sub Ventas_MESAS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, Me.Activated
        CargoMesas()
    End Sub

    Private Sub Ventas_MESAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub CargoMesas()
        ' Importe y estado de cada mesa, como en la lista de RESTO_ABM (mesas_temp por descripcion).
        Dim cmd As New OdbcCommand("SELECT id, descrip, IFNULL((SELECT total FROM mesas_temp WHERE mesa_id = mesas.descrip LIMIT 1), 0), " & _
                                   " IFNULL((SELECT estado FROM mesas_temp WHERE mesa_id = mesas.descrip LIMIT 1), 'INICIAL') FROM mesas ORDER BY pos, id", CONN)
        Dim rs As OdbcDataReader = cmd.ExecuteReader()
        panelMesas.Controls.Clear()
        While rs.Read()
            Dim b As New Button
            b.Tag = Convert.ToString(rs(0))
            b.Size = New Size(120, 70)
            b.Font = New Font("Arial", 10, FontStyle.Bold)
            b.Text = Convert.ToString(rs(1)) & vbCrLf & "$ " & Convert.ToDouble(rs(2))
            If Convert.ToString(rs(3)) = "A COBRAR" Then
                b.BackColor = Color.Salmon
            ElseIf Convert.ToDouble(rs(2)) > 0 Then
                b.BackColor = Color.Orange
            Else
                b.BackColor = Color.LightGreen
            End If
            AddHandler b.Click, AddressOf AbroMesa
            panelMesas.Controls.Add(b)
        End While
        rs.Close()
    End Sub

    Private Sub AbroMesa(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Se quita el filtro de la lista de RESTO_ABM para que la mesa este en ella.
        RESTO_ABM.tmesas.Text = ""
        RESTO_ABM.radTodas.PerformClick()
        For Each r As DataGridViewRow In RESTO_ABM.GrillaMesas.Rows
            If Convert.ToString(r.Cells(0).Value) = CType(sender, Button).Tag Then
                RESTO_ABM.GrillaMesas.CurrentCell = r.Cells(1)
                RESTO_ABM.INICIALIZO_MESA()
                RESTO_ABM.grilla.Rows.Clear()
                RESTO_ABM.ENVIO_MESA_A_GRILLA_PPAL()
                RESTO_ABM.Focus()
                RESTO_ABM.cdescrip.Focus()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub menuActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuActualizar.Click
        CargoMesas()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
