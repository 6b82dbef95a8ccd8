''' <summary>
''' One setting: DecodeText names its layout, Reg holds its registers keyed "1", "2", ...
''' </summary>
Public Class objSetting
    Public DecodeText As String
    Public Reg As New Dictionary(Of String, objRegister)
    ''' <summary>
    ''' Upper bound (exclusive) of the LogFun choices offered.
    ''' </summary>
    Public Max As Double
    ''' <summary>
    ''' "INS" for a matrix of protection instances, else a matrix of commands.
    ''' </summary>
    Public Action2 As String
    ''' <summary>
    ''' "LED" for the 12-column LED matrix.
    ''' </summary>
    Public Action2_Flag As String
End Class
