' A modal settings dialog for what happens when an item is double-clicked and after a password is
' copied. Ini loads three integer settings from modPasswords into the controls and shows the form
' over frmMain. OK writes them back as 0/1 and calls clsPass.SaveConfig, while Cancel writes
' nothing. Both hide the dialog and re-enable frmMain.
Imports Kryptic
Public Class frmConfig

    ''' <summary>
    ''' Returns early when no language is loaded, so the designer captions stay. Each lookup passes
    ''' the current caption as its second argument.
    ''' </summary>
    Private Sub SetLanguage()
        If Not clsLanguage.IsLoaded Then Exit Sub

        Me.Text = clsLanguage.GetValue("ConfigurationTitle", Me.Text)

        Me.lblDoubleClickOnItemLabel.Text = clsLanguage.GetValue("DoubleClickOnItemLabel", Me.lblDoubleClickOnItemLabel.Text)

        Me.radPass.Text = clsLanguage.GetValue("CopyPasswordToClipboardRadioButton", Me.radPass.Text)
        Me.radViewDetails.Text = clsLanguage.GetValue("ViewItemDetailsRadioButton", Me.radViewDetails.Text)

        Me.chkClose.Text = clsLanguage.GetValue("CloseProgramAfterGrabbingPasswordCheck", Me.chkClose.Text)

        Me.chkClean.Text = clsLanguage.GetValue("CleanClipBoardCheck", Me.chkClean.Text)

        Me.cmdChangeLanguage.Text = clsLanguage.GetValue("ChangeLanguageButton", Me.cmdChangeLanguage.Text)
        Me.cmdChgPass.Text = clsLanguage.GetValue("ChangePasswordButton", Me.cmdChgPass.Text)
        Me.lnkSourceforge.Text = clsLanguage.GetValue("GoToSourceforgeButton", Me.lnkSourceforge.Text)
        Me.cmdAceptar.Text = clsLanguage.GetValue("OKButton", Me.cmdAceptar.Text)
        Me.cmdCancelar.Text = clsLanguage.GetValue("CancelButton", Me.cmdCancelar.Text)
    End Sub

    ''' <summary>
    ''' Stored values map as 1 meaning checked for both boxes. A double-click value of 0 selects
    ''' radPass, and any other value selects details.
    ''' </summary>
    Public Sub Ini(ByVal parent As frmMain)
        SetLanguage()
        Me.TopMost = parent.IsTopMost

        Me.StartPosition = FormStartPosition.CenterParent

        Me.chkClose.Checked = (modPasswords.ConfigCloseAfterGrabbingPassword = 1)
        Me.chkClean.Checked = (modPasswords.ConfigCleanClipboardAfterGrabbingPassword = 1)

        If modPasswords.ConfigDoubleClickBehavior = 0 Then
            Me.radPass.Checked = True
        Else
            Me.radViewDetails.Checked = True
        End If

        ' Setting a radio that is already checked raises no CheckedChanged, so this call makes
        ' sure the checkboxes match the loaded choice.
        RadDetailsSeleccionado()

        Me.ShowDialog(My.Forms.frmMain)

    End Sub

    ''' <summary>
    ''' One handler serves both radios, so either change re-applies the checkbox state.
    ''' </summary>
    Private Sub radPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPass.CheckedChanged, radViewDetails.CheckedChanged
        RadDetailsSeleccionado()
    End Sub

    ''' <summary>
    ''' Selecting details clears both checkboxes, so OK then saves Close 0, Clean 0 and DoubleClick
    ''' 1. Switching back shows them again unchecked rather than restoring their earlier values.
    ''' </summary>
    Private Sub RadDetailsSeleccionado()

        If radViewDetails.Checked Then
            Me.chkClose.Checked = False
            Me.chkClose.Enabled = False
            Me.chkClean.Enabled = False
            Me.chkClean.Checked = False
            Me.chkClean.Visible = False
            Me.chkClose.Visible = False
        Else
            Me.chkClose.Enabled = True
            Me.chkClean.Enabled = True
            Me.chkClean.Visible = True
            Me.chkClose.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The module values are left as loaded, so reopening the dialog shows the last saved settings.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Hide()
        frmMain.Show()
        frmMain.Enabled = True

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        ' IIf returns Object, hence CInt. This mirrors Ini's mapping, with radPass giving 0.
        ConfigCloseAfterGrabbingPassword = CInt(IIf(Me.chkClose.Checked, 1, 0))
        ConfigCleanClipboardAfterGrabbingPassword = CInt(IIf(Me.chkClean.Checked, 1, 0))
        ConfigDoubleClickBehavior = CInt(IIf(Me.radPass.Checked, 0, 1))

        ' Runs only after all three module values are updated, so the save sees the new choices.
        Call clsPass.SaveConfig()

        Me.Hide()
        frmMain.Show()
        frmMain.Enabled = True
    End Sub

    Private Sub lnkSourceforge_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSourceforge.LinkClicked
        System.Diagnostics.Process.Start("http://sourceforge.net/projects/passwordnet/")
    End Sub

    Private Sub cmdChgPass_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChgPass.Click
        Me.Hide()
        My.Forms.frmSetPass.Ini(Me)
        ' The password dialog ends by hiding, which leaves this form disabled under Mono.
        Me.Enabled = True
    End Sub

    Private Sub cmdChangeLanguage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChangeLanguage.Click
        My.Forms.frmLanguage.Ini()
        ' The language dialog ends by hiding, which leaves this form disabled under Mono.
        Me.Enabled = True
        ' Re-applies the captions here and on the main form in the newly chosen language.
        Me.SetLanguage()
        My.Forms.frmMain.SetLanguage()
    End Sub
End Class
