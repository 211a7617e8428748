Option Strict Off
Option Explicit On

'''<summary>
'''A custom Crystal Reports - Cached Report Source Object for imp_PROFORMA_v2_alnotro
'''</summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
  Public Class Cachedimp_PROFORMA_v2_alnotro
  Inherits System.ComponentModel.Component
  Implements CrystalDecisions.ReportSource.ICachedReport

  ''' <summary>
  ''' gets or sets a value indicating whether or not the report is cacheable
  ''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      ' Always True; assigning False through the setter changes nothing.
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
      ' Always the library's default timeout; assigned values are dropped.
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
    ' New report instance per call, never cached inside this class.
    Dim rpt As New imp_PROFORMA_v2_alnotro()
    ' Copies this component's site, or Nothing if the component is unsited.
    rpt.Site = Me.Site
    Return rpt
  End Function

  ''' <summary>
  ''' gets the customized cache key
  ''' </summary>
Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    ' No request-specific key: Nothing is returned and request is never read.
    Dim key As String = Nothing
    Return key
  End Function
End Class
