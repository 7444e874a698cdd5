<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDlgAbout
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
        Me.labelTitle = New System.Windows.Forms.Label
        Me.labelVersion = New System.Windows.Forms.Label
        Me.buttonOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'labelTitle
        '
        Me.labelTitle.Location = New System.Drawing.Point(12, 12)
        Me.labelTitle.Name = "labelTitle"
        Me.labelTitle.Size = New System.Drawing.Size(260, 19)
        Me.labelTitle.TabIndex = 0
        Me.labelTitle.Text = "Regular Expression Checker"
        '
        'labelVersion
        '
        Me.labelVersion.Location = New System.Drawing.Point(12, 36)
        Me.labelVersion.Name = "labelVersion"
        Me.labelVersion.Size = New System.Drawing.Size(260, 19)
        Me.labelVersion.TabIndex = 1
        '
        'buttonOK
        '
        Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOK.Location = New System.Drawing.Point(197, 64)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(75, 23)
        Me.buttonOK.TabIndex = 2
        Me.buttonOK.Text = "OK"
        '
        'FormDlgAbout
        '
        Me.AcceptButton = Me.buttonOK
        Me.CancelButton = Me.buttonOK
        Me.ClientSize = New System.Drawing.Size(284, 99)
        Me.Controls.Add(Me.labelTitle)
        Me.Controls.Add(Me.labelVersion)
        Me.Controls.Add(Me.buttonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDlgAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Private labelTitle As System.Windows.Forms.Label
    Private labelVersion As System.Windows.Forms.Label
    Private buttonOK As System.Windows.Forms.Button
End Class
