''' <summary>
''' A logic module: its shown text, highest instance number and ordered signals.
''' </summary>
Public Class objFpcLogicModul
    Public Text As String
    Public InstanceMax As Byte
    Public Signals As New List(Of ComboItem)
End Class
