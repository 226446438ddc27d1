' Displays the given log text in a modal dialog owned by frmMain, with captions translated when a
' language is loaded; pressing OK deletes the file at logFile, if it exists, and hides the dialog.
Imports System.IO

Public Class frmLog

    Private Sub SetLanguage()
        ' Without a loaded language, the designer captions stay as they are.
        If Not clsLanguage.IsLoaded Then
            Exit Sub
        End If

        With Me
            .Text = clsLanguage.GetValue("LoginAttemptsTitle", .Text)

            Me.lblAttemptsMade.Text = clsLanguage.GetValue("AttemptsMadeLabel", Me.lblAttemptsMade.Text)
            Me.lblAttemptsDelete.Text = clsLanguage.GetValue("AttemptsDeleteLabel", Me.lblAttemptsDelete.Text)
            Me.cmdAceptar.Text = clsLanguage.GetValue("OKButton", Me.cmdAceptar.Text)
        End With
    End Sub

    Public Sub Ini(ByVal log As String)
        SetLanguage()
        Me.txtLog.Text = log

        ' This call blocks until the dialog is hidden, so the text and captions must be set before
        ' it.
        Me.ShowDialog(frmMain)
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If File.Exists(logFile) Then
            My.Computer.FileSystem.DeleteFile(logFile)
        End If

        Me.Hide()
    End Sub

End Class
