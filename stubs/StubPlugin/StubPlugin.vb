' Stand-in for a function plug-in: the real ones are separate programs that aren't here. It also
' shows how a plug-in is written against EDOKA_PluginLib.
Public Class StubPlugin
    Implements EDOKA_PluginLib.IPlugin

    Public ReadOnly Property Name() As String Implements EDOKA_PluginLib.IPlugin.Name
        Get
            Return "Stand-in-Funktion"
        End Get
    End Property

    Public Sub Initialize(ByVal host As EDOKA_PluginLib.IHost) Implements EDOKA_PluginLib.IPlugin.Initialize
    End Sub

    ' Opens a small form inside the host's main window.
    Public Sub Show(ByVal Mitarbeiternr As Integer, ByVal text As String, ByVal parent As Form) Implements EDOKA_PluginLib.IPlugin.Show
        Dim objForm As New Form With {.Text = Name, .MdiParent = parent}
        objForm.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = "Mitarbeiternr: " & Mitarbeiternr & vbCrLf & text})
        objForm.Show()
    End Sub
End Class
