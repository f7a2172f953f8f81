Imports System.IO
Imports System.Reflection
Imports EDOKA_PluginLib.Crypto
Imports EDOKA_Toolset

' Runs each public Sub of the *Tests classes in this program's own folder, where check_user
' and the plug-in search look, and prints "N passed, N failed".
Module Program
    Public ReadOnly UsersFile As String = Application.StartupPath & "\users.xml"

    <STAThread()>
    Function Main() As Integer
        Dim passed, failed As Integer
        For Each objType As Type In GetType(Program).Assembly.GetTypes().Where(Function(t) t.Name.EndsWith("Tests"))
            For Each objMethod As MethodInfo In objType.GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                Try
                    objMethod.Invoke(Activator.CreateInstance(objType), Nothing)
                    passed += 1
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & objType.Name & "." & objMethod.Name & ": " & ex.InnerException.ToString())
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

    ' Writes users.xml with the signed-in user's name in upper case, then starts the main window.
    Function StartAs(ByVal rolle As Integer, ByVal nr As Integer) As frmMain1
        File.WriteAllText(UsersFile, "<NewDataSet><Users><TGNummer>" & EncryptText(UCase(Environment.UserName), "ENCRYPTION_KEY_PLACEHOLDER") &
                          "</TGNummer><Rolle>" & rolle & "</Rolle><EDOKA_MA_Nr>" & nr & "</EDOKA_MA_Nr></Users></NewDataSet>")
        Return Start(New frmMain1)
    End Function

    ' The program runs check_user once per start, so each start here begins from an empty Userdata.
    Function Start(ByVal frm As frmMain1) As frmMain1
        Userdata = New DataSet
        frm.Show()
        Return frm
    End Function
End Module
