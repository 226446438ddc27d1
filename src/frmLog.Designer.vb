<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLog
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAttemptsMade = New System.Windows.Forms.Label
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.lblAttemptsDelete = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblAttemptsMade
        '
        Me.lblAttemptsMade.AutoSize = True
        Me.lblAttemptsMade.Location = New System.Drawing.Point(13, 13)
        Me.lblAttemptsMade.Name = "lblAttemptsMade"
        Me.lblAttemptsMade.Size = New System.Drawing.Size(282, 13)
        Me.lblAttemptsMade.TabIndex = 0
        Me.lblAttemptsMade.Text = "The following attempts to open the application were made:"
        '
        'txtLog
        '
        Me.txtLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLog.Location = New System.Drawing.Point(16, 30)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.Size = New System.Drawing.Size(393, 342)
        Me.txtLog.TabIndex = 1
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.Location = New System.Drawing.Point(334, 378)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(75, 23)
        Me.cmdAceptar.TabIndex = 0
        Me.cmdAceptar.Text = "OK"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'lblAttemptsDelete
        '
        Me.lblAttemptsDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAttemptsDelete.AutoSize = True
        Me.lblAttemptsDelete.Location = New System.Drawing.Point(13, 383)
        Me.lblAttemptsDelete.Name = "lblAttemptsDelete"
        Me.lblAttemptsDelete.Size = New System.Drawing.Size(245, 13)
        Me.lblAttemptsDelete.TabIndex = 3
        Me.lblAttemptsDelete.Text = "This information will be deleted after pressing ""OK"""
        '
        'frmLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 413)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAttemptsDelete)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.lblAttemptsMade)
        Me.Name = "frmLog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login attempts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAttemptsMade As System.Windows.Forms.Label
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblAttemptsDelete As System.Windows.Forms.Label
End Class
