' Shows one stored entry's name, detail, user and password in a modal dialog, with a button beside
' each field that copies its text to the clipboard. Abrir must be called to open it: it localizes
' the captions, copies the entry's values into the text boxes, masks the password and then blocks
' in ShowDialog. When the detail text passes EsURL, its button opens it with Process.Start instead
' of copying it.
Option Strict On
Option Explicit On

Public Class frmView

    ''' <summary>
    ''' Leaves every caption as designed when no language is loaded; otherwise each lookup passes
    ''' the control's current text as the second argument to GetValue.
    ''' </summary>
    Private Sub SetLanguage()
        If Not clsLanguage.IsLoaded() Then Exit Sub
        Me.Text = clsLanguage.GetValue("ViewTitle", Me.Text)
        Me.lblName.Text = clsLanguage.GetValue("NameLabel", Me.lblName.Text)
        Me.lblDetail.Text = clsLanguage.GetValue("DetailUrlLabel", Me.lblDetail.Text)
        Me.lblUser.Text = clsLanguage.GetValue("UserLabel", Me.lblUser.Text)
        Me.lblPassword.Text = clsLanguage.GetValue("PasswordLabel", Me.lblPassword.Text)
        Me.chkHide.Text = clsLanguage.GetValue("HidePasswordCheck", Me.chkHide.Text)
        Me.cmdAceptar.Text = clsLanguage.GetValue("OKButton", Me.cmdAceptar.Text)
        Me.cmdCopyName.Text = clsLanguage.GetValue("CopyToClipboard", Me.cmdCopyName.Text)
        Me.cmdCopyDetail.Text = clsLanguage.GetValue("CopyToClipboard", Me.cmdCopyDetail.Text)
        Me.cmdCopyUser.Text = clsLanguage.GetValue("CopyToClipboard", Me.cmdCopyUser.Text)
        Me.cmdCopyPass.Text = clsLanguage.GetValue("CopyToClipboard", Me.cmdCopyPass.Text)
    End Sub

    Public Sub Abrir(ByVal cPass As clsPass, ByVal parent As frmMain)
        Call SetLanguage()
        Me.TopMost = parent.IsTopMost()
        ' Starts with the password masked; the masking itself is done by ShowHidePass, reached
        ' through chkHide's CheckedChanged handler.
        Me.chkHide.Checked = True
        Me.txtNombre.Text = cPass.GetNombre()
        Me.txtPassword.Text = cPass.GetPassword()
        Me.txtDetail.Text = cPass.GetDetail()
        Me.txtUser.Text = cPass.GetUser()
        ' Runs after SetLanguage and overrides the detail button's caption, using the same EsURL
        ' test as cmdCopyDetail_Click so the caption matches what a click does.
        If EsURL(Me.txtDetail.Text) Then
            Me.cmdCopyDetail.Text = clsLanguage.GetValue("OpenUrlMenu", "Open URL")
        Else
            Me.cmdCopyDetail.Text = clsLanguage.GetValue("CopyToClipboard", "Copy")
        End If
        Call Me.ShowDialog(frmMain)
    End Sub

    Private Sub ShowHidePass()
        If Me.chkHide.Checked Then
            Me.txtPassword.PasswordChar = "*"c
        Else
            ' A null character as PasswordChar turns masking off and shows the plain text.
            Me.txtPassword.PasswordChar = Chr(0)
        End If
    End Sub

    Private Sub chkHide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHide.CheckedChanged
        Call ShowHidePass()
    End Sub

    Private Sub cmdCopyName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyName.Click
        SetClipboardText(Me.txtNombre.Text)
        ' Resetting DialogResult to None keeps the modal dialog open after a copy, so several
        ' fields can be copied in one visit.
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub

    Private Sub cmdCopyDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyDetail.Click
        If EsURL(Me.txtDetail.Text) Then
            Try
                ' A failure to launch the URL is swallowed, so nothing is reported and the dialog
                ' stays as it is.
                Process.Start(Me.txtDetail.Text)
            Catch ex As Exception
            End Try
        Else
            SetClipboardText(Me.txtDetail.Text)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub cmdCopyUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyUser.Click
        SetClipboardText(Me.txtUser.Text)
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub

    Private Sub cmdCopyPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyPass.Click
        SetClipboardText(Me.txtPassword.Text)
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub
End Class
