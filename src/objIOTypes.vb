''' <summary>
''' The I/O type fitted at each position; the item's Key identifies the card (25: 8 relays).
''' </summary>
Public Class objIOTypes
    Public Items As New Dictionary(Of Integer, ComboItem)
End Class
