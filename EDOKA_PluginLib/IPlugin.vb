' A function plug-in: a class in a DLL beside EDOKAToolset.exe that the host lists by Name and opens.
Public Interface IPlugin
    ReadOnly Property Name() As String
    Sub Initialize(ByVal host As IHost)
    Sub Show(ByVal Mitarbeiternr As Integer, ByVal text As String, ByVal parent As Form)
End Interface

' The host program that hands itself to each plug-in's Initialize.
Public Interface IHost
End Interface
