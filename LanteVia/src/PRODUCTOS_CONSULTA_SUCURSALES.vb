' Shows one product's code, description, and stock and first price per branch in a grid. The local
' database is queried first; then each remote connection listed in the conexiones table is
' queried, and its results are appended under that connection's name. RECUPERO_DATOS_PRODUCTO
' drives the whole load and stores the product id in vProdID, which the later queries read. Only
' the local load resets the grid, so it must run before the remote loads. Pressing Escape closes
' the form.
Imports System.Data.Odbc
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Math
Imports System.IO.Ports
Imports System.Security
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class PRODUCTOS_CONSULTA_SUCURSALES
    ''' <summary>
    ''' Product id shared by the local and remote queries; it stays empty until
    ''' RECUPERO_DATOS_PRODUCTO sets it.
    ''' </summary>
    Public vProdID As String = ""
    ''' <summary>
    ''' Drops all rows and columns and rebuilds three read-only columns (branch, stock, price), with
    ''' the two numeric columns right-aligned and alternate rows tinted.
    ''' </summary>
    Private Sub InicializoGrilla()
        Dim vi As New DataGridViewCellStyle
        grilla.Font = New Font("Arial ", 13, FontStyle.Regular)
        grilla.Rows.Clear()
        grilla.Columns.Clear()
        grilla.Columns.Add("SUCURSAL", "SUCURSAL")
        grilla.Columns.Add("STOCK", "STOCK")
        grilla.Columns.Add("Precio1", "Precio1")
        vi.BackColor = Color.AliceBlue
        grilla.AlternatingRowsDefaultCellStyle = vi

        grilla.Columns(0).ReadOnly = True
        grilla.Columns(0).Width = 450

        grilla.Columns(1).Width = 120
        grilla.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(1).ReadOnly = True
        grilla.Columns(2).Width = 120
        grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(2).ReadOnly = True

    End Sub
    ''' <summary>
    ''' Entry point for callers: fills the labels, then loads local rows before remote rows, because
    ''' the local load clears the grid and a reversed order would wipe out the remote results.
    ''' </summary>
    Sub RECUPERO_DATOS_PRODUCTO(ByVal unProdID As String)

        lCodigo.Text = unProdID
        lDescripcion.Text = LIBRERIAS.Recupero_Producto_Descripcion(unProdID)
        vProdID = unProdID
        CargoITEM_GRILLA()
        CargoITEM_GRILLA_EXTERNO()
    End Sub
    Private Sub CargoITEM_GRILLA()
        Dim comman As OdbcCommand
        Dim reader As OdbcDataReader
        Dim strsql As String
        Dim vFilaGrilla As Integer = 0
        Dim vc As Integer = 0
        ' Lists only enabled locations ('SI') that hold the product, joining productos to vps to
        ' get each location's description for the first column.
        strsql = "select vps_descrip as Deposito, prod_stock_act, prod_pre1 from productos p INNER JOIN vps v ON p.vps_id = v.vps_id WHERE vps_hab='SI' and prod_id = ? "
        comman = New OdbcCommand(strsql, class_ConexionODBC.CONN)
        ' ODBC binds by position, so this value fills the single '?' placeholder whatever the
        ' parameter name.
        comman.Parameters.Add(New OdbcParameter("prod_id", vProdID))

        reader = comman.ExecuteReader()
        ' The grid is rebuilt only after the query executes, so even a product with no rows leaves
        ' an empty grid rather than stale data.
        Call InicializoGrilla()
        Do While reader.Read
            grilla.Rows.Add(1)
            ' New rows are appended at the end, so the last index (RowCount - 1) is the row just
            ' added.
            vFilaGrilla = grilla.RowCount - 1
            grilla.Item(0, vFilaGrilla).Value = Convert.ToString(reader.Item("Deposito"))
            grilla.Item(1, vFilaGrilla).Value = Convert.ToString(reader.Item("prod_stock_act"))
            grilla.Item(2, vFilaGrilla).Value = Convert.ToString(reader.Item("prod_pre1"))
        Loop
        reader.Close()
    End Sub
    Private Sub CargoITEM_GRILLA_EXTERNO()
        Dim cDBName As String
        Dim cDBDES As String
        Dim cDBServer As String
        Dim cDBSA As String
        Dim cDBPass As String
        Dim vFilaGrilla As Integer = 0
        Dim vc As Integer = 0
        Dim strSQL As String
        Dim dt As New DataTable
        Dim da As System.Data.Odbc.OdbcDataAdapter
        Dim dr As DataRow
        ' Every configured connection except id 1 is treated as a remote branch and queried in
        ' table order.
        strSQL = "SELECT name, server, db, usu, pass FROM conexiones where id <> 1"
        da = New System.Data.Odbc.OdbcDataAdapter(strSQL, class_ConexionODBC.CONN_STRING)
        da.Fill(dt)
        For Each dr In dt.Rows
            cDBName = dr("name")
            cDBServer = dr("server")
            cDBDES = dr("db") 'contienen la cadena de conexión remota

            cDBSA = dr("usu")
            cDBPass = dr("pass")
            CargoITEM_GRILLA_REMOTA(cDBName, cDBServer, cDBDES, cDBSA, cDBPass)
        Next
    End Sub
    ''' <summary>
    ''' Appends a remote database's rows for vProdID, labelling each with the connection's name
    ''' instead of the blank Deposito value the query returns.
    ''' </summary>
    Private Sub CargoITEM_GRILLA_REMOTA(ByVal vLocalName As String, ByVal vLocalServer As String, ByVal vLocalDB As String, ByVal vLocalUSU As String, ByVal vLocalPASS As String)
        Dim strSQL As String
        ' The DSN name is fixed; only the user, password, server and database come from the
        ' conexiones row.
        Dim DB2 As New OdbcConnection("dsn=sccprof;uid=" & vLocalUSU & ";pwd=" & vLocalPASS & ";SERVER=" & vLocalServer & ";DATABASE=" & vLocalDB & ";")
        Dim strConexion As String = DB2.ConnectionString
        Dim dt As New DataTable
        Dim da As System.Data.Odbc.OdbcDataAdapter
        Dim dr As DataRow
        Dim vLocalCant As String
        Dim vFilaGrilla As Integer = 0
        Try
            DB2.Open()
            strSQL = "select '' as Deposito, prod_stock_act, prod_pre1 from productos p WHERE prod_id = ? "
            da = New System.Data.Odbc.OdbcDataAdapter(strSQL, strConexion)
            da.SelectCommand.Parameters.AddWithValue("prod_id", vProdID)
            da.Fill(dt)
            For Each dr In dt.Rows
                grilla.Rows.Add(1)
                vFilaGrilla = grilla.RowCount - 1
                grilla.Item(0, vFilaGrilla).Value = vLocalName
                ' Remote values go into the grid as returned, whereas the local load converts them
                ' to strings.
                grilla.Item(1, vFilaGrilla).Value = dr("prod_stock_act")
                grilla.Item(2, vFilaGrilla).Value = dr("prod_pre1")
            Next
            DB2.Close()
        Catch ex As OdbcException
            class_ConexionODBC.CargoEventoLogQuery("Conexion a BD Remota", "No se pudo conectar a BD Remota: " + inicioCentral.com_host + " - " + vLocalServer, Err.Description)
        Finally
            DB2.Close()
        End Try
    End Sub
    Private Sub VENTANA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key; marking it handled stops further processing before the form
        ' closes.
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Chooses the PictureBox2 logo by matching unaEmpresa against fixed names, and uses
    ''' logo_mini_scc when nothing matches.
    ''' </summary>
    Private Sub PRODUCTOS_CONSULTA_SUCURSALES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim unaEmpresa As String = ""
        If unaEmpresa = "SELVIVO" Then
            PictureBox2.Image = My.Resources.logo_rentero
        ElseIf unaEmpresa = "VALVITO" Then
            PictureBox2.Image = My.Resources.logo_renvavik5
        ElseIf unaEmpresa = "GESTION" Then
            PictureBox2.Image = My.Resources.logo_gestion
        ElseIf unaEmpresa = "LANRERIX" Then
            PictureBox2.Image = My.Resources.logo_lanrerix2
        ElseIf unaEmpresa = "DALRITOR" Then
            PictureBox2.Image = My.Resources.logo_dalritor_300x100
        Else
            PictureBox2.Image = My.Resources.logo_mini_scc
        End If
    End Sub
End Class
