''' <summary>
''' Protection instances keyed by their text; assigning a repeated text replaces the earlier one.
''' </summary>
Public Class objProtectionInstances
    Public Items As New Dictionary(Of String, objProtectionInstance)
End Class
