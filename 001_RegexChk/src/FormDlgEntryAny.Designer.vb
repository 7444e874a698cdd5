<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDlgEntryAny
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.textEntry = New System.Windows.Forms.TextBox
        Me.buttonOK = New System.Windows.Forms.Button
        Me.buttonCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'textEntry
        '
        Me.textEntry.Location = New System.Drawing.Point(12, 12)
        Me.textEntry.Name = "textEntry"
        Me.textEntry.Size = New System.Drawing.Size(320, 19)
        Me.textEntry.TabIndex = 0
        '
        'buttonOK
        '
        Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOK.Location = New System.Drawing.Point(176, 42)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(75, 23)
        Me.buttonOK.TabIndex = 1
        Me.buttonOK.Text = "OK"
        '
        'buttonCancel
        '
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.Location = New System.Drawing.Point(257, 42)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.Size = New System.Drawing.Size(75, 23)
        Me.buttonCancel.TabIndex = 2
        Me.buttonCancel.Text = "Cancel"
        '
        'FormDlgEntryAny
        '
        Me.AcceptButton = Me.buttonOK
        Me.CancelButton = Me.buttonCancel
        Me.ClientSize = New System.Drawing.Size(344, 77)
        Me.Controls.Add(Me.textEntry)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.buttonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDlgEntryAny"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Any Characters"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private textEntry As System.Windows.Forms.TextBox
    Private buttonOK As System.Windows.Forms.Button
    Private buttonCancel As System.Windows.Forms.Button
End Class
