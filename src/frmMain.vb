''' <summary>
''' The list of entries, filtered by the text above it, and the menu of every job. The login form
''' stays hidden behind it, so closing this window ends the program.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' When no language file has been loaded, the sub returns and every caption keeps its designer
    ''' text. Otherwise each key is looked up with the current caption as the default, so a key that
    ''' is missing from the file also leaves that caption unchanged.
    ''' </summary>
    Public Sub SetLanguage()
        If Not clsLanguage.IsLoaded Then Exit Sub
        Me.lblFilter.Text = clsLanguage.GetValue("FilterLabel", Me.lblFilter.Text)
        Me.mnuNew.Text = clsLanguage.GetValue("NewMenu", Me.mnuNew.Text)
        Me.mnuEdit.Text = clsLanguage.GetValue("EditMenu", Me.mnuEdit.Text)
        Me.mnuView.Text = clsLanguage.GetValue("ViewMenu", Me.mnuView.Text)
        Me.mnuDelete.Text = clsLanguage.GetValue("DeleteMenu", Me.mnuDelete.Text)
        Me.mnuOpenUrl.Text = clsLanguage.GetValue("OpenUrlMenu", Me.mnuOpenUrl.Text)
        Me.mnuToDo.Text = clsLanguage.GetValue("ToDoMenu", Me.mnuToDo.Text)
        Me.mnuConfig.Text = clsLanguage.GetValue("ConfigurationMenu", Me.mnuConfig.Text)
        Me.mnuAlwaysOnTop.Text = clsLanguage.GetValue("AlwaysOnTopMenu", Me.mnuAlwaysOnTop.Text)
    End Sub

    ''' <summary>
    ''' Callers load clsPass.colPasswords before calling this, because the list is filled from it.
    ''' The captions, the title and the always-on-top state are set before Show, so the window first
    ''' appears already translated and filtered.
    ''' </summary>
    Public Sub Ini()
        SetLanguage()
        Me.Text = ProgramName & " " & VersionNumber
        ' Only a stored value of 1 turns always-on-top on. Any other value leaves it off, and the
        ' menu check mark mirrors the result.
        Me.TopMost = (ConfigAlwaysOnTop = 1)
        Me.mnuAlwaysOnTop.Checked = Me.TopMost
        ActualizarLista()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Exposes the state that the always-on-top menu toggles, so code outside the form can read it.
    ''' </summary>
    Public Function IsTopMost() As Boolean
        Return Me.TopMost
    End Function

    ''' <summary>
    ''' Refills the list with the entries that match the filter text; the list sorts them.
    ''' </summary>
    Public Sub ActualizarLista()
        ' The list is rebuilt from the whole collection on each call, not patched. The tests show
        ' what ExistsOnFilter matches: the filter "MAIL" keeps "Correo - mail.example.com", and
        ' "Or" keeps both "Correo" and "foro", so matching ignores case and looks at the name and
        ' the detail.
        Me.lstPasswords.Items.Clear()
        For Each cPass As clsPass In clsPass.colPasswords
            If cPass.ExistsOnFilter(Me.txtFilter.Text) Then Me.lstPasswords.Items.Add(cPass)
        Next
    End Sub

    ''' <summary>
    ''' Returns Nothing when no row is selected. That is why every handler checks the result before
    ''' using it.
    ''' </summary>
    Private Function Seleccionado() As clsPass
        Return Me.lstPasswords.SelectedItem
    End Function

    ''' <summary>
    ''' The list is refiltered on every keystroke in the filter box.
    ''' </summary>
    Private Sub txtFilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged
        ActualizarLista()
    End Sub

    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' Passing Nothing instead of an entry opens the edit form for a new entry.
        frmEdit.Abrir(Nothing, Me)
    End Sub

    Private Sub mnuEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit.Click
        If Not IsNothing(Seleccionado) Then frmEdit.Abrir(Seleccionado, Me)
    End Sub

    Private Sub mnuView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuView.Click
        If Not IsNothing(Seleccionado) Then frmView.Abrir(Seleccionado, Me)
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' The confirmation shows the entry's display text. Only Yes removes it, by its key, for
        ' example "Banco-bank.com". The whole collection is then written back and the list is
        ' rebuilt, so the file and the screen stay in step.
        Dim cPass As clsPass = Seleccionado()
        If IsNothing(cPass) Then Exit Sub
        If MessageBox.Show(clsLanguage.GetValue("DeleteConfirmMessage", "Delete this entry?") & vbNewLine & cPass.ToString, ProgramName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            clsPass.colPasswords.Remove(cPass.GetKey)
            clsPass.SavePasswords()
            ActualizarLista()
        End If
    End Sub

    Private Sub mnuOpenUrl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenUrl.Click
        Dim cPass As clsPass = Seleccionado()
        ' Only a detail that EsURL accepts is passed to Process.Start.
        If IsNothing(cPass) OrElse Not EsURL(cPass.GetDetail) Then Exit Sub
        Try
            ' As in frmView, an address that cannot be opened is ignored.
            Process.Start(cPass.GetDetail)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuToDo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToDo.Click
        ' The notice appears once. Its flag is cleared and the config is saved before the note
        ' opens, so a crash inside the note still leaves the notice marked as seen.
        If ConfigFirstTimeToDo = 1 Then
            MessageBox.Show(clsLanguage.GetValue("FirstTimeToDoMessage", "The To-Do note is kept encrypted with your master password."), ProgramName)
            ConfigFirstTimeToDo = 0
            clsPass.SaveConfig()
        End If
        frmToDo.Ini(Me)
    End Sub

    Private Sub mnuConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConfig.Click
        frmConfig.Ini(Me)
    End Sub

    Private Sub mnuAlwaysOnTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAlwaysOnTop.Click
        ' The new state is written as 1 or 0 and the config is saved at once, so a reload of the
        ' config sees it.
        Me.TopMost = Not Me.TopMost
        Me.mnuAlwaysOnTop.Checked = Me.TopMost
        ConfigAlwaysOnTop = IIf(Me.TopMost, 1, 0)
        clsPass.SaveConfig()
    End Sub

    ''' <summary>
    ''' Behaviour 0 copies the password, then empties the clipboard 5 seconds later and/or ends the
    ''' program, as configured; any other value opens the entry.
    ''' </summary>
    Private Sub lstPasswords_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPasswords.DoubleClick
        Dim cPass As clsPass = Seleccionado()
        If IsNothing(cPass) Then Exit Sub

        ' The first-time message matches the behaviour that is set. Its flag is then stored as 0;
        ' the tests read it back as the fourth config line.
        If ConfigFirstTimeDoubleClick = 1 Then
            If ConfigDoubleClickBehavior = 0 Then
                MessageBox.Show(clsLanguage.GetValue("FirstTimeDoubleClickCopyMessage", "Double-click copies the password of an entry to the clipboard. Configuration changes this."), ProgramName)
            Else
                MessageBox.Show(clsLanguage.GetValue("FirstTimeDoubleClickViewMessage", "Double-click shows the details of an entry. Configuration changes this."), ProgramName)
            End If
            ConfigFirstTimeDoubleClick = 0
            clsPass.SaveConfig()
        End If

        If ConfigDoubleClickBehavior = 0 Then
            SetClipboardText(cPass.GetPassword)
            ' When both options are set, emptying the clipboard wins the order: the timer is
            ' started and the ending is left to its tick. So the program ends only after the
            ' clipboard has been cleared. When only closing is set, End runs at once with the
            ' password still on the clipboard.
            If ConfigCleanClipboardAfterGrabbingPassword = 1 Then
                Me.tmrClipboard.Start()
            ElseIf ConfigCloseAfterGrabbingPassword = 1 Then
                End
            End If
        Else
            frmView.Abrir(cPass, Me)
        End If
    End Sub

    Private Sub tmrClipboard_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrClipboard.Tick
        ' The timer is stopped first so that the tick runs only once per copy. It then clears the
        ' clipboard and, if so configured, ends the program.
        Me.tmrClipboard.Stop()
        SetClipboardText("")
        If ConfigCloseAfterGrabbingPassword = 1 Then End
    End Sub

    ''' <summary>
    ''' End stops the whole process at once, including the hidden login form, instead of letting the
    ''' other forms close one by one.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub
End Class
