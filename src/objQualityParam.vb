''' <summary>
''' Public fields with no constructor or checks, so an unset instance has Nothing in every string, 0
''' in every Byte and Int16 field, False in every flag and 0 in P100, and readers must allow for
''' that. FromKey and ToKey are Int16, so range positions lie between -32768 and 32767, and nothing
''' here keeps FromKey at or below ToKey. TableStyle, Statistics, SortIndex and the two position
''' fields are Byte, holding only 0 to 255.
''' </summary>
Public Class objQualityParam
    ''' <summary>
    ''' Chiave
    ''' </summary>
    Public Key As String
    ''' <summary>
    ''' Chiave delle impostazioni
    ''' </summary>
    Public SettKey As String
    ''' <summary>
    ''' Grupo
    ''' </summary>
    Public Group As String
    ''' <summary>
    ''' Chiave dei valori limite
    ''' </summary>
    Public LimitKey As String
    ''' <summary>
    ''' Chiave del riferimento 1
    ''' </summary>
    Public ReferenceKey1 As String
    ''' <summary>
    ''' Chiave del riferimento 2
    ''' </summary>
    Public ReferenceKey2 As String
    ''' <summary>
    ''' Chiave dell'unita di misura
    ''' </summary>
    Public UnitKey As String
    ''' <summary>
    ''' Chiave del grafico
    ''' </summary>
    Public ChartKey As String
    ''' <summary>
    ''' Testo
    ''' </summary>
    Public Text As String
    ''' <summary>
    ''' Stile
    ''' </summary>
    Public TableStyle As Byte
    ''' <summary>
    ''' Stato del filtro percentuale
    ''' </summary>
    Public Percent As Boolean
    ''' <summary>
    ''' Chiave del filtro percentuale
    ''' </summary>
    Public ShowPercent As String
    ''' <summary>
    ''' Chiave del filtro percentuale 1
    ''' </summary>
    Public ShowPercent1 As String
    ''' <summary>
    ''' Testo del filtro percentuale
    ''' </summary>
    Public ShowPercentText As String
    ''' <summary>
    ''' Testo del filtro percentuale 1
    ''' </summary>
    Public ShowPercentText1 As String
    ''' <summary>
    ''' Posizione dell'inizio dela range
    ''' </summary>
    Public FromKey As Int16
    ''' <summary>
    ''' Posizione della fine dela range
    ''' </summary>
    Public ToKey As Int16
    ''' <summary>
    ''' Flag
    ''' </summary>
    Public Flagging As Boolean
    ''' <summary>
    ''' Position
    ''' </summary>
    Public BinaryPosition As Byte
    ''' <summary>
    ''' Position
    ''' </summary>
    Public MultiPhasePosition As Byte
    ''' <summary>
    ''' Fase 3
    ''' </summary>
    Public Phase3 As Boolean
    ''' <summary>
    ''' Valore 100%
    ''' </summary>
    Public P100 As Single
    ''' <summary>
    ''' Flag percentuale
    ''' </summary>
    Public ShowAbs As String
    ''' <summary>
    ''' Flag percentuale
    ''' </summary>
    Public ShowAbs1 As String
    ''' <summary>
    ''' Chiave del filtro percentuale
    ''' </summary>
    Public ShowAbsText As String
    ''' <summary>
    ''' Chiave del filtro percentuale 1
    ''' </summary>
    Public ShowAbsText1 As String
    ''' <summary>
    ''' Stile delle statistiche
    ''' </summary>
    Public Statistics As Byte
    ''' <summary>
    ''' Indice di ordinamento
    ''' </summary>
    Public SortIndex As Byte
    ''' <summary>
    ''' Mostra il codice
    ''' </summary>
    Public ShowCode As Boolean
    ''' <summary>
    ''' Bipolarita
    ''' </summary>
    Public Bipolar As Boolean

End Class
