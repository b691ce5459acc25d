''' <summary>
''' GPS export kinds and the track formats getGPSTrackingPoints takes (1 CSV, 2 KML, 4 XML, as
''' DFParser.ParseGpsResults reads them).
''' </summary>
Public Class Enums
    Public Enum ExportTypes
        GpsText = SharedConstants.ExportType.Csv
        GpsXml = SharedConstants.ExportType.XmlGPS
    End Enum

    Public Enum GpsFormats
        Text = 1
        Kml = 2
        XML = 4
    End Enum
End Class
