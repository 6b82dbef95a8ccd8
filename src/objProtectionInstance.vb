Public Class objProtectionInstance
    Public Text As String
    ''' <summary>
    ''' Row number in the relay matrix; 0 leaves the instance out.
    ''' </summary>
    Public EnumNumber As Integer
End Class
