Option Strict Off
Option Explicit On

'''<summary>
'''A custom Crystal Reports - Cached Report Source Object for imp_PRESUPUESTO_v2_Sin_PRECIOS
'''</summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
  Public Class Cachedimp_PRESUPUESTO_v2_Sin_PRECIOS
  Inherits System.ComponentModel.Component
  Implements CrystalDecisions.ReportSource.ICachedReport

  ''' <summary>
  ''' gets or sets a value indicating whether or not the report is cacheable
  ''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      ' The setter ignores assignments, so this source is always cacheable, whatever a caller
      ' sets.
      Return True
    End Get
    Set 
      'do nothing
    End Set
  End Property

  ''' <summary>
  ''' gets or sets a value indicating whether or not to share DB logon info
  ''' </summary>
Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
      Return False
    End Get
    Set 
      'do nothing
    End Set
  End Property

  ''' <summary>
  ''' gets or sets the amount of time to expire the cache
  ''' </summary>
Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
      ' Fixed at the library's default timeout; the setter discards any other value.
      Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set 
      'do nothing
    End Set
  End Property

  ''' <summary>
  ''' create report object
  ''' </summary>
Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    ' A fresh report per call; callers own the returned instance.
    Dim rpt As New imp_PRESUPUESTO_v2_Sin_PRECIOS()
    ' Gives the report the same site as this component, or Nothing if the component is unsited.
    rpt.Site = Me.Site
    Return rpt
  End Function

  ''' <summary>
  ''' gets the customized cache key
  ''' </summary>
Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    ' Nothing for every request; the request argument is not used.
    Dim key As String = Nothing
    Return key
  End Function
End Class
