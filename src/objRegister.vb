''' <summary>
''' One register of a setting; its new value is read and written as decimal text and read as hex.
''' </summary>
Public Class objRegister
    Private _value As Long

    Public Property New_ValueDec As String
        Get
            Return CStr(_value)
        End Get
        Set(ByVal value As String)
            _value = CLng(value)
        End Set
    End Property

    Public ReadOnly Property New_ValueHex As String
        Get
            Return Hex(_value)
        End Get
    End Property
End Class
