Public Class FormDlgEntryAny

    ''' <summary>
    ''' The text typed in the box.
    ''' </summary>
    ''' 
    Public ReadOnly Property EntryText() As String
        Get
            Return Me.textEntry.Text
        End Get
    End Property

    ''' <summary>
    ''' Shows the dialog, then gives the focus back to the control that had it, as Windows does.
    ''' Mono leaves no control focused after a modal dialog, and the caller inserts the text into
    ''' the focused box.
    ''' </summary>
    ''' 
    Public Shadows Function ShowDialog() As DialogResult
        Dim focused As Control = Nothing
        For Each form As Form In Application.OpenForms
            Dim active As Control = form.ActiveControl
            While TypeOf active Is ContainerControl
                active = CType(active, ContainerControl).ActiveControl
            End While
            If active IsNot Nothing AndAlso active.Focused Then
                focused = active
            End If
        Next

        ShowDialog = MyBase.ShowDialog()
        If focused IsNot Nothing Then
            focused.Focus()
        End If
    End Function

End Class
