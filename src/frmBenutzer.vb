Imports EDOKA_PluginLib.Crypto

Public Class frmBenutzer

    Private Sub frmBenutzer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The users that check_user read, names already decrypted.
        dgvBenutzer.DataSource = Userdata.Tables(0)
    End Sub

    Private Sub btnSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpeichern.Click
        ' Ends the edit of the grid's current row, so that a row just typed is saved too.
        Me.BindingContext(dgvBenutzer.DataSource).EndCurrentEdit()
        Userdata.AcceptChanges()
        ' Only the file gets the encrypted names; the names in memory stay decrypted.
        Dim data As DataSet = Userdata.Copy()
        For Each dr As DataRow In data.Tables(0).Rows
            dr(0) = EncryptText(dr(0).ToString, "ENCRYPTION_KEY_PLACEHOLDER")
        Next
        data.WriteXml(Application.StartupPath & "\users.xml")
    End Sub
End Class
