''' <summary>
''' The device's settings by key, with its fitted I/O types and its protection instances.
''' </summary>
Public Class objSettings
    Public Settings As New Dictionary(Of String, objSetting)
    Public IO_Types As New objIOTypes
    Public ProtectionInstances As New objProtectionInstances
End Class
