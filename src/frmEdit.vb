''' <summary>
''' Dialog for adding or editing one password entry. Abrir removes an existing entry from the shared
''' clsPass.colPasswords collection, records its original values, fills the fields and shows the
''' form modally. OK validates the fields, adds a freshly built entry through
''' modPasswords.AgregaPassword, saves, and refreshes frmMain. Cancel re-adds an entry rebuilt from
''' the recorded originals, so the removal in Abrir is balanced by whichever button closes the
''' dialog.
''' </summary>
Public Class frmEdit

    ''' <summary>
    ''' Values captured in Abrir. Cancel rebuilds the entry from them, and OK compares name and
    ''' detail against them to decide whether to scan for duplicates.
    ''' </summary>
    Private nombreOriginal As String
    Private passOriginal As String
    Private userOriginal As String
    Private detailOriginal As String
    ''' <summary>
    ''' True when Abrir received Nothing. Cancel then has no original to restore.
    ''' </summary>
    Private EsNuevo As Boolean

    ''' <summary>
    ''' Each lookup passes the designer text as its fallback, so a missing key leaves that caption
    ''' unchanged. Nothing is touched when no language is loaded.
    ''' </summary>
    Private Sub SetLanguage()
        If Not clsLanguage.IsLoaded Then Return
        Me.Text = clsLanguage.GetValue("EditTitle", Me.Text)
        Me.lblName.Text = clsLanguage.GetValue("NameLabel", Me.lblName.Text)
        Me.lblDetail.Text = clsLanguage.GetValue("DetailUrlLabel", Me.lblDetail.Text)
        Me.lblUser.Text = clsLanguage.GetValue("UserLabel", Me.lblUser.Text)
        Me.lblPassword.Text = clsLanguage.GetValue("PasswordLabel", Me.lblPassword.Text)
        Me.lblPassword2.Text = clsLanguage.GetValue("RetypePasswordLabel", Me.lblPassword2.Text)
        Me.cmdRandom.Text = clsLanguage.GetValue("RandomButton", Me.cmdRandom.Text)
        Me.chkHide.Text = clsLanguage.GetValue("HidePasswordCheck", Me.chkHide.Text)
        Me.cmdAceptar.Text = clsLanguage.GetValue("OKButton", Me.cmdAceptar.Text)
        Me.cmdCancelar.Text = clsLanguage.GetValue("CancelButton", Me.cmdCancelar.Text)
    End Sub

    Public Sub Abrir(ByVal cPass As clsPass, ByVal parent As frmMain)
        SetLanguage()
        Me.TopMost = parent.IsTopMost
        Me.chkHide.Checked = True

        If Not IsNothing(cPass) Then
            ' The entry being edited is taken out first. This keeps OK's duplicate scan from
            ' matching it, and lets OK's add act as a replacement.
            clsPass.colPasswords.Remove(cPass.GetKey)
            EsNuevo = False
            nombreOriginal = cPass.GetNombre
            passOriginal = cPass.GetPassword
            detailOriginal = cPass.GetDetail
            userOriginal = cPass.GetUser
        Else
            EsNuevo = True
            nombreOriginal = ""
            passOriginal = ""
            detailOriginal = ""
            userOriginal = ""
        End If

        Me.txtNombre.Text = nombreOriginal
        Me.txtPassword.Text = passOriginal
        ' Both boxes start equal, so an unchanged password passes the match check without
        ' retyping.
        Me.txtPassword2.Text = passOriginal
        Me.txtDetail.Text = detailOriginal
        Me.txtUser.Text = userOriginal

        Me.ShowDialog(frmMain)
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' A failed check shows a message and leaves the dialog open with the user's input intact.
        If Me.txtPassword.Text <> Me.txtPassword2.Text Then
            MessageBox.Show(clsLanguage.GetValue("PasswordsDontMatch", "Passwords don't match"))
            Exit Sub
        End If
        If Len(Me.txtNombre.Text) = 0 Then
            MessageBox.Show(clsLanguage.GetValue("NameCannotBeEmtpyMessage", "Name cannot be empty"))
            Exit Sub
        End If

        ' The scan runs only when the name changed and the detail either changed or is empty. For
        ' example, renaming "mail" to "bank" with an unchanged non-empty detail skips it and
        ' relies on AgregaPassword's result.
        Dim cPass As clsPass
        'si el nombre ha cambiado habrá que hacer una comprobación más
        If (Not (Me.txtNombre.Text = nombreOriginal)) And ((Not (Me.txtDetail.Text = detailOriginal)) Or (Len(Me.txtDetail.Text) = 0)) Then
            'hay que ver si el nombre a cambiar ya existe
            For Each cPass In clsPass.colPasswords
                ' A duplicate needs both name and detail to match.
                If cPass.GetNombre = Me.txtNombre.Text And cPass.GetDetail = Me.txtDetail.Text Then
                    MessageBox.Show(clsLanguage.GetValue("NameAndDetailAlreadyExistMessage", "Name and Detail already exist"))
                    Exit Sub
                End If
            Next
        End If

        cPass = New clsPass
        cPass.SetValores(Me.txtNombre.Text, Me.txtPassword.Text, Me.txtDetail.Text, Me.txtUser.Text)
        ' A False result gets the same duplicate message. The dialog stays open, and the original
        ' entry stays out of the collection until OK succeeds or Cancel runs.
        If Not modPasswords.AgregaPassword(cPass) Then
            MessageBox.Show(clsLanguage.GetValue("NameAndDetailAlreadyExistMessage", "Name and Detail already exist"))
            Exit Sub
        End If
        ' Passwords are written only after a successful add.
        clsPass.SavePasswords()

        frmMain.ActualizarLista()
        Me.Hide()
        frmMain.Show()
        frmMain.Enabled = True
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        If Not EsNuevo Then
            Dim cPass As New clsPass
            'si cancelamos habrá que recuperar los valores originales
            cPass.SetValores(nombreOriginal, passOriginal, detailOriginal, userOriginal)
            ' The result of the add is not checked here.
            modPasswords.AgregaPassword(cPass)
            clsPass.SavePasswords()
        End If
        Me.Hide()
        frmMain.Show()
        frmMain.Enabled = True
    End Sub

    Private Sub ShowHidePass()
        If Me.chkHide.Checked Then
            Me.txtPassword.PasswordChar = "*"c
            Me.txtPassword2.PasswordChar = "*"c
        Else
            ' Assigning an empty string yields the null character, which turns masking off and
            ' shows plain text.
            Me.txtPassword.PasswordChar = ""
            Me.txtPassword2.PasswordChar = ""
        End If
    End Sub

    Private Sub chkHide_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHide.CheckedChanged
        ShowHidePass()
    End Sub

    Private Sub cmdRandom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRandom.Click
        Dim pass As String
        pass = modPasswords.RandomPassword
        Me.txtPassword.Text = pass
        Me.txtPassword2.Text = pass
        ' Both boxes are filled either way; the message appears only when the clipboard copy
        ' reports success.
        If modPasswords.SetClipboardText(pass) Then
            MessageBox.Show(clsLanguage.GetValue("NewRandomPasswordMessage", "New random password copied to clipboard, and it has been assigned to this item."), clsLanguage.GetValue("RandomButton", "Random"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
