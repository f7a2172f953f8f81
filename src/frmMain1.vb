' Identifies the Windows user, checks them against an encrypted users.xml beside the executable,
' then lists the plugins found in that folder. Load runs the user check first; it sets userrechte
' and the employee number that is later passed to each plugin. If the check fails, the process
' ends. Plugin names are listed after a prompt entry, so list positions are one higher than
' positions in Plugins. Each selection creates a new plugin instance, initializes it with this
' form as host and shows it.
Imports System.Security.Principal
Imports System.Data.OleDb
Imports EDOKA_PluginLib.Crypto
Imports System.IO

Public Class frmMain1
    Implements EDOKA_PluginLib.IHost
    Private Plugins() As PluginServices.AvailablePlugin '' Array with objects of AvailablePlugin
    Private objHost As EDOKA_PluginLib.IHost = Me
    Private users As New DataSet
    Private userrechte As Integer
    Private loading As Boolean = True
    Dim ouser As New WindowsPrincipal(WindowsIdentity.GetCurrent())


    Private Sub PopulatePluginList()
        '' Add a fake line.
        lstPlugins.Items.Add("Funktion wählen:")

        '' There is at least one plugin. Loop through them.
        Dim objPlugin As EDOKA_PluginLib.IPlugin
        Dim i As Integer
        For i = 0 To Plugins.Length - 1
            objPlugin = PluginServices.CreateInstance(Plugins(i))
            lstPlugins.Items.Add(objPlugin.Name)
        Next i
        ' Selecting index 0 raises SelectedIndexChanged, which tries Plugins(-1). The handler
        ' catches that and shows no message because the index is 0.
        lstPlugins.SelectedIndex = 0
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub frmMain1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' End stops the whole process, so no form appears for an unknown user or after the file is
        ' first created.
        If check_user() = False Then
            End
        End If

        ' Only rights level 1 keeps the user-management menu visible.
        If userrechte = 1 Then
            BeendenToolStripMenuItem.Visible = True
        Else
            BenutzerverwaltungToolStripMenuItem.Visible = False

        End If

        '' Find plugins.
        Plugins = PluginServices.FindPlugins(Path.GetDirectoryName(Application.ExecutablePath), "EDOKA_PluginLib.IPlugin")

        ' With no plugins the list stays empty and the selection handler is never reached.
        If Plugins Is Nothing Then
            MessageBox.Show("No plugins found!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        '' Found some plugins, now populate the listbox.
        PopulatePluginList()
        loading = False
    End Sub

    Private Sub lstPlugins_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstPlugins.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        '' Create an instance of the selected plugin.
        Dim objPlugin As EDOKA_PluginLib.IPlugin

        Try
            ' Subtracting one skips the prompt entry: list item 3 maps to Plugins(2).
            objPlugin = PluginServices.CreateInstance(Plugins(lstPlugins.SelectedIndex - 1))
            '' Initialize the Plugin passing in the Host object.
            objPlugin.Initialize(objHost)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' A failure on the prompt entry is expected and stays silent.
            If lstPlugins.SelectedIndex > 0 Then
                MessageBox.Show("Error " & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return
        End Try

        Try
            objPlugin.Show(Mitarbeiternr, "", Me)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Error " & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Function Get_Username() As String

        Dim accountName As String = ouser.Identity.Name
        ' For "DOM\abc", IndexOf gives 3 and Substring(4) gives "abc". With no backslash, IndexOf
        ' gives -1 and the whole name is kept.
        Return accountName.Substring(accountName.IndexOf("\") + 1)

    End Function

    Public Sub create_usertable(ByVal username As String)
        Dim data As New DataSet
        data.Tables.Add("Users")
        data.Tables(0).Columns.Add("TGNummer")
        data.Tables(0).Columns.Add("Rolle")
        data.Tables(0).Columns.Add("EDOKA_MA_Nr")
        Dim dr As DataRow = data.Tables(0).NewRow
        ' The name is stored encrypted, with role 1 (read as admin by check_user) and employee
        ' number 0.
        dr(0) = EncryptText(username, "ENCRYPTION_KEY_PLACEHOLDER")
        dr(1) = 1
        dr(2) = 0
        data.Tables(0).Rows.Add(dr)
        data.WriteXml(Application.StartupPath & "\users.xml")

    End Sub
    Public Function check_user() As Boolean
        Dim uname As String
        Dim getpw As String
        uname = Get_Username()
        If File.Exists(Application.StartupPath & "\users.xml") = False Then

            MsgBox("User-Datenbank ist nicht vorhanden und wird neu erstellt", MsgBoxStyle.Critical)
            getpw = InputBox("Geben Sie das Passwort ein:")
            If getpw = "PASSWORD_PLACEHOLDER" Then
                create_usertable(uname)
            End If

            ' The result is False even after the file is created, so the app ends and reads the
            ' new file on the next start.
            Return False
        End If

        Userdata.ReadXml(Application.StartupPath & "\users.xml")
        ' to decrypt data of table
        For Each dr As DataRow In Userdata.Tables(0).Rows
            ' Names are decrypted in place so that the comparison below works on plain text.
            dr(0) = DecryptText(dr(0).ToString, "ENCRYPTION_KEY_PLACEHOLDER")
        Next

        userrechte = -1

        For Each dr As DataRow In Userdata.Tables(0).Rows
            ' The comparison ignores case, and the first matching row wins.
            If UCase(uname) = UCase(dr(0)) Then
                ' Any role other than 1 gives ordinary rights (0).
                If dr(1) = 1 Then
                    userrechte = 1
                Else
                    userrechte = 0
                End If
                Mitarbeiternr = CInt(dr(2))
                tgnummer = uname
                Exit For
            End If
        Next

        If userrechte = -1 Then
            MsgBox("Sie sind nicht berechtig, die Applikation zu verwenden.", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Sub BenutzerverwaltungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BenutzerverwaltungToolStripMenuItem.Click
        Dim objfrmBenutzer As New frmBenutzer()
        objfrmBenutzer.MdiParent = Me
        objfrmBenutzer.Show()
    End Sub
End Class
