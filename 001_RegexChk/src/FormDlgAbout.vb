''' <summary>
''' Shows the running program's product version on the About dialog when it loads.
''' </summary>
Public Class FormDlgAbout

    Private Sub FormDlgAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load
        Me.labelVersion.Text = "Version " + Application.ProductVersion
    End Sub

End Class
