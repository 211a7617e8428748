Option Strict Off
Option Explicit On

'''<summary>
'''A custom Crystal Reports - Cached Report Source Object for imp_PRESUPUESTO_v2_Imagen
'''</summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
  Public Class Cachedimp_PRESUPUESTO_v2_Imagen
  Inherits System.ComponentModel.Component
  Implements CrystalDecisions.ReportSource.ICachedReport

  ''' <summary>
  ''' gets or sets a value indicating whether or not the report is cacheable
  ''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      ' The setter ignores assignments, so this source always reports itself as cacheable.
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
      ' Always False; assignments through the setter are discarded.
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
      ' Always the library's default timeout; setting this property has no effect.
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
    ' Each call builds a new report instance, so no report object is reused between calls here.
    Dim rpt As New imp_PRESUPUESTO_v2_Imagen()
    ' Hands on this component's site, which is Nothing when the component was created in code
    ' rather than placed on a designer surface.
    rpt.Site = Me.Site
    Return rpt
  End Function

  ''' <summary>
  ''' gets the customized cache key
  ''' </summary>
Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    ' Returns Nothing for every request and never reads request, so no request-specific key is
    ' supplied.
    Dim key As String = Nothing
    Return key
  End Function
End Class
