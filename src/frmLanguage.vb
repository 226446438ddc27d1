''' <summary>
''' Lets the user pick an interface language from the file names in modPasswords.languageFolder. Ini
''' fills the combo and then shows the form modally. Each selection change sets
''' modPasswords.language at once, calls clsLanguage.GetInstance for it, and relabels the form. OK
''' saves the configuration, while Cancel only hides, so a language chosen before Cancel stays set
''' in memory.
''' </summary>
Public Class frmLanguage

    Private Sub SetLanguage()
        If Not clsLanguage.IsLoaded Then Return
        Me.Text = clsLanguage.GetValue("LanguageSelectionTitle", Me.Text)
        Me.lblLanguageSelection.Text = clsLanguage.GetValue("LanguageSelectionLabel", "Please choose your language:")

        Me.cmdAceptar.Text = clsLanguage.GetValue("OKButton", Me.cmdAceptar.Text)
        Me.cmdCancel.Text = clsLanguage.GetValue("CancelButton", Me.cmdCancel.Text)
    End Sub

    Public Sub Ini()
        Me.CargaLista()
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Entries are file names without extension, so "English.xml" would appear as "English". The
    ''' current language is preselected if listed, otherwise the first entry.
    ''' </summary>
    Private Sub CargaLista()
        ' On a missing folder or no files, the combo is left empty and nothing is selected.
        If Not IO.Directory.Exists(modPasswords.languageFolder) Then
            MessageBox.Show("Directory not found: " & modPasswords.languageFolder)
            Exit Sub
        End If

        Dim aFiles() As String
        aFiles = IO.Directory.GetFiles(modPasswords.languageFolder)

        Dim i As Integer

        cmbLanguage.Items.Clear()
        Dim filename As String
        For Each filename In aFiles
            cmbLanguage.Items.Add(IO.Path.GetFileNameWithoutExtension(filename))
        Next

        If cmbLanguage.Items.Count = 0 Then
            MessageBox.Show("No language files found")
            Exit Sub
        End If

        For i = 0 To cmbLanguage.Items.Count - 1
            If cmbLanguage.Items(i).ToString = modPasswords.language Then
                cmbLanguage.SelectedIndex = i
                Exit Sub
            End If
        Next
        ' Setting SelectedIndex raises SelectedIndexChanged, which applies that language.
        cmbLanguage.SelectedIndex = 0
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Index -1 means the combo is empty.
        If cmbLanguage.SelectedIndex > -1 Then
            modPasswords.language = cmbLanguage.SelectedItem.ToString
            Dim l As clsLanguage = clsLanguage.GetInstance(modPasswords.language)
        End If
        clsPass.SaveConfig()
        Me.Hide()
    End Sub

    Private Sub cmbLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLanguage.SelectedIndexChanged
        modPasswords.language = cmbLanguage.SelectedItem.ToString
        ' GetInstance is called for the chosen name before SetLanguage reads values from
        ' clsLanguage.
        Dim l As clsLanguage = clsLanguage.GetInstance(modPasswords.language)
        Me.SetLanguage()
    End Sub

End Class
