''' <summary>
''' The device's choice lists by name and its logic modules by key.
''' </summary>
Public Class objSMA
    Public ComboSettings As New Dictionary(Of String, Dictionary(Of String, ComboItem))
    Public FpcLogicModules As New Dictionary(Of String, objFpcLogicModul)
End Class
