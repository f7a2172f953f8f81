Imports System.IO
Imports System.Reflection

' Finds the function plug-ins in the DLLs of a folder and creates them.
Public Class PluginServices
    Public Structure AvailablePlugin
        Public AssemblyPath As String
        Public ClassName As String
    End Structure

    ' One AvailablePlugin for each public, creatable class that implements the interface of that
    ' full name; Nothing when there is none.
    Public Shared Function FindPlugins(ByVal strPath As String, ByVal strInterface As String) As AvailablePlugin()
        Dim Plugins As New List(Of AvailablePlugin)
        For Each strDLL As String In Directory.GetFiles(strPath, "*.dll")
            Dim Types() As Type
            Try
                Types = [Assembly].LoadFrom(strDLL).GetTypes()
            Catch ex As Exception
                ' Not a loadable .NET assembly.
                Continue For
            End Try
            For Each objType As Type In Types
                If objType.IsPublic AndAlso objType.IsClass AndAlso Not objType.IsAbstract AndAlso objType.GetInterface(strInterface) IsNot Nothing Then
                    Plugins.Add(New AvailablePlugin With {.AssemblyPath = strDLL, .ClassName = objType.FullName})
                End If
            Next
        Next
        If Plugins.Count = 0 Then Return Nothing
        Return Plugins.ToArray()
    End Function

    Public Shared Function CreateInstance(ByVal Plugin As AvailablePlugin) As Object
        Return [Assembly].LoadFrom(Plugin.AssemblyPath).CreateInstance(Plugin.ClassName)
    End Function
End Class
