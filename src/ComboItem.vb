''' <summary>
''' One entry of a choice list: Key is the value written to the registers, Text what the list shows.
''' </summary>
Public Class ComboItem
    Public Key As Integer
    Public Text As String

    Public Sub New(ByVal Key As Integer, ByVal Text As String)
        Me.Key = Key
        Me.Text = Text
    End Sub

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class
