''' <summary>
''' Until set, StartDate and EndDate hold Date.MinValue and FileName holds Nothing.
''' </summary>
Public Class objInfoExport
    ''' <summary>
    ''' Data di inizio
    ''' </summary>
    Public StartDate As Date
    ''' <summary>
    ''' Data di fine
    ''' </summary>
    Public EndDate As Date
    ''' <summary>
    ''' Nome del file
    ''' </summary>
    Public FileName As String
    ''' <summary>
    ''' Tipo di file
    ''' </summary>
    ''' <remarks>1 Sinottico, 2 Disaggregato</remarks>
    Public FileType As Byte
    ''' <summary>
    ''' Stays Nothing unless assigned.
    ''' </summary>
    Public TimeZone As TimeZoneInfo

End Class
