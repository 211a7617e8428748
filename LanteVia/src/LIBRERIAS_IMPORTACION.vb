Imports System.Data.OleDb
Imports System.Data.Odbc

''' <summary>
''' Rutinas comunes de las importaciones de productos desde planillas (Productos_IMPORT_COMPLETE,
''' Productos_IMPORT_PARCIAL, Productos_IMPORT_ATRIBUTOS): la hoja se lee como la lee Productos_IMPORT.
''' </summary>
Module LIBRERIAS_IMPORTACION

    ''' <summary>
    ''' La hoja sHoja del libro .xls o .xlsx por el proveedor OLE DB de Excel (la primera fila son los titulos,
    ''' las columnas mezcladas se leen como texto). Otra extension es un error.
    ''' </summary>
    Public Function LeoHojaExcel(ByVal SLibro As String, ByVal sHoja As String) As DataTable
        Dim sExt As String = IO.Path.GetExtension(SLibro)
        Dim sConnection As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & SLibro
        If sExt = ".xls" Then
            sConnection &= ";Extended Properties=""Excel 8.0;HDR=YES;IMEX=1;"""
        ElseIf sExt = ".xlsx" Then
            sConnection &= ";Extended Properties=""Excel 12.0;HDR=YES;IMEX=1;"""
        Else
            Throw New ArgumentException("La extensión " & sExt & " del archivo no está permitida.")
        End If
        Dim oad As New OleDbDataAdapter("Select * From [" & sHoja & "$]", sConnection)
        Dim ds As New System.Data.DataSet
        oad.Fill(ds)
        Return ds.Tables(0)
    End Function

    ''' <summary>Texto de una celda de la planilla, sin espacios a los lados ("" si esta vacia).</summary>
    Public Function Celda(ByVal unValor As Object) As String
        If unValor Is Nothing OrElse IsDBNull(unValor) Then Return ""
        Return unValor.ToString.Replace(ChrW(160), "").Trim
    End Function

End Module
