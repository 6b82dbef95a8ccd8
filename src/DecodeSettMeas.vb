Public Module DecodeSettMeas
    ''' <summary>
    ''' The value of bits FromBit to ToBit of a hex number: bits 2 to 3 of "C" give 3.
    ''' </summary>
    Public Function Decode_Bit(ByVal HexValue As String, ByVal FromBit As Integer, ByVal ToBit As Integer) As Long
        Return (Convert.ToInt64(HexValue, 16) >> FromBit) And ((1L << (ToBit - FromBit + 1)) - 1)
    End Function
End Module
