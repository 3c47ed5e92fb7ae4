''' <summary>
''' A container for information about a region on a planet.
''' See https://en.wikipedia.org/wiki/ISO_3166-2 for ISO 3166-2 codes.
''' </summary>
Public Class Region
  Public ReadOnly Property IsoRegionCode As String
  Public ReadOnly Property RegionName As String
  Public ReadOnly Property IsoCountryCode As String
  ''' <summary>
  ''' Read-only: like the other properties, set only by the constructors.
  ''' </summary>
  Public ReadOnly Property RegionCategory As ERegionCategory


  ''' <summary>
  ''' Instantiates the Region with the newly beheld values.
  ''' </summary>
  ''' <param name="vsIsoRegionCode">The ISO 3166-2 code for the region.</param>
  ''' <param name="vsName">The name of the region.</param>
  ''' <param name="vsIsoCountryCode">The ISO 3166-1 code for the country.</param>
  ''' <param name="veRegionCategory">The category of region it is.</param>
  Public Sub New(ByVal vsIsoRegionCode As String,
                 ByVal vsName As String, _
                 ByVal vsIsoCountryCode As String,
                 ByVal veRegionCategory As ERegionCategory)
    _IsoRegionCode = vsIsoRegionCode
    _RegionName = vsName
    _IsoCountryCode = vsIsoCountryCode
    _RegionCategory = veRegionCategory
  End Sub

  ''' <summary>
  ''' Instantiates a blank Region.
  ''' </summary>
  Public Sub New()
    _IsoRegionCode = ""
    _RegionName = ""
    _IsoCountryCode = ""
    ' A blank Region has empty strings, never Nothing, and category REGION.
    _RegionCategory = ERegionCategory.REGION
  End Sub

End Class
