Option Strict Off
Option Explicit On

'''<summary>
'''A custom Crystal Reports - Cached Report Source Object for imp_PROV_RESUMEN_CUENTA_CTE
'''</summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
  Public Class Cachedimp_PROV_RESUMEN_CUENTA_CTE
  Inherits System.ComponentModel.Component
  Implements CrystalDecisions.ReportSource.ICachedReport

  ''' <summary>
  ''' gets or sets a value indicating whether or not the report is cacheable
  ''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      ' Always True; the setter is a no-op.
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
      ' Fixed at the library's default timeout regardless of assignment.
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
    ' Fresh report per call, so changes to one returned report do not carry over to the next.
    Dim rpt As New imp_PROV_RESUMEN_CUENTA_CTE()
    ' The report takes this component's site, or Nothing when the component is unsited.
    rpt.Site = Me.Site
    Return rpt
  End Function

  ''' <summary>
  ''' gets the customized cache key
  ''' </summary>
Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    ' Nothing for every request, whatever request holds.
    Dim key As String = Nothing
    Return key
  End Function
End Class
