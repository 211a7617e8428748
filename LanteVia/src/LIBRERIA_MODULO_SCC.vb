' Checks whether two named rows of modulos_scc hold an expected code. Each function reads mod_code
' for its mod_name over the shared ODBC connection and lets the database hash it with password().
' It returns True only when that hash equals a fixed string; a missing row yields False.
Imports System.Data.Odbc

Module LIBRERIA_MODULO_SCC

    Public Function RecuperoValidacionAFIP() As Boolean
        Dim ok As Boolean = False
        Dim cadena As String = "SELECT CAST(password(mod_code) AS CHAR) as mod_code from modulos_scc WHERE mod_name = 'afip_mod_hab' "
        Dim Command As New OdbcCommand(cadena, class_ConexionODBC.CONN)
        With Command.ExecuteReader
            If .Read Then
                ' The comparison is exact and case-sensitive, and is made against the hashed text
                ' rather than the stored code.
                If Convert.ToString(.Item("mod_code")) = "*0C41479B9FF800D1805C3E5CF98AD949991B2794" Then
                    ok = True
                End If
            End If
            .Close()
        End With
        Return ok
    End Function

    Public Function RecuperoValidacionCITY() As Boolean
        Dim ok As Boolean = False
        Dim cadena As String = "SELECT CAST(password(mod_code) AS CHAR) as mod_code from modulos_scc WHERE mod_name = 'afip_city_hab' "
        Dim Command As New OdbcCommand(cadena, class_ConexionODBC.CONN)
        With Command.ExecuteReader
            If .Read Then
                If Convert.ToString(.Item("mod_code")) = "*D8DD5EB56B656D7810B121DBF18391A72279E5E9" Then
                    ok = True
                End If
            End If
            .Close()
        End With
        Return ok
    End Function

End Module
