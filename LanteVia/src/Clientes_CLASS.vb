' Loads one customer from the clientes table into private fields, joined to its locality and, when
' there is one, its seller, and exposes those fields through read/write properties. All database
' work happens in the constructor. It runs one parameterized query on the shared CONN connection,
' copies the first row, closes the reader, and then derives the balance from Cliente_Pago and
' Cliente_Deuda. Properties change only the in-memory copy, and nothing here writes back to the
' database.
Imports System.Data.Odbc
Public Class Clientes_CLASS
    ''' <summary>
    ''' Declared Integer, but the constructor and codigo_cliente pass strings, so VB converts on
    ''' each assignment and non-numeric text raises an InvalidCastException.
    ''' </summary>
    Private clie_id As Integer
    Private clie_nombres As String
    Private clie_direccion As String
    Private clie_telefono As String
    Private clie_mail As String
    Private clie_obs As String
    Private clie_habilitado As Boolean
    Private clie_saldo As Double
    Private clie_localidad As String
    Private clie_IVA As String
    Private clie_Vendedor As String
    Private clie_lista_precio As String
    Private clie_cuit As String
    Private clie_tipo_doc As String
    Private clie_telefono2 As String
    Private clie_cel As String
    Private clie_hab_cta As Boolean
    Private clie_transport As String
    Private clie_CP As String
    Private clie_Categoria As String
    Private clie_importe_max_cta As Double
    ''' <summary>
    ''' Only the first matching row is used. The INNER JOIN drops a customer whose loc_id has no
    ''' locality row, and the LEFT JOIN keeps customers without a seller. If nothing matches, string
    ''' fields stay Nothing and Booleans stay False, but the balance is still computed.
    ''' </summary>
    Public Sub New(ByVal unCodigo As String)
        clie_id = unCodigo
        Dim comando As OdbcCommand
        Dim registro As OdbcDataReader
        Dim sSQL As String = "SELECT * FROM clientes c INNER JOIN localidades l ON c.loc_id= l.id LEFT JOIN vendedores v ON c.clie_vendedor = v.id  WHERE clie_id = ? "
        comando = New OdbcCommand(sSQL, CONN)
        ' A Nothing code is bound to the single ? placeholder as an empty string rather than a
        ' null.
        comando.Parameters.Add(New OdbcParameter("clie_id", If(unCodigo, "")))
        registro = comando.ExecuteReader()
        ' The Finally block closes the reader and disposes the command even when a column
        ' conversion below throws.
        Try
        If registro.Read Then
            clie_nombres = Convert.ToString(registro("clie_nombres"))
            clie_direccion = Convert.ToString(registro("clie_direccion"))
            clie_telefono = Convert.ToString(registro("clie_telefono"))
            clie_telefono2 = Convert.ToString(registro("clie_telefono2"))
            clie_cel = Convert.ToString(registro("clie_celular"))
            clie_CP = Convert.ToString(registro("clie_cp"))
            clie_mail = Convert.ToString(registro("clie_mail"))
            clie_obs = Convert.ToString(registro("clie_obs"))
            ' Only the exact text SI gives True; NO, lowercase si, empty or a null column all give
            ' False.
            clie_habilitado = IIf(Convert.ToString(registro("clie_habilitado")) = "SI", True, False)
            clie_localidad = Convert.ToString(registro("descrip"))
            clie_IVA = Convert.ToString(registro("clie_iva"))
            clie_Vendedor = Convert.ToString(registro("nomyape"))
            clie_lista_precio = Convert.ToString(registro("clie_lista_precio"))
            clie_cuit = Convert.ToString(registro("clie_cuit"))
            ' Reads the field just assigned back through the cliente_cuit property and removes
            ' every hyphen, so 12-345-6 becomes 1236456 without hyphens, i.e. 123456.
            clie_cuit = Replace(cliente_cuit, "-", "")
            clie_Categoria = Convert.ToString(registro("clie_cat"))
            clie_importe_max_cta = Convert.ToDouble(registro("importe_max_cta"))
            ' An empty or null document type becomes DNI; otherwise the raw column value is kept.
            ' IIf evaluates both branches, so the column is read either way.
            clie_tipo_doc = IIf(Convert.ToString(registro("clie_tipo_doc")) = "", "DNI", (registro("clie_tipo_doc")))
            clie_transport = Convert.ToString(registro("transp_des"))
            clie_hab_cta = IIf(Convert.ToString(registro("clie_hab_cta")) = "SI", True, False)
        End If
        Finally
            registro.Close()
            comando.Dispose()
        End Try
        ' Payments minus debts for the same code, computed after the reader is closed and even
        ' when no customer row was found.
        clie_saldo = Cliente_Pago(unCodigo) - Cliente_Deuda(unCodigo)

    End Sub
    Public Property codigo_cliente() As String
        Get
            Return clie_id
        End Get
        Set(ByVal value As String)
            clie_id = value
        End Set
    End Property
    Public Property nombre_cliente() As String
        Get
            Return clie_nombres
        End Get
        Set(ByVal value As String)
            clie_nombres = value
        End Set
    End Property
    Public Property direccion_cliente() As String
        Get
            Return clie_direccion
        End Get
        Set(ByVal value As String)
            clie_direccion = value
        End Set
    End Property
    Public Property direccion_localidad() As String
        Get
            Return clie_localidad
        End Get
        Set(ByVal value As String)
            clie_localidad = value
        End Set
    End Property
    Public Property telefono_cliente() As String
        Get
            Return clie_telefono
        End Get
        Set(ByVal value As String)
            clie_telefono = value
        End Set
    End Property
    Public Property telefono2_cliente() As String
        Get
            Return clie_telefono2
        End Get
        Set(ByVal value As String)
            clie_telefono2 = value
        End Set
    End Property
    Public Property celular_cliente() As String
        Get
            Return clie_cel
        End Get
        Set(ByVal value As String)
            clie_cel = value
        End Set
    End Property
    Public Property mail_cliente() As String
        Get
            Return clie_mail
        End Get
        Set(ByVal value As String)
            clie_mail = value
        End Set
    End Property
    Public Property observaciones_cliente() As String
        Get
            Return clie_obs
        End Get
        Set(ByVal value As String)
            clie_obs = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by a Boolean but typed String, so the getter yields "True" or "False" and the setter
    ''' must receive text convertible to Boolean.
    ''' </summary>
    Public Property habilitado_cliente() As String
        Get
            Return clie_habilitado
        End Get
        Set(ByVal value As String)
            clie_habilitado = value
        End Set
    End Property
    Public Property categoria_cliente() As String
        Get
            Return clie_Categoria
        End Get
        Set(ByVal value As String)
            clie_Categoria = value
        End Set
    End Property
    Public Property saldo_cliente() As Double
        Get
            Return clie_saldo
        End Get
        Set(ByVal value As Double)
            clie_saldo = value
        End Set
    End Property
    Public Property cliente_iva() As String
        Get
            Return clie_IVA
        End Get
        Set(ByVal value As String)
            clie_IVA = value
        End Set
    End Property
    Public Property cliente_vendedor() As String
        Get
            Return clie_Vendedor
        End Get
        Set(ByVal value As String)
            clie_Vendedor = value
        End Set
    End Property
    Public Property cliente_lista_precio() As String
        Get
            Return clie_lista_precio
        End Get
        Set(ByVal value As String)
            clie_lista_precio = value
        End Set
    End Property
    Public Property cliente_cuit() As String
        Get
            Return clie_cuit
        End Get
        Set(ByVal value As String)
            clie_cuit = value
        End Set
    End Property
    Public Property cliente_tipo_doc() As String
        Get
            Return clie_tipo_doc
        End Get
        Set(ByVal value As String)
            clie_tipo_doc = value
        End Set
    End Property
    Public Property habilitado_cta_cte() As Boolean
        Get
            Return clie_hab_cta
        End Get
        Set(ByVal value As Boolean)
            clie_hab_cta = value
        End Set
    End Property

    Public Property cliente_transporte() As String
        Get
            Return clie_transport
        End Get
        Set(ByVal value As String)
            clie_transport = value
        End Set
    End Property
    Public Property cliente_CP() As String
        Get
            Return clie_CP
        End Get
        Set(ByVal value As String)
            clie_CP = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by a Double: the getter returns the number as text in the current culture, and the
    ''' setter needs numeric text.
    ''' </summary>
    Public Property cliente_importe_max_cta() As String
        Get
            Return clie_importe_max_cta
        End Get
        Set(ByVal value As String)
            clie_importe_max_cta = value
        End Set
    End Property
    ''' <summary>
    ''' Text fields become empty, the maximum account amount becomes 0 and both enabled flags become
    ''' True; clie_id and clie_saldo keep their values.
    ''' </summary>
    Public Sub LimpiarDatosCliente()
        clie_nombres = ""
        clie_direccion = ""
        clie_telefono = ""
        clie_telefono2 = ""
        clie_cel = ""
        clie_CP = ""
        clie_mail = ""
        clie_obs = ""
        clie_habilitado = True
        clie_localidad = ""
        clie_IVA = ""
        clie_Vendedor = ""
        clie_lista_precio = ""
        clie_cuit = ""
        clie_cuit = ""
        clie_Categoria = ""
        clie_importe_max_cta = 0
        clie_tipo_doc = ""
        clie_transport = ""
        clie_hab_cta = True

    End Sub
End Class
