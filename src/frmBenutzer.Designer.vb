<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBenutzer
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvBenutzer = New System.Windows.Forms.DataGridView()
        Me.btnSpeichern = New System.Windows.Forms.Button()
        CType(Me.dgvBenutzer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvBenutzer
        '
        Me.dgvBenutzer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBenutzer.Name = "dgvBenutzer"
        Me.dgvBenutzer.TabIndex = 0
        '
        'btnSpeichern
        '
        Me.btnSpeichern.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnSpeichern.Name = "btnSpeichern"
        Me.btnSpeichern.TabIndex = 1
        Me.btnSpeichern.Text = "Speichern"
        '
        'frmBenutzer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 400)
        Me.Controls.Add(Me.dgvBenutzer)
        Me.Controls.Add(Me.btnSpeichern)
        Me.Name = "frmBenutzer"
        Me.Text = "Benutzerverwaltung"
        CType(Me.dgvBenutzer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvBenutzer As System.Windows.Forms.DataGridView
    Friend WithEvents btnSpeichern As System.Windows.Forms.Button

End Class
