Imports System.IO
Imports EDOKA_PluginLib.Crypto
Imports EDOKA_Toolset
Imports Xunit

Public Class CryptoTests
    Public Sub DecryptTextGivesTheNameBackWithTheSameKeyOnly()
        ' The second name has non-ASCII letters, so the UTF-8 round trip is checked for them too.
        For Each name As String In {"abc123", "Jörg Müßig"}
            Dim cipher As String = EncryptText(name, "key1")
            Assert.NotEqual(name, cipher)
            Assert.Equal(name, DecryptText(cipher, "key1"))
            ' A wrong key mostly fails the AES padding check and throws, so other stays Nothing,
            ' which still differs from name; if no exception occurs, the decrypted text must still
            ' differ.
            Dim other As String = Nothing
            Try
                other = DecryptText(cipher, "key2")
            Catch ex As System.Security.Cryptography.CryptographicException
            End Try
            Assert.NotEqual(name, other)
        Next
    End Sub
End Class

Public Class MainTests
    Public Sub NewUserTableLetsTheAdministratorInAndBeendenCloses()
        Dim frm As New frmMain1
        frm.create_usertable(Environment.UserName)
        Assert.DoesNotContain(">" & Environment.UserName & "<", File.ReadAllText(UsersFile))
        ' Mitarbeiternr is a shared global, so -1 makes sure the 0 asserted below comes from this
        ' start and not from an earlier test.
        Mitarbeiternr = -1
        ' Start, not StartAs, so the users.xml that create_usertable just wrote is the one read.
        Start(frm)
        Assert.Equal(0, Mitarbeiternr)
        Assert.Equal(Environment.UserName, tgnummer)
        Assert.Equal("EDOKA_Tools", frm.Text)
        Assert.True(frm.BenutzerverwaltungToolStripMenuItem.Visible)
        frm.BeendenToolStripMenuItem.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    Public Sub UserInOtherCaseIsLetInWithoutBenutzerverwaltung()
        ' StartAs stores the name in upper case, so the sign-in is expected to match names
        ' regardless of case.
        Dim frm As frmMain1 = StartAs(2, 42)
        Assert.Equal(42, Mitarbeiternr)
        Assert.False(frm.BenutzerverwaltungToolStripMenuItem.Visible)
        frm.Close()
    End Sub
End Class

Public Class PluginTests
    Public Sub ChoosingAFunctionOpensItWithTheMitarbeiternr()
        Dim frm As frmMain1 = StartAs(2, 42)
        ' Index 0 is a prompt entry, so the functions begin at index 1.
        Assert.Equal({"Funktion wählen:", "Stand-in-Funktion"}, frm.lstPlugins.Items.Cast(Of String)())
        frm.lstPlugins.SelectedIndex = 1
        Assert.Contains("42", Assert.Single(frm.MdiChildren).Controls(0).Text)
        ' Choosing the prompt opens nothing, so the one child window remains.
        frm.lstPlugins.SelectedIndex = 0
        Assert.Single(frm.MdiChildren)
        frm.Close()
    End Sub

    Public Sub FindPluginsSkipsNonAssembliesAndReturnsNothingWithoutPlugins()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        ' A .dll file that is no assembly makes LoadFrom throw, and FindPlugins skips it.
        File.WriteAllText(Path.Combine(folder, "kein.dll"), "no assembly")
        Assert.Null(PluginServices.FindPlugins(folder, "EDOKA_PluginLib.IPlugin"))
    End Sub
End Class

Public Class BenutzerTests
    Public Sub SpeichernWritesEncryptedNamesThatTheNextStartAdmits()
        Dim frm As frmMain1 = StartAs(1, 0)
        Dim objBenutzer As New frmBenutzer With {.MdiParent = frm}
        objBenutzer.Show()
        Dim table As DataTable = objBenutzer.dgvBenutzer.DataSource
        ' The only row is replaced by the current user with role 2 and number 55.
        table.Rows(0).Delete()
        table.Rows.Add(Environment.UserName, "2", "55")
        objBenutzer.btnSpeichern.PerformClick()
        Assert.Equal(Environment.UserName, Userdata.Tables(0).Rows(0)(0))
        Assert.DoesNotContain(">" & Environment.UserName & "<", File.ReadAllText(UsersFile))
        frm.Close()
        ' The new start reads the encrypted file, so 55 proves it decrypts back to the current
        ' user.
        frm = Start(New frmMain1)
        Assert.Equal(55, Mitarbeiternr)
        Assert.False(frm.BenutzerverwaltungToolStripMenuItem.Visible)
        frm.Close()
    End Sub
End Class
