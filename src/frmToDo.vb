''' <summary>
''' Modal editor for the to-do text. Ini fills the box from clsPass.LoadToDo, OK writes it back with
''' clsPass.SaveToDo, and Cancel drops the edits; both buttons hide the dialog and re-show and
''' re-enable frmMain.
''' </summary>
Public Class frmToDo
    Private Sub SetLanguage()
        If clsLanguage.IsLoaded = False Then
            Exit Sub
        End If

        Me.Text = clsLanguage.GetValue("ToDoLabel", Me.Text)
        cmdAceptar.Text = clsLanguage.GetValue("OKButton", cmdAceptar.Text)
        cmdCancelar.Text = clsLanguage.GetValue("CancelButton", cmdCancelar.Text)
    End Sub

    Public Sub Ini(ByVal parent As frmMain)
        SetLanguage()

        ' Follows the parent's always-on-top setting so the dialog is not left behind it.
        Me.TopMost = parent.IsTopMost()
        txt.Text = clsPass.LoadToDo()
        Me.ShowDialog(frmMain)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Hide()

        frmMain.Show()
        frmMain.Enabled = True
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        clsPass.SaveToDo(txt.Text)

        Me.Hide()

        frmMain.Show()
        frmMain.Enabled = True
    End Sub

    Private Sub txt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txt.LinkClicked
        Try
            ' If the link fails to open, the exception is swallowed below and nothing is reported.
            Diagnostics.Process.Start(e.LinkText)

        Catch ex As Exception
        End Try
    End Sub
End Class
