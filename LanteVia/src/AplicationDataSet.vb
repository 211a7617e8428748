''' <summary>
''' The forms' designer data set. No table of it is used: the forms fill their grids from ODBC
''' queries.
''' </summary>
<System.ComponentModel.DesignerCategory("code")> _
Partial Public Class AplicationDataSet
    Inherits System.Data.DataSet
End Class
