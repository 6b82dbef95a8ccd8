''' <summary>
''' The program's global objects: the caller fills MySettings and MySMA before opening a dialog.
''' </summary>
Public Module Globals
    Public MySettings As New objSettings
    Public MySMA As New objSMA
    Public ResLang As New Resources.ResourceManager("ObriRio.ResLang", GetType(Globals).Assembly)
End Module
