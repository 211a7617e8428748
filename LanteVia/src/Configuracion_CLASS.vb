' Loads the print layout of one invoice format from conf_facturas. Each row names a field in its
' campo column and gives that field's left and top margins, font size and bold flag. The
' constructor first resets all nineteen public parametro fields through InicializoValores, then
' overwrites the fields whose campo value appears in the result. A field with no row keeps its
' reset values, and rows whose campo matches no case are skipped. The query runs on the shared
' CONN connection, which must be open before an instance is created.
Imports System.Data.Odbc
Public Class Configuracion_CLASS

    ''' <summary>
    ''' Holds one field's layout. The members are typed Object, so they hold Integer values after
    ''' the reset but Strings and a Boolean once a row is loaded, and any reader must convert them.
    ''' </summary>
    Structure parametro
        Dim margen_izq, margen_sup, tamanio, negrita As Object
    End Structure

    ''' <summary>
    ''' There is one parametro per printable field. The Select Case in New maps campo values onto
    ''' these fields, for example Dia to vdia, DatosCliente to vclie_dat and Producto to vdetalle.
    ''' </summary>
    Public vdia As parametro
    Public vmes As parametro
    Public vanio As parametro
    Public vclie_dat As parametro
    Public vclie_dir As parametro
    Public vcuit As parametro
    Public vcant As parametro
    Public vdetalle As parametro
    Public vpunit As parametro
    Public vimporte As parametro
    Public vtotal As parametro
    Public vsubtot As parametro
    Public vtotiva As parametro
    Public vdesc As parametro
    Public vlocalidad As parametro
    Public vcondiva As parametro
    Public vcodigo As parametro
    Public vEncabezado As parametro
    Public vPie As parametro


    ''' <summary>
    ''' unaFactura chooses which layout rows are read. If no rows match, every field keeps the
    ''' values set by InicializoValores.
    ''' </summary>
    Public Sub New(unaFactura As String)
        Dim SQL As String = "SELECT * from conf_facturas WHERE factura= ? "
        Dim cmd As OdbcCommand = New OdbcCommand(SQL, CONN)
        cmd.Parameters.Add("", OdbcType.VarChar).Value = unaFactura
        ' The reset runs before the reader, so a field without a row holds defaults rather than
        ' Nothing. Moving it after the loop would overwrite everything that was loaded.
        Call InicializoValores()
        ' The reader is opened outside the Try, so a failing ExecuteReader leaves nothing to
        ' close. Once the reader is open, Finally closes it even when a conversion throws.
        Dim reader As OdbcDataReader = cmd.ExecuteReader()
        Try
        While reader.Read()
            ' A row is matched only when campo equals one of these case labels. If two rows share
            ' a campo value, the one read later overwrites the earlier values.
            Select Case reader.Item("campo")
                Case "Dia"
                    ' Convert.ToString turns a NULL margin or size into an empty string.
                    ' Convert.ToBoolean turns a numeric negrita of 1 into True and 0 into False.
                    ' It throws on NULL or on text that is not a Boolean, which ends the
                    ' constructor after Finally has closed the reader.
                    vdia.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vdia.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vdia.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vdia.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "Mes"
                    vmes.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vmes.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vmes.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vmes.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "Anio"
                    vanio.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vanio.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vanio.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vanio.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "DatosCliente"
                    vclie_dat.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vclie_dat.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vclie_dat.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vclie_dat.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "DatosDomicilio"
                    vclie_dir.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vclie_dir.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vclie_dir.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vclie_dir.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "DatosCuit"
                    vcuit.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vcuit.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vcuit.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vcuit.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "Cantidad"
                    vcant.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vcant.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vcant.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vcant.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "Producto"
                    vdetalle.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vdetalle.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vdetalle.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vdetalle.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "PUnitario"
                    vpunit.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vpunit.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vpunit.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vpunit.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "Importe"
                    vimporte.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vimporte.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vimporte.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vimporte.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "Total"
                    vtotal.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vtotal.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vtotal.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vtotal.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "SubTotal"
                    vsubtot.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vsubtot.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vsubtot.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vsubtot.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "TotalIVA"
                    vtotiva.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vtotiva.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vtotiva.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vtotiva.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "Descuento"
                    vdesc.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vdesc.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vdesc.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vdesc.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "Localidad"
                    vlocalidad.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vlocalidad.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vlocalidad.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vlocalidad.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "CondIVA"
                    vcondiva.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vcondiva.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vcondiva.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vcondiva.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "Codigo"
                    vcodigo.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vcodigo.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vcodigo.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vcodigo.negrita = Convert.ToBoolean(reader.Item("negrita"))
                ' The header and footer rows are converted exactly like the body fields, so the
                ' same NULL and Boolean rules apply to them.
                Case "Encabezado"
                    vEncabezado.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vEncabezado.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vEncabezado.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vEncabezado.negrita = Convert.ToBoolean(reader.Item("negrita"))
                Case "Pie"
                    vPie.margen_izq = Convert.ToString(reader.Item("margen_izq"))
                    vPie.margen_sup = Convert.ToString(reader.Item("margen_sup"))
                    vPie.tamanio = Convert.ToString(reader.Item("tamanio_tipog"))
                    vPie.negrita = Convert.ToBoolean(reader.Item("negrita"))
            End Select
        End While
        Finally
        reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets each field's margins to 9999, its size to 0 and its bold flag to False. These stay as
    ''' Integer and Boolean values unless the constructor finds a matching row.
    ''' </summary>
    Private Sub InicializoValores()
        vdia.margen_izq = 9999
        vdia.margen_sup = 9999
        vdia.tamanio = 0
        vdia.negrita = False
        vmes.margen_izq = 9999
        vmes.margen_sup = 9999
        vmes.tamanio = 0
        vmes.negrita = False
        vanio.margen_izq = 9999
        vanio.margen_sup = 9999
        vanio.tamanio = 0
        vanio.negrita = False
        vclie_dat.margen_izq = 9999
        vclie_dat.margen_sup = 9999
        vclie_dat.tamanio = 0
        vclie_dat.negrita = False
        vclie_dir.margen_izq = 9999
        vclie_dir.margen_sup = 9999
        vclie_dir.tamanio = 0
        vclie_dir.negrita = False
        vcuit.margen_izq = 9999
        vcuit.margen_sup = 9999
        vcuit.tamanio = 0
        vcuit.negrita = False
        vcant.margen_izq = 9999
        vcant.margen_sup = 9999
        vcant.tamanio = 0
        vcant.negrita = False
        vdetalle.margen_izq = 9999
        vdetalle.margen_sup = 9999
        vdetalle.tamanio = 0
        vdetalle.negrita = False
        vpunit.margen_izq = 9999
        vpunit.margen_sup = 9999
        vpunit.tamanio = 0
        vpunit.negrita = False
        vimporte.margen_izq = 9999
        vimporte.margen_sup = 9999
        vimporte.tamanio = 0
        vimporte.negrita = False
        vtotal.margen_izq = 9999
        vtotal.margen_sup = 9999
        vtotal.tamanio = 0
        vtotal.negrita = False
        vsubtot.margen_izq = 9999
        vsubtot.margen_sup = 9999
        vsubtot.tamanio = 0
        vsubtot.negrita = False
        vtotiva.margen_izq = 9999
        vtotiva.margen_sup = 9999
        vtotiva.tamanio = 0
        vtotiva.negrita = False
        vdesc.margen_izq = 9999
        vdesc.margen_sup = 9999
        vdesc.tamanio = 0
        vdesc.negrita = False
        vlocalidad.margen_izq = 9999
        vlocalidad.margen_sup = 9999
        vlocalidad.tamanio = 0
        vlocalidad.negrita = False
        vcondiva.margen_izq = 9999
        vcondiva.margen_sup = 9999
        vcondiva.tamanio = 0
        vcondiva.negrita = False
        vcodigo.margen_izq = 9999
        vcodigo.margen_sup = 9999
        vcodigo.tamanio = 0
        vcodigo.negrita = False
        vEncabezado.margen_izq = 9999
        vEncabezado.margen_sup = 9999
        vEncabezado.tamanio = 0
        vEncabezado.negrita = False
        ' vPie is the last of the nineteen fields reset. A new parametro field needs a block here
        ' and a Case in New; without them it stays Nothing or is never loaded.
        vPie.margen_izq = 9999
        vPie.margen_sup = 9999
        vPie.tamanio = 0
        vPie.negrita = False
    End Sub

End Class
