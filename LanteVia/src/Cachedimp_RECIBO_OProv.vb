Option Strict Off
Option Explicit On

'''<summary>
'''A custom Crystal Reports - Cached Report Source Object for imp_RECIBO_OProv
'''</summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
  Public Class Cachedimp_RECIBO_OProv
  Inherits System.ComponentModel.Component
  Implements CrystalDecisions.ReportSource.ICachedReport

  ''' <summary>
  ''' gets or sets a value indicating whether or not the report is cacheable
  ''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      ' Always True; the setter ignores what it is given.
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
    ' unVendedor at parameter index 0 is not set here; the caller must supply it before the report
    ' runs.
    Dim rpt As New imp_RECIBO_OProv()
    ' Same site as this component, or Nothing when the component is unsited.
    rpt.Site = Me.Site
    Return rpt
  End Function

  ''' <summary>
  ''' gets the customized cache key
  ''' </summary>
Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    ' Nothing for every request; request is not read.
    Dim key As String = Nothing
    Return key
  End Function
End Class
