''' <summary>
''' Dialog that changes the application password or, on first run, sets it. Ini shows the
''' old-password box and opens modally over frmMain, while IniFirstTime hides that box and opens
''' over frmWelcome. Both clear all three boxes and record the mode in FirstTime, which later
''' decides what Cancel and a successful save do. The OK button and Enter in the retype box both go
''' through Aceptar, which validates the input and then saves the password and to-do text.
''' </summary>
Public Class frmSetPass
    Dim FirstTime As Boolean

    Private Sub SetLanguage()
        If clsLanguage.IsLoaded = False Then
            Exit Sub
        End If

        Me.Text = clsLanguage.GetValue("SetPasswordTitle", Me.Text)
        lblOld.Text = clsLanguage.GetValue("OldPasswordLabel", lblOld.Text)
        lblNew.Text = clsLanguage.GetValue("NewPasswordLabel", lblNew.Text)
        lblRetype.Text = clsLanguage.GetValue("RetypePasswordLabel", lblRetype.Text)

        cmdAceptar.Text = clsLanguage.GetValue("OKButton", cmdAceptar.Text)
        cmdCancelar.Text = clsLanguage.GetValue("CancelButton", cmdCancelar.Text)
    End Sub

    Public Sub Ini(ByVal parent As Form)
        SetLanguage()

        FirstTime = False

        Me.CenterToScreen()

        txtOld.Text = ""
        txtNew1.Text = ""
        txtNew2.Text = ""

        txtOld.Visible = True

        ' Restores the normal label text, because IniFirstTime may have replaced it with a prompt.
        lblOld.Text = clsLanguage.GetValue("OldPasswordLabel", "Old password")

        Me.ShowDialog(frmMain)
    End Sub

    Public Sub IniFirstTime()
        SetLanguage()

        FirstTime = True

        Me.StartPosition = FormStartPosition.CenterScreen

        txtOld.Text = ""
        txtNew1.Text = ""
        txtNew2.Text = ""

        txtOld.Visible = False

        lblOld.Text = clsLanguage.GetValue("PleaseSetPasswordLabel", "Please set a password")

        Me.ShowDialog(frmWelcome)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Hide()
        ' In first-run mode, cancelling ends the whole application; otherwise control returns to
        ' the configuration form.
        If FirstTime = True Then
            End
        End If
        frmConfig.Show(frmMain)
    End Sub

    Private Sub Aceptar()
        If txtOld.Text = GetRealAppPass() Then
            ' The to-do text is read before the password changes and written back after
            ' SavePasswords, so it is kept across the change.
            Dim strToDo As String = clsPass.LoadToDo()

            If txtNew1.Text = txtNew2.Text Then
                ' Len used as a condition is true for any nonzero length, so an empty new password
                ' (length 0) falls through to the error message.
                If Len(txtNew1.Text) Then
                    SetAppPass(txtNew1.Text)

                    clsPass.SavePasswords()

                    clsPass.SaveToDo(strToDo)

                    If FirstTime = True Then
                        clsPass.SaveConfig()
                        MessageBox.Show(clsLanguage.GetValue("PasswordCreatedSuccessfullyMessage", "Password created successfully"))
                    Else
                        MessageBox.Show(clsLanguage.GetValue("PasswordChangedSuccessfullyMessage", "Password changed successfully"))

                        frmMain.ActualizarLista()
                        frmConfig.Show()
                    End If

                    Me.Hide()

                    ' Re-enables the welcome form in both modes after a successful save.
                    frmWelcome.Enabled = True
                Else
                    MessageBox.Show(clsLanguage.GetValue("NewPasswordCannotBeEmptyMessage", "New password cannot be empty"))
                End If
            Else
                MessageBox.Show(clsLanguage.GetValue("NewPasswordsDoesntMatchMessage", "New passwords doesn't match"))
            End If
        Else
            MessageBox.Show(clsLanguage.GetValue("OldPasswordIncorrectMessage", "Old password incorrect"))
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Aceptar()
    End Sub

    Private Sub txtNew2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNew2.KeyDown
        ' KeyData includes modifiers, so only a plain Enter submits; Shift+Enter does not.
        If e.KeyData = Keys.Enter Then
            Aceptar()
        End If
    End Sub
End Class
